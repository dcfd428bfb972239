Imports System.Threading
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports System.ServiceModel.Configuration
Imports System.ServiceModel.Description
Imports System.ServiceModel.Dispatcher

''' <summary>
''' A web-service call made from a screen's thread runs without the screen's synchronization
''' context. Under Mono the HTTP request, once its stream is ready at once, goes on in that thread
''' and posts its reply's continuation to the screen, which is blocked waiting for the reply: the
''' call then hangs until its timeout (sendTimeout). The context comes back with the reply. Set on
''' every endpoint by app.config (chamadaWS).
''' </summary>
Public Class ChamadaWS
    Implements IClientMessageInspector, IEndpointBehavior

    Public Function BeforeSendRequest(ByRef request As Message, channel As IClientChannel) As Object Implements IClientMessageInspector.BeforeSendRequest
        Dim contexto = SynchronizationContext.Current
        If contexto IsNot Nothing Then SynchronizationContext.SetSynchronizationContext(Nothing)
        Return contexto
    End Function

    Public Sub AfterReceiveReply(ByRef reply As Message, correlationState As Object) Implements IClientMessageInspector.AfterReceiveReply
        If correlationState IsNot Nothing Then SynchronizationContext.SetSynchronizationContext(DirectCast(correlationState, SynchronizationContext))
    End Sub

    Public Sub ApplyClientBehavior(endpoint As ServiceEndpoint, clientRuntime As ClientRuntime) Implements IEndpointBehavior.ApplyClientBehavior
        clientRuntime.MessageInspectors.Add(Me)
    End Sub

    Public Sub AddBindingParameters(endpoint As ServiceEndpoint, bindingParameters As BindingParameterCollection) Implements IEndpointBehavior.AddBindingParameters
    End Sub

    Public Sub ApplyDispatchBehavior(endpoint As ServiceEndpoint, endpointDispatcher As EndpointDispatcher) Implements IEndpointBehavior.ApplyDispatchBehavior
    End Sub

    Public Sub Validate(endpoint As ServiceEndpoint) Implements IEndpointBehavior.Validate
    End Sub
End Class

''' <summary>The element chamadaWS of app.config's endpoint behaviours.</summary>
Public Class ChamadaWSElemento
    Inherits BehaviorExtensionElement

    Public Overrides ReadOnly Property BehaviorType As Type
        Get
            Return GetType(ChamadaWS)
        End Get
    End Property

    Protected Overrides Function CreateBehavior() As Object
        Return New ChamadaWS()
    End Function
End Class
