Option Strict On
Option Explicit On

Namespace ServiceReferenceSelleRio

    ''' <summary>
    ''' Client of the mister_chefSoap contract, as the service reference generates it: every member
    ''' forwards to the channel; the endpoint comes from the application's configuration file.
    ''' </summary>
    Public Class mister_chefSoapClient
        Inherits System.ServiceModel.ClientBase(Of pdv_touch_restaurante.ServiceReferenceSelleRio.mister_chefSoap)
        Implements pdv_touch_restaurante.ServiceReferenceSelleRio.mister_chefSoap

        ''' <summary>
        ''' With no name, the endpoint comes from the single one configured for the mister_chefSoap
        ''' contract. Calls go straight to the channel; any clearing of the synchronization context
        ''' during a call comes from the ChamadaWS endpoint behaviour, where app.config sets it.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' The endpoint is the configuration element with this name.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub

        ''' <summary>
        ''' The caller serializes the sale into vendaSerializada. It is forwarded untouched along
        ''' with the organization, the branch and the web-service user and password, and the string
        ''' reply is returned as the service sends it.
        ''' </summary>
        Public Function integraVendaSelleRioMesaComanda(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal usuarioWS As String, ByVal senhaWS As String, ByVal vendaSerializada As String) As String Implements pdv_touch_restaurante.ServiceReferenceSelleRio.mister_chefSoap.integraVendaSelleRioMesaComanda
            Return MyBase.Channel.integraVendaSelleRioMesaComanda(idOrganizacao, idFilial, usuarioWS, senhaWS, vendaSerializada)
        End Function

        ''' <summary>
        ''' This has the same shape as integraVendaSelleRioMesaComanda. The serialized string goes
        ''' to the delivery operation instead.
        ''' </summary>
        Public Function integraVendaSelleRioItensDelivery(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal usuarioWS As String, ByVal senhaWS As String, ByVal vendaSerializada As String) As String Implements pdv_touch_restaurante.ServiceReferenceSelleRio.mister_chefSoap.integraVendaSelleRioItensDelivery
            Return MyBase.Channel.integraVendaSelleRioItensDelivery(idOrganizacao, idFilial, usuarioWS, senhaWS, vendaSerializada)
        End Function

        ''' <summary>
        ''' The caller serializes the payment methods into one string, which is sent with the same
        ''' identification and credentials as the sale calls.
        ''' </summary>
        Public Function integraFinalizadorasCHEFItens(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal usuarioWS As String, ByVal senhaWS As String, ByVal finalizadorasSerializadas As String) As String Implements pdv_touch_restaurante.ServiceReferenceSelleRio.mister_chefSoap.integraFinalizadorasCHEFItens
            Return MyBase.Channel.integraFinalizadorasCHEFItens(idOrganizacao, idFilial, usuarioWS, senhaWS, finalizadorasSerializadas)
        End Function

        ''' <summary>
        ''' Unlike the integra calls, this one carries no web-service user or password, only the
        ''' organization, the branch and strPagamento.
        ''' </summary>
        Public Function excluiFinalizadora(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal strPagamento As String) As String Implements pdv_touch_restaurante.ServiceReferenceSelleRio.mister_chefSoap.excluiFinalizadora
            Return MyBase.Channel.excluiFinalizadora(idOrganizacao, idFilial, strPagamento)
        End Function

        ''' <summary>
        ''' dataExclusaoLocal travels as a string, so its format is whatever the caller builds. The
        ''' order, item and SKU go out as integers.
        ''' </summary>
        Public Function excluiItemDelivery(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal idPedido As Integer, ByVal item As Integer, ByVal sku As Integer, ByVal dataExclusaoLocal As String) As String Implements pdv_touch_restaurante.ServiceReferenceSelleRio.mister_chefSoap.excluiItemDelivery
            Return MyBase.Channel.excluiItemDelivery(idOrganizacao, idFilial, idPedido, item, sku, dataExclusaoLocal)
        End Function

        ''' <summary>
        ''' This takes only the organization id: no branch and no credentials.
        ''' </summary>
        Public Function excluiDadosSelleRioRefazEstoque(ByVal idOrganizacao As Integer) As String Implements pdv_touch_restaurante.ServiceReferenceSelleRio.mister_chefSoap.excluiDadosSelleRioRefazEstoque
            Return MyBase.Channel.excluiDadosSelleRioRefazEstoque(idOrganizacao)
        End Function

        ''' <summary>
        ''' The configuration goes out as one string built by the caller, tagged with the
        ''' organization and the branch.
        ''' </summary>
        Public Function gravaBackupConfigSelleRio(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal strConfig As String) As String Implements pdv_touch_restaurante.ServiceReferenceSelleRio.mister_chefSoap.gravaBackupConfigSelleRio
            Return MyBase.Channel.gravaBackupConfigSelleRio(idOrganizacao, idFilial, strConfig)
        End Function
    End Class
End Namespace
