''' <summary>
''' Drives the Rails project tool against the temporary shop database and checks the batch file it
''' writes. The file holds the folder lines, one scaffold command per table and the closing migrate
''' step, and the errors list names the destinations the tool cannot use.
''' </summary>
Public Class RailsTests

    <Fact>
    Public Sub LoadListsTheTablesAndTheButtonsMoveThem()
        Using main As New frmMain
            Dim f = OpenTool(Of frmRails)(main, main.mnuNewRailsProject)
            LoadAndAddAll(f.SourceConnectionString, f.btnLoad, f.btnSelectAll, f.btnAddTable)
            f.btnLoad.PerformClick()
            Assert.Equal({"Customers", "Orders"}, Items(f.lstTables.Items))
            Assert.Equal({"Customers", "Orders"}, Items(f.lstDestinations.Items))

            f.lstDestinations.SetItemChecked(1, True)
            f.btnRemove.PerformClick()
            Assert.Equal({"Customers"}, Items(f.lstDestinations.Items))
        End Using
    End Sub

    <Fact>
    Public Sub BatchFileHasTheFolderLinesAndOneScaffoldPerTable()
        Using main As New frmMain
            Dim f = OpenTool(Of frmRails)(main, main.mnuNewRailsProject)
            LoadAndAddAll(f.SourceConnectionString, f.btnLoad, f.btnSelectAll, f.btnAddTable)
            f.lstDestinations.Items.Add("Missing")
            f.lstDestinations.Items.Add("select Name from Customers")
            f.btnRails.PerformClick()

            Dim batch As String = f.txtRails.Text
            Assert.Contains(vbCrLf & "E:" & vbCrLf & "cd\" & vbCrLf & "cd Ruby193" & vbCrLf, batch)
            Assert.Contains(vbCrLf & "rails new myapp" & vbCrLf & "cd myapp" & vbCrLf, batch)
            Assert.Contains(vbCrLf & "rails generate controller home index" & vbCrLf, batch)
            ' Each column adds two spaces and then name:type, so every scaffold line ends in a
            ' space, and the double Weight falls back to string.
            Assert.Contains("rails generate scaffold Customers  id:primary_key  name:string  born:datetime  active:boolean " & vbCrLf, batch)
            Assert.Contains("rails generate scaffold Orders  id:primary_key  customer_id:integer  total:decimal  weight:string " & vbCrLf, batch)
            Assert.Contains(vbCrLf & "rake db:migrate" & vbCrLf & "Echo--- Manually Edit config/route.rb", batch)
            ' These are the same errors, in the same order, as the data transfer tool lists for
            ' its migration script.
            Assert.Equal({"fieldnotfound-type=System.Double", "Error loading: select * from [Missing]", "Error - Cannot insert SQL Statement here."},
                         Items(f.lstErrors.Items))
            Assert.Equal(3, DirectCast(f.dgMain.DataSource, DataSet).Tables.Count)

            ' the same tables added twice, then a reload that fails with them still listed
            f.btnAddTable.PerformClick()
            f.btnRails.PerformClick()
            Assert.Equal(3, DirectCast(f.dgMain.DataSource, DataSet).Tables.Count)
            f.SourceConnectionString.Text = "Data Source=/nonexistent/shop.db"
            ' The reload fails because the stub connection will not create a missing file.
            Assert.ThrowsAny(Of Exception)(Sub() f.btnLoad.PerformClick())
            f.btnRails.PerformClick()
            ' Generation still ends in the migrate step, with the old destinations kept.
            Assert.Contains("rake db:migrate", f.txtRails.Text)

            ' The item text is matched exactly. With this choice and no destinations, the batch
            ' skips creating the app but still changes into its folder.
            f.action.SelectedItem = "exisiting_project"
            f.lstDestinations.Items.Clear()
            f.btnRails.PerformClick()
            Assert.DoesNotContain("rails new myapp", f.txtRails.Text)
            Assert.Contains(vbCrLf & "cd myapp" & vbCrLf, f.txtRails.Text)
        End Using
    End Sub

End Class
