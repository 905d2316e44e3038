Public Class ReportTests
    ''' <summary>Starts the program itself, with the service stand-in running in this process.</summary>
    <Fact>
    Sub StartReportsThisClientToTheService()
        Dim endpoint = New ServiceReference1.Service1SoapClient().Endpoint.Address.Uri
        ' The stub listens on the scheme, host and port of the configured endpoint, so the client
        ' needs no changes.
        Dim listener = Service1Stub.Start(endpoint.GetLeftPart(UriPartial.Authority) & "/")
        Threading.Tasks.Task.Run(Sub() Service1Stub.Serve(listener))
        Dim start As New ProcessStartInfo("mono", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CALNOLIA.exe")) With {.UseShellExecute = False}
        ' The report must show this id without its spaces, and hardDiskID=None for the removed
        ' serial variable.
        start.EnvironmentVariables("Win32_Processor_ProcessorID") = " BFEBFBFF000906EA "
        start.EnvironmentVariables.Remove("Win32_PhysicalMedia_SerialNumber")
        Using program = Process.Start(start)
            Dim deadline = Now.AddSeconds(60)
            ' Polls every 100 ms, for up to 60 seconds, for the first report; the still-running
            ' program is then killed.
            Do While Service1Stub.Reports.Count = 0 AndAlso Now < deadline
                Threading.Thread.Sleep(100)
            Loop
            program.Kill()
        End Using
        listener.Stop()
        Assert.Equal({String.Format("hostName={0} ip=127.0.0.1 cpuID=BFEBFBFF000906EA hardDiskID=None softwareName=CALNOLIA versionNO={1}",
                                    Net.Dns.GetHostName(), GetType(MainForm).Assembly.GetName().Version.Major)}, Service1Stub.Reports)
    End Sub

    <Fact>
    Sub WithoutTheServiceTheWindowOpensWithAMessage()
        Using main As New MainForm
            Assert.StartsWith("无法连接服务器", Press(AddressOf main.Show))
            Assert.True(main.Visible)
        End Using
    End Sub

    <Fact>
    Sub ProcessorIdIsNoneWhenWmiFails()
        Environment.SetEnvironmentVariable("Win32_Processor_ProcessorID", Nothing)
        Assert.Equal("None", New getClientInfo().GetCpuId())
    End Sub
End Class
