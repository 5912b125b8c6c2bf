''' <summary>
''' Translates .NET type names into Rails column type names by matching them, ignoring case, against
''' a fixed lookup table. Names that match no key are logged to a list box and default to string.
''' </summary>
Module RailsLib

    Dim l_rails_Types As Hashtable

    Public Function Rails_Types() As Hashtable

        ' The table is rebuilt and the module field overwritten on every call.
        l_rails_Types = New Hashtable

        With l_rails_Types
            .Add("system.string", "string")
            .Add("system.int", "integer")
            .Add("system.text", "text")
            .Add("system.datetime", "datetime")
            .Add("system.float", "float")
            .Add("system.money", "decimal")
            .Add("system.binary", "binary")
            .Add("system.image", "binary")
            .Add("system.boolean", "boolean")
            .Add("system.byte[]", "binary")
            .Add("system.decimal", "decimal")
        End With

        Return l_rails_Types
    End Function

    Public Function MapRailsType(ByVal myType As String, ByVal lstErrors As ListBox) As Object

        Dim myRailsTypes As Hashtable = Rails_Types()

        For Each theKey As String In myRailsTypes.Keys
            ' A key matches anywhere inside myType, so "System.Int32" contains "system.int" and
            ' maps to "integer".
            If InStr(myType, theKey, CompareMethod.Text) > 0 Then
                Return myRailsTypes.Item(theKey)
            End If
        Next

        'Not found - log to listbox 

        lstErrors.Items.Add("fieldnotfound-type=" & myType)

        'default is string
        Return "string"

    End Function
End Module
