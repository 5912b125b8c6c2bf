''' <summary>
''' Drives the data transfer tool, opened from its menu item, against the temporary shop database,
''' which holds the tables Customers and Orders and the view Customer Names. Each test fills the
''' destination list with Load, Select All and Add Table, presses the button under test, then reads
''' the tool's lists, text boxes and grid. The tests cover the XML transfer script with its
''' coloring, and the Rails migration script with the errors it lists.
''' </summary>
Public Class DTATests

    <Fact>
    Public Sub LoadListsTheTablesAndTheButtonsMoveThem()
        Using main As New frmMain
            Dim f = OpenTool(Of frmDTA)(main, main.mnuDTA)
            LoadAndAddAll(f.SourceConnectionString, f.btnLoad, f.btnSelectAll, f.btnAddTable)
            ' Select All checks both listed tables, and the view is never listed, so the count is
            ' two, not three.
            Assert.Equal(2, f.lstTables.CheckedItems.Count)

            ' A second Load lists the tables again without doubling them, and it leaves the
            ' destinations as they were.
            f.btnLoad.PerformClick()
            Assert.Equal({"Customers", "Orders"}, Items(f.lstTables.Items))
            Assert.Equal({"Customers", "Orders"}, Items(f.lstDestinations.Items))

            f.lstDestinations.SetItemChecked(0, True)
            f.btnRemove.PerformClick()
            Assert.Equal({"Orders"}, Items(f.lstDestinations.Items))
        End Using
    End Sub

    <Fact>
    Public Sub AddSqlAddsTheAnswerToTheDestinations()
        Using main As New frmMain
            Dim f = OpenTool(Of frmDTA)(main, main.mnuDTA)
            f.SourceConnectionString.Text = ConnectionString()
            f.btnLoad.PerformClick()
            Dim cancel As Action(Of Form) = Sub(box) box.CancelButton.PerformClick()
            ' Nothing is checked yet, so no input box opens and ClickAndAnswer returns false.
            Assert.False(ClickAndAnswer(f.btnAddSQL, cancel))

            f.lstTables.SetItemChecked(1, True)
            Dim asked As String = Nothing
            ' With Orders checked at index 1 (tables come back sorted by name), the box opens
            ' holding a query built from the table name, and accepting it unchanged adds that
            ' query.
            Assert.True(ClickAndAnswer(f.btnAddSQL,
                Sub(box)
                    asked = box.Controls.OfType(Of TextBox).Single().Text
                    box.AcceptButton.PerformClick()
                End Sub))
            Assert.Equal("Select * From Orders", asked)

            ' Cancelling the box, or accepting it with empty text, adds nothing, as the single
            ' item left at the end confirms.
            Assert.True(ClickAndAnswer(f.btnAddSQL, cancel))
            Assert.True(ClickAndAnswer(f.btnAddSQL,
                Sub(box)
                    box.Controls.OfType(Of TextBox).Single().Text = ""
                    box.AcceptButton.PerformClick()
                End Sub))
            Assert.Equal({"Select * From Orders"}, Items(f.lstDestinations.Items))
        End Using
    End Sub

    <Fact>
    Public Sub DTAXmlHoldsTheOptionsAndOneActionPerDestination()
        Using main As New frmMain
            Dim f = OpenTool(Of frmDTA)(main, main.mnuDTA)
            LoadAndAddAll(f.SourceConnectionString, f.btnLoad, f.btnSelectAll, f.btnAddTable)
            f.lstDestinations.Items.Add("select Name from Customers")
            ' The ampersand and angle brackets must be escaped in the script, and parsing it back
            ' below checks that the last action's attribute and text both decode to this exact
            ' SQL.
            Dim sql As String = "select Name from Customers where Name <> 'B&o'"
            f.lstDestinations.Items.Add(sql)
            f.btnRegenXML.PerformClick()

            Dim script As String = f.txtScript.Text
            Assert.StartsWith("<datatransferscript ", script)
            Assert.Contains(" SourceConnectionString=""" & f.SourceConnectionString.Text & """", script)
            Assert.Contains(" ServerMapPath=""."" ", script)
            Assert.Contains(" transferMode=""usesqlinsert"" ", script)
            Assert.Contains(" action=""transfer"" ", script)
            ' A table destination becomes a select of every column, named after the table, while
            ' an SQL destination serves as both its tableName and its text.
            Assert.Contains("<action tableName=""Customers"">select * from Customers</action>", script)
            Assert.Contains("<action tableName=""Orders"">select * from Orders</action>", script)
            Assert.Contains("<action tableName=""select Name from Customers"">select Name from Customers</action>", script)
            Assert.EndsWith("</datatransferscript>", script)
            Dim action = Xml.Linq.XElement.Parse(script).Elements("action").Last()
            Assert.Equal({sql, sql}, {action.Attribute("tableName").Value, action.Value})

            ' Offset 1 skips the opening angle bracket, so this selects the element name, which is
            ' expected in navy, while attribute names are expected in red.
            f.txtScript.Select(1, "datatransferscript".Length)
            Assert.Equal(Color.Navy.ToArgb(), f.txtScript.SelectionColor.ToArgb())
            f.txtScript.Select(script.IndexOf("tableName"), "tableName".Length)
            Assert.Equal(Color.Red.ToArgb(), f.txtScript.SelectionColor.ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub RailsMigrationMapsEachColumnAndListsWhatItCannotUse()
        Using main As New frmMain
            Dim f = OpenTool(Of frmDTA)(main, main.mnuDTA)
            LoadAndAddAll(f.SourceConnectionString, f.btnLoad, f.btnSelectAll, f.btnAddTable)
            f.lstDestinations.Items.Add("Missing")
            f.lstDestinations.Items.Add("select Name from Customers")
            f.btnRails.PerformClick()

            Dim script As String = f.txtRails.Text
            Dim tab As String = vbTab
            Assert.Contains("class CreateCustomers < ActiveRecord::Migration", script)
            Assert.Contains("create_table :Orders do |t|", script)
            ' The key column becomes t.primary_key :id after three tabs; other names go to lower
            ' case with underscores, so CustomerID gives customer_id.
            Assert.Contains(tab & tab & tab & "t.primary_key :id" & vbCrLf, script)
            Assert.Contains("t.string" & tab & ":name" & vbCrLf, script)
            Assert.Contains("t.datetime" & tab & ":born" & vbCrLf, script)
            Assert.Contains("t.boolean" & tab & ":active" & vbCrLf, script)
            Assert.Contains("t.integer" & tab & ":customer_id" & vbCrLf, script)
            Assert.Contains("t.decimal" & tab & ":total" & vbCrLf, script)
            ' Weight is declared double, and its System.Double type has no mapping, so it falls
            ' back to string and adds the fieldnotfound error below.
            Assert.Contains("t.string" & tab & ":weight" & vbCrLf, script)
            Assert.Contains("t.timestamps", script)
            ' Errors keep destination order: first the unmapped column, then the missing table as
            ' the query that failed, then the SQL statement.
            Assert.Equal({"fieldnotfound-type=System.Double", "Error loading: select * from [Missing]", "Error - Cannot insert SQL Statement here."},
                         Items(f.lstErrors.Items))

            Dim grid = DirectCast(f.dgMain.DataSource, DataSet)
            Assert.Equal({"CustomerID", "Name", "Born", "Active"},
                         grid.Tables("Customers").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("ColumnName"))).ToArray())

            ' the same tables added twice, then a reload that fails with them still listed
            f.btnAddTable.PerformClick()
            f.btnRails.PerformClick()
            Assert.Equal(3, DirectCast(f.dgMain.DataSource, DataSet).Tables.Count)
            f.SourceConnectionString.Text = "Data Source=/nonexistent/shop.db"
            ' The stub connection opens with FailIfMissing, so a file that does not exist throws
            ' instead of being created empty.
            Assert.ThrowsAny(Of Exception)(Sub() f.btnLoad.PerformClick())
            f.btnRails.PerformClick()
            Assert.Contains("class CreateOrders", f.txtRails.Text)
        End Using
    End Sub

End Class
