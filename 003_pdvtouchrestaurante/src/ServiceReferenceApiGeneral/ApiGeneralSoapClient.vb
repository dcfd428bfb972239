Option Strict On
Option Explicit On

Namespace ServiceReferenceApiGeneral

    ''' <summary>
    ''' Client of the ApiGeneralSoap contract, as the service reference generates it: every member
    ''' forwards to the channel; the endpoint comes from the application's configuration file.
    ''' </summary>
    Public Class ApiGeneralSoapClient
        Inherits System.ServiceModel.ClientBase(Of pdv_touch_restaurante.ServiceReferenceApiGeneral.ApiGeneralSoap)
        Implements pdv_touch_restaurante.ServiceReferenceApiGeneral.ApiGeneralSoap

        ''' <summary>
        ''' With no name, ClientBase takes the one endpoint the configuration file declares for the
        ''' ApiGeneralSoap contract; if the file declares more than one, construction throws, and
        ''' the named constructor below is needed.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Picks the endpoint element whose name attribute matches endpointConfigurationName in the
        ''' client section of the configuration file.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub

        ''' <summary>
        ''' Each member hands its arguments unchanged to MyBase.Channel, which ClientBase opens on
        ''' first use. A fault or communication error reaches the caller as an exception, and once
        ''' the channel has faulted, later calls on this same client object fail as well.
        ''' </summary>
        Public Function listaEmpresas(ByVal revenda As String, ByVal usuarioAPI As String, ByVal senhaAPI As String, ByVal nomeCliente As String) As String Implements pdv_touch_restaurante.ServiceReferenceApiGeneral.ApiGeneralSoap.listaEmpresas
            Return MyBase.Channel.listaEmpresas(revenda, usuarioAPI, senhaAPI, nomeCliente)
        End Function

        ''' <summary>
        ''' The user and the password go out as ordinary body parameters. The string reply comes
        ''' back as the service sends it and is not read here.
        ''' </summary>
        Public Function efetuaLogin(ByVal usuario As String, ByVal senha As String) As String Implements pdv_touch_restaurante.ServiceReferenceApiGeneral.ApiGeneralSoap.efetuaLogin
            Return MyBase.Channel.efetuaLogin(usuario, senha)
        End Function

        ''' <summary>
        ''' The action goes out as the caller's string, with no checking on this side.
        ''' </summary>
        Public Function realizaBloqueioDesbloqueioOrganizacao(ByVal idOrga As String, ByVal revenda As String, ByVal acaoBloqueioDesbloqueio As String, ByVal usuarioAPI As String, ByVal senhaAPI As String) As String Implements pdv_touch_restaurante.ServiceReferenceApiGeneral.ApiGeneralSoap.realizaBloqueioDesbloqueioOrganizacao
            Return MyBase.Channel.realizaBloqueioDesbloqueioOrganizacao(idOrga, revenda, acaoBloqueioDesbloqueio, usuarioAPI, senhaAPI)
        End Function

        ''' <summary>
        ''' verificaStatusOrganizacao and its V2 have the same parameters and the same string reply;
        ''' only the operation called differs.
        ''' </summary>
        Public Function verificaStatusOrganizacao(ByVal idOrganizacao As Integer, ByVal idFilial As Integer) As String Implements pdv_touch_restaurante.ServiceReferenceApiGeneral.ApiGeneralSoap.verificaStatusOrganizacao
            Return MyBase.Channel.verificaStatusOrganizacao(idOrganizacao, idFilial)
        End Function

        Public Function verificaStatusOrganizacaoV2(ByVal idOrganizacao As Integer, ByVal idFilial As Integer) As String Implements pdv_touch_restaurante.ServiceReferenceApiGeneral.ApiGeneralSoap.verificaStatusOrganizacaoV2
            Return MyBase.Channel.verificaStatusOrganizacaoV2(idOrganizacao, idFilial)
        End Function

        ''' <summary>
        ''' The reply is typed RetornoStatusOrganizacaoV2, which declares no members here, so
        ''' nothing in the deserialized object can be read.
        ''' </summary>
        Public Function verificaStatusOrganizacaoV3(ByVal idOrganizacao As Integer, ByVal idFilial As Integer) As RetornoStatusOrganizacaoV2 Implements pdv_touch_restaurante.ServiceReferenceApiGeneral.ApiGeneralSoap.verificaStatusOrganizacaoV3
            Return MyBase.Channel.verificaStatusOrganizacaoV3(idOrganizacao, idFilial)
        End Function

        ''' <summary>
        ''' The token is forwarded unchanged, and the reply is deserialized into DadosContaBancaria.
        ''' </summary>
        Public Function obtemDadosContaBancaria(ByVal token As String) As DadosContaBancaria Implements pdv_touch_restaurante.ServiceReferenceApiGeneral.ApiGeneralSoap.obtemDadosContaBancaria
            Return MyBase.Channel.obtemDadosContaBancaria(token)
        End Function
    End Class
    ''' <summary>Reply of verificaStatusOrganizacaoV3; no code reads its members.</summary>
    Public Class RetornoStatusOrganizacaoV2
    End Class

    ''' <summary>Reply of obtemDadosContaBancaria; no code reads its members.</summary>
    Public Class DadosContaBancaria
    End Class
End Namespace
