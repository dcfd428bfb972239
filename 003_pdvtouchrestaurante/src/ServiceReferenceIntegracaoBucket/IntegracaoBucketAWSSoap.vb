' Declares the SOAP contract for storing and retrieving backups through a remote service, with a
' blocking form and a Task-based form of each operation. Each pair shares one Action, so WCF
' treats the two methods as a single operation and the caller chooses whether to wait or await.
Option Strict On
Option Explicit On


Namespace ServiceReferenceIntegracaoBucket
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="ServiceReferenceIntegracaoBucket.IntegracaoBucketAWSSoap")>  _
    Public Interface IntegracaoBucketAWSSoap
        
        ''' <summary>
        ''' Takes and returns wrapper objects instead of flat parameters, so the fields of those
        ''' types decide the message body.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/BaixarBackups", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function BaixarBackups(ByVal request As pdv_touch_restaurante.ServiceReferenceIntegracaoBucket.BaixarBackupsRequest) As pdv_touch_restaurante.ServiceReferenceIntegracaoBucket.BaixarBackupsResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/BaixarBackups", ReplyAction:="*")>  _
        Function BaixarBackupsAsync(ByVal request As pdv_touch_restaurante.ServiceReferenceIntegracaoBucket.BaixarBackupsRequest) As System.Threading.Tasks.Task(Of pdv_touch_restaurante.ServiceReferenceIntegracaoBucket.BaixarBackupsResponse)
        
        ''' <summary>
        ''' The file is sent inline as base64 text, which is about a third larger than the raw
        ''' bytes; for example, a 3 MB backup becomes about 4 MB. Large backups can therefore hit
        ''' the binding's message size limits.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/SalvarBKSelleRio", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function SalvarBKSelleRio(ByVal idOrg As Integer, ByVal idFilial As Integer, ByVal fileName As String, ByVal base64File As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/SalvarBKSelleRio", ReplyAction:="*")>  _
        Function SalvarBKSelleRioAsync(ByVal idOrg As Integer, ByVal idFilial As Integer, ByVal fileName As String, ByVal base64File As String) As System.Threading.Tasks.Task(Of String)
    End Interface
    
End Namespace
