' Appends one row to the loseIP table of an Access database stored next to the executable,
' recording a network location together with the time it was logged. insertRecord opens a fresh
' connection through DBCon, binds the values, runs the insert, and closes the connection even if
' the insert fails.
Imports System.Data.OleDb
Class insertLoseIP

    'Data.OleDb类（Microsoft Jet DataBase Engine数据访问接口）
    Dim con As OleDb.OleDbConnection
    Dim com As OleDb.OleDbCommand
    '数据库连接字符串
    Function DB_CnStr() As String
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Windows.Forms.Application.StartupPath & "/calnolia.mdb;Persist Security Info=False;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
    End Function
    'Access数据库打开
    Sub DBCon()
        con = New OleDbConnection(Me.DB_CnStr())
        con.Open()
    End Sub
    ' 插入记录 
    Sub insertRecord(ByVal ward As String, ByVal switchName As String, ByVal switchPort As String, ByVal roomNo As String, ByVal ip As String)
        Dim sqlstr As String = "insert into loseIP(IP,ward,roomNo,switchName,switchPort,loseTime) values(?,?,?,?,?,?)"
        Me.DBCon()
        com = New OleDbCommand(sqlstr, con)
        ' Jet binds ? placeholders by position, not by name, so these calls must stay in the same
        ' order as the column list; Nothing arguments are stored as empty strings.
        com.Parameters.AddWithValue("@IP", If(ip, String.Empty))
        com.Parameters.AddWithValue("@ward", If(ward, String.Empty))
        com.Parameters.AddWithValue("@roomNo", If(roomNo, String.Empty))
        com.Parameters.AddWithValue("@switchName", If(switchName, String.Empty))
        com.Parameters.AddWithValue("@switchPort", If(switchPort, String.Empty))
        ' The time is saved as text in the current culture's format.
        com.Parameters.AddWithValue("@loseTime", DateTime.Now.ToString())
        Try
            com.ExecuteNonQuery()
        Finally
            con.Close()
        End Try

    End Sub
End Class
