' Holds the point-of-sale configuration as an XML-serializable object and loads and saves it in an
' AES-encrypted file beside the executable, alongside a set of shared helpers.
' listaConfiguracoesMC reads that file, encrypts it in place if it is still plain XML,
' deserializes it and fills a few defaults. atualizaXml writes the file back encrypted, while
' descriptografaXml writes it as plain XML, which the next load encrypts again. Database setup
' runs through criaAtualiazaBancoDados: it checks for the sellerio_evvivo database, creates it
' when absent, then runs the create script and then the alter script from the SQLScripts folder.
' Several helpers, such as the SAT session counter, permissoesCaixa and realizaBkp, reload the
' configuration file themselves instead of taking an instance. The static helpers write log files,
' validate CPF and CNPJ check digits and wrap text for printing.
Imports System.Collections.Generic
Imports System.ServiceModel
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports Newtonsoft.Json
Imports System.Windows.Forms
Imports System.Security.Cryptography
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices

''' <summary>
''' XmlSerializer writes every public property and every public list field below as an XML element.
''' Most flags are stored as Integer or String rather than Boolean; only PerguntaSeEnviaEmailNfce
''' and PerguntaSeEnviaWppNFCe are Boolean. Callers therefore compare against values such as 1 or
''' "0".
''' </summary>
<Serializable()>
Public Class configSistemaPDVSelleRioEvviVo
    Inherits acessaDadosBD

    ''' <summary>
    ''' XmlIgnore keeps the path out of the file. The field initializer still runs for every
    ''' instance, including ones XmlSerializer builds, so each instance points at
    ''' config_sellerio_evvivo.xml in the application base directory.
    ''' </summary>
    <Xml.Serialization.XmlIgnore()>
    Public caminhoXmlConfiguracoes As String = AppDomain.CurrentDomain.BaseDirectory + "config_sellerio_evvivo.xml"

    ''' <summary>
    ''' Win32 call used only by AtivaFocuApp to bring a window to the front.
    ''' </summary>
    <DllImport("user32.dll")>
    Private Shared Function SetForegroundWindow(hWnd As IntPtr) As Boolean
    End Function
    ''' <summary>
    ''' Creating the lists here means a new instance, or one deserialized from XML with no such
    ''' elements, has empty lists instead of Nothing. permissoesCaixa and
    ''' geraNumeroSessaoSatFiscalPrivate iterate and filter these lists without a null check.
    ''' </summary>
    Public Sub New()
        ComputadoresCaixa = New List(Of String)
        ComputadoresEmissaoComandaMesa = New List(Of String)
        ComputadoresEmissaoDelivery = New List(Of String)
        ComputadoresFuncaoLiberada = New List(Of String)
        ComputadoresAtivaComandaAutomaticaAleatoria = New List(Of String)
        ComputadoreImpressao = New List(Of ComputadorImpressao)
        ComputadorConfiguracoesFixas = New List(Of ComputadorConfiguracoesFixas)
        RegrasPersonalizadasMultiplosAdicionaisPrecoQTD = New List(Of RegrasPersonalizadasMultiplosAdicionaisPrecoQTD)
    End Sub

    Dim _idOrganizacao As Integer
    Public Property IdOrganizacao() As Integer
        Get
            Return _idOrganizacao
        End Get
        Set(ByVal value As Integer)
            _idOrganizacao = value
        End Set
    End Property

    Dim _idFilial As Integer
    Public Property IdFilial() As Integer
        Get
            Return _idFilial
        End Get
        Set(ByVal value As Integer)
            _idFilial = value
        End Set
    End Property

    Dim _nomeFantasia As String
    Public Property NomeFantasia() As String
        Get
            Return _nomeFantasia
        End Get
        Set(ByVal value As String)
            _nomeFantasia = value
        End Set
    End Property

    Dim _ImprimeTodosPedidosParaCozinha As Integer
    Public Property ImprimeTodosPedidosParaCozinha() As Integer
        Get
            Return _ImprimeTodosPedidosParaCozinha
        End Get
        Set(ByVal value As Integer)
            _ImprimeTodosPedidosParaCozinha = value
        End Set
    End Property

    Dim _imprimeFechamentoComanda As Integer
    Public Property ImprimeFechamentoComanda() As Integer
        Get
            Return _imprimeFechamentoComanda
        End Get
        Set(ByVal value As Integer)
            _imprimeFechamentoComanda = value
        End Set
    End Property

    Dim _numeroViasPedidoCozinha As Integer
    Public Property NumeroViasPedidoCozinha() As Integer
        Get
            Return _numeroViasPedidoCozinha
        End Get
        Set(ByVal value As Integer)
            _numeroViasPedidoCozinha = value
        End Set
    End Property

    Dim _adicionaTaxaServico As Integer
    Public Property AdicionaTaxaServico() As Integer
        Get
            Return _adicionaTaxaServico
        End Get
        Set(ByVal value As Integer)
            _adicionaTaxaServico = value
        End Set
    End Property

    Dim _adicionaTaxaServicoApenasMobile As Integer
    Public Property AdicionaTaxaServicoApenasMobile() As Integer
        Get
            Return _adicionaTaxaServicoApenasMobile
        End Get
        Set(ByVal value As Integer)
            _adicionaTaxaServicoApenasMobile = value
        End Set
    End Property


    ''' <summary>
    ''' Kept as text, so any numeric use needs parsing by the caller; nothing in this class converts
    ''' it.
    ''' </summary>
    Dim _valorTaxaServicoPorcentagem As String
    Public Property ValorTaxaServicoPorcentagem() As String
        Get
            Return _valorTaxaServicoPorcentagem
        End Get
        Set(ByVal value As String)
            _valorTaxaServicoPorcentagem = value
        End Set
    End Property


    Dim _NomeTituloPrograma As String
    Public Property NomeTituloPrograma() As String
        Get
            Return _NomeTituloPrograma
        End Get
        Set(ByVal value As String)
            _NomeTituloPrograma = value
        End Set
    End Property


    Dim _ativaTouch As String
    Public Property AtivaTouch() As String
        Get
            Return _ativaTouch
        End Get
        Set(ByVal value As String)
            _ativaTouch = value
        End Set
    End Property

    Dim _nomeImpressoraFiscal As String
    Public Property NomeImpressoraFiscal() As String
        Get
            Return _nomeImpressoraFiscal
        End Get
        Set(ByVal value As String)
            _nomeImpressoraFiscal = value
        End Set
    End Property


    Dim _NomeImpressoraFiscal2 As String
    Public Property NomeImpressoraFiscal2() As String
        Get
            Return _NomeImpressoraFiscal2
        End Get
        Set(ByVal value As String)
            _NomeImpressoraFiscal2 = value
        End Set
    End Property


    Dim _NumeroViasPedidoDelivery As Integer
    Public Property NumeroViasPedidoDelivery() As Integer
        Get
            Return _NumeroViasPedidoDelivery
        End Get
        Set(ByVal value As Integer)
            _NumeroViasPedidoDelivery = value
        End Set
    End Property


    Dim _NumeroViasDemonstrativoPagamento As String
    ''' <summary>
    ''' Stored as String, while the other copy counts (NumeroViasPedidoCozinha,
    ''' NumeroViasPedidoDelivery, NumeroViasPagamentoFidelidade) are Integer.
    ''' </summary>
    Public Property NumeroViasDemonstrativoPagamento() As String
        Get
            Return _NumeroViasDemonstrativoPagamento
        End Get
        Set(ByVal value As String)
            _NumeroViasDemonstrativoPagamento = value
        End Set
    End Property

    Dim _ImprimeCodigoEANDemonstrativoPagamento As String
    Public Property ImprimeCodigoEANDemonstrativoPagamento() As String
        Get
            Return _ImprimeCodigoEANDemonstrativoPagamento
        End Get
        Set(ByVal value As String)
            _ImprimeCodigoEANDemonstrativoPagamento = value
        End Set
    End Property


    Dim _foneDeliveryUM As String
    Public Property FoneDeliveryUM() As String
        Get
            Return _foneDeliveryUM
        End Get
        Set(ByVal value As String)
            _foneDeliveryUM = value
        End Set
    End Property


    Dim _numeroViasPagamentoFidelidade As Integer
    ''' <summary>
    ''' listaConfiguracoesMCPrivate replaces 0 with 1 after loading, so a saved value of 0 never
    ''' reaches callers.
    ''' </summary>
    Public Property NumeroViasPagamentoFidelidade() As Integer
        Get
            Return _numeroViasPagamentoFidelidade
        End Get
        Set(ByVal value As Integer)
            _numeroViasPagamentoFidelidade = value
        End Set
    End Property


    Dim _ativaJanelaEdicaoPrecoTouch As String
    Public Property AtivaJanelaEdicaoPrecoTouch() As String
        Get
            Return _ativaJanelaEdicaoPrecoTouch
        End Get
        Set(ByVal value As String)
            _ativaJanelaEdicaoPrecoTouch = value
        End Set
    End Property

    Dim _ImprimePedidoDelivery As String
    Public Property ImprimePedidoDelivery() As String
        Get
            Return _ImprimePedidoDelivery
        End Get
        Set(ByVal value As String)
            _ImprimePedidoDelivery = value
        End Set
    End Property

    Dim _AtivaGeracaoNumeroComandaAutomatica As String
    Public Property AtivaGeracaoNumeroComandaAutomatica() As String
        Get
            Return _AtivaGeracaoNumeroComandaAutomatica
        End Get
        Set(ByVal value As String)
            _AtivaGeracaoNumeroComandaAutomatica = value
        End Set
    End Property

    Dim __AtivaDepartamentosTelaInicial As String
    Public Property AtivaDepartamentosTelaInicial() As String
        Get
            Return __AtivaDepartamentosTelaInicial
        End Get
        Set(ByVal value As String)
            __AtivaDepartamentosTelaInicial = value
        End Set
    End Property

    Dim _NumeroMaximoComandaAutomatica As Integer
    Public Property NumeroMaximoComandaAutomatica() As Integer
        Get
            Return _NumeroMaximoComandaAutomatica
        End Get
        Set(ByVal value As Integer)
            _NumeroMaximoComandaAutomatica = value
        End Set
    End Property

    Dim _AtivaQtdAdicioanisDiferenteItemPrincipal As Integer
    Public Property AtivaQtdAdicioanisDiferenteItemPrincipal() As Integer
        Get
            Return _AtivaQtdAdicioanisDiferenteItemPrincipal
        End Get
        Set(ByVal value As Integer)
            _AtivaQtdAdicioanisDiferenteItemPrincipal = value
        End Set
    End Property

    Dim _MultiploQtdAdicional As String
    Public Property MultiploQtdAdicional() As String
        Get
            Return _MultiploQtdAdicional
        End Get
        Set(ByVal value As String)
            _MultiploQtdAdicional = value
        End Set
    End Property


    Dim _HeightPainelProdutos As Integer
    Public Property HeightPainelProdutos() As Integer
        Get
            Return _HeightPainelProdutos
        End Get
        Set(ByVal value As Integer)
            _HeightPainelProdutos = value
        End Set
    End Property

    Dim _HeightPainelAdicionais As Integer
    Public Property HeightPainelAdicionais() As Integer
        Get
            Return _HeightPainelAdicionais
        End Get
        Set(ByVal value As Integer)
            _HeightPainelAdicionais = value
        End Set
    End Property

    Dim _HeigthPainelControlesCentral As String
    Public Property HeigthPainelControlesCentral() As String
        Get
            Return _HeigthPainelControlesCentral
        End Get
        Set(ByVal value As String)
            _HeigthPainelControlesCentral = value
        End Set
    End Property


    Dim _larguraBotoes As Integer
    Public Property LarguraBotoes() As Integer
        Get
            Return _larguraBotoes
        End Get
        Set(ByVal value As Integer)
            _larguraBotoes = value
        End Set
    End Property

    Dim _alturaBotoes As Integer
    Public Property AlturaBotoes() As Integer
        Get
            Return _alturaBotoes
        End Get
        Set(ByVal value As Integer)
            _alturaBotoes = value
        End Set
    End Property

    Dim _ImprimeQtdAdicionais As Integer
    Public Property ImprimeQtdAdicionais() As Integer
        Get
            Return _ImprimeQtdAdicionais
        End Get
        Set(ByVal value As Integer)
            _ImprimeQtdAdicionais = value
        End Set
    End Property

    Dim _DescontoMaximoEmValor As Decimal
    Public Property DescontoMaximoEmValor() As Decimal
        Get
            Return _DescontoMaximoEmValor
        End Get
        Set(ByVal value As Decimal)
            _DescontoMaximoEmValor = value
        End Set
    End Property

    Dim _DescontoMaximoEmPercentual As Decimal
    Public Property DescontoMaximoEmPercentual() As Decimal
        Get
            Return _DescontoMaximoEmPercentual
        End Get
        Set(ByVal value As Decimal)
            _DescontoMaximoEmPercentual = value
        End Set
    End Property

    Dim _BloqueiaEdicaoManualMultiplos As String
    Public Property BloqueiaEdicaoManualMultiplos() As String
        Get
            Return _BloqueiaEdicaoManualMultiplos
        End Get
        Set(ByVal value As String)
            _BloqueiaEdicaoManualMultiplos = value
        End Set
    End Property

    Dim _BloqueiaEdicaoPrecoItem As Integer
    Public Property BloqueiaEdicaoPrecoItem() As Integer
        Get
            Return _BloqueiaEdicaoPrecoItem
        End Get
        Set(ByVal value As Integer)
            _BloqueiaEdicaoPrecoItem = value
        End Set
    End Property

    Dim _FormatoImpressaoReduziada As String
    Public Property FormatoImpressaoReduziada() As String
        Get
            Return _FormatoImpressaoReduziada
        End Get
        Set(ByVal value As String)
            _FormatoImpressaoReduziada = value
        End Set
    End Property

    Dim _qtdDigitosCodigoBalanca As Integer
    Public Property QtdDigitosCodigoBalanca() As Integer
        Get
            Return _qtdDigitosCodigoBalanca
        End Get
        Set(ByVal value As Integer)
            _qtdDigitosCodigoBalanca = value
        End Set
    End Property

    Dim _PosicaoProdutoPesadoQtdPreco As String
    Public Property PosicaoProdutoPesadoQtdPreco() As String
        Get
            Return _PosicaoProdutoPesadoQtdPreco
        End Get
        Set(ByVal value As String)
            _PosicaoProdutoPesadoQtdPreco = value
        End Set
    End Property

    Dim _RegraPesoBalanca As String
    Public Property RegraPesoBalanca() As String
        Get
            Return _RegraPesoBalanca
        End Get
        Set(ByVal value As String)
            _RegraPesoBalanca = value
        End Set
    End Property

    Dim _AtivaObsComandaVendaBalcao As Integer
    Public Property AtivaObsComandaVendaBalcao() As Integer
        Get
            Return _AtivaObsComandaVendaBalcao
        End Get
        Set(ByVal value As Integer)
            _AtivaObsComandaVendaBalcao = value
        End Set
    End Property

    Dim _DiretorioBalanca As String
    Public Property DiretorioBalanca() As String
        Get
            Return _DiretorioBalanca
        End Get
        Set(ByVal value As String)
            _DiretorioBalanca = value
        End Set
    End Property

    Dim _AtivaDiplayTotalTrocoGrande As String
    Public Property AtivaDiplayTotalTrocoGrande() As String
        Get
            Return _AtivaDiplayTotalTrocoGrande
        End Get
        Set(ByVal value As String)
            _AtivaDiplayTotalTrocoGrande = value
        End Set
    End Property

    Dim _AtivaSolicitacaoBandeiras As Integer
    Public Property AtivaSolicitacaoBandeiras() As Integer
        Get
            Return _AtivaSolicitacaoBandeiras
        End Get
        Set(ByVal value As Integer)
            _AtivaSolicitacaoBandeiras = value
        End Set
    End Property

    Dim _AtivaSegundaTelaAdicionais As Integer
    Public Property AtivaSegundaTelaAdicionais() As Integer
        Get
            Return _AtivaSegundaTelaAdicionais
        End Get
        Set(ByVal value As Integer)
            _AtivaSegundaTelaAdicionais = value
        End Set
    End Property

    Dim _PreencheDinheiroAutomaticamentePagamentoMesaComanda As Integer
    Public Property PreencheDinheiroAutomaticamentePagamentoMesaComanda() As Integer
        Get
            Return _PreencheDinheiroAutomaticamentePagamentoMesaComanda
        End Get
        Set(ByVal value As Integer)
            _PreencheDinheiroAutomaticamentePagamentoMesaComanda = value
        End Set
    End Property

    Dim _idSkuMeioaMeio As Integer
    Public Property IdSkuMeioaMeio() As Integer
        Get
            Return _idSkuMeioaMeio
        End Get
        Set(ByVal value As Integer)
            _idSkuMeioaMeio = value
        End Set
    End Property

    Dim _UsuarioWS As String
    Public Property UsuarioWS() As String
        Get
            Return _UsuarioWS
        End Get
        Set(ByVal value As String)
            _UsuarioWS = value
        End Set
    End Property

    Dim _SenhaWS As String
    Public Property SenhaWS() As String
        Get
            Return _SenhaWS
        End Get
        Set(ByVal value As String)
            _SenhaWS = value
        End Set
    End Property

    Dim _IntegraWS As Integer
    Public Property IntegraWS() As Integer
        Get
            Return _IntegraWS
        End Get
        Set(ByVal value As Integer)
            _IntegraWS = value
        End Set
    End Property

    Dim _TempoSincronizacaoWS As Integer
    ''' <summary>
    ''' listaConfiguracoesMCPrivate replaces 0 with 300000 after loading.
    ''' </summary>
    Public Property TempoSincronizacaoWS() As Integer
        Get
            Return _TempoSincronizacaoWS
        End Get
        Set(ByVal value As Integer)
            _TempoSincronizacaoWS = value
        End Set
    End Property

    Dim _NumeroInicialComandas As Integer
    Public Property NumeroInicialComandas() As Integer
        Get
            Return _NumeroInicialComandas
        End Get
        Set(ByVal value As Integer)
            _NumeroInicialComandas = value
        End Set
    End Property

    Dim _ImprimeDemonstrativoPagamento As Integer
    Public Property ImprimeDemonstrativoPagamento() As Integer
        Get
            Return _ImprimeDemonstrativoPagamento
        End Get
        Set(ByVal value As Integer)
            _ImprimeDemonstrativoPagamento = value
        End Set
    End Property
    Dim _enviaPedidoClientId As String
    Public Property enviaPedidoClientId() As String
        Get
            Return _enviaPedidoClientId
        End Get
        Set(ByVal value As String)
            _enviaPedidoClientId = value
        End Set
    End Property

    Dim _enviaPedidoClientSecret As String
    Public Property enviaPedidoClientSecret() As String
        Get
            Return _enviaPedidoClientSecret
        End Get
        Set(ByVal value As String)
            _enviaPedidoClientSecret = value
        End Set
    End Property

    Dim _enviaPedidoAtivado As String
    Public Property enviaPedidoAtivado() As String
        Get
            Return _enviaPedidoAtivado
        End Get
        Set(ByVal value As String)
            _enviaPedidoAtivado = value
        End Set
    End Property

    Dim _enviaPedidoAmbiente As Integer
    Public Property enviaPedidoAmbiente() As Integer
        Get
            Return _enviaPedidoAmbiente
        End Get
        Set(ByVal value As Integer)
            _enviaPedidoAmbiente = value
        End Set
    End Property

    Dim _ifoodMerchantUUID As String
    Public Property ifoodMerchantUUID() As String
        Get
            Return _ifoodMerchantUUID
        End Get
        Set(ByVal value As String)
            _ifoodMerchantUUID = value
        End Set
    End Property


    Dim _userCodeIfood As String
    Public Property userCodeIfood() As String
        Get
            Return _userCodeIfood
        End Get
        Set(ByVal value As String)
            _userCodeIfood = value
        End Set
    End Property

    Dim _authorizationCodeIfood As String
    Public Property authorizationCodeIfood() As String
        Get
            Return _authorizationCodeIfood
        End Get
        Set(ByVal value As String)
            _authorizationCodeIfood = value
        End Set
    End Property

    Dim _authorizationCodeIfoodVerifier As String
    Public Property authorizationCodeIfoodVerifier() As String
        Get
            Return _authorizationCodeIfoodVerifier
        End Get
        Set(ByVal value As String)
            _authorizationCodeIfoodVerifier = value
        End Set
    End Property

    Dim _RegraDivisaoPizzaMeio_a_Meio As String
    Public Property RegraDivisaoPizzaMeio_a_Meio() As String
        Get
            Return _RegraDivisaoPizzaMeio_a_Meio
        End Get
        Set(ByVal value As String)
            _RegraDivisaoPizzaMeio_a_Meio = value
        End Set
    End Property

    Dim _imprimeNomeCategoriaNasImpressoes As String
    Public Property ImprimeNomeCategoriaNasImpressoes() As String
        Get
            Return _imprimeNomeCategoriaNasImpressoes
        End Get
        Set(ByVal value As String)
            _imprimeNomeCategoriaNasImpressoes = value
        End Set
    End Property

    Dim _DesativaAdicionaisComCategoriaNaoInformada As String
    Public Property DesativaAdicionaisComCategoriaNaoInformada() As String
        Get
            Return _DesativaAdicionaisComCategoriaNaoInformada
        End Get
        Set(ByVal value As String)
            _DesativaAdicionaisComCategoriaNaoInformada = value
        End Set
    End Property

    Dim _liberacaoMobile As String
    Public Property LiberacaoMobile() As String
        Get
            Return _liberacaoMobile
        End Get
        Set(ByVal value As String)
            _liberacaoMobile = value
        End Set
    End Property


    Dim _ativaSolicitacaoDadosDeliveryAntesSelecionarItens As Integer
    Public Property AtivaSolicitacaoDadosDeliveryAntesSelecionarItens() As Integer
        Get
            Return _ativaSolicitacaoDadosDeliveryAntesSelecionarItens
        End Get
        Set(ByVal value As Integer)
            _ativaSolicitacaoDadosDeliveryAntesSelecionarItens = value
        End Set
    End Property

    Dim _enviaParaCozinhaSomenteAposPago As String
    ''' <summary>
    ''' listaConfiguracoesMCPrivate sets "0" when the element is missing from the file, so callers
    ''' can compare this value without a null check.
    ''' </summary>
    Public Property EnviaParaCozinhaSomenteAposPago() As String
        Get
            Return _enviaParaCozinhaSomenteAposPago
        End Get
        Set(ByVal value As String)
            _enviaParaCozinhaSomenteAposPago = value
        End Set
    End Property

    Dim _qtdRegistrosPagina As Integer
    ''' <summary>
    ''' listaConfiguracoesMCPrivate replaces 0 with 100 after loading.
    ''' </summary>
    Public Property QtdRegistrosPagina() As Integer
        Get
            Return _qtdRegistrosPagina
        End Get
        Set(ByVal value As Integer)
            _qtdRegistrosPagina = value
        End Set
    End Property

    Dim _ativaValidacaoExclusaoMobile As Integer
    Public Property AtivaValidacaoExclusaoMobile() As Integer
        Get
            Return _ativaValidacaoExclusaoMobile
        End Get
        Set(ByVal value As Integer)
            _ativaValidacaoExclusaoMobile = value
        End Set
    End Property

    Dim _SatFiscalVersaoDadosEnt As String
    Public Property SatFiscalVersaoDadosEnt() As String
        Get
            Return _SatFiscalVersaoDadosEnt
        End Get
        Set(ByVal value As String)
            _SatFiscalVersaoDadosEnt = value
        End Set
    End Property

    Dim _SatFiscalVersaoDadosEnt2 As String
    ''' <summary>
    ''' The members ending in 2 repeat the SAT fiscal settings for a second device.
    ''' geraNumeroSessaoSatFiscalPrivate likewise switches to a separate session file when the
    ''' machine's SATCaminho is "SAT2".
    ''' </summary>
    Public Property SatFiscalVersaoDadosEnt2() As String
        Get
            Return _SatFiscalVersaoDadosEnt2
        End Get
        Set(ByVal value As String)
            _SatFiscalVersaoDadosEnt2 = value
        End Set
    End Property

    Dim _SatFiscalEmitenteCNPJ As String
    Public Property SatFiscalEmitenteCNPJ() As String
        Get
            Return _SatFiscalEmitenteCNPJ
        End Get
        Set(ByVal value As String)
            _SatFiscalEmitenteCNPJ = value
        End Set
    End Property

    Dim _SatFiscalEmitenteCNPJ2 As String
    Public Property SatFiscalEmitenteCNPJ2() As String
        Get
            Return _SatFiscalEmitenteCNPJ2
        End Get
        Set(ByVal value As String)
            _SatFiscalEmitenteCNPJ2 = value
        End Set
    End Property


    Dim _SatFiscalEmitenteIE As String
    Public Property SatFiscalEmitenteIE() As String
        Get
            Return _SatFiscalEmitenteIE
        End Get
        Set(ByVal value As String)
            _SatFiscalEmitenteIE = value
        End Set
    End Property

    Dim _SatFiscalEmitenteIE2 As String
    Public Property SatFiscalEmitenteIE2() As String
        Get
            Return _SatFiscalEmitenteIE2
        End Get
        Set(ByVal value As String)
            _SatFiscalEmitenteIE2 = value
        End Set
    End Property

    Dim _SatFiscalRegraCalculoValorBrutoDosProdutos As String
    Public Property SatFiscalRegraCalculoValorBrutoDosProdutos() As String
        Get
            Return _SatFiscalRegraCalculoValorBrutoDosProdutos
        End Get
        Set(ByVal value As String)
            _SatFiscalRegraCalculoValorBrutoDosProdutos = value
        End Set
    End Property

    Dim _SatFiscalEmitenteFantasia As String
    Public Property SatFiscalEmitenteFantasia() As String
        Get
            Return _SatFiscalEmitenteFantasia
        End Get
        Set(ByVal value As String)
            _SatFiscalEmitenteFantasia = value
        End Set
    End Property

    Dim _SatFiscalEmitenteFantasia2 As String
    Public Property SatFiscalEmitenteFantasia2() As String
        Get
            Return _SatFiscalEmitenteFantasia2
        End Get
        Set(ByVal value As String)
            _SatFiscalEmitenteFantasia2 = value
        End Set
    End Property

    Dim _SatFiscalNumeroSerieEquipamento As String
    Public Property SatFiscalNumeroSerieEquipamento() As String
        Get
            Return _SatFiscalNumeroSerieEquipamento
        End Get
        Set(ByVal value As String)
            _SatFiscalNumeroSerieEquipamento = value
        End Set
    End Property

    Dim _SatFiscalNumeroSerieEquipamento2 As String
    Public Property SatFiscalNumeroSerieEquipamento2() As String
        Get
            Return _SatFiscalNumeroSerieEquipamento2
        End Get
        Set(ByVal value As String)
            _SatFiscalNumeroSerieEquipamento2 = value
        End Set
    End Property

    Dim _SatFiscalCodigoAtivacao As String
    Public Property SatFiscalCodigoAtivacao() As String
        Get
            Return _SatFiscalCodigoAtivacao
        End Get
        Set(ByVal value As String)
            _SatFiscalCodigoAtivacao = value
        End Set
    End Property

    Dim _SatFiscalCodigoAtivacao2 As String
    Public Property SatFiscalCodigoAtivacao2() As String
        Get
            Return _SatFiscalCodigoAtivacao2
        End Get
        Set(ByVal value As String)
            _SatFiscalCodigoAtivacao2 = value
        End Set
    End Property

    Dim _SatFiscalCNPJSoftwareHouse As String
    Public Property SatFiscalCNPJSoftwareHouse() As String
        Get
            Return _SatFiscalCNPJSoftwareHouse
        End Get
        Set(ByVal value As String)
            _SatFiscalCNPJSoftwareHouse = value
        End Set
    End Property

    Dim _SatFiscalCNPJSoftwareHouse2 As String
    Public Property SatFiscalCNPJSoftwareHouse2() As String
        Get
            Return _SatFiscalCNPJSoftwareHouse2
        End Get
        Set(ByVal value As String)
            _SatFiscalCNPJSoftwareHouse2 = value
        End Set
    End Property

    Dim _SatFiscalSignACSoftwareHouse As String
    Public Property SatFiscalSignACSoftwareHouse() As String
        Get
            Return _SatFiscalSignACSoftwareHouse
        End Get
        Set(ByVal value As String)
            _SatFiscalSignACSoftwareHouse = value
        End Set
    End Property

    Dim _SatFiscalSignACSoftwareHouse2 As String
    Public Property SatFiscalSignACSoftwareHouse2() As String
        Get
            Return _SatFiscalSignACSoftwareHouse2
        End Get
        Set(ByVal value As String)
            _SatFiscalSignACSoftwareHouse2 = value
        End Set
    End Property

    Dim _AtivaPIS_COFINS_SimplesNacional As String
    Public Property AtivaPIS_COFINS_SimplesNacional() As String
        Get
            Return _AtivaPIS_COFINS_SimplesNacional
        End Get
        Set(ByVal value As String)
            _AtivaPIS_COFINS_SimplesNacional = value
        End Set
    End Property

    Dim _AtivaPIS_COFINS_SimplesNacional2 As String
    Public Property AtivaPIS_COFINS_SimplesNacional2() As String
        Get
            Return _AtivaPIS_COFINS_SimplesNacional2
        End Get
        Set(ByVal value As String)
            _AtivaPIS_COFINS_SimplesNacional2 = value
        End Set
    End Property

    Dim _numeroCaixa As Integer
    Public Property NumeroCaixa() As Integer
        Get
            Return _numeroCaixa
        End Get
        Set(ByVal value As Integer)
            _numeroCaixa = value
        End Set
    End Property

    Dim _SatFiscalEmpresaOptantePeloSimples As Integer
    Public Property SatFiscalEmpresaOptantePeloSimples() As Integer
        Get
            Return _SatFiscalEmpresaOptantePeloSimples
        End Get
        Set(ByVal value As Integer)
            _SatFiscalEmpresaOptantePeloSimples = value
        End Set
    End Property

    Dim _SatFiscalEmpresaOptantePeloSimples2 As Integer
    Public Property SatFiscalEmpresaOptantePeloSimples2() As Integer
        Get
            Return _SatFiscalEmpresaOptantePeloSimples2
        End Get
        Set(ByVal value As Integer)
            _SatFiscalEmpresaOptantePeloSimples2 = value
        End Set
    End Property

    Dim _AtivaDescricaoAdicionalItem As Integer
    Public Property AtivaDescricaoAdicionalItem() As Integer
        Get
            Return _AtivaDescricaoAdicionalItem
        End Get
        Set(ByVal value As Integer)
            _AtivaDescricaoAdicionalItem = value
        End Set
    End Property


    Dim _integraMobile As Integer
    Public Property IntegraMobile() As Integer
        Get
            Return _integraMobile
        End Get
        Set(ByVal value As Integer)
            _integraMobile = value
        End Set
    End Property

    Dim _ImprimeAssinaturaMesaComandaFidelidadeEntregaCliente As String
    Public Property ImprimeAssinaturaMesaComandaFidelidadeEntregaCliente() As String
        Get
            Return _ImprimeAssinaturaMesaComandaFidelidadeEntregaCliente
        End Get
        Set(ByVal value As String)
            _ImprimeAssinaturaMesaComandaFidelidadeEntregaCliente = value
        End Set
    End Property

    Dim _SQLLocalouRede As String
    Public Property SQLLocalouRede() As String
        Get
            Return _SQLLocalouRede
        End Get
        Set(ByVal value As String)
            _SQLLocalouRede = value
        End Set
    End Property

    Dim _ServidorBanco As String
    Public Property ServidorBanco() As String
        Get
            Return _ServidorBanco
        End Get
        Set(ByVal value As String)
            ' The server name is stored in upper case, so "srv01" becomes "SRV01". ToUpper is
            ' called directly, so assigning Nothing raises a NullReferenceException, including
            ' during deserialization.
            _ServidorBanco = value.ToUpper
        End Set
    End Property

    Dim _NomeInstanciaSqlServer As String
    Public Property NomeInstanciaSqlServer() As String
        Get
            Return _NomeInstanciaSqlServer
        End Get
        Set(ByVal value As String)
            _NomeInstanciaSqlServer = value
        End Set
    End Property

    Dim _UsuarioSqlServer As String
    Public Property UsuarioSqlServer() As String
        Get
            Return _UsuarioSqlServer
        End Get
        Set(ByVal value As String)
            _UsuarioSqlServer = value
        End Set
    End Property

    Dim _SenhaSqlServer As String
    Public Property SenhaSqlServer() As String
        Get
            Return _SenhaSqlServer
        End Get
        Set(ByVal value As String)
            _SenhaSqlServer = value
        End Set
    End Property

    Dim _PortaSQLServer As String
    ''' <summary>
    ''' Kept as text; the connection strings below append it after a comma only when it is not
    ''' empty.
    ''' </summary>
    Public Property PortaSQLServer() As String
        Get
            Return _PortaSQLServer
        End Get
        Set(ByVal value As String)
            _PortaSQLServer = value
        End Set
    End Property

    Dim _ativaMovimento As String
    Public Property AtivaMovimento() As String
        Get
            Return _ativaMovimento
        End Get
        Set(ByVal value As String)
            _ativaMovimento = value
        End Set
    End Property

    Dim _fechamentoMobileEntraComoPago As Integer
    Public Property FechamentoMobileEntraComoPago() As Integer
        Get
            Return _fechamentoMobileEntraComoPago
        End Get
        Set(ByVal value As Integer)
            _fechamentoMobileEntraComoPago = value
        End Set
    End Property

    Dim _quebraImpressaoAdicionaisEmLinhaNoPedido As Integer
    Public Property QuebraImpressaoAdicionaisEmLinhaNoPedido() As Integer
        Get
            Return _quebraImpressaoAdicionaisEmLinhaNoPedido
        End Get
        Set(ByVal value As Integer)
            _quebraImpressaoAdicionaisEmLinhaNoPedido = value
        End Set
    End Property

    Dim _AtivaIntegracaoEstoque As String
    Public Property AtivaIntegracaoEstoque() As String
        Get
            Return _AtivaIntegracaoEstoque
        End Get
        Set(ByVal value As String)
            _AtivaIntegracaoEstoque = value
        End Set
    End Property

    Dim _OcultaProdutoSemEstoquePraVenda As Integer
    Public Property OcultaProdutoSemEstoquePraVenda() As Integer
        Get
            Return _OcultaProdutoSemEstoquePraVenda
        End Get
        Set(ByVal value As Integer)
            _OcultaProdutoSemEstoquePraVenda = value
        End Set
    End Property


    Dim _SolicitarSenhaFinalizadorasFuncoesExtras As String
    Public Property SolicitarSenhaFinalizadorasFuncoesExtras() As String
        Get
            Return _SolicitarSenhaFinalizadorasFuncoesExtras
        End Get
        Set(ByVal value As String)
            _SolicitarSenhaFinalizadorasFuncoesExtras = value
        End Set
    End Property

    Dim _ExibeNomeOBSNaTelaComNumeroComanda As String
    Public Property ExibeNomeOBSNaTelaComNumeroComanda() As String
        Get
            Return _ExibeNomeOBSNaTelaComNumeroComanda
        End Get
        Set(ByVal value As String)
            _ExibeNomeOBSNaTelaComNumeroComanda = value
        End Set
    End Property

    Dim _permiteTransferenciaApenasNoPC As String
    Public Property PermiteTransferenciaApenasNoPC() As String
        Get
            Return _permiteTransferenciaApenasNoPC
        End Get
        Set(ByVal value As String)
            _permiteTransferenciaApenasNoPC = value
        End Set
    End Property

    Dim _HabilitaLogPedidosCozinha As String
    Public Property HabilitaLogPedidosCozinha() As String
        Get
            Return _HabilitaLogPedidosCozinha
        End Get
        Set(ByVal value As String)
            _HabilitaLogPedidosCozinha = value
        End Set
    End Property

    Dim _DesativarBuscaAutomaticaPorCodigoParaAddProduto As String
    Public Property DesativarBuscaAutomaticaPorCodigoParaAddProduto() As String
        Get
            Return _DesativarBuscaAutomaticaPorCodigoParaAddProduto
        End Get
        Set(ByVal value As String)
            _DesativarBuscaAutomaticaPorCodigoParaAddProduto = value
        End Set
    End Property


    Dim _NFCeAtivacao As String
    Public Property NFCeAtivacao() As String
        Get
            Return _NFCeAtivacao
        End Get
        Set(ByVal value As String)
            _NFCeAtivacao = value
        End Set
    End Property

    Dim _URL_NFCe_ERP As String
    ''' <summary>
    ''' When the element is missing, listaConfiguracoesMCPrivate fills a default address; an empty
    ''' string in the file is kept as it is.
    ''' </summary>
    Public Property URL_NFCe_ERP() As String
        Get
            Return _URL_NFCe_ERP
        End Get
        Set(ByVal value As String)
            _URL_NFCe_ERP = value
        End Set
    End Property

    Dim _URL_API_ERP As String
    Public Property URL_API_ERP() As String
        Get
            Return _URL_API_ERP
        End Get
        Set(ByVal value As String)
            _URL_API_ERP = value
        End Set
    End Property

    Dim _CLIENT_KEY_API_ERP As String
    Public Property CLIENT_KEY_API_ERP() As String
        Get
            Return _CLIENT_KEY_API_ERP
        End Get
        Set(ByVal value As String)
            _CLIENT_KEY_API_ERP = value
        End Set
    End Property

    Dim _PerguntaSeEnviaEmailNfce As Boolean
    Public Property PerguntaSeEnviaEmailNfce() As Boolean
        Get
            Return _PerguntaSeEnviaEmailNfce
        End Get
        Set(ByVal value As Boolean)
            _PerguntaSeEnviaEmailNfce = value
        End Set
    End Property


    Dim _PerguntaSeEnviaWppNFCe As Boolean
    Public Property PerguntaSeEnviaWppNFCe() As Boolean
        Get
            Return _PerguntaSeEnviaWppNFCe
        End Get
        Set(ByVal value As Boolean)
            _PerguntaSeEnviaWppNFCe = value
        End Set
    End Property

    Dim _URL_CardapioDigital As String
    Public Property URL_CardapioDigital() As String
        Get
            Return _URL_CardapioDigital
        End Get
        Set(ByVal value As String)
            _URL_CardapioDigital = value
        End Set
    End Property

    Dim _URL_Ifood As String
    Public Property URL_Ifood() As String
        Get
            Return _URL_Ifood
        End Get
        Set(ByVal value As String)
            _URL_Ifood = value
        End Set
    End Property

    Dim _ambiente_producao_hub_delivery As Integer
    Public Property ambiente_producao_hub_delivery() As Integer
        Get
            Return _ambiente_producao_hub_delivery
        End Get
        Set(ByVal value As Integer)
            _ambiente_producao_hub_delivery = value
        End Set
    End Property

    Dim _id_merchant_hub_delivery As String
    Public Property id_merchant_hub_delivery() As String
        Get
            Return _id_merchant_hub_delivery
        End Get
        Set(ByVal value As String)
            _id_merchant_hub_delivery = value
        End Set
    End Property

    Dim _dataUltimoBackup As String
    Public Property DataUltimoBackup() As String
        Get
            Return _dataUltimoBackup
        End Get
        Set(ByVal value As String)
            _dataUltimoBackup = value
        End Set
    End Property

    ''' <summary>
    ''' Splits the text on every non-digit character and joins the pieces with no separator, so
    ''' "Sessao: 12a3" becomes "123". Text with no digits gives an empty string, which IsNumeric
    ''' rejects in geraNumeroSessaoSatFiscalPrivate.
    ''' </summary>
    Public Shared Function ExtractNumbers(ByVal expr As String) As String
        Return String.Join(Nothing, System.Text.RegularExpressions.Regex.Split(expr, "[^\d]"))
    End Function

    ''' <summary>
    ''' XmlElement on a list field writes each entry as a repeated sibling element with this name,
    ''' with no wrapping array element, so the file holds one ComputadoresCaixa element per machine
    ''' name. Changing this attribute name stops existing files from loading these entries.
    ''' </summary>
    <Xml.Serialization.XmlElement("ComputadoresCaixa")>
    Public ComputadoresCaixa As List(Of String)

    <Xml.Serialization.XmlElement("ComputadoresEmissaoComandaMesa")>
    Public ComputadoresEmissaoComandaMesa As List(Of String)

    <Xml.Serialization.XmlElement("ComputadoresEmissaoDelivery")>
    Public ComputadoresEmissaoDelivery As List(Of String)

    <Xml.Serialization.XmlElement("ComputadoresFuncaoLiberada")>
    Public ComputadoresFuncaoLiberada As List(Of String)

    <Xml.Serialization.XmlElement("ComputadoresAtivaComandaAutomaticaAleatoria")>
    Public ComputadoresAtivaComandaAutomaticaAleatoria As List(Of String)


    ''' <summary>
    ''' The field name differs from the element name; the XML is bound by the attribute value, so
    ''' only that value must stay the same.
    ''' </summary>
    <Xml.Serialization.XmlElement("ComputadorImpressao")>
    Public ComputadoreImpressao As List(Of ComputadorImpressao)

    ''' <summary>
    ''' Entries are matched by NomeCumputador against Environment.MachineName, for example in
    ''' geraNumeroSessaoSatFiscalPrivate.
    ''' </summary>
    <Xml.Serialization.XmlElement("ComputadorConfiguracoesFixas")>
    Public ComputadorConfiguracoesFixas As List(Of ComputadorConfiguracoesFixas)

    <Xml.Serialization.XmlElement("RegrasPersonalizadasMultiplosAdicionaisPrecoQTD")>
    Public RegrasPersonalizadasMultiplosAdicionaisPrecoQTD As List(Of RegrasPersonalizadasMultiplosAdicionaisPrecoQTD)


    ''' <summary>
    ''' Returns a new object read from the file. The instance it is called on is not filled in,
    ''' which is why callers write New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC().
    ''' </summary>
    Public Function listaConfiguracoesMC() As configSistemaPDVSelleRioEvviVo
        Return listaConfiguracoesMCPrivate()
    End Function

    Private Function listaConfiguracoesMCPrivate() As configSistemaPDVSelleRioEvviVo

        Dim _configSistemaPDVSelleRioEvviVo As New configSistemaPDVSelleRioEvviVo

        ' The read happens outside the Try, so a missing or locked file throws to the caller
        ' instead of showing the error box below.
        Dim xmlContent As String = File.ReadAllText(caminhoXmlConfiguracoes)

        Try
            Dim decryptedContent As String
            ' A file is treated as encrypted when its whole text parses as Base64. Plain XML
            ' contains characters such as "<" that Base64 does not allow, so it takes the Else
            ' branch.
            If IsBase64String(xmlContent) Then
                decryptedContent = DecryptContent(xmlContent, chaveCriptografia)

            Else
                ' A plain file is deserialized from the text already in memory, and on this first
                ' load it is also rewritten encrypted with the same key. Every later load then
                ' takes the decrypt branch.
                decryptedContent = xmlContent
                Dim encryptedContent As String = EncryptContent(decryptedContent, chaveCriptografia)
                File.WriteAllText(caminhoXmlConfiguracoes, encryptedContent)
            End If

            Using reader As New StringReader(decryptedContent)
                ' The serializer is built from the runtime type of a fresh instance, so the XML
                ' root and members must match this class.
                Dim serializador As New Xml.Serialization.XmlSerializer(_configSistemaPDVSelleRioEvviVo.GetType)
                _configSistemaPDVSelleRioEvviVo = serializador.Deserialize(reader)
            End Using
        Catch ex As Exception
            ' A decryption failure, a wrong key or malformed XML all end here. The object returned
            ' is then the empty instance created above, with both ids forced to 0, which callers
            ' can test for. The defaults below are still applied to it.
            MsgBox("Atenção!!! Erro na deserialização do XML de configuração: " & vbNewLine & ex.ToString, MsgBoxStyle.Critical, "SELLERIO")
            _configSistemaPDVSelleRioEvviVo.IdOrganizacao = 0
            _configSistemaPDVSelleRioEvviVo.IdFilial = 0
        End Try


        If _configSistemaPDVSelleRioEvviVo.EnviaParaCozinhaSomenteAposPago Is Nothing Then _configSistemaPDVSelleRioEvviVo.EnviaParaCozinhaSomenteAposPago = "0"
        ' Comparing an Integer with Nothing tests for 0. A missing element and an explicit 0 are
        ' therefore both replaced: 0 copies becomes 1 here, 0 rows per page becomes 100, and 0
        ' sync time becomes 300000.
        If _configSistemaPDVSelleRioEvviVo.NumeroViasPagamentoFidelidade = Nothing Then _configSistemaPDVSelleRioEvviVo.NumeroViasPagamentoFidelidade = 1
        If _configSistemaPDVSelleRioEvviVo.QtdRegistrosPagina = Nothing Then _configSistemaPDVSelleRioEvviVo.QtdRegistrosPagina = 100

        ' Is Nothing only catches a missing element; an empty string loaded from the file is left
        ' in place.
        If _configSistemaPDVSelleRioEvviVo.URL_NFCe_ERP Is Nothing Then _configSistemaPDVSelleRioEvviVo.URL_NFCe_ERP = "http://erp.example/webservice/IntegracaoAssinadorXml.asmx"
        If _configSistemaPDVSelleRioEvviVo.TempoSincronizacaoWS = Nothing Then _configSistemaPDVSelleRioEvviVo.TempoSincronizacaoWS = 300000

        Return _configSistemaPDVSelleRioEvviVo

    End Function

    ''' <summary>
    ''' Encrypts the text with AES and returns Base64. DecryptContent must use the same key
    ''' derivation and IV, or files written here cannot be read back.
    ''' </summary>
    Private Function EncryptContent(ByVal content As String, ByVal key As String) As String
        Using aesAlg As Aes = Aes.Create()
            ' The key is padded with spaces and cut to exactly 32 characters. For example, a
            ' 5-character key becomes those 5 characters plus 27 spaces, giving a 32-byte AES-256
            ' key. Non-ASCII characters encode to more than one UTF-8 byte, so the key no longer
            ' has a valid AES length and the Key setter throws.
            Dim keyBytes() As Byte = Encoding.UTF8.GetBytes(key.PadRight(32).Substring(0, 32))
            aesAlg.Key = keyBytes
            ' A new 16-byte array is used as the IV here and in DecryptContent. Both methods must
            ' build it the same way, because the IV is not stored with the data.
            aesAlg.IV = New Byte(15) {}

            Using encryptor As ICryptoTransform = aesAlg.CreateEncryptor(aesAlg.Key, aesAlg.IV)
                Using msEncrypt As New MemoryStream()
                    Using csEncrypt As New CryptoStream(msEncrypt, encryptor, CryptoStreamMode.Write)
                        ' Disposing the writer also disposes the CryptoStream, which writes the
                        ' final padded block. That must happen before msEncrypt.ToArray runs, or
                        ' the Base64 output would be cut short.
                        Using swEncrypt As New StreamWriter(csEncrypt)
                            swEncrypt.Write(content)
                        End Using
                    End Using
                    ' ToArray still works on the MemoryStream after the CryptoStream has closed
                    ' it.
                    Return Convert.ToBase64String(msEncrypt.ToArray())
                End Using
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Reverses EncryptContent: Base64 to bytes, then AES decryption, then text. A mismatched key
    ''' shows up as an exception or as unreadable text, and both end in the Catch of
    ''' listaConfiguracoesMCPrivate.
    ''' </summary>
    Private Function DecryptContent(ByVal encryptedContent As String, ByVal key As String) As String
        Using aesAlg As Aes = Aes.Create()
            Dim keyBytes() As Byte = Encoding.UTF8.GetBytes(key.PadRight(32).Substring(0, 32))
            aesAlg.Key = keyBytes
            aesAlg.IV = New Byte(15) {}

            Using decryptor As ICryptoTransform = aesAlg.CreateDecryptor(aesAlg.Key, aesAlg.IV)
                ' FromBase64String has already succeeded once in IsBase64String, so failures here
                ' come from decryption rather than from the format.
                Using msDecrypt As New MemoryStream(Convert.FromBase64String(encryptedContent))
                    Using csDecrypt As New CryptoStream(msDecrypt, decryptor, CryptoStreamMode.Read)
                        Using srDecrypt As New StreamReader(csDecrypt)
                            Return srDecrypt.ReadToEnd()
                        End Using
                    End Using
                End Using
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns False for Nothing or an empty string, and otherwise reports whether
    ''' Convert.FromBase64String accepts the text. The decoded bytes are thrown away.
    ''' </summary>
    Private Function IsBase64String(ByVal s As String) As Boolean
        If String.IsNullOrEmpty(s) Then Return False

        Try
            Convert.FromBase64String(s)
            Return True
        Catch ex As FormatException
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Serializes the given object, encrypts it and replaces the whole file. Returns 1 on success
    ''' or -1 on any failure; the exception itself is swallowed, so the caller only sees the code.
    ''' </summary>
    Public Function atualizaXml(ByVal config As configSistemaPDVSelleRioEvviVo) As Integer
        Return atualizaXmlPrivate(config)
    End Function

    Private Function atualizaXmlPrivate(ByVal config As configSistemaPDVSelleRioEvviVo) As Integer

        Dim retorno As Integer = 0

        Try
            Dim xmlContent As String
            Using writer As New StringWriter()
                Dim serializador As New Xml.Serialization.XmlSerializer(config.GetType)
                serializador.Serialize(writer, config)
                ' The XML is produced in memory first, so a serialization error leaves the
                ' existing file untouched.
                xmlContent = writer.ToString()
            End Using
            Dim encryptedContent As String = EncryptContent(xmlContent, chaveCriptografia)
            ' WriteAllText overwrites the file in one call; a failure here is also reported as -1.
            File.WriteAllText(caminhoXmlConfiguracoes, encryptedContent)
            retorno = 1
        Catch ex As Exception
            retorno = -1
        End Try

        Return retorno


    End Function

    ''' <summary>
    ''' Writes the configuration as plain XML, returning 1 or -1 like atualizaXml. The next
    ''' listaConfiguracoesMC call sees non-Base64 text and encrypts the file again.
    ''' </summary>
    Public Function descriptografaXml(ByVal config As configSistemaPDVSelleRioEvviVo) As Integer
        Return descriptografaXmlPrivate(config)
    End Function

    Private Function descriptografaXmlPrivate(ByVal config As configSistemaPDVSelleRioEvviVo) As Integer

        Dim retorno As Integer = 0

        Try
            Dim xmlContent As String
            Using writer As New StringWriter()
                Dim serializador As New Xml.Serialization.XmlSerializer(config.GetType)
                serializador.Serialize(writer, config)
                xmlContent = writer.ToString()
            End Using
            File.WriteAllText(caminhoXmlConfiguracoes, xmlContent)
            retorno = 1
        Catch ex As Exception
            retorno = -1
        End Try

        Return retorno


    End Function

    ''' <summary>
    ''' Wraps desc into lines of about tamanhoLengthMaximo characters and prefixes every kept line
    ''' with tagFormatacao. From the second kept line on, lines are also indented by
    ''' space2LinhaEmDiante spaces. Example with max 6 and "aa bb cc dd": the loop builds "aa bb "
    ''' and then "cc dd ", and the result is tag+"aa bb " and then the indent+tag+"cc dd ", each
    ''' ending in a newline. Text that fits is instead indented by space1 and padded to the max:
    ''' "abc" with max 6 and space1 2 gives tag+"  abc ".
    ''' </summary>
    Public Shared Function quebraLinhasFormata(desc As String, tagFormatacao As String, tamanhoLengthMaximo As Integer, space1 As Integer, space2LinhaEmDiante As Integer) As String

        Dim retorno As String = ""

        ' Wrapping happens only when the text is longer than the max; space1 is applied only in
        ' the short branch.
        If desc.Length > tamanhoLengthMaximo Then

            Dim palavras As String() = desc.Split(" ")
            Dim linha As String = ""
            Dim line As String = ""
            Dim nonSpace As String = ""
            Dim countLoop As Integer = 0

            For Each palavra As String In palavras

                ' nonSpace holds a word that did not fit on the previous line. If that word plus
                ' the current one would overflow, the held word is flushed as its own line;
                ' otherwise both start a new line and palavra is cleared so it is not added twice
                ' below.
                If nonSpace.Length + " ".Length + palavra.Length > tamanhoLengthMaximo Then
                    line += nonSpace + vbNewLine
                    linha += line
                    line = ""
                    nonSpace = ""
                Else
                    If nonSpace <> "" Then
                        line += nonSpace + " " + palavra + " "
                        nonSpace = ""
                        palavra = ""
                    End If
                End If

                ' When the current word would overflow the line being built, the line is emitted
                ' and the word is held in nonSpace for the next round.
                If line.Length + " ".Length + palavra.Length > tamanhoLengthMaximo Then
                    nonSpace += palavra
                    linha += line + vbNewLine
                    line = ""
                Else
                    If palavra <> "" Then
                        line += palavra + " "
                    End If
                End If

                countLoop += 1

                ' On the last word, whatever is still held (a pending word first, otherwise the
                ' partial line) is flushed as the final line.
                If countLoop = palavras.Length Then
                    If nonSpace <> "" Then
                        linha += nonSpace + vbNewLine
                    ElseIf line <> "" Then
                        linha += line + vbNewLine
                    End If
                End If

            Next

            retorno = linha

        Else

            retorno = Space(space1) + desc

        End If

        ' Only a result shorter than the max gets padded. In practice this is the short branch,
        ' since wrapped output includes newlines.
        Dim spaces As Integer = tamanhoLengthMaximo - retorno.Length

        If spaces > 0 Then
            retorno = retorno.PadRight(tamanhoLengthMaximo)
        End If

        ' Splitting on both CR and LF with RemoveEmptyEntries turns each vbNewLine pair into one
        ' break and drops blank lines.
        Dim linhas() As String = retorno.Split(vbNewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
        Dim strRetornoLinhas = ""
        Dim count As Integer = 0

        For Each linha As String In linhas

            Dim qtdLetras = linha.Where(Function(i) Char.IsLetter(i)).Count
            Dim qtdNumeros = linha.Where(Function(i) Char.IsNumber(i)).Count

            ' count increases for every split line, even ones dropped below, so the indent applies
            ' to every kept line except the very first split line.
            If space2LinhaEmDiante > 0 And count >= 1 And (qtdLetras > 0 Or qtdNumeros > 0) Then
                strRetornoLinhas += Space(space2LinhaEmDiante)
            End If

            ' Lines with no letter or digit, such as a run of spaces or dashes, are left out of
            ' the result.
            If qtdLetras > 0 Or qtdNumeros > 0 Then
                strRetornoLinhas += tagFormatacao + linha + vbNewLine
            End If

            count += 1

        Next


        Return strRetornoLinhas

    End Function

    ''' <summary>
    ''' Parses the input with a dot decimal separator (en-US) and formats it with qtdCadasDecimais
    ''' decimals and a leading zero. Under a pt-BR current culture with digit grouping, "1234.5"
    ''' with 2 decimals gives "1.234,50".
    ''' </summary>
    Public Shared Function formataDoubleToDecimalPTBR(valorFormatar As String, qtdCadasDecimais As Integer) As String

        Dim enUS As Globalization.CultureInfo = Globalization.CultureInfo.GetCultureInfo("en-US")
        ' The parsed Double is held in a String, so it is converted back to text in the current
        ' culture before FormatNumber reads it again in that same culture.
        Dim strDouble As String = Double.Parse(valorFormatar, enUS)
        Dim valorFormatado As String = FormatNumber(strDouble, qtdCadasDecimais, TriState.True, TriState.False, TriState.UseDefault)

        Return valorFormatado

    End Function

    Public Function geraNumeroSessaoSatFiscal() As String
        Return geraNumeroSessaoSatFiscalPrivate()
    End Function

    ''' <summary>
    ''' Returns the next SAT session number as text and saves it back to the session file. Example:
    ''' a file holding "41" yields "42", and the file then holds 42. A missing file, a file with no
    ''' digits, or a value of 0 returns "0" and writes nothing. This method only advances a counter;
    ''' it never starts one.
    ''' </summary>
    Private Function geraNumeroSessaoSatFiscalPrivate() As String


        Dim retorno As String = 0

        Try

            Dim namefile As String = "Ultima_Sessao_Sat.txt"

            Dim listaComputador As New List(Of ComputadorConfiguracoesFixas)

            ' Reads the configuration file again to find this machine's fixed settings, so a
            ' broken file can show the message box from listaConfiguracoesMCPrivate here too.
            Dim listaFixa As List(Of ComputadorConfiguracoesFixas) = New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC().ComputadorConfiguracoesFixas
            listaComputador = listaFixa.Where(Function(i) i.NomeCumputador = System.Environment.MachineName()).ToList

            Dim strSatPrinterCaminho As String = ""

            ' The second session file is used only when exactly one entry matches the machine name
            ' and its SATCaminho is "SAT2". No match, or duplicate entries, keep the default file.
            If listaComputador.Count = 1 Then
                If listaComputador(0).SATCaminho = "SAT2" Then
                    namefile = "Ultima_Sessao_Sat2.txt"
                End If
            End If

            Dim filePath As String = AppDomain.CurrentDomain.BaseDirectory + namefile

            If IO.File.Exists(filePath) Then
                retorno = ExtractNumbers(IO.File.ReadAllText(filePath))
            End If

            ' retorno starts as "0", so when the file is missing it stays "0", passes IsNumeric
            ' and fails the > 0 test.
            If IsNumeric(retorno) Then
                If retorno > 0 Then
                    ' The digit string and the number are added numerically, so "41" becomes 42,
                    ' which is stored back as "42" before the file is rewritten.
                    retorno = retorno + 1
                    FileUltimaSessaoSat(retorno, namefile)
                End If
            Else
                retorno = 0
            End If

        Catch ex As Exception
            ' Any failure is logged and reported as "0", the same value as the "no counter" case.
            retorno = 0
            gravaLogLocal(ex.ToString)
        End Try

        Return retorno

    End Function


    ''' <summary>
    ''' Rewrites the session file so that it holds only the given id. The StreamWriter opens without
    ''' append, so the previous content is replaced. Errors go to the error log instead of reaching
    ''' the caller.
    ''' </summary>
    Public Shared Sub FileUltimaSessaoSat(id As String, arquivoSessao As String)

        Try

            Dim filePath As String = AppDomain.CurrentDomain.BaseDirectory + arquivoSessao

            If Not IO.File.Exists(filePath) Then
                IO.File.CreateText(filePath).Dispose()
            End If

            Dim stwLog As IO.StreamWriter = New IO.StreamWriter(filePath)
            stwLog.WriteLine(id)
            stwLog.Close()
            stwLog.Dispose()

        Catch ex As Exception
            gravaLogLocal(ex.ToString)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Appends the message, preceded by the current date and time and followed by a separator line,
    ''' to one error log file per day named LOG_ERROS_ plus the day in ddMMyyyy. Every exception
    ''' inside is swallowed. This matters because many Catch blocks in this class call it, and a
    ''' logging failure must not throw from there.
    ''' </summary>
    Public Shared Sub gravaLogLocal(ByVal msg As String)

        msg += vbNewLine + "========================================================="
        msg += vbNewLine


        Try

            Dim diretorio As String = AppDomain.CurrentDomain.BaseDirectory + "LOG_ERROS\"
            If Not IO.Directory.Exists(diretorio) Then
                IO.Directory.CreateDirectory(diretorio)
            End If

            ' The day-based file name means all messages of one day share a file; excluiLogs
            ' removes the whole folder.
            Dim filePath As String = diretorio + "LOG_ERROS_" + Date.Now.ToString("ddMMyyyy") + ".txt"

            If Not IO.File.Exists(filePath) Then
                IO.File.CreateText(filePath).Dispose()
            End If

            ' The True argument opens the file in append mode, so earlier entries of the day are
            ' kept.
            Dim stwLog As IO.StreamWriter = New IO.StreamWriter(filePath, True)
            stwLog.Write(Date.Now + " ::  " + msg)
            stwLog.Close()
            stwLog.Dispose()

        Catch ex As Exception
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Appends dadosDoPedido to one file per table and control pair. For example, mesa "12" with
    ''' controle 3 writes to MESA_12_CONTROLE_3.txt. No timestamp or separator is added, so the
    ''' caller's text is written exactly as given. Errors are swallowed.
    ''' </summary>
    Public Shared Sub gravaLogPedidosParaCozinha(mesa As String, controle As Integer, dadosDoPedido As String)


        Try

            Dim diretorio As String = AppDomain.CurrentDomain.BaseDirectory + "LOG_PEDIDOS_COZINHA\"
            If Not IO.Directory.Exists(diretorio) Then
                IO.Directory.CreateDirectory(diretorio)
            End If

            Dim filePath As String = diretorio + "MESA_" + mesa.ToString + "_CONTROLE_" + controle.ToString + ".txt"

            If Not IO.File.Exists(filePath) Then
                IO.File.CreateText(filePath).Dispose()
            End If

            Dim stwLog As IO.StreamWriter = New IO.StreamWriter(filePath, True)
            stwLog.Write(dadosDoPedido)
            stwLog.Close()
            stwLog.Dispose()

        Catch ex As Exception

        Finally

        End Try


    End Sub

    ''' <summary>
    ''' Deletes the error log folder and everything in it; gravaLogLocal recreates the folder on its
    ''' next write. The weighing and kitchen order log folders are not touched. A failure shows a
    ''' message box instead of throwing.
    ''' </summary>
    Public Shared Sub excluiLogs()


        Try

            Dim diretorio As String = AppDomain.CurrentDomain.BaseDirectory + "LOG_ERROS\"

            If IO.Directory.Exists(diretorio) Then
                IO.Directory.Delete(diretorio, True)
            End If


        Catch ex As Exception
            MsgBox("Erro ao excluir logs local: " + vbNewLine + ex.ToString, MsgBoxStyle.Critical, "SELLERIO")
        End Try


    End Sub

    ''' <summary>
    ''' Reduces text to upper-case letters, decimal digits and spaces, with accents removed. For
    ''' example, "AÇÃO 1" becomes "ACAO 1". Lower-case letters are not in the kept categories and
    ''' are dropped, so callers should pass upper-case text.
    ''' </summary>
    Public Shared Function limpaStringTotalAcentosEspacos(str As String) As String


        ' The pattern ends in a literal space, so it removes a symbol only when a space follows
        ' it: "A, B" becomes "AB", while "A,B" keeps its comma until the category filter below
        ' drops it.
        str = Regex.Replace(str, "[^a-zA-Z0-9\s] ", "")
        str = Trim(str)

        Dim sb As New Text.StringBuilder()
        ' FormKD splits an accented letter into its base letter plus a combining mark. The mark is
        ' not in the kept categories, so only the base letter survives.
        Dim c() As Char = str.Normalize(Text.NormalizationForm.FormKD).ToCharArray
        Dim i As Integer
        For i = 0 To c.Length - 1
            Select Case Globalization.CharUnicodeInfo.GetUnicodeCategory(c(i))
                ' Only SpaceSeparator counts as a space here; tabs and line breaks are control
                ' characters and are removed.
                Case Globalization.UnicodeCategory.UppercaseLetter, Globalization.UnicodeCategory.DecimalDigitNumber, Globalization.UnicodeCategory.SpaceSeparator
                    sb.Append(c(i))
            End Select
        Next

        str = Trim(sb.ToString)

        Return str

    End Function


    ''' <summary>
    ''' Appends a weighing entry to one file per day named LOG_PESAGEM_ plus the day in ddMMyyyy,
    ''' with the timestamp on its own line. Returns 1 when the write succeeds and -1 on any error.
    ''' </summary>
    Public Shared Function gravaLogPesagemLocal(ByVal msg As String)

        msg += vbNewLine + "========================================================="
        msg += vbNewLine

        Dim retorno As Integer

        Try

            Dim diretorio As String = AppDomain.CurrentDomain.BaseDirectory + "LOG_PESAGEM\"
            If Not IO.Directory.Exists(diretorio) Then
                IO.Directory.CreateDirectory(diretorio)
            End If

            Dim filePath As String = diretorio + "LOG_PESAGEM_" + Date.Now.ToString("ddMMyyyy") + ".txt"

            If Not IO.File.Exists(filePath) Then
                IO.File.CreateText(filePath).Dispose()
            End If

            Dim stwLog As IO.StreamWriter = New IO.StreamWriter(filePath, True)
            stwLog.Write(Date.Now + vbNewLine + msg)
            stwLog.Close()
            stwLog.Dispose()
            retorno = 1
        Catch ex As Exception
            retorno = -1
        Finally

        End Try

        Return retorno

    End Function

    Public Shared Function GetMacAddress() As String

        Return GetMacAddressPrivate()

    End Function

    ''' <summary>
    ''' Returns the hardware address of the first adapter in the order GetAllNetworkInterfaces
    ''' reports, as hex digits without separators, such as "001A2B3C4D5E". Nothing here chooses
    ''' between adapters. A machine with no interfaces raises an index exception.
    ''' </summary>
    Private Shared Function GetMacAddressPrivate() As String
        Dim nics() = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
        Dim macAddress As String
        macAddress = nics(0).GetPhysicalAddress.ToString()
        Return macAddress
    End Function


    ''' <summary>
    ''' Ensures the database exists, then runs the table scripts, and returns a message. For "REDE"
    ''' it queries the server, and for "LOCAL" it looks for the data file; a missing database is
    ''' created first. On a creation error only that error text comes back. Otherwise the result has
    ''' three lines: "Banco de Dados Verificado", then the criaTabelas message, then the
    ''' atualizaTabelas message. Both scripts run on every call, even when the database already
    ''' existed, so they must tolerate being run again.
    ''' </summary>
    Public Function criaAtualiazaBancoDados(ByVal localdBD As String, servidor As String, instancia As String, usuario As String, senha As String, porta As String)

        Dim msgex As String = ""

        Dim bancoExiste As Boolean = False

        If localdBD = "REDE" Then
            ' CheckDatabaseExistsSQLREDE does not catch connection errors, so an unreachable
            ' server throws out of this method.
            bancoExiste = CheckDatabaseExistsSQLREDE(servidor, instancia, usuario, senha, porta)
        ElseIf localdBD = "LOCAL" Then
            bancoExiste = CheckDatabaseExistsSQLLOCAL()
        End If


        If bancoExiste = False Then

            Dim retCriaBancoDados As String = CreateDatabase(localdBD, servidor, instancia, usuario, senha, porta)

            If retCriaBancoDados = "OK" Then
                bancoExiste = True
            Else
                msgex = retCriaBancoDados
            End If

        End If

        If bancoExiste = True Then

            msgex = "Banco de Dados Verificado"
            msgex += vbNewLine
            ' The create script runs before the alter script; the alter script works on the tables
            ' the first one builds.
            msgex += criaTabelas(localdBD, servidor, instancia, usuario, senha, porta)
            msgex += vbNewLine
            msgex += atualizaTabelas(localdBD, servidor, instancia, usuario, senha, porta)

        End If

        Return msgex

    End Function

    ''' <summary>
    ''' For the local mode, the database counts as present when dados\dados.mdf exists under the
    ''' application folder. The file is not opened or checked further.
    ''' </summary>
    Public Function CheckDatabaseExistsSQLLOCAL() As Boolean

        Dim existe As Boolean = False

        Dim dadosMDF As String = AppDomain.CurrentDomain.BaseDirectory + "dados\dados.mdf"
        Dim diretorio As String = AppDomain.CurrentDomain.BaseDirectory + "dados"
        If IO.Directory.Exists(diretorio) Then
            existe = File.Exists(dadosMDF)
        End If

        Return existe

    End Function

    ''' <summary>
    ''' Creates the database and returns "OK" or an error text that is also logged. For "REDE" it
    ''' runs CREATE DATABASE sellerio_evvivo through master. For "LOCAL" it copies the template data
    ''' and log files from bd_novo into dados. For any other mode value neither branch runs and it
    ''' still returns "OK".
    ''' </summary>
    Public Function CreateDatabase(ByVal localBD As String, servidor As String, instancia As String, usuario As String, senha As String, porta As String)

        Dim strConnectionSqlServer As String = ""

        If localBD = "REDE" Then
            ' The data source is the server, then the port after a comma when given, then the
            ' instance. For example, "SRV", "1433" and "SQLEXPRESS" give "SRV,1433\SQLEXPRESS",
            ' and an empty port gives "SRV\SQLEXPRESS".
            strConnectionSqlServer = "Data Source=" + servidor + IIf(porta <> "", "," + porta, "") + "\" + instancia + ";Initial Catalog=master;uid=" + usuario + ";pwd=" + senha
        ElseIf localBD = "LOCAL" Then
            strConnectionSqlServer = "Data Source=(LocalDB)\MSSQLLocalDB;AttachDbFilename=" + AppDomain.CurrentDomain.BaseDirectory + "dados\dados.mdf"
        End If

        Dim strMessage As String = ""
        Dim conn As SqlConnection = Nothing

        Try
            If localBD = "REDE" Then
                conn = New SqlConnection(strConnectionSqlServer)
                Dim sql As String = "CREATE DATABASE sellerio_evvivo"
                Dim cmd As SqlCommand = New SqlCommand(sql, conn)
                conn.Open()
                cmd.ExecuteNonQuery()
            ElseIf localBD = "LOCAL" Then

                Dim path_dados_novo As String = AppDomain.CurrentDomain.BaseDirectory + "bd_novo\dados.mdf"
                Dim path_log_novo As String = AppDomain.CurrentDomain.BaseDirectory + "bd_novo\dados_log.ldf"

                Dim path_dados_novo_dentro_dados As String = AppDomain.CurrentDomain.BaseDirectory + "dados\"
                If Not IO.Directory.Exists(path_dados_novo_dentro_dados) Then
                    IO.Directory.CreateDirectory(path_dados_novo_dentro_dados)
                End If

                ' File.Copy without overwrite throws when the target already exists, so an
                ' existing data file ends in the Catch with an error message.
                IO.File.Copy(path_dados_novo, AppDomain.CurrentDomain.BaseDirectory + "dados\dados.mdf")
                IO.File.Copy(path_log_novo, AppDomain.CurrentDomain.BaseDirectory + "dados\dados_log.ldf")

            End If

            strMessage = "OK"

        Catch ex As Exception
            strMessage = "ERRO AO CRIAR BANCO DE DADOS:" + vbNewLine + ex.ToString()
            gravaLogLocal("ERRO AO CRIAR BANCO DE DADOS:" + vbNewLine + ex.ToString())
        Finally

            ' conn stays Nothing in local mode, so the check avoids calling Close on Nothing.
            If Not conn Is Nothing Then
                conn.Close()
            End If

        End Try

        Return strMessage

    End Function


    ''' <summary>
    ''' Runs SQLScripts\cribancodedadosSQL.sql as one command against sellerio_evvivo and returns a
    ''' status message.
    ''' </summary>
    Public Function criaTabelas(ByVal localdBD As String, servidor As String, instancia As String, usuario As String, senha As String, porta As String) As String

        Dim strConnectionSqlServer As String = ""

        If localdBD = "REDE" Then
            strConnectionSqlServer = "Data Source=" + servidor + IIf(porta <> "", "," + porta, "") + "\" + instancia + ";Initial Catalog=sellerio_evvivo;uid=" + usuario + ";pwd=" + senha
        ElseIf localdBD = "LOCAL" Then
            strConnectionSqlServer = "Data Source=(LocalDB)\MSSQLLocalDB;AttachDbFilename=" + AppDomain.CurrentDomain.BaseDirectory + "dados\dados.mdf"
        End If

        Dim conn As SqlConnection = New SqlConnection(strConnectionSqlServer)

        Dim strMsg As String = ""
        Dim filePath As String = AppDomain.CurrentDomain.BaseDirectory + "SQLScripts\cribancodedadosSQL.sql"
        ' The script is read outside the Try, so a missing script file throws to the caller rather
        ' than producing an error message.
        Dim createSql As String = File.ReadAllText(filePath)
        Dim intResult As Integer

        Try

            ' The whole file is sent as a single batch. A GO line is a separator for client tools,
            ' not T-SQL, so the script must not contain one.
            Dim cmd As SqlCommand = New SqlCommand(createSql, conn)
            conn.Open()

            intResult = cmd.ExecuteNonQuery()

            ' ExecuteNonQuery gives -1 when no rows were counted, or the total of rows affected.
            ' Only -1 or 1 produce the success text; a script affecting, say, 3 rows returns 3 and
            ' gets the error text even though it ran.
            If intResult = -1 Or intResult = 1 Then
                strMsg = "Tabelas Criadas com Sucesso"
            Else
                strMsg = "ERRO AO CRIAR TABELAS DO BANCO DE DADOS"
            End If

        Catch ex As Exception
            intResult = -1
            strMsg = "ERRO, VERIFIQUE ERRO COMPLETO NO LOG" + vbNewLine + ex.Message
            gravaLogLocal("ERRO AO CRIAR TABELAS DO BANCO DE DADOS:" + vbNewLine + ex.ToString)
        Finally
            conn.Close()
        End Try

        Return strMsg

    End Function

    ''' <summary>
    ''' Same flow as criaTabelas, but with SQLScripts\atualizacolunasSQL.sql and its own messages.
    ''' criaAtualiazaBancoDados calls it right after criaTabelas.
    ''' </summary>
    Public Function atualizaTabelas(ByVal localdBD As String, servidor As String, instancia As String, usuario As String, senha As String, porta As String) As String

        Dim strConnectionSqlServer As String = ""

        If localdBD = "REDE" Then
            strConnectionSqlServer = "Data Source=" + servidor + IIf(porta <> "", "," + porta, "") + "\" + instancia + ";Initial Catalog=sellerio_evvivo;uid=" + usuario + ";pwd=" + senha
        ElseIf localdBD = "LOCAL" Then
            strConnectionSqlServer = "Data Source=(LocalDB)\MSSQLLocalDB;AttachDbFilename=" + AppDomain.CurrentDomain.BaseDirectory + "dados\dados.mdf"
        End If

        Dim conn As SqlConnection = New SqlConnection(strConnectionSqlServer)

        Dim strMsg As String = ""
        Dim filePath As String = AppDomain.CurrentDomain.BaseDirectory + "SQLScripts\atualizacolunasSQL.sql"
        Dim alterSql As String = File.ReadAllText(filePath)
        Dim intResult As Integer

        Try

            Dim cmd As SqlCommand = New SqlCommand(alterSql, conn)
            conn.Open()

            intResult = cmd.ExecuteNonQuery()

            If intResult = -1 Or intResult = 1 Then
                strMsg = "Tabelas Atualizadas com Sucesso"
            Else
                strMsg = "ERRO AO ATUALIZAR TABELAS DO BANCO DE DADOS"
            End If

        Catch ex As Exception
            intResult = -1
            strMsg = "ERRO, VERIFIQUE ERRO COMPLETO NO LOG" + vbNewLine + ex.Message
            gravaLogLocal("ERRO AO ATUALIZAR TABELAS DO BANCO DE DADOS:" + vbNewLine + ex.ToString)
        Finally
            conn.Close()
        End Try

        Return strMsg

    End Function

    ''' <summary>
    ''' Connects to master on the given server and reports whether sysdatabases has a row named
    ''' sellerio_evvivo. Login or network errors are not caught and reach the caller.
    ''' </summary>
    Private Function CheckDatabaseExistsSQLREDE(servidor As String, instancia As String, usuario As String, senha As String, porta As String) As Boolean

        Dim strConnectionSqlServer As String = "Data Source=" + servidor + IIf(porta <> "", "," + porta, "") + "\" + instancia + ";Initial Catalog=master;uid=" + usuario + ";pwd=" + senha
        Dim strSQLCheckdataBase As String = "SELECT * FROM master.dbo.sysdatabases WHERE name ='sellerio_evvivo'"

        Dim result As Boolean = False

        Using conn As New SqlConnection(strConnectionSqlServer)
            conn.Open()
            Using cmd As SqlCommand = New SqlCommand(strSQLCheckdataBase, conn)
                Using dr As SqlDataReader = cmd.ExecuteReader
                    result = dr.HasRows
                End Using
            End Using
            conn.Close()
        End Using

        Return result

    End Function
    ''' <summary>
    ''' Returns "OK" when a connection to sellerio_evvivo opens, or otherwise the exception message.
    ''' </summary>
    Public Function testaConexaoBanco(localOuRede As String, servidor As String, instancia As String, usuario As String, senha As String, porta As String) As String
        Return testaConexaoBancoPrivate(localOuRede, servidor, instancia, usuario, senha, porta)
    End Function
    Private Function testaConexaoBancoPrivate(localOuRede As String, servidor As String, instancia As String, usuario As String, senha As String, porta As String) As String

        Dim msg As String = ""

        Dim conn As SqlConnection = Nothing
        Try


            Dim strConnectionSqlServer As String = ""
            If localOuRede = "LOCAL" Then
                strConnectionSqlServer = "Data Source=(LocalDB)\MSSQLLocalDB;AttachDbFilename=" + AppDomain.CurrentDomain.BaseDirectory + "dados\dados.mdf"
            ElseIf localOuRede = "REDE" Then
                ' Unlike the other methods, this one trims every value, uses "." when the server
                ' is blank and adds the instance only when given. For example, a blank server, a
                ' blank port and instance "SQLEXPRESS" give ".\SQLEXPRESS". Because the catalog is
                ' sellerio_evvivo, a reachable server without that database also fails.
                strConnectionSqlServer = "Data Source=" + IIf(Trim(servidor) <> "", Trim(servidor), ".") + IIf(Trim(porta) <> "", "," + Trim(porta), "") + IIf(Trim(instancia) <> "", "\" + Trim(instancia), "") + ";Initial Catalog=sellerio_evvivo;Persist Security Info=True;User ID=" + Trim(usuario) + ";Password=" + (Trim(senha))
            End If

            conn = New SqlConnection(strConnectionSqlServer)

            conn.Open()

            msg = "OK"

        Catch ex As Exception
            msg = ex.Message
        Finally

            If Not conn Is Nothing Then
                conn.Close()
            End If

        End Try


        Return msg

    End Function


    ''' <summary>
    ''' Creates a backup file through gerarAquivoBackup, uploads it as Base64 with the SOAP client
    ''' set up by the named endpoint configuration, and then deletes the local file. Returns "OK"
    ''' after an upload, an error text (also logged) on any exception, or an empty string when the
    ''' backup file was not found.
    ''' </summary>
    Public Function realizaBkp()

        Dim msg As String = ""

        Try

            Dim cfg As configSistemaPDVSelleRioEvviVo = New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC()

            Dim bd As New acessaDadosBD

            ' The first element is the path of the backup file. The second is inserted into the
            ' uploaded file name.
            Dim retArrBk As String() = bd.gerarAquivoBackup(cfg)

            If IO.File.Exists(retArrBk(0)) Then

                Dim arquivoBytes As Byte() = IO.File.ReadAllBytes(retArrBk(0))
                ' The whole file is read into memory and Base64 adds about a third to its size, so
                ' memory use grows with the size of the database.
                Dim stringArquivoBackupBase64 As String = Convert.ToBase64String(arquivoBytes)

                ' The name is "bk_sellerio_", then the organization id, the branch id, the second
                ' array element and a 14-digit yyyyMMddHHmmss timestamp, joined by underscores.
                ' For example, ids 7 and 2 give "bk_sellerio_7_2_" followed by the element and the
                ' timestamp.
                Dim nomeArquivo As String = "bk_sellerio_" + cfg.IdOrganizacao.ToString + "_" + cfg.IdFilial.ToString + "_" + retArrBk(1) + "_" + Date.Now.ToString("yyyyMMddHHmmss")

                Dim svcBucket As New ServiceReferenceIntegracaoBucket.IntegracaoBucketAWSSoapClient("IntegracaoBucketAWSSoap")
                svcBucket.SalvarBKSelleRio(cfg.IdOrganizacao, cfg.IdFilial, nomeArquivo, stringArquivoBackupBase64)
                svcBucket.Close()

                ' The local file is deleted only after the upload call returns. If the upload
                ' throws, the Catch runs and the file stays on disk.
                IO.File.Delete(retArrBk(0))

                msg = "OK"

            End If

        Catch ex As Exception
            gravaLogLocal("ERRO AO REALIZAR BACKUP" + vbNewLine + ex.ToString())
            msg = "ERRO AO REALIZAR BACKUP" + vbNewLine + ex.Message
        End Try

        Return msg

    End Function

    ''' <summary>
    ''' Checks a CPF by its two check digits after removing non-digits. The text must have 11 digits
    ''' and not be one repeated digit.
    ''' </summary>
    Public Shared Function validaCpf(CPF As String) As Boolean

        CPF = Regex.Replace(CPF, "[^0-9]", "")

        If CPF.Length <> 11 Then Return False

        Dim invalidos As String() = {"00000000000", "11111111111", "22222222222", "33333333333", "44444444444",
                                "55555555555", "66666666666", "77777777777", "88888888888", "99999999999"}

        If invalidos.Contains(CPF) Then Return False


        Dim idx As Integer
        Dim digVerif As Integer

        For i As Integer = 0 To 1

            Dim dv As Integer = 0

            ' Pass 0 weights digits 0 to 8 by 10 down to 2, and pass 1 weights digits 0 to 9 by 11
            ' down to 2. For "12345678909", the first sum is 210, 210 Mod 11 is 1 and 11 - 1 = 10,
            ' which becomes 0 and matches digit 9. The second sum is 255, 255 Mod 11 is 2 and 11 -
            ' 2 = 9, which matches digit 10.
            For idx = 0 To 8 + i
                dv += Convert.ToInt32(CPF.Substring(idx, 1)) * (10 + i - idx)
            Next

            ' Mod binds tighter than minus, so this is 11 minus the remainder.
            digVerif = 11 - dv Mod 11

            If digVerif >= 10 Then digVerif = 0

            If digVerif <> Convert.ToInt32(CPF.Substring(9 + i, 1)) Then Return False

        Next

        Return True

    End Function

    ''' <summary>
    ''' Reloads the configuration and returns True only when nomeComputador equals an entry of
    ''' ComputadoresCaixa exactly; the comparison is case-sensitive.
    ''' </summary>
    Public Shared Function permissoesCaixa(nomeComputador As String) As Boolean

        Dim habilita As Boolean = False

        Dim cfg As New configSistemaPDVSelleRioEvviVo
        cfg = New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC()

        Dim lstComputador As List(Of String) = cfg.ComputadoresCaixa
        For Each strComputador As String In lstComputador
            If strComputador = nomeComputador Then
                habilita = True
            End If
        Next

        Return habilita

    End Function

    ''' <summary>
    ''' Checks a CNPJ after removing non-digits: it needs 14 digits, not all the same, and two
    ''' matching check digits.
    ''' </summary>
    Public Shared Function validaCnpj(cnpj As String) As Boolean

        cnpj = Regex.Replace(cnpj, "[^0-9]", "")
        If cnpj.Length <> 14 Then Return False
        If cnpj = New String(cnpj(0), 14) Then Return False

        Dim v(0 To 13) As Integer

        Try
            For i As Integer = 0 To 13
                v(i) = Convert.ToInt32(cnpj.Substring(i, 1))
            Next
        Catch e As Exception
            Return False
        End Try

        Dim s As Integer
        Dim d1 As Integer
        Dim d2 As Integer

        ' The first check digit uses weights 5,4,3,2,9,8,7,6,5,4,3,2 over digits 0 to 11. A
        ' remainder below 2 gives 0, otherwise the digit is 11 minus the remainder. For
        ' 11222333000181 the sum is 102 and the remainder 3, so d1 = 8.
        s = v(0) * 5 + v(1) * 4 + v(2) * 3 + v(3) * 2 + v(4) * 9 + v(5) * 8 + v(6) * 7 + v(7) * 6 + v(8) * 5 + v(9) * 4 + v(10) * 3 + v(11) * 2
        d1 = If(s Mod 11 < 2, 0, 11 - s Mod 11)
        If d1 <> v(12) Then Return False

        ' The second check digit uses weights 6 down to 2 and then 9 down to 2 over digits 0 to
        ' 12, including d1. For the same number the sum is 120 and the remainder 10, so d2 = 1.
        s = v(0) * 6 + v(1) * 5 + v(2) * 4 + v(3) * 3 + v(4) * 2 + v(5) * 9 + v(6) * 8 + v(7) * 7 + v(8) * 6 + v(9) * 5 + v(10) * 4 + v(11) * 3 + v(12) * 2
        d2 = If(s Mod 11 < 2, 0, 11 - s Mod 11)
        If d2 <> v(13) Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Asks Windows to bring the form's window to the front. The Boolean result of
    ''' SetForegroundWindow is ignored, so a refusal by Windows goes unnoticed. Exceptions are
    ''' logged instead of thrown.
    ''' </summary>
    Public Shared Sub AtivaFocuApp(form As Form)
        Try

            If form IsNot Nothing AndAlso form.Handle <> IntPtr.Zero Then
                SetForegroundWindow(form.Handle)
            End If
        Catch ex As Exception
            gravaLogLocal(ex.ToString)
        End Try
    End Sub


    ''' <summary>
    ''' Public entry point for executaSQLPrivate.
    ''' </summary>
    Public Function executaSQL(ByVal sql As String) As DataTable
        Return executaSQLPrivate(sql)
    End Function

    ''' <summary>
    ''' Runs the technician's SQL (frm_config) on the configured database: the rows of its first
    ''' result, or for a statement without rows one row LINHAS AFETADAS with the count; Nothing on
    ''' error.
    ''' </summary>
    Private Function executaSQLPrivate(ByVal sql As String) As DataTable
        Dim tabela As New DataTable("RESULTADO")
        ' conn is the connection field inherited from acessaDadosBD. It is opened here and closed
        ' in Finally, so it must be closed when this method is entered; opening an already open
        ' connection throws.
        Dim cmd As SqlCommand = conn.CreateCommand
        cmd.CommandText = sql
        Try
            conn.Open()
            Using reader As SqlDataReader = cmd.ExecuteReader()
                ' FieldCount above zero means the statement returned columns, even if it returned
                ' no rows; those columns are then loaded into the table.
                If reader.FieldCount > 0 Then
                    tabela.Load(reader)
                Else
                    tabela.Columns.Add("LINHAS AFETADAS", GetType(Integer))
                    ' RecordsAffected is the row count of INSERT, UPDATE or DELETE statements, and
                    ' -1 for statements such as CREATE TABLE.
                    tabela.Rows.Add(reader.RecordsAffected)
                End If
            End Using
        Catch ex As Exception
            gravaLogLocal("ERRO AO EXECUTAR A QUERY:" & vbNewLine & sql & vbNewLine & ex.ToString)
            ' The caller receives Nothing rather than an exception and must check for it; the
            ' query text and error details are only in the error log.
            tabela = Nothing
        Finally
            conn.Close()
        End Try
        Return tabela
    End Function

End Class
