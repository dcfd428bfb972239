' Declares the SOAP client contract for a backup storage service. One operation downloads backups
' through wrapped request and response message types. The other uploads one file for an
' organization and branch as base64 text with its name and returns a string. Each operation comes
' in a blocking form and a Task form.
Namespace ServiceReferenceIntegracaoBucket
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="ServiceReferenceIntegracaoBucket.IntegracaoBucketAWSSoap")>  _
    Public Interface IntegracaoBucketAWSSoap
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/BaixarBackups", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function BaixarBackups(ByVal request As ClassLibrarySelleRioEvviVo.ServiceReferenceIntegracaoBucket.BaixarBackupsRequest) As ClassLibrarySelleRioEvviVo.ServiceReferenceIntegracaoBucket.BaixarBackupsResponse
        
        ''' <summary>
        ''' The Task form carries the same SOAP action as BaixarBackups, so both forms reach one
        ''' service operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/BaixarBackups", ReplyAction:="*")>  _
        Function BaixarBackupsAsync(ByVal request As ClassLibrarySelleRioEvviVo.ServiceReferenceIntegracaoBucket.BaixarBackupsRequest) As System.Threading.Tasks.Task(Of ClassLibrarySelleRioEvviVo.ServiceReferenceIntegracaoBucket.BaixarBackupsResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/SalvarBKSelleRio", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function SalvarBKSelleRio(ByVal idOrg As Integer, ByVal idFilial As Integer, ByVal fileName As String, ByVal base64File As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/SalvarBKSelleRio", ReplyAction:="*")>  _
        Function SalvarBKSelleRioAsync(ByVal idOrg As Integer, ByVal idFilial As Integer, ByVal fileName As String, ByVal base64File As String) As System.Threading.Tasks.Task(Of String)
    End Interface
    
End Namespace
