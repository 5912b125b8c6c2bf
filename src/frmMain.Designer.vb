Partial Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnuDatabase_Tools = New System.Windows.Forms.MenuItem
        Me.mnuDTA = New System.Windows.Forms.MenuItem
        Me.mnuDataExporter = New System.Windows.Forms.MenuItem
        Me.mnuRails_Tools = New System.Windows.Forms.MenuItem
        Me.mnuNewRailsProject = New System.Windows.Forms.MenuItem
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDatabase_Tools, Me.mnuRails_Tools})
        '
        'mnuDatabase_Tools
        '
        Me.mnuDatabase_Tools.Index = 0
        Me.mnuDatabase_Tools.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDTA, Me.mnuDataExporter})
        Me.mnuDatabase_Tools.Text = "Database Tools"
        '
        'mnuDTA
        '
        Me.mnuDTA.Index = 0
        Me.mnuDTA.Text = "DataTransferApp (DTA)"
        '
        'mnuDataExporter
        '
        Me.mnuDataExporter.Index = 1
        Me.mnuDataExporter.Text = "Data Exporter"
        '
        'mnuRails_Tools
        '
        Me.mnuRails_Tools.Index = 1
        Me.mnuRails_Tools.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNewRailsProject})
        Me.mnuRails_Tools.Text = "Rails Tools"
        '
        'mnuNewRailsProject
        '
        Me.mnuNewRailsProject.Index = 0
        Me.mnuNewRailsProject.Text = "Create New Project from Access"
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(648, 366)
        Me.IsMdiContainer = True
        Me.Menu = Me.MainMenu1
        Me.Name = "frmMain"
        Me.Text = "PELRAREL Enterprise SDK Accessories - Main Console"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized

    End Sub
#End Region
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuRails_Tools As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDatabase_Tools As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDTA As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNewRailsProject As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDataExporter As System.Windows.Forms.MenuItem

End Class
