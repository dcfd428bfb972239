' Declares the SOAP client contract for a fiscal coupon service. It lists coupons by organization,
' branch and a date range passed as strings, sends a batch of coupons, and reports a coupon
' cancellation with its status texts and signatures. Every operation returns a string whose format
' this contract does not fix.
Namespace ServiceReferenceCFE
    
    ''' <summary>
    ''' Client endpoint configuration must refer to this contract by the ConfigurationName string,
    ''' not by the interface's type name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="ServiceReferenceCFE.cfeSoap")>  _
    Public Interface cfeSoap
        
        ''' <summary>
        ''' ReplyAction "*" makes the client accept the reply whatever action it carries, and
        ''' XmlSerializerFormat with SupportFaults also routes SOAP faults through XmlSerializer.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/listaCFeSatFiscal", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function listaCFeSatFiscal(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal dataDe As String, ByVal dataAte As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/incluiCupons", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function incluiCupons(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal User As String, ByVal Pass As String, ByVal strCupons As String, ByVal numeroCaixa As Integer, ByVal strRetornoEnviaVendas As String) As String
        
        ''' <summary>
        ''' numeroCaixa is a String here but an Integer in incluiCupons, so callers must convert it.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/cancelaCupomWS", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function cancelaCupomWS(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal idCupom As Integer, ByVal chave As String, ByVal statusSefaz As String, ByVal literalStatusSefaz As String, ByVal cancelamentoCriptografado As String, ByVal cancelamentoDecriptografado As String, ByVal assinaturaQRCode As String, ByVal numeroCaixa As String, ByVal retornoCompletoCancelamento As String, ByVal timeStamp As String) As String
    End Interface
    
End Namespace
