' Builds a Windows batch script of Rails commands from the tables of an OLE DB data source. Load
' opens the source connection, or reopens it with a new connection string, and lists its user
' tables. The user moves checked table names into a destination list. The Rails button then turns
' the Ruby directory into drive and cd commands and calls addRailsTable for each destination,
' which appends a scaffold line built from that table's column schema. The returned schema tables
' are collected into a DataSet for the grid. addRailsTable depends on objSource, which only Load
' opens and which is closed when the form closes.
Imports System.Data.OleDb

Public Class frmRails
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' objSource is created and opened by btnLoad_Click and read by addRailsTable, so scaffolding
    ''' needs Load to have run first.
    ''' </summary>
    Private objSource, objDest As OleDb.OleDbConnection
    ''' <summary>
    ''' Index of TABLE_NAME in the OLE DB Tables schema rowset, after TABLE_CATALOG (0) and
    ''' TABLE_SCHEMA (1).
    ''' </summary>
    Const TABLE_NAME_COL = 2

#Region " Windows Form Designer generated code "

    Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

    Private Sub frmRails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormManagement.LoadFormSettings(Me)
    End Sub

    Private Sub frmRails_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FormManagement.SaveFormSettings(Me)

        ' The connections are Nothing if Load was never clicked, hence the checks.
        If objSource IsNot Nothing Then
            objSource.Close()
        End If
        If objDest IsNot Nothing Then
            objDest.Close()
        End If
    End Sub

    Private Sub lblTables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTables.Click

    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click

        ' An OleDbConnection's ConnectionString can only be set while closed, so a reload closes
        ' the existing connection before changing and reopening it.
        If objSource Is Nothing Then
            objSource = New OleDbConnection(SourceConnectionString.Text)
            objSource.Open()
        Else
            objSource.Close()
            objSource.ConnectionString = SourceConnectionString.Text
            objSource.Open()
        End If

        Dim dt As DataTable
        ' Restrictions run catalog, schema, name, type; only the type is fixed, to "TABLE", so
        ' views and system tables are left out.
        dt = objSource.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})

        Dim i As Integer = 0

        ' Clearing first keeps repeated loads from duplicating names.
        lstTables.Items.Clear()
        For i = 0 To dt.Rows.Count - 1
            lstTables.Items.Add(dt.Rows.Item(i).Item(TABLE_NAME_COL))
        Next

    End Sub

    Private Sub btnAddTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddTable.Click
        Dim item As String

        ' Duplicates are not filtered here; btnRails_Click adds only one grid table per name.
        For Each item In lstTables.CheckedItems
            lstDestinations.Items.Add(item)
        Next
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' Checked items are copied first, because removing items while enumerating CheckedItems
        ' would change that collection mid-loop.
        Dim itemcol As Collection = New Collection
        Dim item As String

        For Each item In lstDestinations.CheckedItems
            itemcol.Add(item)
        Next
        For Each item In itemcol
            lstDestinations.Items.Remove(item)
        Next
    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        Dim i As Integer

        For i = 0 To lstTables.Items.Count - 1
            ' items become checked as the checkstate changes
            lstTables.SetItemChecked(i, True)
        Next i

    End Sub

    ''' <summary>
    ''' The default query uses the first checked table. Cancel returns "", which adds nothing.
    ''' btnRails_Click later rejects any entry containing "select".
    ''' </summary>
    Private Sub btnAddSQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If lstTables.CheckedItems.Count = 0 Then Exit Sub
        Dim t As String = InputBox("Please enter an SQL Statement: ", "SQL Statement", "Select * From " + lstTables.CheckedItems(0))
        If t <> "" Then
            lstDestinations.Items.Add(t, False)
        End If
    End Sub

    ''' <summary>
    ''' Each element of colorCodes is an array whose item 0 is an HTML colour string and whose items
    ''' 1 and on are keywords. InStr is 1-based and case-insensitive. For the text "Select x" and
    ''' the keyword "select", kwPos is 1, so Select(0, 6) is called and the next search starts at 7.
    ''' </summary>
    Public Sub ColorizeRichText(ByVal colorCodes As Array, ByVal rtf As RichTextBox)
        Dim kwPos As Integer
        Dim loopCounter As Integer = 0

        For Each colorCode As Array In colorCodes
            ' Let's gather keywords (i=1) and the color they should use (i=0)
            For i As Integer = 1 To colorCode.Length - 1

                ' Get the position of the first keyword in the text
                kwPos = InStr(rtf.Text, colorCode(i), CompareMethod.Text)

                ' A keyword was found
                While kwPos > 0

                    ' Select the keyword
                    rtf.Select(kwPos - 1, Len(colorCode(i)))

                    ' Change the keyword style
                    rtf.SelectionColor = ColorTranslator.FromHtml(colorCode(0))

                    ' Look for the next keyword in the text
                    kwPos = InStr(kwPos + Len(colorCode(i)), rtf.Text, colorCode(i), CompareMethod.Text)

                    ' Temporary safe loop checker
                    loopCounter += 1
                    ' loopCounter is never reset between keywords, so the 10000 cap counts matches
                    ' across all colour codes together.
                    If loopCounter > 10000 Then Exit While
                End While

            Next
        Next
    End Sub

    Private Sub btnRails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRails.Click
        ' Lines starting with ":" are batch labels, so they act as comments and do not run.
        txtRails.Text = ":Rails Batch File - Generated by PELRAREL SDK Accessories (c) Sample Author." + AppExt.GetNewLines(1)
        txtRails.Text += ":Comments--------------" + AppExt.GetNewLines(1)
        txtRails.Text += ":1. Create a new Rails project 'rails new appName' " + AppExt.GetNewLines(1)
        txtRails.Text += ":1. Then for-each  'rails new appName' " + AppExt.GetNewLines(1)
        txtRails.Text += ":----------------------" + AppExt.GetNewLines(1)

        Dim ds As New DataSet()
        ' For "C:\Ruby\apps" the parts are "C:", "Ruby" and "apps". These produce "C:", "cd\", "cd
        ' Ruby" and "cd apps": a part holding a colon switches drive and goes to its root. A
        ' trailing backslash leaves an empty part and a bare "cd" line.
        Dim par As String() = Split(rubyDir.Text, "\")

        Dim i As Integer = 0
        For i = 0 To par.Length - 1
            If InStr(par(i), ":", CompareMethod.Text) > 0 Then
                txtRails.Text += par(i) + AppExt.GetNewLines(1)
                txtRails.Text += "cd\" + AppExt.GetNewLines(1)
            Else
                txtRails.Text += "cd " + par(i) + AppExt.GetNewLines(1)
            End If
        Next i


        ' For an existing project the script skips "rails new" and the controller, but still
        ' changes into the project folder.
        If isNewProject() Then
            txtRails.Text += "rails new " + RailsProjectName.Text + AppExt.GetNewLines(1)
        End If
        txtRails.Text += "cd " + RailsProjectName.Text + AppExt.GetNewLines(1)

        txtRails.Text += "" + AppExt.GetNewLines(1)

        If isNewProject() Then
            txtRails.Text += ("rails generate controller home index" + AppExt.GetNewLines(1))
            txtRails.Text += "rename index.html index.html.pelrarel.old" + AppExt.GetNewLines(1)
        End If


        Dim tbl As DataTable

        lstErrors.Items.Clear()

        Dim s As String
        For Each s In lstDestinations.Items
            ' Any entry containing "select" anywhere, ignoring case, is refused. This includes a
            ' table named "Selections".
            If InStr(s, "select", CompareMethod.Text) <> 0 Then
                lstErrors.Items.Add("Error - Cannot insert SQL Statement here.")

            Else
                tbl = addRailsTable(s, txtRails)
                ' A table listed twice gets one grid table, and none comes without a connection.
                If tbl IsNot Nothing AndAlso Not ds.Tables.Contains(s) Then
                    tbl.TableName = s
                    ds.Tables.Add(tbl)
                End If
                txtRails.Text += AppExt.GetNewLines(3)
                txtRails.Text += ":------------------------------>" + AppExt.GetNewLines(2)

            End If
        Next

        ' Migration runs once, after every scaffold line has been written.
        txtRails.Text += vbCrLf + "rake db:migrate" + AppExt.GetNewLines(1)

        If isNewProject() Then
            txtRails.Text += "Echo--- Manually Edit config/route.rb to add 'root :to home#index'"
        End If

        ' The grid shows each table's column schema (one row per column), not its data.
        dgMain.DataSource = ds
    End Sub


    ''' <summary>
    ''' Returns Nothing when no connection is open, a table named "Error" when the query fails, and
    ''' otherwise the reader's schema table. The query is run only to obtain that schema.
    ''' </summary>
    Public Function addRailsTable(ByVal tblName As String, ByVal t As RichTextBox) As DataTable

        If objSource Is Nothing Then Exit Function
        If objSource.State <> ConnectionState.Open Then Exit Function


        ' build the query with the table name quoted as an identifier
        Dim sql As String = "select * from " & New OleDb.OleDbCommandBuilder().QuoteIdentifier(tblName, objSource)

        ' get the source data
        Dim objSourceCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand(sql, objSource)

        Dim objSourceReader As OleDb.OleDbDataReader

        Try
            ' On failure no scaffold text is appended. The caller still names the "Error" table
            ' after tblName and adds it to the grid.
            objSourceReader = objSourceCommand.ExecuteReader()
        Catch e As Exception
            lstErrors.Items.Add("Error loading: " + sql)

            Return New DataTable("Error")
        End Try

        Dim s As String
        Dim dt As DataTable
        dt = objSourceReader.GetSchemaTable()

        Dim dr As DataRow
        Dim isID = False

        ' tblName is written unchanged as the scaffold model name.
        t.Text += "rails generate scaffold " + tblName + " "

        For Each dr In dt.Rows
            s = LCase$(dr("ColumnName"))

            ' Names are lowercased. A name ending in "id" becomes id:primary_key at ordinal 0.
            ' Elsewhere the suffix is rewritten, so "CustomerID" becomes customer_id:type, and a
            ' column "paid" at ordinal 3 becomes pa_id.
            isID = s.Length >= 2 AndAlso s.Substring(s.Length - 2, 2) = "id"
            If isID And dr("ColumnOrdinal") = 0 Then
                t.Text += " id:primary_key "
            ElseIf isID And dr("ColumnOrdinal") > 0 Then
                ' dataType holds a System.Type, so ToString gives text such as "System.Int32" for
                ' MapRailsType to translate. MapRailsType also receives lstErrors.
                Dim n As Object = dr("dataType")
                t.Text += " " + s.Substring(0, s.Length - 2) + "_id" & ":" + RailsLib.MapRailsType(n.ToString(), lstErrors) & " "
            Else
                Dim n As Object = dr("dataType")
                t.Text += " " + s & ":" + RailsLib.MapRailsType(n.ToString(), lstErrors) & " "
            End If

        Next

        ' clean up
        objSourceReader.Close()

        Return dt

    End Function

    Private Sub lblOption3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblOption3.Click

    End Sub

    Private Sub tpOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tpOptions.Click

    End Sub

    ''' <summary>
    ''' Only the exact text "new_project", the combo's first item and initial text, counts; anything
    ''' else takes the existing-project path.
    ''' </summary>
    Function isNewProject()
        Return (action.Text = "new_project")
    End Function

    Function isExistingProject()
        ' Both checks need an exact match, so any other combo text makes both return False.
        Return (action.Text = "existing_project")
    End Function


    Private Sub rubyDir_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rubyDir.SelectedIndexChanged

    End Sub
End Class
