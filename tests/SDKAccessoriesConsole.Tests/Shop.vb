Imports Mono.Data.Sqlite

''' <summary>
''' A small SQLite database in a temporary folder, and the tools opened from the console's menus.
''' </summary>
Friend Module Shop

    ''' <summary>Makes the database and returns the connection string that a user types in.</summary>
    Function ConnectionString() As String
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".db")
        Using db As New SqliteConnection("Data Source=" & file)
            db.Open()
            Using cmd As New SqliteCommand(
                "create table Customers (CustomerID integer primary key, Name text, Born datetime, Active boolean);" &
                "create table Orders (OrderID integer primary key, CustomerID integer, Total decimal, Weight double);" &
                "create view [Customer Names] as select Name from Customers;" &
                "insert into Customers values (1, 'Ann', '2020-01-02', 1);" &
                "insert into Customers values (2, 'Bo ""B""', null, 0);" &
                "insert into Orders values (10, 1, 12.5, 2.25);", db)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & file
    End Function

    ''' <summary>Clicks a menu item of the console and returns the tool that it opened.</summary>
    Function OpenTool(Of T As Form)(ByVal main As frmMain, ByVal item As MenuItem) As T
        main.Show()
        item.PerformClick()
        Return DirectCast(main.MdiChildren.Last(), T)
    End Function

    ''' <summary>Types the connection string, clicks Load, Select All and Add Table (s).</summary>
    Sub LoadAndAddAll(ByVal source As TextBox, ByVal load As Button, ByVal selectAll As Button, ByVal add As Button)
        source.Text = ConnectionString()
        load.PerformClick()
        selectAll.PerformClick()
        add.PerformClick()
    End Sub

    ''' <summary>Clicks the button and hands the input box that it opens to answer; returns whether one opened.</summary>
    Function ClickAndAnswer(ByVal button As Button, ByVal answer As Action(Of Form)) As Boolean
        Dim opened As Boolean = False
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    Dim box As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Modal)
                    If box IsNot Nothing Then
                        timer.Stop()
                        opened = True
                        answer(box)
                    End If
                End Sub
            timer.Start()
            button.PerformClick()
        End Using
        Return opened
    End Function

    Function Items(ByVal list As ListBox.ObjectCollection) As String()
        Return list.Cast(Of Object).Select(Function(o) CStr(o)).ToArray()
    End Function

End Module
