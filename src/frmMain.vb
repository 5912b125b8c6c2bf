''' <summary>
''' Main MDI window that starts the application and opens the DTA, Rails project and data exporter
''' forms from its menu.
''' </summary>
Public Class frmMain

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    <STAThread()> Public Shared Sub Main()
        Application.Run(New frmMain)
    End Sub

    Private Sub mnuDTA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDTA.Click
        Dim f As New frmDTA
        ' Setting MdiParent before Show places the form inside this window, and each click opens a
        ' new instance.
        f.MdiParent = Me
        f.Show()
    End Sub

    Private Sub mnuNewRailsProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewRailsProject.Click
        Dim f As New frmRails
        f.MdiParent = Me
        f.Show()
    End Sub

    Private Sub mnuDataExporter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataExporter.Click
        Dim f As New frmExporter
        f.MdiParent = Me
        f.Show()


    End Sub
End Class
