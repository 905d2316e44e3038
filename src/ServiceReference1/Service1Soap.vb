' Declares the client-side contract for a SOAP service. It sends a client machine's host name, IP,
' hardware IDs and software version to the service. It also fetches the caller's IP, version text
' and message or address text for a named program, plus a data set of collected data. Every
' operation uses XmlSerializer formatting and accepts any reply action.
Option Strict On
Option Explicit On


Namespace ServiceReference1
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://www.taltalia.com", ConfigurationName:="ServiceReference1.Service1Soap")>  _
    Public Interface Service1Soap
        
        ''' <summary>
        ''' This operation returns nothing but is not marked one-way, so a call still waits for the
        ''' service's reply.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.taltalia.com/CollectionClientInfo", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute()>  _
        Sub CollectionClientInfo(ByVal hostName As String, ByVal ip As String, ByVal cpuID As String, ByVal hardDiskID As String, ByVal softwareName As String, ByVal versionNO As Integer)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.taltalia.com/GetWebClientIp", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute()>  _
        Function GetWebClientIp() As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.taltalia.com/getVersionInfo", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute()>  _
        Function getVersionInfo(ByVal softName As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.taltalia.com/updateMessageAndAddress", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute()>  _
        Function updateMessageAndAddress(ByVal softName As String) As String
        
        ''' <summary>
        ''' The reply is deserialized by XmlSerializer into a DataSet, so callers receive tables
        ''' rather than text.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.taltalia.com/getCollectedData", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute()>  _
        Function getCollectedData() As System.Data.DataSet
    End Interface
    
End Namespace
