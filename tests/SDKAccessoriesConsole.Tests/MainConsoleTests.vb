<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class MainConsoleTests

    ''' <summary>
    ''' Each click opens a new child window in click order, so two clicks on the same item give two
    ''' data transfer tools.
    ''' </summary>
    <Fact>
    Public Sub EachMenuItemOpensItsToolInsideTheConsole()
        Using main As New frmMain
            main.Show()
            main.mnuDTA.PerformClick()
            main.mnuDataExporter.PerformClick()
            main.mnuNewRailsProject.PerformClick()
            main.mnuDTA.PerformClick()

            Dim kinds = main.MdiChildren.Select(Function(f) f.GetType()).ToArray()
            Assert.Equal({GetType(frmDTA), GetType(frmExporter), GetType(frmRails), GetType(frmDTA)}, kinds)
        End Using
    End Sub

    <Fact>
    Public Sub ConnectionStringTypedInComesBackInTheNextForm()
        ' A fresh GUID keeps the text from matching a value left over from an earlier run.
        Dim text As String = "Data Source=" & Guid.NewGuid().ToString() & ".db"
        Using main As New frmMain
            main.Show()
            Dim first As New frmExporter With {.MdiParent = main}
            first.Show()
            first.SourceConnectionString.Text = text
            ' The text must survive this Close to reach the second form.
            first.Close()

            Dim second As New frmExporter With {.MdiParent = main}
            second.Show()
            Assert.Equal(text, second.SourceConnectionString.Text)
        End Using
    End Sub

End Class
