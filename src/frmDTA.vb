' Lets the user open an OLE DB source, list its user tables in a checked list, and build a
' destination list from checked tables or typed SQL statements. From that list it writes either an
' XML transfer script into txtScript or a Rails migration script into txtRails. The source
' connection is held in a field: btnLoad opens it, addRailsTable reads schemas through it, and the
' form's Closed handler closes it. Rails generation only emits columns once btnLoad has opened the
' connection, and both generators finish by colorizing txtScript.
Imports System.Data.OleDb

Public Class frmDTA
    Dim objSource As OleDbConnection
    Dim objDest As OleDbConnection
    ''' <summary>
    ''' Index of TABLE_NAME in the OLE DB Tables schema rowset, which comes after TABLE_CATALOG and
    ''' TABLE_SCHEMA.
    ''' </summary>
    Const TABLE_NAME_COL As Integer = 2

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmDTA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormManagement.LoadFormSettings(Me)
    End Sub

    ''' <summary>
    ''' Settings are saved first, then any open connections are closed so nothing stays open after
    ''' the form goes away.
    ''' </summary>
    Private Sub frmDTA_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FormManagement.SaveFormSettings(Me)
        If Not objSource Is Nothing Then
            objSource.Close()
        End If
        If Not objDest Is Nothing Then
            objDest.Close()
        End If
    End Sub

    Private Sub lblTables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTables.Click

    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        'Load Tables

        Dim i As Integer
        'Note: keep this synced up with all other connection strings in code
        'if objSource has changed since last call, close, then readd

        If objSource Is Nothing Then
            objSource = New OleDbConnection(SourceConnectionString.Text)
            objSource.Open()
        Else
            ' An OleDbConnection's ConnectionString can't be changed while it is open, so a reload
            ' closes it, takes the current text and reopens it.
            objSource.Close()
            objSource.ConnectionString = SourceConnectionString.Text
            objSource.Open()
        End If

        ' The restriction order is catalog, schema, table name, table type; "TABLE" leaves out
        ' views and system tables.
        Dim tblUserTables As DataTable = objSource.GetOleDbSchemaTable _
            (OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})

        lstTables.Items.Clear()
        ' Each schema row is one user table; the list is rebuilt from scratch on every load.
        For i = 0 To tblUserTables.Rows.Count - 1
            lstTables.Items.Add(tblUserTables.Rows(i).Item(TABLE_NAME_COL))
        Next

        'DO NOT close the connection as data readers are still busy

    End Sub

    Private Sub btnAddTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddTable.Click
        Dim item As String

        ' Nothing checks for duplicates, so a table added twice appears twice in the destinations.
        For Each item In lstTables.CheckedItems
            lstDestinations.Items.Add(item)
        Next

    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        Dim item As String

        ' Checked items are copied out first because removing from Items while enumerating
        ' CheckedItems would break that enumeration.
        Dim matching As Collection = New Collection()

        For Each item In lstDestinations.CheckedItems
            matching.Add(item)
        Next

        For Each item In matching
            lstDestinations.Items.Remove(item)
        Next

    End Sub

    Private Sub btnRegen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegenXML.Click
        Dim item As String
        Dim sqlAction As String

        'write xml based on selected items and user options
        txtScript.Text = "<datatransferscript "
        'write out options
        'note xml is case sensative

        txtScript.Text = txtScript.Text & FormManagement.TraverseThruControls(Me)
        txtScript.Text = txtScript.Text & ">" + vbCrLf

        For Each item In lstDestinations.Items
            'only add select statements if it doesn't have them already
            If InStr(item, "select", CompareMethod.Text) Then
                sqlAction = item
            Else
                sqlAction = "select * from " & item
            End If
            ' Both values are escaped so quotes, ampersands and angle brackets can't break the
            ' XML; for a typed statement the tableName attribute holds the whole SQL text.
            txtScript.Text = txtScript.Text + vbCrLf & "<action tableName=""" & Security.SecurityElement.Escape(item) & """>" _
                & Security.SecurityElement.Escape(sqlAction) & "</action>" & vbCrLf
        Next
        txtScript.Text = txtScript.Text & "</datatransferscript>"

        ColorizeScript()

    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        Dim i As Integer
        For i = 0 To lstTables.Items.Count - 1
            lstTables.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub btnAddSQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddSQL.Click
        Dim strSQL As String
        If lstTables.CheckedItems.Count = 0 Then
            Exit Sub
        End If
        ' Only the first checked table is offered in the default statement; cancelling the box
        ' returns an empty string, which adds nothing.
        strSQL = InputBox("Please enter an SQL Statement: ", "SQL Statement", "Select * From " + lstTables.CheckedItems(0))
        If strSQL = "" Then
            Exit Sub
        Else
            lstDestinations.Items.Add(strSQL, False)
        End If
    End Sub

    Private Sub ColorizeScript()
        'this function colorizes the script
        Dim colorCodes() As Array = New Array(1) {DTAColors.DTAScript.blueColor, DTAColors.DTAScript.redColor}

        ColorizeRichText(colorCodes, txtScript)

    End Sub

    Public Sub ColorizeRichText(ByVal colorCodes As Array, ByVal rtf As RichTextBox)
        Dim k As Integer
        Dim myArr As Array
        Dim pos As Integer
        Dim myCounter As Integer = 0

        For Each myArr In colorCodes

            'This loop is used to parse out all elements of the blue and red arrays
            For k = 1 To myArr.Length - 1
                ' InStr is 1-based and compares case-insensitively, hence pos - 1 when selecting;
                ' each later search starts just past the previous match.
                pos = InStr(rtf.Text, myArr(k), CompareMethod.Text)
                'This loop is used to get the positions of the blue and red text
                Do While pos > 0
                    rtf.Select(pos - 1, Len(myArr(k)))
                    rtf.SelectionColor = ColorTranslator.FromHtml(myArr(0))
                    pos = InStr(pos + Len(myArr(k)), rtf.Text, myArr(k), CompareMethod.Text)
                    myCounter += 1
                    ' The counter spans every word and array in the call, so once it passes 10000
                    ' each further word has only its first match colored.
                    If myCounter > 10000 Then Exit Do
                Loop
            Next
        Next

    End Sub


    Private Sub btnRails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRails.Click
        txtRails.Text = "#Rails DB Migrate Script - Generated by DTA App (c) Alex Sample." & _
            GetNewLines(1)

        'create the comments
        txtRails.Text += ("#Comments--------------") & GetNewLines(1)
        txtRails.Text += ("#Each class should have its own file") & GetNewLines(1)
        txtRails.Text += ("#") & GetNewLines(1)
        txtRails.Text += ("#----------------------") & GetNewLines(1)

        Dim ds As New DataSet()
        'destination is rails file
        'lstDestinations stores class names
        Dim item As String
        Dim dt As DataTable

        lstErrors.Items.Clear()

        For Each item In lstDestinations.Items
            'check for selects here
            If InStr(item, "select", CompareMethod.Text) Then
                lstErrors.Items.Add("Error - Cannot insert SQL Statement here.")
                Continue For
            End If
            ' The name is used verbatim, so "users" gives "class Createusers".
            txtRails.Text += ("class Create" & item & " < ActiveRecord::Migration") & GetNewLines(1)
            txtRails.Text += (AppExt.GetTabs(1) & "def change") & GetNewLines(1)
            txtRails.Text += (AppExt.GetTabs(2) & "create_table :" & item & " do |t|") & GetNewLines(1)

            ' Column lines are written straight into txtRails; the result is Nothing when the
            ' connection isn't open, or an empty table named "Error" when the query fails.
            dt = addRailsTable(item, txtRails)
            ' The name check keeps a table listed twice from being added to the DataSet twice,
            ' which would throw.
            If dt IsNot Nothing AndAlso Not ds.Tables.Contains(item) Then
                dt.TableName = item
                ds.Tables.Add(dt)
            End If

            txtRails.Text += (AppExt.GetTabs(2) & "end") & GetNewLines(1)
            txtRails.Text += (AppExt.GetTabs(1) & "end") & GetNewLines(1)
            txtRails.Text += (AppExt.GetTabs(0) & "end") & GetNewLines(1)
            txtRails.Text += GetNewLines(3)

            txtRails.Text += "#------------------------------>" & GetNewLines(2)

        Next

        ' The grid shows one schema table per migrated table.
        dgMain.DataSource = ds
        ' This colors txtScript, not txtRails.
        ColorizeScript()
    End Sub

    ''' <summary>
    ''' Writes one Rails column line per source column into t and returns the reader's schema table,
    ''' one row per column.
    ''' </summary>
    Public Function addRailsTable(ByVal tblName As String, ByVal t As RichTextBox) As DataTable
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim tblSchema As DataTable
        Dim sqlStr As String
        Dim dr As DataRow
        Dim tableHasID As Boolean = False
        Dim railsDataType As Object
        Dim columnName As String


        If objSource Is Nothing Then
            Exit Function
        Else
            If objSource.State <> ConnectionState.Open Then
                Exit Function
            End If
        End If

        ' QuoteIdentifier uses the provider's quote characters, so names with spaces or reserved
        ' words still query.
        sqlStr = "select * from " & New OleDbCommandBuilder().QuoteIdentifier(tblName, objSource)
        cmd = New OleDbCommand(sqlStr, objSource)
        Try
            rdr = cmd.ExecuteReader()
        Catch ex As Exception
            lstErrors.Items.Add("Error loading: " & sqlStr)
            addRailsTable = New DataTable("Error")
            Exit Function
        End Try

        tblSchema = rdr.GetSchemaTable()

        tableHasID = False

        For Each dr In tblSchema.Rows
            'remove id from columnname
            columnName = LCase(dr("ColumnName"))
            ' A lowercased name ending in "id" at ordinal 0 becomes the primary key; later,
            ' "OrderID" becomes ":order_id" and keeps its mapped type.
            tableHasID = columnName.Length >= 2 AndAlso (columnName.Substring(columnName.Length - 2, 2) = "id")
            If tableHasID And (dr("ColumnOrdinal") = 0) Then
                t.Text += AppExt.GetTabs(3) & "t.primary_key :id"
            ElseIf tableHasID And (dr("ColumnOrdinal") > 0) Then
                railsDataType = dr("dataType")
                ' dataType holds a System.Type, so MapRailsType receives a full name such as
                ' "System.Int32" and reports problems into lstErrors.
                t.Text += AppExt.GetTabs(3) & "t." + RailsLib.MapRailsType(railsDataType.ToString(), lstErrors) + AppExt.GetTabs(1) + ":" + (columnName.Substring(0, columnName.Length - 2)) & "_id"
            Else
                railsDataType = dr("dataType")
                t.Text += AppExt.GetTabs(3) & "t." + RailsLib.MapRailsType(railsDataType.ToString(), lstErrors) + AppExt.GetTabs(1) + ":" + columnName
            End If
            t.Text += vbCrLf
        Next

        'by default add timestamps
        t.Text += AppExt.GetTabs(3) & "t.timestamps" & vbCrLf

        ' The reader must be closed before the next table, since the shared connection allows only
        ' one open data reader at a time.
        rdr.Close()

        Return tblSchema

    End Function

    ''' <summary>
    ''' No return type is declared, so the result comes back as Object.
    ''' </summary>
    Function GetNewLines(ByVal howmany As Integer)
        Return AppExt.GetNewLines(howmany)
    End Function

End Class
