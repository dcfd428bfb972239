' Client side of the IntegracaoBucketAWSSoap service: message-contract classes for the
' BaixarBackups operation, and the client that calls it and SalvarBKSelleRio. BaixarBackups
' travels wrapped. Its overloads that take idOrg and idFilial build a BaixarBackupsRequest and
' call the wrapped method through a cast of Me to the contract interface. The synchronous overload
' also unwraps the byte array from the response. SalvarBKSelleRio takes plain arguments and passes
' them straight to the channel. Every call goes through the ClientBase channel that the
' constructors configure.
Option Strict On
Option Explicit On


Namespace ServiceReferenceIntegracaoBucket
    
    ''' <summary>
    ''' IsWrapped with WrapperName BaixarBackups puts idOrg and idFilial inside one BaixarBackups
    ''' element in the tempuri.org namespace. These names must match what the service expects, or
    ''' the ids arrive empty or the call faults.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="BaixarBackups", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class BaixarBackupsRequest
        
        ''' <summary>
        ''' Order fixes the element sequence in the message body: idOrg first (0), then idFilial
        ''' (1).
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public idOrg As Integer
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
        Public idFilial As Integer
        
        ''' <summary>
        ''' Leaves both ids at 0. The overloads further down fill them in through the fields
        ''' instead.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal idOrg As Integer, ByVal idFilial As Integer)
            MyBase.New
            Me.idOrg = idOrg
            Me.idFilial = idFilial
        End Sub
    End Class
    
    ''' <summary>
    ''' The response wrapper element is BaixarBackupsResponse, in the same namespace as the request.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="BaixarBackupsResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class BaixarBackupsResponse
        
        ''' <summary>
        ''' The bytes travel in the body as base64 text (base64Binary) and are decoded into this
        ''' array on receipt.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public BaixarBackupsResult() As Byte
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal BaixarBackupsResult() As Byte)
            MyBase.New
            Me.BaixarBackupsResult = BaixarBackupsResult
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class IntegracaoBucketAWSSoapClient
        Inherits System.ServiceModel.ClientBase(Of ClassLibrarySelleRioEvviVo.ServiceReferenceIntegracaoBucket.IntegracaoBucketAWSSoap)
        Implements ClassLibrarySelleRioEvviVo.ServiceReferenceIntegracaoBucket.IntegracaoBucketAWSSoap
        
        ''' <summary>
        ''' Uses the single configured endpoint for the IntegracaoBucketAWSSoap contract.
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
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BaixarBackups(ByVal request As ClassLibrarySelleRioEvviVo.ServiceReferenceIntegracaoBucket.BaixarBackupsRequest) As ClassLibrarySelleRioEvviVo.ServiceReferenceIntegracaoBucket.BaixarBackupsResponse Implements ClassLibrarySelleRioEvviVo.ServiceReferenceIntegracaoBucket.IntegracaoBucketAWSSoap.BaixarBackups
            Return MyBase.Channel.BaixarBackups(request)
        End Function
        
        Public Function BaixarBackups(ByVal idOrg As Integer, ByVal idFilial As Integer) As Byte()
            Dim inValue As ClassLibrarySelleRioEvviVo.ServiceReferenceIntegracaoBucket.BaixarBackupsRequest = New ClassLibrarySelleRioEvviVo.ServiceReferenceIntegracaoBucket.BaixarBackupsRequest()
            inValue.idOrg = idOrg
            inValue.idFilial = idFilial
            ' Casting Me to the contract interface routes the call through the wrapped
            ' implementation above, so both overloads reach the channel the same way.
            Dim retVal As ClassLibrarySelleRioEvviVo.ServiceReferenceIntegracaoBucket.BaixarBackupsResponse = CType(Me,ClassLibrarySelleRioEvviVo.ServiceReferenceIntegracaoBucket.IntegracaoBucketAWSSoap).BaixarBackups(inValue)
            ' Hands back only the byte array and discards the response wrapper.
            Return retVal.BaixarBackupsResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BaixarBackupsAsync(ByVal request As ClassLibrarySelleRioEvviVo.ServiceReferenceIntegracaoBucket.BaixarBackupsRequest) As System.Threading.Tasks.Task(Of ClassLibrarySelleRioEvviVo.ServiceReferenceIntegracaoBucket.BaixarBackupsResponse) Implements ClassLibrarySelleRioEvviVo.ServiceReferenceIntegracaoBucket.IntegracaoBucketAWSSoap.BaixarBackupsAsync
            Return MyBase.Channel.BaixarBackupsAsync(request)
        End Function
        
        ''' <summary>
        ''' Unlike the synchronous overload, the task yields the whole BaixarBackupsResponse, so the
        ''' caller reads BaixarBackupsResult after awaiting it.
        ''' </summary>
        Public Function BaixarBackupsAsync(ByVal idOrg As Integer, ByVal idFilial As Integer) As System.Threading.Tasks.Task(Of ClassLibrarySelleRioEvviVo.ServiceReferenceIntegracaoBucket.BaixarBackupsResponse)
            Dim inValue As ClassLibrarySelleRioEvviVo.ServiceReferenceIntegracaoBucket.BaixarBackupsRequest = New ClassLibrarySelleRioEvviVo.ServiceReferenceIntegracaoBucket.BaixarBackupsRequest()
            inValue.idOrg = idOrg
            inValue.idFilial = idFilial
            Return CType(Me,ClassLibrarySelleRioEvviVo.ServiceReferenceIntegracaoBucket.IntegracaoBucketAWSSoap).BaixarBackupsAsync(inValue)
        End Function
        
        ''' <summary>
        ''' fileName and base64File are passed unchanged, so the file content must already be base64
        ''' text. The String returned is the service's reply.
        ''' </summary>
        Public Function SalvarBKSelleRio(ByVal idOrg As Integer, ByVal idFilial As Integer, ByVal fileName As String, ByVal base64File As String) As String Implements ClassLibrarySelleRioEvviVo.ServiceReferenceIntegracaoBucket.IntegracaoBucketAWSSoap.SalvarBKSelleRio
            Return MyBase.Channel.SalvarBKSelleRio(idOrg, idFilial, fileName, base64File)
        End Function
        
        ''' <summary>
        ''' Same call as SalvarBKSelleRio, but errors surface when the task is awaited.
        ''' </summary>
        Public Function SalvarBKSelleRioAsync(ByVal idOrg As Integer, ByVal idFilial As Integer, ByVal fileName As String, ByVal base64File As String) As System.Threading.Tasks.Task(Of String) Implements ClassLibrarySelleRioEvviVo.ServiceReferenceIntegracaoBucket.IntegracaoBucketAWSSoap.SalvarBKSelleRioAsync
            Return MyBase.Channel.SalvarBKSelleRioAsync(idOrg, idFilial, fileName, base64File)
        End Function
    End Class
End Namespace
