Option Strict On
Option Explicit On

Namespace ServiceReference1

    ''' <summary>
    ''' Client of Service1Soap; the endpoint comes from app.config.
    ''' </summary>
    Partial Public Class Service1SoapClient
        Inherits System.ServiceModel.ClientBase(Of ServiceReference1.Service1Soap)
        Implements ServiceReference1.Service1Soap

        ''' <summary>
        ''' Sends the six values through the channel that ClientBase builds from the configured
        ''' endpoint. MainForm_Load passes the host name, IP, CPU and disk ids, assembly name and
        ''' major version, and shows any exception raised here as its connection message.
        ''' </summary>
        Public Sub CollectionClientInfo(ByVal hostName As String, ByVal ip As String, ByVal cpuID As String, ByVal hardDiskID As String, ByVal softwareName As String, ByVal versionNO As Integer) Implements ServiceReference1.Service1Soap.CollectionClientInfo
            MyBase.Channel.CollectionClientInfo(hostName, ip, cpuID, hardDiskID, softwareName, versionNO)
        End Sub

        Public Function GetWebClientIp() As String Implements ServiceReference1.Service1Soap.GetWebClientIp
            Return MyBase.Channel.GetWebClientIp()
        End Function

        Public Function getVersionInfo(ByVal softName As String) As String Implements ServiceReference1.Service1Soap.getVersionInfo
            Return MyBase.Channel.getVersionInfo(softName)
        End Function

        Public Function updateMessageAndAddress(ByVal softName As String) As String Implements ServiceReference1.Service1Soap.updateMessageAndAddress
            Return MyBase.Channel.updateMessageAndAddress(softName)
        End Function

        ''' <summary>
        ''' None of these methods catches anything, so a failed call surfaces at the caller.
        ''' </summary>
        Public Function getCollectedData() As System.Data.DataSet Implements ServiceReference1.Service1Soap.getCollectedData
            Return MyBase.Channel.getCollectedData()
        End Function
    End Class

End Namespace
