''' <summary>
''' Lists the mj table of switch ports, rooms and IP addresses in an editable grid ordered by IP,
''' and writes edits back to calnolia.mdb. Load and the refresh button follow the same steps: open a
''' connection, rebuild the data set, adapter and command builder held in the fields, fill the grid,
''' then close in a Finally block. The OK button reuses that adapter and data set, so it depends on
''' a prior load. A refresh replaces both, which drops any edits not yet saved.
''' </summary>
Public Class weihuForm
    Dim dbconn As System.Data.OleDb.OleDbConnection
    Dim ds As System.Data.DataSet
    Dim adp As System.Data.OleDb.OleDbDataAdapter
    Dim oleCommandBuilder As System.Data.OleDb.OleDbCommandBuilder

    ''' <summary>
    ''' Same rules as FormLoseRecord.DB_CnStr: 32-bit Jet provider, with calnolia.mdb beside the
    ''' executable.
    ''' </summary>
    Function DB_CnStr() As String
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "/calnolia.mdb;" & _
               "Persist Security Info=False;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
    End Function

    Private Sub weihuForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '添加连接对象
        dbconn = New System.Data.OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()

        '打开连接
        dbconn.Open()

        ' ConnectionState is converted implicitly to Boolean, so Open (1) is True; a failing Open
        ' throws earlier instead of reaching this check.
        If dbconn.State Then
            Dim sql As String
            ' The aliases become the grid's column headings.
            sql = "select ward as 区域,switchName as 交换机名,switchPort as 交换机端口,roomNo as 具体位置,ip as IP地址 from mj order by IP ASC"

            '添加DataSet示例
            ds = New System.Data.DataSet

            '添加数据适配器
            adp = New System.Data.OleDb.OleDbDataAdapter(sql, dbconn)

            '构建命令
            oleCommandBuilder = New System.Data.OleDb.OleDbCommandBuilder(adp)

            '填充数据集
            Try
                adp.Fill(ds)

                ' Unlike FormLoseRecord, the grid is left editable, so edits made here are what
                ' the OK button saves.
                DataGridView1.DataSource = ds.Tables(0)
            Finally
                '关闭连接
                dbconn.Close()
            End Try

        End If
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        '添加连接对象
        dbconn = New System.Data.OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()

        '打开连接
        dbconn.Open()

        '更新
        Try
            ' Fill named the table "Table", and this overload updates that table through the
            ' builder's commands. An exception here skips the message below, after Finally closes
            ' the connection.
            adp.Update(ds)
        Finally
            '关闭连接
            dbconn.Close()
        End Try

        '弹出提示信息
        msgbox("操作成功")
    End Sub

    Private Sub ButtonQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonQuit.Click
        Me.Close()
    End Sub

    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        '添加连接对象
        dbconn = New System.Data.OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()

        '打开连接
        dbconn.Open()

        If dbconn.State Then
            Dim sql As String
            sql = "select ward as 区域,switchName as 交换机名,switchPort as 交换机端口,roomNo as 具体位置,ip as IP地址 from mj order by IP ASC"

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
