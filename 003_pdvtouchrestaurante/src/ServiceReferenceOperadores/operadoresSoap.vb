' Declares the SOAP contract for operator and cash-register session data. It covers syncing
' register openings and closings, recording cash withdrawals, operator login and listing, the next
' coupon number, recovering an unfinished sale, and listing sessions. Results arrive as Integer,
' String or untyped Object. Because Option Strict is On, Object results need an explicit cast, and
' their runtime type is whatever XmlSerializer produces from the reply.
Option Strict On
Option Explicit On


Namespace ServiceReferenceOperadores
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="ServiceReferenceOperadores.operadoresSoap")>  _
    Public Interface operadoresSoap
        
        ''' <summary>
        ''' The opening and closing data travels packed in the single string strAB, and the Integer
        ''' reply is the only feedback. Parameter names are sent as XML element names, so renaming
        ''' idOganizacao changes the message the service reads.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/integraAberturaFechamentoOperador", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function integraAberturaFechamentoOperador(ByVal strAB As String, ByVal idOganizacao As Integer, ByVal idFilial As Integer) As Integer
        
        ''' <summary>
        ''' Takes thirteen positional values, and idFilial comes before idOrganizacao here, the
        ''' reverse of the other operations. valorSangria is a Decimal, so 12.30 stays exactly 12.30
        ''' instead of a binary approximation. dataSangria is a string whose format the caller must
        ''' match.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/insereSangria", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function insereSangria(ByVal idSangriaLocal As Integer, ByVal idAberturaFechamento As Integer, ByVal idOperador As Integer, ByVal valorSangria As Decimal, ByVal Obs As String, ByVal dataSangria As String, ByVal idFilial As Integer, ByVal idOrganizacao As Integer, ByVal idEcf As Integer, ByVal numeroCaixa As Integer, ByVal pcOrigem As String, ByVal ipOrigem As String, ByVal macAdress As String) As Integer
        
        ''' <summary>
        ''' Returns Object, which XmlSerializer fills with a runtime type the caller must inspect or
        ''' cast. The same holds for the next four operations.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/listaOperadores", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function listaOperadores(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal userWS As String, ByVal passWS As String) As Object
        
        ''' <summary>
        ''' Only the organization is sent, with no branch id; the register is identified by
        ''' numeroCx.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/loginOperadorCxPDVCloud", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function loginOperadorCxPDVCloud(ByVal idOrganizacao As Integer, ByVal codigoOperador As String, ByVal senhaOperador As String, ByVal numeroCx As Integer, ByVal userWS As String, ByVal passWS As String) As Object
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/retornaProximoNumeroCupomDisponivel", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function retornaProximoNumeroCupomDisponivel(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal numeroCaixa As Integer, ByVal userWS As String, ByVal passWS As String) As Object
        
        ''' <summary>
        ''' No organization or branch id is sent; only the operator code, the register number and
        ''' the service credentials identify the unfinished sale.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/recuperaVendaNaoConcluidaPDVCloud", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function recuperaVendaNaoConcluidaPDVCloud(ByVal codigoOperador As String, ByVal numeroCx As Integer, ByVal userWS As String, ByVal passWS As String) As Object
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/listaVendedores", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function listaVendedores(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal userWS As String, ByVal passWS As String) As Object
        
        ''' <summary>
        ''' This operation and the next return strings the caller parses. The date range travels as
        ''' strings in a format agreed with the service.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/listaAberturasFechamentos", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function listaAberturasFechamentos(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal dataDe As String, ByVal dataAte As String, ByVal userWS As String, ByVal passWS As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/listaInfoDaAberturaFechamento", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function listaInfoDaAberturaFechamento(ByVal idOrganizacao As Integer, ByVal idAberturaFechamento As Integer, ByVal userWS As String, ByVal passWS As String) As String
    End Interface
    
End Namespace
