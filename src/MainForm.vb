''' <summary>
''' Main window. It reports this client to the web service when it opens, shows the two lists,
''' checks the listed IPs and makes the program's shortcuts.
''' </summary>
Public Class MainForm

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim info As New getClientInfo
        Try
            Dim sc As New ServiceReference1.Service1SoapClient
            sc.CollectionClientInfo(info.GetHostName(), info.GetIP(), info.GetCpuId(), info.GetMainHardDiskId(), _
                                    My.Application.Info.AssemblyName, My.Application.Info.Version.Major)
        Catch ex As Exception
            MsgBox("无法连接服务器：" & ex.Message)
        End Try
    End Sub

    Private Sub ButtonWeihu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonWeihu.Click
        weihuForm.Show()
    End Sub

    Private Sub ButtonLoseRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLoseRecord.Click
        FormLoseRecord.Show()
    End Sub

    ''' <summary>
    ''' Pings every ip of mj once and logs each one that does not answer, or whose ping fails,
    ''' through insertLoseIP.
    ''' </summary>
    Private Sub ButtonCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCheck.Click
        Dim lose As New insertLoseIP
        Dim ds As New System.Data.DataSet
        Dim adp As New System.Data.OleDb.OleDbDataAdapter("select ward,switchName,switchPort,roomNo,ip from mj", _
                                                           New System.Data.OleDb.OleDbConnection(lose.DB_CnStr()))
        adp.Fill(ds)

        Dim count As Integer = 0
        For Each row As System.Data.DataRow In ds.Tables(0).Rows
            Dim answered As Boolean
            Try
                Using p As New System.Net.NetworkInformation.Ping
                    answered = p.Send(row("ip").ToString()).Status = System.Net.NetworkInformation.IPStatus.Success
                End Using
            Catch ex As Exception
                answered = False
            End Try
            If Not answered Then
                lose.insertRecord(row("ward").ToString(), row("switchName").ToString(), row("switchPort").ToString(), _
                                  row("roomNo").ToString(), row("ip").ToString())
                count += 1
            End If
        Next

        MsgBox("检测完成，掉线 " & count & " 个")
    End Sub

    Private Sub ButtonLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLink.Click
        Dim link As New quickLink
        link.CreateDesk(My.Application.Info.Title, Application.ExecutablePath)
        Try
            link.CreateNoDesk(My.Application.Info.Title, Application.ExecutablePath)
            MsgBox("快捷方式已创建")
        Catch ex As Exception
            ' Where there is no Favorites or Start Menu folder, only the desktop shortcut is made.
            MsgBox("桌面快捷方式已创建；收藏夹和开始菜单：" & ex.Message)
        End Try
    End Sub
End Class
