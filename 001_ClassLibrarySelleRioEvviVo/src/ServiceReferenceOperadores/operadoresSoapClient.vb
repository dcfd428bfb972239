' WCF client for the operadoresSoap contract. It covers operator opening/closing records,
' sangrias, the operator and seller lists, and enviaSATContador. Each operation passes its
' arguments unchanged to ClientBase's Channel and returns the service's result. listaOperadores
' and listaVendedores return Object, so callers must convert whatever the service sends. The
' constructors only choose endpoint configuration, or an explicit binding and address.
Option Strict On
Option Explicit On


Namespace ServiceReferenceOperadores
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class operadoresSoapClient
        Inherits System.ServiceModel.ClientBase(Of ClassLibrarySelleRioEvviVo.ServiceReferenceOperadores.operadoresSoap)
        Implements ClassLibrarySelleRioEvviVo.ServiceReferenceOperadores.operadoresSoap
        
        ''' <summary>
        ''' Uses the single configured endpoint for the operadoresSoap contract.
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
        ''' strAB is sent as one prepared string. The Integer returned is the service's own answer.
        ''' </summary>
        Public Function integraAberturaFechamentoOperador(ByVal strAB As String, ByVal idOganizacao As Integer, ByVal idFilial As Integer) As Integer Implements ClassLibrarySelleRioEvviVo.ServiceReferenceOperadores.operadoresSoap.integraAberturaFechamentoOperador
            Return MyBase.Channel.integraAberturaFechamentoOperador(strAB, idOganizacao, idFilial)
        End Function
        
        ''' <summary>
        ''' The amount is a Decimal here while Sangria.Valor is a Double, so callers convert it. The
        ''' date goes as a String, formatted by the caller.
        ''' </summary>
        Public Function insereSangria(ByVal idSangriaLocal As Integer, ByVal idAberturaFechamento As Integer, ByVal idOperador As Integer, ByVal valorSangria As Decimal, ByVal Obs As String, ByVal dataSangria As String, ByVal idFilial As Integer, ByVal idOrganizacao As Integer, ByVal idEcf As Integer, ByVal numeroCaixa As Integer, ByVal pcOrigem As String, ByVal ipOrigem As String, ByVal macAdress As String) As Integer Implements ClassLibrarySelleRioEvviVo.ServiceReferenceOperadores.operadoresSoap.insereSangria
            Return MyBase.Channel.insereSangria(idSangriaLocal, idAberturaFechamento, idOperador, valorSangria, Obs, dataSangria, idFilial, idOrganizacao, idEcf, numeroCaixa, pcOrigem, ipOrigem, macAdress)
        End Function
        
        ''' <summary>
        ''' The declared Object return carries no shape of its own. Callers have to cast or convert
        ''' the value that actually arrives.
        ''' </summary>
        Public Function listaOperadores(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal userWS As String, ByVal passWS As String) As Object Implements ClassLibrarySelleRioEvviVo.ServiceReferenceOperadores.operadoresSoap.listaOperadores
            Return MyBase.Channel.listaOperadores(idOrganizacao, idFilial, userWS, passWS)
        End Function
        
        Public Function listaVendedores(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal userWS As String, ByVal passWS As String) As Object Implements ClassLibrarySelleRioEvviVo.ServiceReferenceOperadores.operadoresSoap.listaVendedores
            Return MyBase.Channel.listaVendedores(idOrganizacao, idFilial, userWS, passWS)
        End Function
        
        ''' <summary>
        ''' Returns nothing, so any problem shows up only as an exception from the channel.
        ''' </summary>
        Public Sub enviaSATContador(ByVal mesEnvia As Integer) Implements ClassLibrarySelleRioEvviVo.ServiceReferenceOperadores.operadoresSoap.enviaSATContador
            MyBase.Channel.enviaSATContador(mesEnvia)
        End Sub
    End Class
End Namespace
