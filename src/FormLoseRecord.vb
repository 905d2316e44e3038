''' <summary>
''' Lists the loseIP table of dropped connections in a read-only grid, newest first, and can push
''' the data set back to calnolia.mdb. Load and the refresh button both open a connection, rebuild
''' the data set, adapter and command builder kept in the fields, fill the grid, and close the
''' connection in a Finally block. The OK button reuses that adapter and data set, so it only works
''' after a load has set them.
''' </summary>
Public Class FormLoseRecord
    Dim dbconn As System.Data.OleDb.OleDbConnection
    Dim ds As System.Data.DataSet
    Dim adp As System.Data.OleDb.OleDbDataAdapter
    Dim oleCommandBuilder As System.Data.OleDb.OleDbCommandBuilder

    ''' <summary>
    ''' Jet OLE DB string for calnolia.mdb in the folder the executable started from, with the
    ''' database password included.
    ''' </summary>
    Function DB_CnStr() As String
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "/calnolia.mdb;" & _
               "Persist Security Info=False;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
    End Function

    Private Sub FormLoseRecord_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '添加连接对象
        dbconn = New System.Data.OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()

        '打开连接
        dbconn.Open()

        ' State is a ConnectionState converted implicitly to Boolean, so Open (1) is True; a
        ' failing Open throws before this check.
        If dbconn.State Then
            Dim sql As String
            ' The aliases become the grid headings. The command builder derives its update
            ' commands from this SELECT and needs a key or unique column among the selected ones.
            sql = "select id,ward as 区域,switchName as 交换机名,switchPort as 交换机端口,roomNo as 具体位置,ip as IP地址,loseTime as 掉线时间 from loseIP order by loseTime desc"

            '添加DataSet示例
            ds = New System.Data.DataSet

            '添加数据适配器
            adp = New System.Data.OleDb.OleDbDataAdapter(sql, dbconn)

            '构建命令
            oleCommandBuilder = New System.Data.OleDb.OleDbCommandBuilder(adp)

            '填充数据集
            Try
                ' The connection is already open, so Fill leaves it open and the Finally block
                ' closes it. Fill names the new table "Table", which is the name Update(ds) looks
                ' up later.
                adp.Fill(ds)

                DataGridView1.DataSource = ds.Tables(0)

                DataGridView1.ReadOnly = True
            Finally
                '关闭连接
                dbconn.Close()
            End Try

        End If
    End Sub

    Private Sub ButtonQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonQuit.Click
        Me.Close()
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        '添加连接对象
        dbconn = New System.Data.OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()

        '打开连接
        dbconn.Open()

        '更新
        Try
            adp.Update(ds)
        Finally
            '关闭连接
            dbconn.Close()
        End Try

        '弹出提示信息
        msgbox("操作成功！")
    End Sub

    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        '添加连接对象
        dbconn = New System.Data.OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()

        '打开连接
        dbconn.Open()

        If dbconn.State Then
            Dim sql As String
            sql = "select id,ward as 区域,switchName as 交换机名,switchPort as 交换机端口,roomNo as 具体位置,ip as IP地址,loseTime as 掉线时间 from loseIP order by loseTime desc"

            '添加DataSet示例
            ds = New System.Data.DataSet

            '添加数据适配器
            adp = New System.Data.OleDb.OleDbDataAdapter(sql, dbconn)

            '构建命令
            oleCommandBuilder = New System.Data.OleDb.OleDbCommandBuilder(adp)

            '填充数据集
            Try
                adp.Fill(ds)

                DataGridView1.DataSource = ds.Tables(0)
            Finally
                '关闭连接
                dbconn.Close()
            End Try
        End If
    End Sub
End Class
