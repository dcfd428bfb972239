' WCF client for the mister_chefSoap contract. It sends serialized sales and payment data to the
' service and asks it to delete payment and delivery items. Each operation passes its arguments
' unchanged to ClientBase's Channel and returns the service's String reply for the caller to
' interpret. The constructors only choose endpoint configuration, or an explicit binding and
' address.
Option Strict On
Option Explicit On


Namespace ServiceReferenceSelleRio
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class mister_chefSoapClient
        Inherits System.ServiceModel.ClientBase(Of ClassLibrarySelleRioEvviVo.ServiceReferenceSelleRio.mister_chefSoap)
        Implements ClassLibrarySelleRioEvviVo.ServiceReferenceSelleRio.mister_chefSoap
        
        ''' <summary>
        ''' Uses the single configured endpoint for the mister_chefSoap contract.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' vendaSerializada is built by the caller. This method neither serializes nor checks it.
        ''' </summary>
        Public Function integraVendaSelleRioMesaComanda(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal usuarioWS As String, ByVal senhaWS As String, ByVal vendaSerializada As String) As String Implements ClassLibrarySelleRioEvviVo.ServiceReferenceSelleRio.mister_chefSoap.integraVendaSelleRioMesaComanda
            Return MyBase.Channel.integraVendaSelleRioMesaComanda(idOrganizacao, idFilial, usuarioWS, senhaWS, vendaSerializada)
        End Function
        
        ''' <summary>
        ''' Same arguments as integraVendaSelleRioMesaComanda, but the call goes to a separate
        ''' service operation.
        ''' </summary>
        Public Function integraVendaSelleRioItensDelivery(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal usuarioWS As String, ByVal senhaWS As String, ByVal vendaSerializada As String) As String Implements ClassLibrarySelleRioEvviVo.ServiceReferenceSelleRio.mister_chefSoap.integraVendaSelleRioItensDelivery
            Return MyBase.Channel.integraVendaSelleRioItensDelivery(idOrganizacao, idFilial, usuarioWS, senhaWS, vendaSerializada)
        End Function
        
        ''' <summary>
        ''' finalizadorasSerializadas is passed through as already-serialized text.
        ''' </summary>
        Public Function integraFinalizadorasCHEFItens(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal usuarioWS As String, ByVal senhaWS As String, ByVal finalizadorasSerializadas As String) As String Implements ClassLibrarySelleRioEvviVo.ServiceReferenceSelleRio.mister_chefSoap.integraFinalizadorasCHEFItens
            Return MyBase.Channel.integraFinalizadorasCHEFItens(idOrganizacao, idFilial, usuarioWS, senhaWS, finalizadorasSerializadas)
        End Function
        
        ''' <summary>
        ''' Takes only the two ids and strPagamento, without the WS user and password the
        ''' integration calls send.
        ''' </summary>
        Public Function excluiFinalizadora(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal strPagamento As String) As String Implements ClassLibrarySelleRioEvviVo.ServiceReferenceSelleRio.mister_chefSoap.excluiFinalizadora
            Return MyBase.Channel.excluiFinalizadora(idOrganizacao, idFilial, strPagamento)
        End Function
        
        ''' <summary>
        ''' dataExclusaoLocal is a String, so the caller decides the date format the service
        ''' receives.
        ''' </summary>
        Public Function excluiItemDelivery(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal idPedido As Integer, ByVal item As Integer, ByVal sku As Integer, ByVal dataExclusaoLocal As String) As String Implements ClassLibrarySelleRioEvviVo.ServiceReferenceSelleRio.mister_chefSoap.excluiItemDelivery
            Return MyBase.Channel.excluiItemDelivery(idOrganizacao, idFilial, idPedido, item, sku, dataExclusaoLocal)
        End Function
        
        ''' <summary>
        ''' Despite the name, this is a public contract operation. idFilial is a String here, while
        ''' every other operation in this client takes it as an Integer.
        ''' </summary>
        Public Function listaDescricaoRelacionamentoEstoquePrivate(ByVal idOrganizacao As Integer, ByVal idFilial As String, ByVal SkuPrincipal As Integer, ByVal SkuAdicinal As Integer, ByVal SKUEstoque As Integer, ByVal UserWS As String, ByVal PassWS As String) As String Implements ClassLibrarySelleRioEvviVo.ServiceReferenceSelleRio.mister_chefSoap.listaDescricaoRelacionamentoEstoquePrivate
            Return MyBase.Channel.listaDescricaoRelacionamentoEstoquePrivate(idOrganizacao, idFilial, SkuPrincipal, SkuAdicinal, SKUEstoque, UserWS, PassWS)
        End Function
    End Class
End Namespace
