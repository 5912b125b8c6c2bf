' Builds tab and CRLF runs by delegating to RepeatString, which appends the piece howmany times.
Option Explicit On
Option Strict On
Module AppExt

  Public Function GetTabs(ByVal howmany As Integer) As String
    Return RepeatString(vbTab, howmany)
  End Function

  Public Function GetNewLines(ByVal howmany As Integer) As String
    Return RepeatString(vbCrLf, howmany)
  End Function

  Public Function RepeatString(ByVal chr As String, ByVal howmany As Integer) As String

    Dim ctr As Integer
    Dim s As String = ""

    ' Zero or negative howmany skips the loop and returns an empty string.
    For ctr = 0 To howmany - 1
      s += chr
    Next

    Return s

  End Function


End Module
