''' <summary>
''' Drives the data exporter, opened from its menu item, against the temporary shop database, and
''' checks the text it generates, one block per destination headed by its file name. The second test
''' also covers destinations listed twice, a missing table, a view and a large result.
''' </summary>
Public Class ExporterTests

    <Fact>
    Public Sub LoadListsTheTablesAndTheButtonsMoveThem()
        Using main As New frmMain
            Dim f = OpenTool(Of frmExporter)(main, main.mnuDataExporter)
            LoadAndAddAll(f.SourceConnectionString, f.btnLoad, f.btnSelectAll, f.btnAddTable)
            f.btnLoad.PerformClick()
            Assert.Equal({"Customers", "Orders"}, Items(f.lstTables.Items))
            Assert.Equal({"Customers", "Orders"}, Items(f.lstDestinations.Items))

            f.lstDestinations.SetItemChecked(0, True)
            f.lstDestinations.SetItemChecked(1, True)
            f.btnRemove.PerformClick()
            Assert.Empty(f.lstDestinations.Items)
        End Using
    End Sub

    <Fact>
    Public Sub ExportWritesEachRowAndListsTheTablesThatFail()
        Using main As New frmMain
            Dim f = OpenTool(Of frmExporter)(main, main.mnuDataExporter)
            LoadAndAddAll(f.SourceConnectionString, f.btnLoad, f.btnSelectAll, f.btnAddTable)
            f.btnAddTable.PerformClick()
            f.lstDestinations.Items.Add("Missing")
            f.lstDestinations.Items.Add("Customer Names")
            f.destDir.Text = "/tmp/out"
            f.txtDelimiter.Text = ";"
            f.btnGenerate.PerformClick()

            Dim content As String = f.txtContent.Text
            ' Headers join the folder and the name with a backslash whatever the folder is. Every
            ' field ends in the delimiter, the last included, and text is quoted.
            Assert.Contains("'----filename: /tmp/out\Customers.csv" & vbCrLf & "1;""Ann"";", content)
            Assert.Contains("'----filename: /tmp/out\Orders.csv" & vbCrLf & "10;1;12.5;2.25;" & vbCrLf, content)
            Assert.Contains("'----filename: /tmp/out\Missing.csv" & vbCrLf, content)
            ' Bo's inner quotes are doubled, and the null Born becomes an empty quoted field.
            Assert.Contains(vbCrLf & "2;""Bo """"B"""""";"""";", content)
            Assert.Contains("'----filename: /tmp/out\Customer Names.csv" & vbCrLf & """Ann"";" & vbCrLf, content)
            ' Missing still gets a header with no rows, and its error is listed only once.
            Assert.StartsWith("Error: Table=Missing;", Assert.Single(Items(f.lstErrors.Items)))
            Assert.Equal("Ann", DirectCast(f.dgMain.DataSource, DataSet).Tables("Customers").Rows(0)("Name"))

            ' a second export holds each table once, and a result of thousands of rows comes in moments
            f.lstDestinations.Items.Add("with recursive n(x) as (select 1 union all select x + 1 from n where x < 3000) select x, 'n' || x from n")
            Dim clock = Diagnostics.Stopwatch.StartNew()
            f.btnGenerate.PerformClick()
            Assert.InRange(clock.ElapsedMilliseconds, 0, 10000)
            ' Two pieces mean a single Missing header, so the content is replaced, not appended
            ' to.
            Assert.Equal(2, f.txtContent.Text.Split({"\Missing.csv"}, StringSplitOptions.None).Length)
            ' 3000 is the last row that the recursive query yields.
            Assert.Contains(vbCrLf & "3000;""n3000"";" & vbCrLf, f.txtContent.Text)
        End Using
    End Sub

End Class
