' Declares the SOAP contract for syncing fiscal XML with a remote service: Nfse and Nfce
' documents, voiding a range of Nfce numbers, and a search that returns NFCe records. Each
' operation has a blocking form and a Task-returning form with the same Action, and WCF merges
' each pair into one operation. Two operations use request and response wrapper objects. The
' voiding operation and the search pass flat parameters instead.
Option Strict On
Option Explicit On


Namespace ServiceReferenceIntegracaoXml
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="ServiceReferenceIntegracaoXml.IntegracaoAssinadorXmlSoap")>  _
    Public Interface IntegracaoAssinadorXmlSoap
        
        ''' <summary>
        ''' WCF pairs this method with its Async twin by name and requires their Actions to match,
        ''' so edit both together. Only the blocking form carries XmlSerializerFormat.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/SyncErpAssinadorXmlNfse", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function SyncErpAssinadorXmlNfse(ByVal request As pdv_touch_restaurante.ServiceReferenceIntegracaoXml.SyncErpAssinadorXmlNfseRequest) As pdv_touch_restaurante.ServiceReferenceIntegracaoXml.SyncErpAssinadorXmlNfseResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/SyncErpAssinadorXmlNfse", ReplyAction:="*")>  _
        Function SyncErpAssinadorXmlNfseAsync(ByVal request As pdv_touch_restaurante.ServiceReferenceIntegracaoXml.SyncErpAssinadorXmlNfseRequest) As System.Threading.Tasks.Task(Of pdv_touch_restaurante.ServiceReferenceIntegracaoXml.SyncErpAssinadorXmlNfseResponse)
        
        ''' <summary>
        ''' Eleven positional values: the range, series, date, XML, status, protocol, reason and
        ''' Ambiente. All are strings except the ids, the range ends and Ambiente, so nothing is
        ''' validated on this side. The Async twin must keep the same order.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/SyncErpAssinadorXmlNfceInutilizacao", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function SyncErpAssinadorXmlNfceInutilizacao(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal NotaDe As Integer, ByVal NotaAte As Integer, ByVal serie As String, ByVal DataInutilizacaoSefaz As String, ByVal XmlProInutilizacao As String, ByVal StatusInutilizacao As String, ByVal protocoloInutilizacao As String, ByVal motivoInutilizacao As String, ByVal Ambiente As Integer) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/SyncErpAssinadorXmlNfceInutilizacao", ReplyAction:="*")>  _
        Function SyncErpAssinadorXmlNfceInutilizacaoAsync(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal NotaDe As Integer, ByVal NotaAte As Integer, ByVal serie As String, ByVal DataInutilizacaoSefaz As String, ByVal XmlProInutilizacao As String, ByVal StatusInutilizacao As String, ByVal protocoloInutilizacao As String, ByVal motivoInutilizacao As String, ByVal Ambiente As Integer) As System.Threading.Tasks.Task(Of String)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/SyncErpAssinadorXmlNfce", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function SyncErpAssinadorXmlNfce(ByVal request As pdv_touch_restaurante.ServiceReferenceIntegracaoXml.SyncErpAssinadorXmlNfceRequest) As pdv_touch_restaurante.ServiceReferenceIntegracaoXml.SyncErpAssinadorXmlNfceResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/SyncErpAssinadorXmlNfce", ReplyAction:="*")>  _
        Function SyncErpAssinadorXmlNfceAsync(ByVal request As pdv_touch_restaurante.ServiceReferenceIntegracaoXml.SyncErpAssinadorXmlNfceRequest) As System.Threading.Tasks.Task(Of pdv_touch_restaurante.ServiceReferenceIntegracaoXml.SyncErpAssinadorXmlNfceResponse)
        
        ''' <summary>
        ''' ServiceKnownType adds acessaBanco to the types the serializer accepts for this
        ''' operation. All ten filters are always sent, and Integer filters cannot be left out, so
        ''' an unused one still goes over the wire as a number.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/BuscarNFCes", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(acessaBanco))>  _
        Function BuscarNFCes(ByVal Chave As String, ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal caixa As Integer, ByVal idOperador As Integer, ByVal dataDe As String, ByVal dataAte As String, ByVal origemVenda As String, ByVal NumNFCe As Integer, ByVal CPFCNPJ As String) As pdv_touch_restaurante.ServiceReferenceIntegracaoXml.NFCe()
        
        ''' <summary>
        ''' Returns a Task of the same NFCe array, so callers can await the search without blocking
        ''' the calling thread.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/BuscarNFCes", ReplyAction:="*")>  _
        Function BuscarNFCesAsync(ByVal Chave As String, ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal caixa As Integer, ByVal idOperador As Integer, ByVal dataDe As String, ByVal dataAte As String, ByVal origemVenda As String, ByVal NumNFCe As Integer, ByVal CPFCNPJ As String) As System.Threading.Tasks.Task(Of pdv_touch_restaurante.ServiceReferenceIntegracaoXml.NFCe())
    End Interface
    
End Namespace
