' Holds two shared arrays, each starting with an HTML color string (navy or red) followed by the
' words tied to that color.
Option Explicit On
Option Strict On
Imports System.Drawing

Module DTAColors

    Public Class DTAScript
        Public Shared blueColor() As String = {ColorTranslator.ToHtml(Color.Navy), "datatransferscript", "action"}

        Public Shared redColor() As String = {ColorTranslator.ToHtml(Color.Red), "servermappath", "transfermode", "action=", "skipidentity", "tablename", "sourceconnectionstring", "destinationconnectionstring"}

    End Class

End Module
