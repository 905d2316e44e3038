Imports System.Reflection
Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's forms in this process, on the calnolia.mdb beside the tests.
''' </summary>
Module Ui
    ''' <summary>Runs action, closes the message box it opens and returns the box's text.</summary>
    Function Press(ByVal action As Action) As String
        Dim text As String = Nothing
        Using closer As New Timer With {.Interval = 50}
            AddHandler closer.Tick,
                Sub()
                    Dim box = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().DeclaringType Is GetType(MessageBox))
                    If box IsNot Nothing Then
                        text = CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                        box.Close()
                    End If
                End Sub
            closer.Start()
            action()
        End Using
        Return text
    End Function

    ''' <summary>Opens the main window as the program does; the service is not running here.</summary>
    Function OpenMain() As MainForm
        Dim main As New MainForm
        Press(AddressOf main.Show)
        Return main
    End Function

    ''' <summary>Runs SQL on the database; returns its rows, fields joined by spaces.</summary>
    Function Db(ByVal sql As String) As String()
        Using connection As New SqliteConnection("Data Source=" & Path.Combine(Application.StartupPath, "calnolia.mdb"))
            connection.Open()
            Dim rows As New List(Of String)
            Using reader = New SqliteCommand(sql, connection).ExecuteReader()
                While reader.Read()
                    rows.Add(String.Join(" ", Enumerable.Range(0, reader.FieldCount).Select(Function(i) reader(i))))
                End While
            End Using
            Return rows.ToArray()
        End Using
    End Function

    Function Grid(ByVal form As Form) As DataTable
        Return CType(form.Controls.OfType(Of DataGridView).Single().DataSource, DataTable)
    End Function
End Module
