Partial Class frmExporter
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblSource As System.Windows.Forms.Label
    Friend WithEvents tcMain As System.Windows.Forms.TabControl
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents lstTables As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblTables As System.Windows.Forms.Label
    Friend WithEvents btnAddTable As System.Windows.Forms.Button
    Friend WithEvents lstDestinations As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents tpSource As System.Windows.Forms.TabPage
    Friend WithEvents tpOptions As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblOption3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents action As System.Windows.Forms.ComboBox
    Friend WithEvents SourceConnectionString As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents lstErrors As System.Windows.Forms.ListBox
    Friend WithEvents lblErrors As System.Windows.Forms.Label
    Friend WithEvents dgMain As System.Windows.Forms.DataGrid
    Friend WithEvents tpContent As System.Windows.Forms.TabPage
    Friend WithEvents tpDatagrid As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDelimiter As System.Windows.Forms.TextBox
    Friend WithEvents btnGenerate As System.Windows.Forms.Button
    Friend WithEvents txtContent As System.Windows.Forms.TextBox
    Friend WithEvents destDir As System.Windows.Forms.ComboBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.SourceConnectionString = New System.Windows.Forms.TextBox()
        Me.lblSource = New System.Windows.Forms.Label()
        Me.tcMain = New System.Windows.Forms.TabControl()
        Me.tpSource = New System.Windows.Forms.TabPage()
        Me.btnSelectAll = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.lstDestinations = New System.Windows.Forms.CheckedListBox()
        Me.btnAddTable = New System.Windows.Forms.Button()
        Me.lblTables = New System.Windows.Forms.Label()
        Me.lstTables = New System.Windows.Forms.CheckedListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tpOptions = New System.Windows.Forms.TabPage()
        Me.txtDelimiter = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.action = New System.Windows.Forms.ComboBox()
        Me.lblOption3 = New System.Windows.Forms.Label()
        Me.destDir = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tpContent = New System.Windows.Forms.TabPage()
        Me.txtContent = New System.Windows.Forms.TextBox()
        Me.tpDatagrid = New System.Windows.Forms.TabPage()
        Me.dgMain = New System.Windows.Forms.DataGrid()
        Me.btnLoad = New System.Windows.Forms.Button()
        Me.btnGenerate = New System.Windows.Forms.Button()
        Me.lstErrors = New System.Windows.Forms.ListBox()
        Me.lblErrors = New System.Windows.Forms.Label()
        Me.tcMain.SuspendLayout()
        Me.tpSource.SuspendLayout()
        Me.tpOptions.SuspendLayout()
        Me.tpContent.SuspendLayout()
        Me.tpDatagrid.SuspendLayout()
        CType(Me.dgMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SourceConnectionString
        '
        Me.SourceConnectionString.Location = New System.Drawing.Point(8, 24)
        Me.SourceConnectionString.Name = "SourceConnectionString"
        Me.SourceConnectionString.Size = New System.Drawing.Size(576, 21)
        Me.SourceConnectionString.TabIndex = 0
        Me.SourceConnectionString.Text = ""
        '
        'lblSource
        '
        Me.lblSource.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSource.Location = New System.Drawing.Point(8, 8)
        Me.lblSource.Name = "lblSource"
        Me.lblSource.Size = New System.Drawing.Size(168, 16)
        Me.lblSource.TabIndex = 2
        Me.lblSource.Text = "Source Connection String"
        '
        'tcMain
        '
        Me.tcMain.Controls.Add(Me.tpSource)
        Me.tcMain.Controls.Add(Me.tpOptions)
        Me.tcMain.Controls.Add(Me.tpContent)
        Me.tcMain.Controls.Add(Me.tpDatagrid)
        Me.tcMain.Location = New System.Drawing.Point(8, 56)
        Me.tcMain.Name = "tcMain"
        Me.tcMain.SelectedIndex = 0
        Me.tcMain.Size = New System.Drawing.Size(632, 288)
        Me.tcMain.TabIndex = 4
        '
        'tpSource
        '
        Me.tpSource.Controls.Add(Me.btnSelectAll)
        Me.tpSource.Controls.Add(Me.btnRemove)
        Me.tpSource.Controls.Add(Me.lstDestinations)
        Me.tpSource.Controls.Add(Me.btnAddTable)
        Me.tpSource.Controls.Add(Me.lblTables)
        Me.tpSource.Controls.Add(Me.lstTables)
        Me.tpSource.Controls.Add(Me.Label1)
        Me.tpSource.Location = New System.Drawing.Point(4, 22)
        Me.tpSource.Name = "tpSource"
        Me.tpSource.Size = New System.Drawing.Size(624, 262)
        Me.tpSource.TabIndex = 0
        Me.tpSource.Text = "Source"
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Location = New System.Drawing.Point(416, 112)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(96, 24)
        Me.btnSelectAll.TabIndex = 10
        Me.btnSelectAll.Text = "Select All"
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(496, 232)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(120, 24)
        Me.btnRemove.TabIndex = 9
        Me.btnRemove.Text = "Remove Table(s)"
        '
        'lstDestinations
        '
        Me.lstDestinations.Location = New System.Drawing.Point(8, 144)
        Me.lstDestinations.Name = "lstDestinations"
        Me.lstDestinations.Size = New System.Drawing.Size(608, 84)
        Me.lstDestinations.TabIndex = 8
        '
        'btnAddTable
        '
        Me.btnAddTable.Location = New System.Drawing.Point(520, 112)
        Me.btnAddTable.Name = "btnAddTable"
        Me.btnAddTable.Size = New System.Drawing.Size(96, 24)
        Me.btnAddTable.TabIndex = 6
        Me.btnAddTable.Text = "Add Table (s)"
        '
        'lblTables
        '
        Me.lblTables.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTables.Location = New System.Drawing.Point(8, 8)
        Me.lblTables.Name = "lblTables"
        Me.lblTables.Size = New System.Drawing.Size(168, 16)
        Me.lblTables.TabIndex = 1
        Me.lblTables.Text = "Select Tables to Transfer"
        '
        'lstTables
        '
        Me.lstTables.Location = New System.Drawing.Point(8, 24)
        Me.lstTables.Name = "lstTables"
        Me.lstTables.Size = New System.Drawing.Size(608, 84)
        Me.lstTables.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 128)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Tables Added to Process"
        '
        'tpOptions
        '
        Me.tpOptions.Controls.Add(Me.txtDelimiter)
        Me.tpOptions.Controls.Add(Me.Label3)
        Me.tpOptions.Controls.Add(Me.GroupBox1)
        Me.tpOptions.Controls.Add(Me.action)
        Me.tpOptions.Controls.Add(Me.lblOption3)
        Me.tpOptions.Controls.Add(Me.destDir)
        Me.tpOptions.Controls.Add(Me.Label2)
        Me.tpOptions.Location = New System.Drawing.Point(4, 22)
        Me.tpOptions.Name = "tpOptions"
        Me.tpOptions.Size = New System.Drawing.Size(624, 262)
        Me.tpOptions.TabIndex = 2
        Me.tpOptions.Text = "Options"
        '
        'txtDelimiter
        '
        Me.txtDelimiter.Location = New System.Drawing.Point(8, 120)
        Me.txtDelimiter.Name = "txtDelimiter"
        Me.txtDelimiter.Size = New System.Drawing.Size(232, 21)
        Me.txtDelimiter.TabIndex = 9
        Me.txtDelimiter.Text = ","
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(136, 16)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Delimit String"
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleDescription = "optionGroup"
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 168)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(568, 64)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Other Options"
        '
        'action
        '
        Me.action.Items.AddRange(New Object() {"delimited"})
        Me.action.Location = New System.Drawing.Point(8, 72)
        Me.action.Name = "action"
        Me.action.Size = New System.Drawing.Size(232, 21)
        Me.action.TabIndex = 5
        Me.action.Text = "delimited"
        '
        'lblOption3
        '
        Me.lblOption3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOption3.Location = New System.Drawing.Point(8, 56)
        Me.lblOption3.Name = "lblOption3"
        Me.lblOption3.Size = New System.Drawing.Size(136, 16)
        Me.lblOption3.TabIndex = 4
        Me.lblOption3.Text = "Export Format"
        '
        'destDir
        '
        Me.destDir.Items.AddRange(New Object() {"E:\Ruby193"})
        Me.destDir.Location = New System.Drawing.Point(8, 24)
        Me.destDir.Name = "destDir"
        Me.destDir.Size = New System.Drawing.Size(232, 21)
        Me.destDir.TabIndex = 3
        Me.destDir.Text = "E:\Ruby193\wpcc\lib\assets"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Export Folder"
        '
        'tpContent
        '
        Me.tpContent.Controls.Add(Me.txtContent)
        Me.tpContent.Location = New System.Drawing.Point(4, 22)
        Me.tpContent.Name = "tpContent"
        Me.tpContent.Size = New System.Drawing.Size(624, 262)
        Me.tpContent.TabIndex = 3
        Me.tpContent.Text = "Content"
        '
        'txtContent
        '
        Me.txtContent.Location = New System.Drawing.Point(8, 8)
        Me.txtContent.Multiline = True
        Me.txtContent.Name = "txtContent"
        Me.txtContent.Size = New System.Drawing.Size(608, 248)
        Me.txtContent.TabIndex = 1
        Me.txtContent.Tag = "off"
        Me.txtContent.Text = ""
        Me.txtContent.WordWrap = False
        '
        'tpDatagrid
        '
        Me.tpDatagrid.Controls.Add(Me.dgMain)
        Me.tpDatagrid.Location = New System.Drawing.Point(4, 22)
        Me.tpDatagrid.Name = "tpDatagrid"
        Me.tpDatagrid.Size = New System.Drawing.Size(624, 262)
        Me.tpDatagrid.TabIndex = 4
        Me.tpDatagrid.Text = "Data Grid"
        '
        'dgMain
        '
        Me.dgMain.DataMember = ""
        Me.dgMain.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgMain.Location = New System.Drawing.Point(8, 8)
        Me.dgMain.Name = "dgMain"
        Me.dgMain.Size = New System.Drawing.Size(608, 248)
        Me.dgMain.TabIndex = 0
        '
        'btnLoad
        '
        Me.btnLoad.Location = New System.Drawing.Point(592, 24)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(48, 24)
        Me.btnLoad.TabIndex = 5
        Me.btnLoad.Text = "Load"
        '
        'btnGenerate
        '
        Me.btnGenerate.Location = New System.Drawing.Point(480, 352)
        Me.btnGenerate.Name = "btnGenerate"
        Me.btnGenerate.Size = New System.Drawing.Size(160, 24)
        Me.btnGenerate.TabIndex = 6
        Me.btnGenerate.Text = "Export Data from Database"
        '
        'lstErrors
        '
        Me.lstErrors.Location = New System.Drawing.Point(8, 384)
        Me.lstErrors.Name = "lstErrors"
        Me.lstErrors.Size = New System.Drawing.Size(632, 56)
        Me.lstErrors.TabIndex = 8
        '
        'lblErrors
        '
        Me.lblErrors.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErrors.Location = New System.Drawing.Point(8, 368)
        Me.lblErrors.Name = "lblErrors"
        Me.lblErrors.Size = New System.Drawing.Size(200, 16)
        Me.lblErrors.TabIndex = 9
        Me.lblErrors.Text = "Generation Errors:"
        '
        'frmExporter
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(648, 446)
        Me.Controls.Add(Me.lblErrors)
        Me.Controls.Add(Me.lstErrors)
        Me.Controls.Add(Me.btnLoad)
        Me.Controls.Add(Me.tcMain)
        Me.Controls.Add(Me.lblSource)
        Me.Controls.Add(Me.SourceConnectionString)
        Me.Controls.Add(Me.btnGenerate)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmExporter"
        Me.Text = "Create New Rails Project"
        Me.tcMain.ResumeLayout(False)
        Me.tpSource.ResumeLayout(False)
        Me.tpOptions.ResumeLayout(False)
        Me.tpContent.ResumeLayout(False)
        Me.tpDatagrid.ResumeLayout(False)
        CType(Me.dgMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
