Option Strict On
Option Explicit On


Namespace ServiceReferenceSelleRio
    
    ''' <summary>
    ''' Declares a WCF service contract; a client channel or generated proxy built on it turns each
    ''' call into a SOAP request whose action header is the listed Action URI. ConfigurationName
    ''' must match the endpoint's contract name in the application's configuration, or the client
    ''' cannot find its endpoint settings. Every operation uses XmlSerializer formatting with
    ''' SupportFaults, so SOAP faults from the server surface as fault exceptions. Every operation
    ''' returns a plain string. The contract holds no state and enforces no call order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="ServiceReferenceSelleRio.mister_chefSoap")>  _
    Public Interface mister_chefSoap
        
        ''' <summary>
        ''' Action must equal the server's SOAP action exactly, and ReplyAction "*" accepts any
        ''' reply action. The sale goes as one pre-serialized string, so its format must be agreed
        ''' with the server; nothing here checks it.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/integraVendaSelleRioMesaComanda", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function integraVendaSelleRioMesaComanda(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal usuarioWS As String, ByVal senhaWS As String, ByVal vendaSerializada As String) As String
        
        ''' <summary>
        ''' The parameters match integraVendaSelleRioMesaComanda exactly, so the Action URI alone
        ''' tells the server which operation is meant. A copied Action string would send the call to
        ''' the wrong operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/integraVendaSelleRioItensDelivery", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function integraVendaSelleRioItensDelivery(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal usuarioWS As String, ByVal senhaWS As String, ByVal vendaSerializada As String) As String
        
        ''' <summary>
        ''' The payment data goes as a single caller-serialized string, like the sale operations.
        ''' Its layout must match what the server expects.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/integraFinalizadorasCHEFItens", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function integraFinalizadorasCHEFItens(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal usuarioWS As String, ByVal senhaWS As String, ByVal finalizadorasSerializadas As String) As String
        
        ''' <summary>
        ''' Unlike the other operations in this contract, this one carries no user or password
        ''' parameters.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/excluiFinalizadora", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function excluiFinalizadora(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal strPagamento As String) As String
        
        ''' <summary>
        ''' dataExclusaoLocal goes as a string, so the caller's formatting decides the date format
        ''' the server receives. The three integer identifiers are passed unchanged.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/excluiItemDelivery", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function excluiItemDelivery(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal idPedido As Integer, ByVal item As Integer, ByVal sku As Integer, ByVal dataExclusaoLocal As String) As String
        
        ''' <summary>
        ''' Takes only idOrganizacao, with no idFilial and no credentials.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/excluiDadosSelleRioRefazEstoque", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function excluiDadosSelleRioRefazEstoque(ByVal idOrganizacao As Integer) As String
        
        ''' <summary>
        ''' strConfig is sent as given, without credentials or any conversion here.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/gravaBackupConfigSelleRio", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function gravaBackupConfigSelleRio(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal strConfig As String) As String
    End Interface
    
End Namespace
