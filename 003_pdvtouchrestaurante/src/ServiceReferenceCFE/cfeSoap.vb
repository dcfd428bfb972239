' Declares the SOAP contract for exchanging fiscal coupon data with a remote service: listing SAT
' fiscal coupons in a date range, uploading coupons, reporting a coupon cancellation and sending
' SAT data for an accountant. Every operation returns a string and carries its data as flat
' parameters. Dates and several identifiers travel as strings, so their format is agreed with the
' service and is not checked here.
Option Strict On
Option Explicit On


Namespace ServiceReferenceCFE
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="ServiceReferenceCFE.cfeSoap")>  _
    Public Interface cfeSoap
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/listaCFeSatFiscal", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function listaCFeSatFiscal(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal dataDe As String, ByVal dataAte As String) As String
        
        ''' <summary>
        ''' All coupons travel in the single string strCupons. Parameter names become XML element
        ''' names on the wire, so renaming any parameter here changes the message the service
        ''' receives.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/incluiCupons", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function incluiCupons(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal User As String, ByVal Pass As String, ByVal strCupons As String, ByVal numeroCaixa As Integer, ByVal strRetornoEnviaVendas As String) As String
        
        ''' <summary>
        ''' Twelve positional values, nine of them strings, so swapping two still compiles and
        ''' callers must keep the declared order. numeroCaixa is a String here but an Integer in
        ''' incluiCupons.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/cancelaCupomWS", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function cancelaCupomWS(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal idCupom As Integer, ByVal chave As String, ByVal statusSefaz As String, ByVal literalStatusSefaz As String, ByVal cancelamentoCriptografado As String, ByVal cancelamentoDecriptografado As String, ByVal assinaturaQRCode As String, ByVal numeroCaixa As String, ByVal retornoCompletoCancelamento As String, ByVal timeStamp As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/enviaSatFiscalContador", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function enviaSatFiscalContador(ByVal idOrganizacao As Integer, ByVal dataDe As String, ByVal dataAte As String) As String
    End Interface
    
End Namespace
