Partial Class frmDTA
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblSource As System.Windows.Forms.Label
    Friend WithEvents lblDest As System.Windows.Forms.Label
    Friend WithEvents tcMain As System.Windows.Forms.TabControl
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents lstTables As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblTables As System.Windows.Forms.Label
    Friend WithEvents btnAddTable As System.Windows.Forms.Button
    Friend WithEvents btnAddSQL As System.Windows.Forms.Button
    Friend WithEvents lstDestinations As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents tpSource As System.Windows.Forms.TabPage
    Friend WithEvents tpScript As System.Windows.Forms.TabPage
    Friend WithEvents tpOptions As System.Windows.Forms.TabPage
    Friend WithEvents txtScript As System.Windows.Forms.RichTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblOption3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DestinationConnectionString As System.Windows.Forms.TextBox
    Friend WithEvents ServerMapPath As System.Windows.Forms.TextBox
    Friend WithEvents skipIdentity As System.Windows.Forms.CheckBox
    Friend WithEvents action As System.Windows.Forms.ComboBox
    Friend WithEvents SourceConnectionString As System.Windows.Forms.TextBox
    Friend WithEvents transferMode As System.Windows.Forms.ComboBox
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents tpRailsMigration As System.Windows.Forms.TabPage
    Friend WithEvents txtRails As System.Windows.Forms.RichTextBox
    Friend WithEvents btnRegenXML As System.Windows.Forms.Button
    Friend WithEvents btnRails As System.Windows.Forms.Button
    Friend WithEvents lstErrors As System.Windows.Forms.ListBox
    Friend WithEvents lblErrors As System.Windows.Forms.Label
    Friend WithEvents tpDatagrid As System.Windows.Forms.TabPage
    Friend WithEvents dgMain As System.Windows.Forms.DataGrid
    Friend WithEvents lblOption1 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.SourceConnectionString = New System.Windows.Forms.TextBox
        Me.DestinationConnectionString = New System.Windows.Forms.TextBox
        Me.lblSource = New System.Windows.Forms.Label
        Me.lblDest = New System.Windows.Forms.Label
        Me.tcMain = New System.Windows.Forms.TabControl
        Me.tpSource = New System.Windows.Forms.TabPage
        Me.btnSelectAll = New System.Windows.Forms.Button
        Me.btnRemove = New System.Windows.Forms.Button
        Me.lstDestinations = New System.Windows.Forms.CheckedListBox
        Me.btnAddSQL = New System.Windows.Forms.Button
        Me.btnAddTable = New System.Windows.Forms.Button
        Me.lblTables = New System.Windows.Forms.Label
        Me.lstTables = New System.Windows.Forms.CheckedListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.tpOptions = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.skipIdentity = New System.Windows.Forms.CheckBox
        Me.action = New System.Windows.Forms.ComboBox
        Me.lblOption3 = New System.Windows.Forms.Label
        Me.transferMode = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ServerMapPath = New System.Windows.Forms.TextBox
        Me.lblOption1 = New System.Windows.Forms.Label
        Me.tpScript = New System.Windows.Forms.TabPage
        Me.txtScript = New System.Windows.Forms.RichTextBox
        Me.tpRailsMigration = New System.Windows.Forms.TabPage
        Me.txtRails = New System.Windows.Forms.RichTextBox
        Me.tpDatagrid = New System.Windows.Forms.TabPage
        Me.dgMain = New System.Windows.Forms.DataGrid
        Me.btnLoad = New System.Windows.Forms.Button
        Me.btnRegenXML = New System.Windows.Forms.Button
        Me.btnRails = New System.Windows.Forms.Button
        Me.lstErrors = New System.Windows.Forms.ListBox
        Me.lblErrors = New System.Windows.Forms.Label
        Me.tcMain.SuspendLayout()
        Me.tpSource.SuspendLayout()
        Me.tpOptions.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tpScript.SuspendLayout()
        Me.tpRailsMigration.SuspendLayout()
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
        'DestinationConnectionString
        '
        Me.DestinationConnectionString.Location = New System.Drawing.Point(8, 72)
        Me.DestinationConnectionString.Name = "DestinationConnectionString"
        Me.DestinationConnectionString.Size = New System.Drawing.Size(632, 21)
        Me.DestinationConnectionString.TabIndex = 1
        Me.DestinationConnectionString.Text = ""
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
        'lblDest
        '
        Me.lblDest.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDest.Location = New System.Drawing.Point(8, 56)
        Me.lblDest.Name = "lblDest"
        Me.lblDest.Size = New System.Drawing.Size(216, 16)
        Me.lblDest.TabIndex = 3
        Me.lblDest.Text = "Destination Connection String"
        '
        'tcMain
        '
        Me.tcMain.Controls.Add(Me.tpSource)
        Me.tcMain.Controls.Add(Me.tpOptions)
        Me.tcMain.Controls.Add(Me.tpScript)
        Me.tcMain.Controls.Add(Me.tpRailsMigration)
        Me.tcMain.Controls.Add(Me.tpDatagrid)
        Me.tcMain.Location = New System.Drawing.Point(8, 104)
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
        Me.tpSource.Controls.Add(Me.btnAddSQL)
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
        Me.btnSelectAll.Location = New System.Drawing.Point(312, 112)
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
        'btnAddSQL
        '
        Me.btnAddSQL.Location = New System.Drawing.Point(416, 112)
        Me.btnAddSQL.Name = "btnAddSQL"
        Me.btnAddSQL.Size = New System.Drawing.Size(96, 24)
        Me.btnAddSQL.TabIndex = 7
        Me.btnAddSQL.Text = "Add SQL"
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
        Me.Label1.Text = "Tables Added to Destination"
        '
        'tpOptions
        '
        Me.tpOptions.Controls.Add(Me.GroupBox1)
        Me.tpOptions.Controls.Add(Me.action)
        Me.tpOptions.Controls.Add(Me.lblOption3)
        Me.tpOptions.Controls.Add(Me.transferMode)
        Me.tpOptions.Controls.Add(Me.Label2)
        Me.tpOptions.Controls.Add(Me.ServerMapPath)
        Me.tpOptions.Controls.Add(Me.lblOption1)
        Me.tpOptions.Location = New System.Drawing.Point(4, 22)
        Me.tpOptions.Name = "tpOptions"
        Me.tpOptions.Size = New System.Drawing.Size(624, 262)
        Me.tpOptions.TabIndex = 2
        Me.tpOptions.Text = "DTA Options"
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleDescription = "optionGroup"
        Me.GroupBox1.Controls.Add(Me.skipIdentity)
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 152)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(568, 112)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Other Options"
        '
        'skipIdentity
        '
        Me.skipIdentity.Checked = True
        Me.skipIdentity.CheckState = System.Windows.Forms.CheckState.Checked
        Me.skipIdentity.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.skipIdentity.Location = New System.Drawing.Point(8, 24)
        Me.skipIdentity.Name = "skipIdentity"
        Me.skipIdentity.Size = New System.Drawing.Size(248, 16)
        Me.skipIdentity.TabIndex = 6
        Me.skipIdentity.Text = "Skip Identity (skipIdentity=1)"
        '
        'action
        '
        Me.action.Items.AddRange(New Object() {"transfer", "series-append", "append"})
        Me.action.Location = New System.Drawing.Point(8, 120)
        Me.action.Name = "action"
        Me.action.Size = New System.Drawing.Size(232, 21)
        Me.action.TabIndex = 5
        Me.action.Text = "transfer"
        '
        'lblOption3
        '
        Me.lblOption3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOption3.Location = New System.Drawing.Point(8, 104)
        Me.lblOption3.Name = "lblOption3"
        Me.lblOption3.Size = New System.Drawing.Size(64, 16)
        Me.lblOption3.TabIndex = 4
        Me.lblOption3.Text = "Action"
        '
        'transferMode
        '
        Me.transferMode.Items.AddRange(New Object() {"usesqlinsert", "useado"})
        Me.transferMode.Location = New System.Drawing.Point(8, 72)
        Me.transferMode.Name = "transferMode"
        Me.transferMode.Size = New System.Drawing.Size(232, 21)
        Me.transferMode.TabIndex = 3
        Me.transferMode.Text = "usesqlinsert"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Transfer Method"
        '
        'ServerMapPath
        '
        Me.ServerMapPath.Location = New System.Drawing.Point(8, 24)
        Me.ServerMapPath.Name = "ServerMapPath"
        Me.ServerMapPath.Size = New System.Drawing.Size(176, 21)
        Me.ServerMapPath.TabIndex = 1
        Me.ServerMapPath.Text = "."
        '
        'lblOption1
        '
        Me.lblOption1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOption1.Location = New System.Drawing.Point(8, 8)
        Me.lblOption1.Name = "lblOption1"
        Me.lblOption1.Size = New System.Drawing.Size(184, 16)
        Me.lblOption1.TabIndex = 0
        Me.lblOption1.Text = "Server.MapPath"
        '
        'tpScript
        '
        Me.tpScript.Controls.Add(Me.txtScript)
        Me.tpScript.Location = New System.Drawing.Point(4, 22)
        Me.tpScript.Name = "tpScript"
        Me.tpScript.Size = New System.Drawing.Size(624, 262)
        Me.tpScript.TabIndex = 1
        Me.tpScript.Text = "Script XML"
        '
        'txtScript
        '
        Me.txtScript.Location = New System.Drawing.Point(8, 8)
        Me.txtScript.Name = "txtScript"
        Me.txtScript.Size = New System.Drawing.Size(600, 264)
        Me.txtScript.TabIndex = 0
        Me.txtScript.Tag = "off"
        Me.txtScript.Text = ""
        '
        'tpRailsMigration
        '
        Me.tpRailsMigration.Controls.Add(Me.txtRails)
        Me.tpRailsMigration.Location = New System.Drawing.Point(4, 22)
        Me.tpRailsMigration.Name = "tpRailsMigration"
        Me.tpRailsMigration.Size = New System.Drawing.Size(624, 262)
        Me.tpRailsMigration.TabIndex = 3
        Me.tpRailsMigration.Text = "Rails Migration Script"
        '
        'txtRails
        '
        Me.txtRails.Location = New System.Drawing.Point(8, 8)
        Me.txtRails.Name = "txtRails"
        Me.txtRails.Size = New System.Drawing.Size(608, 248)
        Me.txtRails.TabIndex = 1
        Me.txtRails.Tag = "off"
        Me.txtRails.Text = ""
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
        'btnRegenXML
        '
        Me.btnRegenXML.Location = New System.Drawing.Point(512, 400)
        Me.btnRegenXML.Name = "btnRegenXML"
        Me.btnRegenXML.Size = New System.Drawing.Size(128, 24)
        Me.btnRegenXML.TabIndex = 6
        Me.btnRegenXML.Text = "General DTA XML"
        '
        'btnRails
        '
        Me.btnRails.Location = New System.Drawing.Point(384, 400)
        Me.btnRails.Name = "btnRails"
        Me.btnRails.Size = New System.Drawing.Size(120, 24)
        Me.btnRails.TabIndex = 6
        Me.btnRails.Text = "Generate Rails"
        '
        'lstErrors
        '
        Me.lstErrors.Location = New System.Drawing.Point(8, 432)
        Me.lstErrors.Name = "lstErrors"
        Me.lstErrors.Size = New System.Drawing.Size(632, 56)
        Me.lstErrors.TabIndex = 8
        '
        'lblErrors
        '
        Me.lblErrors.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErrors.Location = New System.Drawing.Point(8, 416)
        Me.lblErrors.Name = "lblErrors"
        Me.lblErrors.Size = New System.Drawing.Size(200, 16)
        Me.lblErrors.TabIndex = 9
        Me.lblErrors.Text = "Generation Errors:"
        '
        'frmDTA
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(648, 494)
        Me.Controls.Add(Me.lblErrors)
        Me.Controls.Add(Me.lstErrors)
        Me.Controls.Add(Me.btnRegenXML)
        Me.Controls.Add(Me.btnLoad)
        Me.Controls.Add(Me.tcMain)
        Me.Controls.Add(Me.lblDest)
        Me.Controls.Add(Me.lblSource)
        Me.Controls.Add(Me.DestinationConnectionString)
        Me.Controls.Add(Me.SourceConnectionString)
        Me.Controls.Add(Me.btnRails)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmDTA"
        Me.Text = "DataTransferApp - ScriptMaker"
        Me.tcMain.ResumeLayout(False)
        Me.tpSource.ResumeLayout(False)
        Me.tpOptions.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.tpScript.ResumeLayout(False)
        Me.tpRailsMigration.ResumeLayout(False)
        Me.tpDatagrid.ResumeLayout(False)
        CType(Me.dgMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
