Imports System.Data.OleDb

''' <summary>
''' The form connects to an OLE DB source and lists its tables. The user builds a list of tables or
''' SQL statements to export, and generating runs each entry, appends its rows as delimited text to
''' txtContent and shows all results as tables of one DataSet in dgMain.
''' </summary>
Public Class frmExporter
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The source connection is created by btnLoad_Click, reused by exportData and closed when the
    ''' form closes.
    ''' </summary>
    Private objSource As OleDbConnection
    Private objDest As OleDbConnection
    ''' <summary>
    ''' Index of the TABLE_NAME column in rows from GetOleDbSchemaTable(OleDbSchemaGuid.Tables),
    ''' whose first columns are TABLE_CATALOG, TABLE_SCHEMA, TABLE_NAME and TABLE_TYPE.
    ''' </summary>
    Private Const TABLE_NAME_COL As Integer = 2

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Form Events"

    Private Sub frmExporter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormManagement.LoadFormSettings(Me)
    End Sub

    Private Sub frmExporter_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FormManagement.SaveFormSettings(Me)
        ' The connections are Nothing until Load has been clicked, hence the checks before
        ' closing.
        If objSource IsNot Nothing Then objSource.Close()
        If objDest IsNot Nothing Then objDest.Close()
    End Sub

#End Region

    Private Sub lblTables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTables.Click

    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        ' The first click creates and opens the connection. Later clicks close it before assigning
        ' the new string, because ConnectionString can only be changed while the connection is
        ' closed.
        If objSource Is Nothing Then
            objSource = New OleDbConnection(SourceConnectionString.Text)
            objSource.Open()
        Else
            objSource.Close()
            objSource.ConnectionString = SourceConnectionString.Text
            objSource.Open()
        End If

        Dim i As Integer = 0
        ' Nothing leaves catalog, schema and table name unrestricted, and the fourth restriction
        ' keeps only rows whose type is "TABLE", which leaves out views and system tables.
        Dim objDataTable As DataTable = objSource.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})

        ' Clearing first keeps a reload from listing tables twice.
        lstTables.Items.Clear()
        For i = 0 To objDataTable.Rows.Count - 1
            lstTables.Items.Add(objDataTable.Rows(i).Item(TABLE_NAME_COL))
        Next

    End Sub

    Private Sub btnAddTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddTable.Click
        Dim x As String
        ' Checked tables are copied, not moved, so adding one twice lists it twice.
        ' btnGenerate_Click then exports it to text twice but adds it to the DataSet once.
        For Each x In lstTables.CheckedItems
            lstDestinations.Items.Add(x)
        Next
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' Checked items are collected first because removing from Items while enumerating
        ' CheckedItems would change the collection being enumerated.
        Dim remove As New Collection
        Dim x As String
        For Each x In lstDestinations.CheckedItems
            remove.Add(x)
        Next
        For Each x In remove
            lstDestinations.Items.Remove(x)
        Next
    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        Dim i As Integer
        For i = 0 To lstTables.Items.Count - 1
            lstTables.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub btnAddSQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If lstTables.CheckedItems.Count = 0 Then Exit Sub

        ' The suggested query names the first checked table, and an empty reply, as from Cancel,
        ' adds nothing.
        Dim s As String = InputBox("Please enter an SQL Statement: ", "SQL Statement", "Select * From " + lstTables.CheckedItems.Item(0))
        If s = "" Then Exit Sub

        lstDestinations.Items.Add(s, False)
    End Sub

    ''' <summary>
    ''' Each element of colorCodes is an array whose index 0 is an HTML colour string and whose
    ''' other elements are terms. Every case-insensitive match of a term takes that colour, and
    ''' later entries recolour overlapping text.
    ''' </summary>
    Public Sub ColorizeRichText(ByVal colorCodes As Array, ByVal rtf As RichTextBox)
        Dim i As Integer
        Dim colorCode As Array
        Dim loopCounter As Integer = 0
        Dim kwPos As Integer

        For Each colorCode In colorCodes
            For i = 1 To colorCode.Length - 1 Step 1
                kwPos = InStr(rtf.Text, colorCode(i), vbTextCompare)

                While kwPos > 0
                    rtf.Select(kwPos - 1, Len(colorCode(i)))
                    rtf.SelectionColor = System.Drawing.ColorTranslator.FromHtml(colorCode(0))
                    ' InStr is 1-based and Select is 0-based, hence kwPos - 1 above. A match at
                    ' kwPos = 5 of length 3 selects from index 4, and the next search starts at 8.
                    kwPos = InStr(kwPos + Len(colorCode(i)), rtf.Text, colorCode(i), vbTextCompare)
                    ' loopCounter is never reset, so it counts matches across every term and color.
                    ' Once it passes 10000, each later term gets at most one highlight.
                    loopCounter = loopCounter + 1
                    If loopCounter > 10000 Then Exit While ' If for some strange reason we get into an infinite loop.
                End While

            Next
        Next
    End Sub

    Private Sub btnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerate.Click
        Dim ds As New DataSet
        lstErrors.Items.Clear()
        txtContent.Text = ""

        ' An entry runs as SQL when it contains "select" anywhere, ignoring case. A table named
        ' "Selections" would therefore be sent as SQL text rather than quoted into a query.
        For Each x As String In lstDestinations.Items
            Dim dt As DataTable = exportData(x, txtContent, InStr(x, "select", vbTextCompare) > 0)
            ' exportData returns Nothing only when the source connection is missing or closed. A
            ' failing query still yields an empty table, which is added here.
            If dt IsNot Nothing AndAlso Not ds.Tables.Contains(x) Then
                dt.TableName = x
                ds.Tables.Add(dt)
            End If
        Next
        dgMain.DataSource = ds
    End Sub

    ''' <summary>
    ''' exportData builds the query, fills a table, appends a filename header and the rows to t, and
    ''' returns the table. A failed Fill is logged to lstErrors and the header is still written for
    ''' the empty table.
    ''' </summary>
    Function exportData(tblName As String, t As TextBox, isSQL As Boolean) As DataTable
        If objSource Is Nothing Then Return Nothing
        If objSource.State <> ConnectionState.Open Then Return Nothing

        Dim odbCmd As OleDbCommand
        Dim oaDA As OleDbDataAdapter
        Dim sql As String

        If isSQL Then
            sql = tblName
        Else
            ' QuoteIdentifier takes the provider's quote characters from the open connection, so
            ' table names with spaces or reserved words still work.
            sql = "select * from " & New OleDbCommandBuilder().QuoteIdentifier(tblName, objSource)
        End If

        odbCmd = New OleDbCommand(sql, objSource)

        oaDA = New OleDbDataAdapter(odbCmd)

        Dim dtbl As New Data.DataTable

        Try
            oaDA.Fill(dtbl) 'populates dataset
        Catch ex As Exception
            lstErrors.Items.Add("Error: Table=" & tblName & ";" & ex.Message)
        End Try


        ' This trailing backslash is written back into the visible destDir text.
        If Not destDir.Text.EndsWith("\") Then
            destDir.Text &= "\"
        End If


        ' The filename appears only as a header line in the text box.
        t.Text &= "'----filename: " & destDir.Text & tblName & ".csv" & AppExt.GetNewLines(1)

        Dim dRow As DataRow
        Dim i As Integer
        For Each dRow In dtbl.Rows
            For i = 0 To dRow.ItemArray.Length - 1 Step 1
                ' Numbers are written bare and other values quoted, with a delimiter after every
                ' field, and quotes inside a value doubled. A row (1, a"bc) with "," gives 1,"a""bc",
                ' AppendText adds at the end; setting the whole Text for each field takes time that
                ' grows with the square of the rows.
                If IsNumeric(dRow(i)) Then
                    t.AppendText(dRow(i) & txtDelimiter.Text)
                Else
                    t.AppendText("""" & Replace(dRow(i) & "", """", """""") & """" & txtDelimiter.Text)
                End If
            Next
            t.AppendText(AppExt.GetNewLines(1))
        Next

        ' Three new lines separate one table's block from the next.
        t.Text &= AppExt.GetNewLines(3)

        oaDA.Dispose()
        Return dtbl
    End Function

    Private Sub lblOption3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblOption3.Click

    End Sub

    Private Sub tpOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tpOptions.Click

    End Sub

    ''' <summary>
    ''' No return type is declared, so the Boolean comparison is returned as Object.
    ''' </summary>
    Function isNewProject()
        Return (action.Text = "new_project")
    End Function

    Function isExistingProject()
        Return (action.Text = "existing_project")
    End Function

    Private Sub destDir_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles destDir.SelectedIndexChanged

    End Sub
End Class
