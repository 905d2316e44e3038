' Gathers identifiers of the client machine: its DNS host name, a processor ID and a
' physical-media serial number read through WMI, and an IP address returned by a SOAP web service.
' The two WMI lookups share one pattern: they read only the first instance returned, trim its
' value, and fall back to "None" when the property is missing or the query throws. The methods
' share no state and can be called in any order.
Imports System.Management
Imports System.Net
Public Class getClientInfo
    Public Function GetHostName() As String
        Return Dns.GetHostName()
    End Function
    Public Function GetCpuId() As String
        Dim cpuInfo As String = ""
        Dim Class_Win32_Processor As ManagementClass
        Dim Instances_Win32_Processor As ManagementObjectCollection
        Dim Instance_Win32_Processor As ManagementObject
        Try
            Class_Win32_Processor = New ManagementClass("Win32_Processor")
            Instances_Win32_Processor = Class_Win32_Processor.GetInstances()
            ' Exit For stops after the first processor, so on a machine with several CPUs only the
            ' first one returned is read; with no instances the loop is skipped and the empty
            ' string is returned.
            For Each Instance_Win32_Processor In Instances_Win32_Processor
                If Instance_Win32_Processor.Properties("ProcessorID") Is Nothing = True Then
                    cpuInfo = "None"
                Else
                    ' A property that exists but has a Value of Nothing makes ToString throw, and
                    ' the Catch turns that into "None".
                    cpuInfo = Instance_Win32_Processor.Properties("ProcessorID").Value.ToString.Trim
                End If
                Exit For
            Next
            Return cpuInfo
        Catch ex As Exception
            cpuInfo = "None"
            Return cpuInfo
        Finally
        End Try
    End Function
    Public Function GetMainHardDiskId() As String
        Dim hdInfo As String = ""
        Dim Instance_searcher As ManagementObjectSearcher
        Dim Instance_Disk As ManagementObject
        Try
            Instance_searcher = New ManagementObjectSearcher("SELECT * FROM Win32_PhysicalMedia")
            ' Only the first Win32_PhysicalMedia row is read, and nothing here checks that it is
            ' the system disk; no rows leaves the empty string.
            For Each Instance_Disk In Instance_searcher.Get()
                If Instance_Disk.Item("SerialNumber") Is Nothing = True Then
                    hdInfo = "None"
                Else
                    hdInfo = Instance_Disk.Item("SerialNumber").ToString.Trim
                End If
                Exit For
            Next
            Return hdInfo
        Catch ex As Exception
            hdInfo = "None"
            Return hdInfo
        Finally
        End Try
    End Function
    Public Function GetIP() As String
        ' There is no Try here, so unlike the WMI methods, a failed service call propagates to the
        ' caller; each call creates a new client.
        Dim sc As New ServiceReference1.Service1SoapClient
        Return sc.GetWebClientIp()
    End Function
End Class
