' Stand-in for System.Management (WMI), which Mono does not implement. Only the members that
' getClientInfo calls. Each WMI class has one instance, whose property values come from the
' environment variables <Class>_<Property>; a property with no such variable is Nothing.
' Compiled into the program only where the OS is not Windows.
Namespace Global.System.Management

    Public Class ManagementObject
        Private ReadOnly className As String

        Friend Sub New(ByVal className As String)
            Me.className = className
        End Sub

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return Environment.GetEnvironmentVariable(className & "_" & propertyName)
            End Get
        End Property

        Public ReadOnly Property Properties(ByVal propertyName As String) As PropertyData
            Get
                Return New PropertyData With {.Value = Item(propertyName)}
            End Get
        End Property
    End Class

    Public Class PropertyData
        Public Property Value As Object
    End Class

    Public Class ManagementObjectCollection
        Inherits Collections.Generic.List(Of ManagementObject)
    End Class

    Public Class ManagementClass
        Private ReadOnly path As String

        Public Sub New(ByVal path As String)
            Me.path = path
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            Return New ManagementObjectCollection From {New ManagementObject(path)}
        End Function
    End Class

    Public Class ManagementObjectSearcher
        Private ReadOnly className As String

        ''' <summary>Takes the class from "SELECT * FROM Class".</summary>
        Public Sub New(ByVal queryString As String)
            className = queryString.Split(" "c).Last()
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Return New ManagementObjectCollection From {New ManagementObject(className)}
        End Function
    End Class
End Namespace
