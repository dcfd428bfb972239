' Declares the client-side SOAP contract for a general service, with operations for login, listing
' companies, blocking or unblocking an organization, checking organization status and fetching
' bank account data. WCF builds a proxy channel from this interface, and each method becomes one
' request/reply exchange identified by its Action. Requests and replies are serialized with
' XmlSerializer, and no state is kept between calls.
Option Strict On
Option Explicit On


Namespace ServiceReferenceApiGeneral

    ''' <summary>
    ''' ConfigurationName is the key that an endpoint's contract setting in configuration must
    ''' match, so changing it breaks the lookup of the configured endpoint.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"), _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="ServiceReferenceApiGeneral.ApiGeneralSoap")> _
    Public Interface ApiGeneralSoap

        ''' <summary>
        ''' ReplyAction "*" accepts a reply with any action. SupportFaults makes SOAP faults
        ''' deserialize with XmlSerializer as well. Most operations here return plain strings that
        ''' the caller has to parse.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/listaEmpresas", ReplyAction:="*"), _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True)> _
        Function listaEmpresas(ByVal revenda As String, ByVal usuarioAPI As String, ByVal senhaAPI As String, ByVal nomeCliente As String) As String

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/efetuaLogin", ReplyAction:="*"), _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True)> _
        Function efetuaLogin(ByVal usuario As String, ByVal senha As String) As String

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/realizaBloqueioDesbloqueioOrganizacao", ReplyAction:="*"), _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True)> _
        Function realizaBloqueioDesbloqueioOrganizacao(ByVal idOrga As String, ByVal revenda As String, ByVal acaoBloqueioDesbloqueio As String, ByVal usuarioAPI As String, ByVal senhaAPI As String) As String

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/verificaStatusOrganizacao", ReplyAction:="*"), _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True)> _
        Function verificaStatusOrganizacao(ByVal idOrganizacao As Integer, ByVal idFilial As Integer) As String

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/verificaStatusOrganizacaoV2", ReplyAction:="*"), _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True)> _
        Function verificaStatusOrganizacaoV2(ByVal idOrganizacao As Integer, ByVal idFilial As Integer) As String

        ''' <summary>
        ''' Unlike the two status checks above it, this one returns a typed object, so XmlSerializer
        ''' maps the reply elements onto RetornoStatusOrganizacaoV2 members by name.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/verificaStatusOrganizacaoV3", ReplyAction:="*"), _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True)> _
        Function verificaStatusOrganizacaoV3(ByVal idOrganizacao As Integer, ByVal idFilial As Integer) As RetornoStatusOrganizacaoV2

        ''' <summary>
        ''' Returns a typed DadosContaBancaria instead of a string, so the caller does no text
        ''' parsing.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/obtemDadosContaBancaria", ReplyAction:="*"), _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True)> _
        Function obtemDadosContaBancaria(ByVal token As String) As DadosContaBancaria

    End Interface

End Namespace
