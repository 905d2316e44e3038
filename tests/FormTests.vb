''' <summary>
''' Drives the main window's four buttons against the database beside the tests, so every test seeds
''' its tables through Db first. Each test opens MainForm with OpenMain, which closes the
''' failed-service message, then clicks a button. It checks the grid's DataTable or the stored rows.
''' Press captures each message box, so the asserts compare the exact texts the forms show. The
''' check test relies on a network where only loopback answers, and the link test relies on an empty
''' desktop folder.
''' </summary>
Public Class FormTests
    <Fact>
    Sub WeihuListsMjByIpAndSavesEditsAddsAndDeletes()
        Db("delete from mj; insert into mj values('127.0.0.9','W9','S9','P9','R9'),('127.0.0.2','W2','S2','P2','R2')")
        Using main = OpenMain()
            main.ButtonWeihu.PerformClick()
            Dim form = Application.OpenForms.OfType(Of weihuForm).Single()
            Dim table = Grid(form)
            ' The expected order reverses the insertion order, so the grid must be sorted by IP.
            ' Its columns carry Chinese captions rather than the mj column names.
            Assert.Equal({"127.0.0.2", "127.0.0.9"}, table.Rows.Cast(Of DataRow).Select(Function(r) r("IP地址")))
            table.Rows(0)("区域") = "W2x"
            table.Rows(1).Delete()
            table.Rows.Add("W5", "S5", "P5", "R5", "127.0.0.5")
            Assert.Equal("操作成功", Press(AddressOf form.ButtonOK.PerformClick))
            ' One save commits the edit, the deletion and the addition together. Db joins each
            ' row's fields with spaces, in the order selected.
            Assert.Equal({"127.0.0.2 W2x S2 P2 R2", "127.0.0.5 W5 S5 P5 R5"}, Db("select ip,ward,switchName,switchPort,roomNo from mj order by ip"))

            ' A failing row stops 确定 before its message; 刷新 drops what was not saved.
            Grid(form).Rows.Add("W", "S", "P", "R", "127.0.0.5")
            ' The added row repeats the IP that was just saved, and the save is expected to throw
            ' instead of showing its success message, so Press is not used.
            Assert.ThrowsAny(Of Exception)(AddressOf form.ButtonOK.PerformClick)
            form.ButtonRefresh.PerformClick()
            ' Refresh reloads from the database, so the unsaved duplicate row disappears and only
            ' the two saved wards remain.
            Assert.Equal({"W2x", "W5"}, Grid(form).Rows.Cast(Of DataRow).Select(Function(r) r("区域")))

            form.ButtonQuit.PerformClick()
            Assert.True(form.IsDisposed)
        End Using
    End Sub

    <Fact>
    Sub LoseRecordListsNewestFirstReadOnlyAndDeletes()
        Db("delete from loseIP; insert into loseIP(IP,ward,roomNo,switchName,switchPort,loseTime) values" &
           "('127.0.0.7','W','R','S','P','2026-01-01 08:00:00'),('127.0.0.8','W','R','S','P','2026-02-01 08:00:00')")
        Using main = OpenMain()
            main.ButtonLoseRecord.PerformClick()
            Dim form = Application.OpenForms.OfType(Of FormLoseRecord).Single()
            Assert.True(form.DataGridView1.ReadOnly)
            Dim table = Grid(form)
            ' The id column comes first, and rows are listed by the later loss time first.
            Assert.Equal("id", table.Columns(0).ColumnName)
            Assert.Equal({"127.0.0.8", "127.0.0.7"}, table.Rows.Cast(Of DataRow).Select(Function(r) r("IP地址")))
            table.Rows(0).Delete()
            ' This form's success message differs from the maintenance form's by its trailing
            ' full-width exclamation mark.
            Assert.Equal("操作成功！", Press(AddressOf form.ButtonOK.PerformClick))
            Assert.Equal({"127.0.0.7"}, Db("select IP from loseIP"))
            form.ButtonQuit.PerformClick()
            Assert.True(form.IsDisposed)
        End Using
    End Sub

    ''' <summary>Runs inside the network namespace of tests/run, where only 127.0.0.1 answers.</summary>
    <Fact>
    Sub CheckLogsTheIpThatDoesNotAnswer()
        Db("delete from loseIP; delete from mj; insert into mj values('127.0.0.1','W1','S1','P1','R1'),('127.0.0.2','W2','S2','P2','R2')")
        Using main = OpenMain()
            Assert.Equal("检测完成，掉线 1 个", Press(AddressOf main.ButtonCheck.PerformClick))
        End Using
        Dim logged = Db("select IP,ward,switchName,switchPort,roomNo,loseTime from loseIP").Single()
        Assert.StartsWith("127.0.0.2 W2 S2 P2 R2 ", logged)
        Assert.InRange(Date.Parse(logged.Substring(22)), Now.AddMinutes(-1), Now)
    End Sub

    ''' <summary>tests/run points HOME at an empty folder holding Desktop.</summary>
    <Fact>
    Sub LinkWritesTheDesktopShortcutAndOverwritesIt()
        Using main = OpenMain()
            ' Two clicks check that the second shortcut overwrites the first, so the Single below
            ' finds exactly one file.
            For i = 1 To 2
                ' Mono has no Favorites or Start Menu folder, so only the desktop shortcut is made.
                Assert.StartsWith("桌面快捷方式已创建", Press(AddressOf main.ButtonLink.PerformClick))
            Next
        End Using
        Dim link = Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.Desktop)).Single()
        Assert.Equal({"[InternetShortcut]", "URL=" & Application.ExecutablePath}, File.ReadAllLines(link))
    End Sub
End Class
