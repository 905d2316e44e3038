' Stand-in for System.Data.OleDb, which Mono does not implement (and Linux has no Jet engine).
' Only the members the program calls. The work is handed to SQLite through Mono.Data.Sqlite, on
' the file that the connection string's Data Source names, so the program's SQL, adapters and
' command builders run unchanged. Compiled into the program only where the OS is not Windows.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Inner As New SqliteConnection
        Private text As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ''' <summary>Of the OleDb string, only Data Source is handed on.</summary>
        Public Property ConnectionString As String
            Get
                Return text
            End Get
            Set(ByVal value As String)
                text = value
                Dim oleDbString As New Common.DbConnectionStringBuilder With {.ConnectionString = value}
                Inner.ConnectionString = New SqliteConnectionStringBuilder With {.DataSource = CStr(oleDbString("Data Source"))}.ConnectionString
            End Set
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Friend ReadOnly Inner As SqliteDataAdapter

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            Inner = New SqliteDataAdapter(selectCommandText, selectConnection.Inner)
        End Sub

        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Return Inner.Fill(dataSet)
        End Function

        Public Function Update(ByVal dataSet As DataSet) As Integer
            Return Inner.Update(dataSet)
        End Function
    End Class

    Public Class OleDbCommandBuilder
        Private ReadOnly Inner As SqliteCommandBuilder

        Public Sub New(ByVal adapter As OleDbDataAdapter)
            Inner = New SqliteCommandBuilder(adapter.Inner)
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly Inner As SqliteCommand

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            Inner = New SqliteCommand(cmdText, connection.Inner)
        End Sub

        ''' <summary>SQLite binds ? by position, as OleDb does.</summary>
        Public ReadOnly Property Parameters As SqliteParameterCollection
            Get
                Return Inner.Parameters
            End Get
        End Property

        Public Function ExecuteNonQuery() As Integer
            Return Inner.ExecuteNonQuery()
        End Function
    End Class
End Namespace
