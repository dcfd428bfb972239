Option Strict On
Option Explicit On

Namespace ServiceReferenceIntegracaoBucket

    ''' <summary>
    ''' Client of the IntegracaoBucketAWSSoap contract, as the service reference generates it: every member
    ''' forwards to the channel; the endpoint comes from the application's configuration file.
    ''' </summary>
    Public Class IntegracaoBucketAWSSoapClient
        Inherits System.ServiceModel.ClientBase(Of pdv_touch_restaurante.ServiceReferenceIntegracaoBucket.IntegracaoBucketAWSSoap)
        Implements pdv_touch_restaurante.ServiceReferenceIntegracaoBucket.IntegracaoBucketAWSSoap

        ''' <summary>
        ''' Without a name, the endpoint comes from the single one configured for this contract.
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
        ''' This is the message-contract form: the ids travel inside BaixarBackupsRequest and the
        ''' bytes come back inside BaixarBackupsResponse, each wrapped in its own XML element.
        ''' </summary>
        Public Function BaixarBackups(ByVal request As pdv_touch_restaurante.ServiceReferenceIntegracaoBucket.BaixarBackupsRequest) As pdv_touch_restaurante.ServiceReferenceIntegracaoBucket.BaixarBackupsResponse Implements pdv_touch_restaurante.ServiceReferenceIntegracaoBucket.IntegracaoBucketAWSSoap.BaixarBackups
            Return MyBase.Channel.BaixarBackups(request)
        End Function

        ''' <summary>
        ''' This returns the channel's task without awaiting it. The caller decides where the
        ''' continuation runs.
        ''' </summary>
        Public Function BaixarBackupsAsync(ByVal request As pdv_touch_restaurante.ServiceReferenceIntegracaoBucket.BaixarBackupsRequest) As System.Threading.Tasks.Task(Of pdv_touch_restaurante.ServiceReferenceIntegracaoBucket.BaixarBackupsResponse) Implements pdv_touch_restaurante.ServiceReferenceIntegracaoBucket.IntegracaoBucketAWSSoap.BaixarBackupsAsync
            Return MyBase.Channel.BaixarBackupsAsync(request)
        End Function

        ''' <summary>Wraps the two ids in a request and returns only the bytes of the reply.</summary>
        Public Function BaixarBackups(ByVal idOrg As Integer, ByVal idFilial As Integer) As Byte()
            ' The cast goes through the contract interface, which has only the request-object
            ' overload, so the call lands on the method above and then on the channel. For
            ' example, BaixarBackups(7, 2) sends a BaixarBackups element holding idOrg 7 and then
            ' idFilial 2, and it returns only BaixarBackupsResult, dropping the response wrapper.
            Return CType(Me, pdv_touch_restaurante.ServiceReferenceIntegracaoBucket.IntegracaoBucketAWSSoap).BaixarBackups(New BaixarBackupsRequest(idOrg, idFilial)).BaixarBackupsResult
        End Function

        ''' <summary>
        ''' The file goes out as text that the caller has already base64-encoded. The fileName is
        ''' passed as given.
        ''' </summary>
        Public Function SalvarBKSelleRio(ByVal idOrg As Integer, ByVal idFilial As Integer, ByVal fileName As String, ByVal base64File As String) As String Implements pdv_touch_restaurante.ServiceReferenceIntegracaoBucket.IntegracaoBucketAWSSoap.SalvarBKSelleRio
            Return MyBase.Channel.SalvarBKSelleRio(idOrg, idFilial, fileName, base64File)
        End Function

        ''' <summary>
        ''' This is the task-based form of SalvarBKSelleRio. It returns the channel's task without
        ''' awaiting it.
        ''' </summary>
        Public Function SalvarBKSelleRioAsync(ByVal idOrg As Integer, ByVal idFilial As Integer, ByVal fileName As String, ByVal base64File As String) As System.Threading.Tasks.Task(Of String) Implements pdv_touch_restaurante.ServiceReferenceIntegracaoBucket.IntegracaoBucketAWSSoap.SalvarBKSelleRioAsync
            Return MyBase.Channel.SalvarBKSelleRioAsync(idOrg, idFilial, fileName, base64File)
        End Function
    End Class
    ''' <summary>Wrapped request: a BaixarBackups element with idOrg and then idFilial.</summary>
    <System.ServiceModel.MessageContractAttribute(WrapperName:="BaixarBackups", WrapperNamespace:="http://tempuri.org/", IsWrapped:=True)>
    Public Class BaixarBackupsRequest
        ''' <summary>
        ''' Order 0 places idOrg first inside the BaixarBackups wrapper. The order must match the
        ''' one the service expects, so swapping the two Order values would put idFilial first.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>
        Public idOrg As Integer
        ''' <summary>
        ''' Order 1 places idFilial second, after idOrg.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>
        Public idFilial As Integer

        ''' <summary>
        ''' The empty constructor lets the object be created first and have its fields set
        ''' afterwards.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' This fills both body members, so the request can be built in one expression, as the
        ''' overload above does.
        ''' </summary>
        Public Sub New(ByVal idOrg As Integer, ByVal idFilial As Integer)
            Me.idOrg = idOrg
            Me.idFilial = idFilial
        End Sub
    End Class

    ''' <summary>Wrapped response: the backups as base64Binary.</summary>
    <System.ServiceModel.MessageContractAttribute(WrapperName:="BaixarBackupsResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=True)>
    Public Class BaixarBackupsResponse
        ''' <summary>
        ''' base64Binary carries the bytes as base64 text in the XML. They are decoded back into the
        ''' array when the reply is read.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0),
         System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>
        Public BaixarBackupsResult() As Byte
    End Class
End Namespace
