Imports System.Xml
Imports BarcodeLib.Barcode
Imports System.IO
Imports System.Xml.XPath
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Drawing

<Serializable>
Partial Public Class CFeSatFiscal
    Inherits acessaDadosBD


    'Controle Impressões
    Private streamToPrint As System.IO.StreamReader
    Private printFont As System.Drawing.Font
    Private SATCaminho As String

    'Config PAF
    Private NomeImpressoraFiscal As String
    Private SatFiscalEmitenteCNPJ As String
    Private SatFiscalEmitenteIE As String
    Private SatFiscalEmitenteFantasia As String
    Private SatFiscalCNPJSoftwareHouse As String
    Private SatFiscalNumeroSerieEquipamento As String
    Private SatFiscalVersaoDadosEnt As String
    Private SatFiscalCodigoAtivacao As String
    Private SatFiscalSignACSoftwareHouse As String

    Private AtivaPIS_COFINS_SimplesNacional As String
    Private SatFiscalEmpresaOptantePeloSimples As String

    ''' <summary>
    ''' Picks the fiscal settings for this computer. Only a single entry whose NomeCumputador equals
    ''' Environment.MachineName, with SATCaminho equal to "SAT2", selects the second settings set.
    ''' No entry, duplicate entries, a Nothing path or any other path value all load the default
    ''' set.
    ''' </summary>
    Sub New()

        Dim config As New configSistemaPDVSelleRioEvviVo()
        Dim configSis As configSistemaPDVSelleRioEvviVo = config.listaConfiguracoesMC()

        Dim CompFix As New List(Of ComputadorConfiguracoesFixas)

        ' This reads the configuration again, apart from configSis. The entry list is taken from
        ' this call, while every setting value below is read from configSis.
        CompFix = New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC().ComputadorConfiguracoesFixas.Where(Function(i) i.NomeCumputador = Environment.MachineName).ToList

        ' Count must be exactly 1. With two entries for the same machine name it can't tell which
        ' to use, so it falls back to the defaults rather than picking one.
        If CompFix.Count = 1 Then

            If CompFix(0).SATCaminho IsNot Nothing Then

                ' "SAT2" is the only path value treated specially. Any other non-empty value is
                ' thrown away and replaced by "" below.
                If CompFix(0).SATCaminho = "SAT2" Then
                    Me.SATCaminho = CompFix(0).SATCaminho

                    Me.NomeImpressoraFiscal = configSis.NomeImpressoraFiscal2

                    'Config PAF
                    Me.SatFiscalEmitenteCNPJ = configSis.SatFiscalEmitenteCNPJ2
                    Me.SatFiscalEmitenteIE = configSis.SatFiscalEmitenteIE2
                    Me.SatFiscalEmitenteFantasia = configSis.SatFiscalEmitenteFantasia2
                    Me.SatFiscalCNPJSoftwareHouse = configSis.SatFiscalCNPJSoftwareHouse2
                    Me.SatFiscalNumeroSerieEquipamento = configSis.SatFiscalNumeroSerieEquipamento2
                    Me.SatFiscalVersaoDadosEnt = configSis.SatFiscalVersaoDadosEnt2
                    Me.SatFiscalCodigoAtivacao = configSis.SatFiscalCodigoAtivacao2
                    Me.SatFiscalSignACSoftwareHouse = configSis.SatFiscalSignACSoftwareHouse2

                    Me.AtivaPIS_COFINS_SimplesNacional = configSis.AtivaPIS_COFINS_SimplesNacional2
                    ' The flag is kept as text, so later code compares strings, not Boolean
                    ' values.
                    Me.SatFiscalEmpresaOptantePeloSimples = CStr(configSis.SatFiscalEmpresaOptantePeloSimples2)
                Else

                    carregaSATPadrao(configSis)
                    ' After this constructor SATCaminho is never Nothing. It is always either
                    ' "SAT2" or "".
                    Me.SATCaminho = ""

                End If
            Else

                carregaSATPadrao(configSis)
                Me.SATCaminho = ""

            End If
        Else

            carregaSATPadrao(configSis)
            Me.SATCaminho = ""

        End If

    End Sub


    ''' <summary>
    ''' Loads the default settings set. It does not touch SATCaminho, so every caller must set it
    ''' afterwards.
    ''' </summary>
    Private Sub carregaSATPadrao(config As configSistemaPDVSelleRioEvviVo)
        Me.NomeImpressoraFiscal = config.NomeImpressoraFiscal


        'Config PAF
        Me.SatFiscalEmitenteCNPJ = config.SatFiscalEmitenteCNPJ
        Me.SatFiscalEmitenteIE = config.SatFiscalEmitenteIE
        Me.SatFiscalEmitenteFantasia = config.SatFiscalEmitenteFantasia
        Me.SatFiscalCNPJSoftwareHouse = config.SatFiscalCNPJSoftwareHouse
        Me.SatFiscalNumeroSerieEquipamento = config.SatFiscalNumeroSerieEquipamento
        Me.SatFiscalVersaoDadosEnt = config.SatFiscalVersaoDadosEnt
        Me.SatFiscalCodigoAtivacao = config.SatFiscalCodigoAtivacao
        Me.SatFiscalSignACSoftwareHouse = config.SatFiscalSignACSoftwareHouse

        Me.AtivaPIS_COFINS_SimplesNacional = config.AtivaPIS_COFINS_SimplesNacional
        Me.SatFiscalEmpresaOptantePeloSimples = CStr(config.SatFiscalEmpresaOptantePeloSimples)
    End Sub

    ''' <summary>
    ''' Copies only the receipt data from cf. A Nothing cf throws NullReferenceException. This does
    ''' not run the parameterless constructor, so the printer, issuer and SAT fields stay Nothing.
    ''' The three Cancelamento properties are not copied either.
    ''' </summary>
    Sub New(ByVal cf As CFeSatFiscal)
        Me.IdRegistroLocal = cf.IdRegistroLocal
        Me.IdOrganizacao = cf.IdOrganizacao
        Me.IdFilial = cf.IdFilial
        Me.IdCupom = cf.IdCupom
        Me.CPFCNPJ = cf.CPFCNPJ
        Me.Chave = cf.Chave
        Me.CupomCriptografado = cf.CupomCriptografado
        Me.CupomDecriptografado = cf.CupomDecriptografado
        Me.DataCFeFormatada = cf.DataCFeFormatada
        Me.DataHoraEnvioWebService = cf.DataHoraEnvioWebService
        Me.DataHoraTimeStamp = cf.DataHoraTimeStamp
        Me.DataRegistroBDLocal = cf.DataRegistroBDLocal
        Me.Equipamento = cf.Equipamento
        Me.LiteralStatus = cf.LiteralStatus
        Me.NumeroSerieEquipamentoSat = cf.NumeroSerieEquipamentoSat
        Me.AssinaturaQRCodeCriptografado = cf.AssinaturaQRCodeCriptografado
        Me.Sessao = cf.Sessao
        Me.Status = cf.Status
        Me.ValorTotal = cf.ValorTotal
        Me.DataCupom = cf.DataCupom
        Me.NumeroCaixa = cf.NumeroCaixa
        ' RetornoCompletoEnviaVenda is Protected. It can be read from cf here because the code is
        ' inside the same class.
        Me.RetornoCompletoEnviaVenda = cf.RetornoCompletoEnviaVenda
        Me.StatusFinalCupom = cf.StatusFinalCupom
    End Sub

#Region "cf-e  - propriedades"
    Private _IdRegistroLocal As Integer
    Public Property IdRegistroLocal() As Integer
        Get
            Return _IdRegistroLocal
        End Get
        Set(ByVal value As Integer)
            _IdRegistroLocal = value
        End Set
    End Property

    Private _IdOrganizacao As Integer
    Public Property IdOrganizacao() As Integer
        Get
            Return _IdOrganizacao
        End Get
        Set(ByVal value As Integer)
            _IdOrganizacao = value
        End Set
    End Property

    Private _IdFilial As Integer
    Public Property IdFilial() As Integer
        Get
            Return _IdFilial
        End Get
        Set(ByVal value As Integer)
            _IdFilial = value
        End Set
    End Property

    Private _IdCupom As Integer
    Public Property IdCupom() As Integer
        Get
            Return _IdCupom
        End Get
        Set(ByVal value As Integer)
            _IdCupom = value
        End Set
    End Property

    Private _Sessao As String
    Public Property Sessao() As String
        Get
            Return _Sessao
        End Get
        Set(ByVal value As String)
            _Sessao = value
        End Set
    End Property

    Private _Status As String
    Public Property Status() As String
        Get
            Return _Status
        End Get
        Set(ByVal value As String)
            _Status = value
        End Set
    End Property

    Private _LiteralStatus As String
    Public Property LiteralStatus() As String
        Get
            Return _LiteralStatus
        End Get
        Set(ByVal value As String)
            _LiteralStatus = value
        End Set
    End Property


    Private _CupomCriptografado As String
    Public Property CupomCriptografado() As String
        Get
            Return _CupomCriptografado
        End Get
        Set(ByVal value As String)
            _CupomCriptografado = value
        End Set
    End Property

    Private _Chave As String
    Public Property Chave() As String
        Get
            Return _Chave
        End Get
        Set(ByVal value As String)
            _Chave = value
        End Set
    End Property

    Private _CPFCNPJ As String
    Public Property CPFCNPJ() As String
        Get
            Return _CPFCNPJ
        End Get
        Set(ByVal value As String)
            _CPFCNPJ = value
        End Set
    End Property

    ''' <summary>
    ''' The total is kept as text, so no rounding or number formatting happens here. The format is
    ''' whatever the caller assigned.
    ''' </summary>
    Private _ValorTotal As String
    Public Property ValorTotal() As String
        Get
            Return _ValorTotal
        End Get
        Set(ByVal value As String)
            _ValorTotal = value
        End Set
    End Property

    Private _Equipamento As String
    Public Property Equipamento() As String
        Get
            Return _Equipamento
        End Get
        Set(ByVal value As String)
            _Equipamento = value
        End Set
    End Property


    Private _NumeroSerieEquipamentoSat As String
    Public Property NumeroSerieEquipamentoSat() As String
        Get
            Return _NumeroSerieEquipamentoSat
        End Get
        Set(ByVal value As String)
            _NumeroSerieEquipamentoSat = value
        End Set
    End Property


    Private _DataHoraTimeStamp As String
    Public Property DataHoraTimeStamp() As String
        Get
            Return _DataHoraTimeStamp
        End Get
        Set(ByVal value As String)
            _DataHoraTimeStamp = value
        End Set
    End Property

    Private _CupomDecriptografado As String
    Public Property CupomDecriptografado() As String
        Get
            Return _CupomDecriptografado
        End Get
        Set(ByVal value As String)
            _CupomDecriptografado = value
        End Set
    End Property

    Private _DataRegistroBDLocal As String
    Public Property DataRegistroBDLocal() As String
        Get
            Return _DataRegistroBDLocal
        End Get
        Set(ByVal value As String)
            _DataRegistroBDLocal = value
        End Set
    End Property

    Private _DataCFeFormatada As String
    Public Property DataCFeFormatada() As String
        Get
            Return _DataCFeFormatada
        End Get
        Set(ByVal value As String)
            _DataCFeFormatada = value
        End Set
    End Property

    Private _AssinaturaQRCodeCriptografado As String
    Public Property AssinaturaQRCodeCriptografado() As String
        Get
            Return _AssinaturaQRCodeCriptografado
        End Get
        Set(ByVal value As String)
            _AssinaturaQRCodeCriptografado = value
        End Set
    End Property

    ''' <summary>
    ''' This field backs DataHoraEnvioWebService, despite its name. It is unrelated to
    ''' RetornoCompletoEnviaVenda.
    ''' </summary>
    Private _RetornoEnviaVenda As String
    Public Property DataHoraEnvioWebService() As String
        Get
            Return _RetornoEnviaVenda
        End Get
        Set(ByVal value As String)
            _RetornoEnviaVenda = value
        End Set
    End Property

    Private _dataCupom As String

    Public Property DataCupom() As String
        Get
            Return _dataCupom
        End Get
        Set(ByVal value As String)
            _dataCupom = value
        End Set
    End Property

    ''' <summary>
    ''' UInteger, so the cash register number can't be negative. Assigning a negative value from a
    ''' signed source throws OverflowException on conversion.
    ''' </summary>
    Private _NumeroCaixa As UInteger

    Public Property NumeroCaixa() As UInteger
        Get
            Return _NumeroCaixa
        End Get
        Set(ByVal value As UInteger)
            _NumeroCaixa = value
        End Set
    End Property

    Private _retornoCompletoEnviaVenda As String
    ''' <summary>
    ''' Protected, so only this class and derived classes can read or set the full send-sale
    ''' response.
    ''' </summary>
    Protected Property RetornoCompletoEnviaVenda() As String
        Get
            Return Me._retornoCompletoEnviaVenda
        End Get
        Set(ByVal value As String)
            Me._retornoCompletoEnviaVenda = value
        End Set
    End Property

    Private _CancelamentoDecriptografado As String
    Public Property CancelamentoDecriptografado() As String
        Get
            Return _CancelamentoDecriptografado
        End Get
        Set(ByVal value As String)
            _CancelamentoDecriptografado = value
        End Set
    End Property

    Private _CancelamentoStatus As String
    Public Property CancelamentoStatus() As String
        Get
            Return _CancelamentoStatus
        End Get
        Set(ByVal value As String)
            _CancelamentoStatus = value
        End Set
    End Property

    Private _CancelamentoAssinaturaQRCode As String
    Public Property CancelamentoAssinaturaQRCode() As String
        Get
            Return _CancelamentoAssinaturaQRCode
        End Get
        Set(ByVal value As String)
            _CancelamentoAssinaturaQRCode = value
        End Set
    End Property

    Private _statusFinalCupom As String

    Public Property StatusFinalCupom As String
        Get
            Return _statusFinalCupom
        End Get
        Set(value As String)
            _statusFinalCupom = value
        End Set
    End Property

#End Region

    'monta xml - enviar venda
    Public Function geraXml(itensMC As List(Of pedidoMesasComandas), itensDelivery As List(Of pedidoItem), idRegistroRelacionamentoFinalizadoras_IdControle_OU_IdPedido As Integer, tipoVenda As String, cpfCnpjVenda As String, GTINInvalido As Boolean, totalTaxaServico As Double, infoAdicionais As String) As Object
        ' Passes every argument unchanged to geraXmlPrivate. The return is typed Object, so
        ' callers must cast it to the type they expect.
        Return geraXmlPrivate(itensMC, itensDelivery, idRegistroRelacionamentoFinalizadoras_IdControle_OU_IdPedido, tipoVenda, cpfCnpjVenda, GTINInvalido, totalTaxaServico, infoAdicionais)
    End Function


End Class
