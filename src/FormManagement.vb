' Saves and restores the Text of a form's direct TextBox children in the VB settings store, keyed
' by product, form and control name, and turns nested TextBox and ComboBox values into
' name="value" pairs.
Option Explicit On
Imports System.Windows.Forms

Module FormManagement

    Public Sub LoadFormSettings(ByVal f As Form)
        For Each c As Control In f.Controls
            If TypeOf c Is TextBox Then
                c.Text = GetSetting(Application.ProductName, f.Name, c.Name, "")
            End If
        Next
    End Sub
    Public Sub SaveFormSettings(ByVal f As Form)
        For Each c As Control In f.Controls
            If TypeOf c Is TextBox Then
                SaveSetting(Application.ProductName, f.Name, c.Name, c.Text)
            End If
        Next
    End Sub
    Public Function TraverseThruControls(ByVal c As Control) As String

        Dim result As String = Nothing

        ' Only leaf controls add text; containers just join their children's results in order.
        If c.Controls.Count > 0 Then
            For Each s As Control In c.Controls
                result &= TraverseThruControls(s)
            Next
        Else
            If TypeOf c Is TextBox Or TypeOf c Is ComboBox Then
                If c.Tag = "off" Then

                Else
                    ' The leading space and XML escaping keep each pair usable as an attribute.
                    result = result & " " & c.Name & "=""" & Security.SecurityElement.Escape(c.Text) & """"
                End If
            End If
        End If

        Return result

    End Function
End Module
