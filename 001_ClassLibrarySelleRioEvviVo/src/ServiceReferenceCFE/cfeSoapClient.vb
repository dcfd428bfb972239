' WCF client for the cfeSoap service contract. Each operation passes its arguments unchanged to
' ClientBase's Channel and returns the service's String reply as is, so callers do all
' interpretation of results. The constructors only decide how the channel is configured: from a
' named endpoint in the application configuration, or from an explicit binding and address. As
' with any ClientBase, the caller closes or aborts the client after use.
Option Strict On
Option Explicit On


Namespace ServiceReferenceCFE
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class cfeSoapClient
        Inherits System.ServiceModel.ClientBase(Of ClassLibrarySelleRioEvviVo.ServiceReferenceCFE.cfeSoap)
        Implements ClassLibrarySelleRioEvviVo.ServiceReferenceCFE.cfeSoap
        
        ''' <summary>
        ''' Uses the configured endpoint for the cfeSoap contract. ClientBase throws if the
        ''' configuration holds none, or more than one, for that contract.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' The given address replaces the one in the named configuration entry, while the entry's
        ''' binding is kept.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        Public Function listaCFeSatFiscal(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal dataDe As String, ByVal dataAte As String) As String Implements ClassLibrarySelleRioEvviVo.ServiceReferenceCFE.cfeSoap.listaCFeSatFiscal
            Return MyBase.Channel.listaCFeSatFiscal(idOrganizacao, idFilial, dataDe, dataAte)
        End Function
        
        ''' <summary>
        ''' The cupons travel as one string already serialized by the caller (strCupons).
        ''' </summary>
        Public Function incluiCupons(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal User As String, ByVal Pass As String, ByVal strCupons As String, ByVal numeroCaixa As Integer, ByVal strRetornoEnviaVendas As String) As String Implements ClassLibrarySelleRioEvviVo.ServiceReferenceCFE.cfeSoap.incluiCupons
            Return MyBase.Channel.incluiCupons(idOrganizacao, idFilial, User, Pass, strCupons, numeroCaixa, strRetornoEnviaVendas)
        End Function
        
        ''' <summary>
        ''' The twelve arguments go to the service in the order the contract declares. Swapping two
        ''' String arguments still compiles but changes what the service receives.
        ''' </summary>
        Public Function cancelaCupomWS(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal idCupom As Integer, ByVal chave As String, ByVal statusSefaz As String, ByVal literalStatusSefaz As String, ByVal cancelamentoCriptografado As String, ByVal cancelamentoDecriptografado As String, ByVal assinaturaQRCode As String, ByVal numeroCaixa As String, ByVal retornoCompletoCancelamento As String, ByVal timeStamp As String) As String Implements ClassLibrarySelleRioEvviVo.ServiceReferenceCFE.cfeSoap.cancelaCupomWS
            Return MyBase.Channel.cancelaCupomWS(idOrganizacao, idFilial, idCupom, chave, statusSefaz, literalStatusSefaz, cancelamentoCriptografado, cancelamentoDecriptografado, assinaturaQRCode, numeroCaixa, retornoCompletoCancelamento, timeStamp)
        End Function
    End Class
End Namespace
