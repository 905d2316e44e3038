' Stand-in for the web service (Service1, SOAP 1.1) that the program reports to; it is not on this
' machine. Serves, on 127.0.0.1, the operations the program calls: GetWebClientIp answers the
' caller's address as this server sees it; CollectionClientInfo records what it was sent and prints
' it, one line a report. Usage: Service1Stub [prefix], default http://127.0.0.1:8731/ (app.config).
Imports System.Net

Public Module Service1Stub
    Private ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    Private ReadOnly Tal As XNamespace = "http://www.taltalia.com"

    ''' <summary>Each CollectionClientInfo received, as printed.</summary>
    Public ReadOnly Reports As New Collections.Generic.List(Of String)

    Sub Main(ByVal args As String())
        Dim listener = Start(If(args.Length > 0, args(0), "http://127.0.0.1:8731/"))
        Console.WriteLine("listening")
        Serve(listener)
    End Sub

    Public Function Start(ByVal prefix As String) As HttpListener
        Dim listener As New HttpListener
        listener.Prefixes.Add(prefix)
        listener.Start()
        Return listener
    End Function

    ''' <summary>Answers requests until the listener is stopped.</summary>
    Public Sub Serve(ByVal listener As HttpListener)
        Do While listener.IsListening
            Dim context As HttpListenerContext
            Try
                context = listener.GetContext()
            Catch ex As HttpListenerException
                Exit Do
            End Try
            Dim operation = XDocument.Load(context.Request.InputStream).Descendants(Soap + "Body").Elements().First()
            Dim name = operation.Name.LocalName
            Dim response As New XElement(Tal + (name & "Response"))
            Select Case name
                Case "GetWebClientIp"
                    response.Add(New XElement(Tal + (name & "Result"), context.Request.RemoteEndPoint.Address.ToString()))
                Case "CollectionClientInfo"
                    Dim line = String.Join(" ", operation.Elements().Select(Function(x) x.Name.LocalName & "=" & x.Value))
                    SyncLock Reports
                        Reports.Add(line)
                    End SyncLock
                    Console.WriteLine(line)
                Case Else
                    context.Response.StatusCode = 500
            End Select
            Dim body = Text.Encoding.UTF8.GetBytes(New XElement(Soap + "Envelope", New XElement(Soap + "Body", response)).ToString())
            context.Response.ContentType = "text/xml; charset=utf-8"
            context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        Loop
    End Sub
End Module
