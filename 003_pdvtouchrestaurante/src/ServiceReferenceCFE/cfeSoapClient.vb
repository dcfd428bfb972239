Option Strict On
Option Explicit On

Namespace ServiceReferenceCFE

    ''' <summary>
    ''' Client of the cfeSoap contract, as the service reference generates it: every member
    ''' forwards to the channel; the endpoint comes from the application's configuration file.
    ''' </summary>
    Public Class cfeSoapClient
        Inherits System.ServiceModel.ClientBase(Of pdv_touch_restaurante.ServiceReferenceCFE.cfeSoap)
        Implements pdv_touch_restaurante.ServiceReferenceCFE.cfeSoap

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub

        ''' <summary>
        ''' The call without the calling thread's synchronization context: Mono's HTTP client may post
        ''' its continuations there, and a screen's thread waiting on the reply then never gets it (the
        ''' call times out while another thread uses the same server).
        ''' </summary>
        Private Shared Function semContexto(Of T)(chamada As Func(Of T)) As T
            Dim contexto As Threading.SynchronizationContext = Threading.SynchronizationContext.Current
            Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
            Try
                Return chamada()
            Finally
                Threading.SynchronizationContext.SetSynchronizationContext(contexto)
            End Try
        End Function

        Public Function listaCFeSatFiscal(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal dataDe As String, ByVal dataAte As String) As String Implements pdv_touch_restaurante.ServiceReferenceCFE.cfeSoap.listaCFeSatFiscal
            Return semContexto(Function() MyBase.Channel.listaCFeSatFiscal(idOrganizacao, idFilial, dataDe, dataAte))
        End Function

        Public Function incluiCupons(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal User As String, ByVal Pass As String, ByVal strCupons As String, ByVal numeroCaixa As Integer, ByVal strRetornoEnviaVendas As String) As String Implements pdv_touch_restaurante.ServiceReferenceCFE.cfeSoap.incluiCupons
            Return semContexto(Function() MyBase.Channel.incluiCupons(idOrganizacao, idFilial, User, Pass, strCupons, numeroCaixa, strRetornoEnviaVendas))
        End Function

        Public Function cancelaCupomWS(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal idCupom As Integer, ByVal chave As String, ByVal statusSefaz As String, ByVal literalStatusSefaz As String, ByVal cancelamentoCriptografado As String, ByVal cancelamentoDecriptografado As String, ByVal assinaturaQRCode As String, ByVal numeroCaixa As String, ByVal retornoCompletoCancelamento As String, ByVal timeStamp As String) As String Implements pdv_touch_restaurante.ServiceReferenceCFE.cfeSoap.cancelaCupomWS
            Return semContexto(Function() MyBase.Channel.cancelaCupomWS(idOrganizacao, idFilial, idCupom, chave, statusSefaz, literalStatusSefaz, cancelamentoCriptografado, cancelamentoDecriptografado, assinaturaQRCode, numeroCaixa, retornoCompletoCancelamento, timeStamp))
        End Function

        Public Function enviaSatFiscalContador(ByVal idOrganizacao As Integer, ByVal dataDe As String, ByVal dataAte As String) As String Implements pdv_touch_restaurante.ServiceReferenceCFE.cfeSoap.enviaSatFiscalContador
            Return semContexto(Function() MyBase.Channel.enviaSatFiscalContador(idOrganizacao, dataDe, dataAte))
        End Function
    End Class
End Namespace
