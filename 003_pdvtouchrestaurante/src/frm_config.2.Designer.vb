Partial Class frm_config
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_config))
        Me.TabControlConfiguracoes = New System.Windows.Forms.TabControl()
        Me.textSKUPizzaMeio = New System.Windows.Forms.TabPage()
        Me.btnBaixarBackups = New System.Windows.Forms.Button()
        Me.btnDescriptografa = New System.Windows.Forms.Button()
        Me.CheckBoxDesativarBuscaAutomaticaPorCodigoParaAddProduto = New System.Windows.Forms.CheckBox()
        Me.CheckBoxPermiteTransferenciaApenasPeloCaixa = New System.Windows.Forms.CheckBox()
        Me.lblInfoMinutoMinimoIntegracao = New System.Windows.Forms.Label()
        Me.CheckBoxExibeNomeOBS = New System.Windows.Forms.CheckBox()
        Me.CheckBoxSolicitarSenhaFinalizadorasFuncoesExtras = New System.Windows.Forms.CheckBox()
        Me.CheckBoxOcultaProdutoSemEstoquePraVenda = New System.Windows.Forms.CheckBox()
        Me.CheckBoxIntegraEstoque = New System.Windows.Forms.CheckBox()
        Me.CheckBoxImprimeAdicionaisPorLinhaNoPedido = New System.Windows.Forms.CheckBox()
        Me.CheckBoxFechamentoMobileEntraComoPago = New System.Windows.Forms.CheckBox()
        Me.checkBoxAtivaTaxaSomenteMobile = New System.Windows.Forms.CheckBox()
        Me.checkBoxAtivaValidacaoExclusaoMobile = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.textQtdItensPorPagina = New System.Windows.Forms.TextBox()
        Me.checkAtivaJanelaEdicaoPrecoTouch = New System.Windows.Forms.CheckBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.textNumeroViaPagamentoFidelidade = New System.Windows.Forms.TextBox()
        Me.CheckBoxImprimeComprovanteFidelidadeMC = New System.Windows.Forms.CheckBox()
        Me.CheckBoxAtivaPrecoMedioPizza = New System.Windows.Forms.CheckBox()
        Me.checkEnviaParaCozinhaSomenteAposPago = New System.Windows.Forms.CheckBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.textLarguraBotoes = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.textAlturaBotoes = New System.Windows.Forms.TextBox()
        Me.CheckBoxAtivaTelaDadosClienteAntesDosItens = New System.Windows.Forms.CheckBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.textIDPizzaMeioMeio = New System.Windows.Forms.TextBox()
        Me.CheckBoxAtivaMovimento = New System.Windows.Forms.CheckBox()
        Me.CheckBoxIntegraMobile = New System.Windows.Forms.CheckBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.textHeightPanelAdicionais = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.textHeightPanelProdutos = New System.Windows.Forms.TextBox()
        Me.textHeightPanelControlesCentral = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.textQtdMultiplosAdd = New System.Windows.Forms.TextBox()
        Me.CheckBoxBloqueiaEdicaoMultiplos = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDesativaAdicionaisComCategoriaNaoInformada = New System.Windows.Forms.CheckBox()
        Me.CheckBoxImprimeNomeCategoriaNasImpressoes = New System.Windows.Forms.CheckBox()
        Me.CheckBoxPreencheDinheiroAutomaticamenteEmDinheiro = New System.Windows.Forms.CheckBox()
        Me.CheckBoxAtivaAdicionaisEmSegundaTela = New System.Windows.Forms.CheckBox()
        Me.checkAtivaDescricaoAdicional = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.textNumeroViasPedidoCozinha = New System.Windows.Forms.TextBox()
        Me.textNumeroViasDemonstrativoPagamento = New System.Windows.Forms.TextBox()
        Me.textNumeroViasPedidoDelivery = New System.Windows.Forms.TextBox()
        Me.textFoneDelivery = New System.Windows.Forms.MaskedTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.checkImprimeCodigoDemonstrativoPagamento = New System.Windows.Forms.CheckBox()
        Me.checkImprimeDemonstrativoPagamento = New System.Windows.Forms.CheckBox()
        Me.checkImprimePedidoDelivery = New System.Windows.Forms.CheckBox()
        Me.checkImprimeFechamentoComanda = New System.Windows.Forms.CheckBox()
        Me.checkImprimeTodosPedidosParaCozinha = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.textPercentualTaxaServico = New System.Windows.Forms.TextBox()
        Me.checkAtivaTaxaServico = New System.Windows.Forms.CheckBox()
        Me.checkIntegraWS = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.textNomeFantasia = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.textTituloSuperiorBarraSuperior = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.textTempoSincronizador = New System.Windows.Forms.TextBox()
        Me.checkAtivaBandeiraCartoesCreditoDebito = New System.Windows.Forms.CheckBox()
        Me.checkAtivaDisplayGrandePagamentoMesaComanda = New System.Windows.Forms.CheckBox()
        Me.checkAtivaOBSAberturaMesaComanda = New System.Windows.Forms.CheckBox()
        Me.checkFormatImpressaoReduzida = New System.Windows.Forms.CheckBox()
        Me.checkBloqueiaEdicaoPrecos = New System.Windows.Forms.CheckBox()
        Me.checkImprimeQtdDosAdicionais = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.textNumeroInicialComandaAutomatica = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.textNumeroMaximoComandaAutomatica = New System.Windows.Forms.TextBox()
        Me.checkAtivaQtdAdicionalDiferenteItemPrincipal = New System.Windows.Forms.CheckBox()
        Me.TabPageSATCFE = New System.Windows.Forms.TabPage()
        Me.GroupBoxSAT2 = New System.Windows.Forms.GroupBox()
        Me.checkSATOptanteSimplesNacional2 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxAtivaPIS_COFINS_SimplesNacional2 = New System.Windows.Forms.CheckBox()
        Me.textVersaoXML2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dropImpressoraFiscal2 = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.textSATClienteFantasia2 = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.textSATClienteIE2 = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.textSATSINGAC2 = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.textSATCodigoAtivacao2 = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.textSATSerieEquipamento2 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.textSATCNPJAC2 = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.textSATClienteCNPJ2 = New System.Windows.Forms.TextBox()
        Me.GroupBoxSAT1 = New System.Windows.Forms.GroupBox()
        Me.checkSATOptanteSimplesNacional = New System.Windows.Forms.CheckBox()
        Me.CheckBoxAtivaPIS_COFINS_SimplesNacional = New System.Windows.Forms.CheckBox()
        Me.textVersaoXML = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dropImpressoraFiscal = New System.Windows.Forms.ComboBox()
        Me.lblTTImpressoraFiscal = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.textSATClienteFantasia = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.textSATClienteIE = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.textSATSINGAC = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.textSATCodigoAtivacao = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.textSATSerieEquipamento = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.textSATCNPJAC = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.textSATClienteCNPJ = New System.Windows.Forms.TextBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtClientKeyApiErp = New System.Windows.Forms.TextBox()
        Me.txtUrlApiErp = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.ckbPerguntaEnvioWpp = New System.Windows.Forms.CheckBox()
        Me.ckbPerguntaEnvioEmail = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdbDesativado = New System.Windows.Forms.RadioButton()
        Me.rdbAtivado = New System.Windows.Forms.RadioButton()
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES = New System.Windows.Forms.TabPage()
        Me.btExecutaSQL = New System.Windows.Forms.Button()
        Me.textQuery = New System.Windows.Forms.TextBox()
        Me.lblTTLocalBD = New System.Windows.Forms.Label()
        Me.dropBancoLocalOuRede = New System.Windows.Forms.ComboBox()
        Me.textDiretorioBalanca = New System.Windows.Forms.TextBox()
        Me.btProcurarDiretorioBalanca = New System.Windows.Forms.Button()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblTTDigitosCodigoBalanca = New System.Windows.Forms.Label()
        Me.textPosicaoPrecoPesoBalanca = New System.Windows.Forms.TextBox()
        Me.lblTTPosicaoPrecoPesoBalanca = New System.Windows.Forms.Label()
        Me.textQtdDigitosBalanca = New System.Windows.Forms.TextBox()
        Me.btTestaConexaoBD = New System.Windows.Forms.Button()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.textServidorPorta = New System.Windows.Forms.TextBox()
        Me.btCriaBD = New System.Windows.Forms.Button()
        Me.textLiberacaoMobile = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.textServidorNome = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.textServidorIntancia = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.textServidorUsuarioSQL = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.textServidorSenhaSQL = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.textOrganizacao = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.textFilial = New System.Windows.Forms.TextBox()
        Me.TabPagePC1 = New System.Windows.Forms.TabPage()
        Me.textPC1SKUPesagem = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.btLeDadosParaTratarCheckOut = New System.Windows.Forms.Button()
        Me.textPC1ImpressoraProducao5 = New System.Windows.Forms.TextBox()
        Me.textPC1ImpressoraProducao1 = New System.Windows.Forms.TextBox()
        Me.textPC1ImpressoraProducao2 = New System.Windows.Forms.TextBox()
        Me.textPC1ImpressoraProducao3 = New System.Windows.Forms.TextBox()
        Me.textPC1ImpressoraProducao4 = New System.Windows.Forms.TextBox()
        Me.textPC1ImpressoraPagamentos = New System.Windows.Forms.TextBox()
        Me.textPC1ImpressoraDelivery = New System.Windows.Forms.TextBox()
        Me.textPC1ImpressoraDelivery2 = New System.Windows.Forms.TextBox()
        Me.textPC1ImpressoraRelatorios = New System.Windows.Forms.TextBox()
        Me.textPC1ImpressoraPedidos = New System.Windows.Forms.TextBox()
        Me.textPC1ImpressoraFechamento = New System.Windows.Forms.TextBox()
        Me.lblInfoImpressorasProducaoPedidos = New System.Windows.Forms.Label()
        Me.textPC1BalancaVelocidadeLeitura = New System.Windows.Forms.TextBox()
        Me.lblBalancaVelocidadeLeitura = New System.Windows.Forms.Label()
        Me.textPC1BalancaQtdBits = New System.Windows.Forms.TextBox()
        Me.lblBalancaQtdBits = New System.Windows.Forms.Label()
        Me.CheckBoxPC1AtivaComandaAutomaticaAleatoria = New System.Windows.Forms.CheckBox()
        Me.lblImpressoraPC1SegundaViaDelivery = New System.Windows.Forms.Label()
        Me.CheckBoxPC1LiberaFuncoesAdministrativas = New System.Windows.Forms.CheckBox()
        Me.CheckBoxPC1LiberaDelivery = New System.Windows.Forms.CheckBox()
        Me.CheckBoxPC1LiberaMesaComanda = New System.Windows.Forms.CheckBox()
        Me.CheckBoxPC1LiberaCaixa = New System.Windows.Forms.CheckBox()
        Me.CheckBoxPC1AtivaBalanca = New System.Windows.Forms.CheckBox()
        Me.lblBalancaBoundRate = New System.Windows.Forms.Label()
        Me.textPC1BalancaBoundRate = New System.Windows.Forms.TextBox()
        Me.lblBalancaPorta = New System.Windows.Forms.Label()
        Me.textPC1BalancaPorta = New System.Windows.Forms.TextBox()
        Me.CheckBoxPC1AtivaDepartamentoTelaInicial = New System.Windows.Forms.CheckBox()
        Me.CheckBoxPC1AtivaGeracaoComandaAutomatica = New System.Windows.Forms.CheckBox()
        Me.lblComandaRapida = New System.Windows.Forms.Label()
        Me.textPC1NumeroComandaRapida = New System.Windows.Forms.TextBox()
        Me.CheckBoxPC1SeparaPagamentosPorTicketQtdxItem = New System.Windows.Forms.CheckBox()
        Me.lblNumeroCaixa = New System.Windows.Forms.Label()
        Me.textPC1NumeroCaixa = New System.Windows.Forms.TextBox()
        Me.lblImpressoraPraca5 = New System.Windows.Forms.Label()
        Me.lblImpressoraPraca4 = New System.Windows.Forms.Label()
        Me.lblImpressoraPraca3 = New System.Windows.Forms.Label()
        Me.lblImpressoraPraca2 = New System.Windows.Forms.Label()
        Me.lblImpressoraPraca1 = New System.Windows.Forms.Label()
        Me.CheckBoxPC1DesativaPerguntaAdicionaProximoItem = New System.Windows.Forms.CheckBox()
        Me.CheckBoxPC1AtivaTouch = New System.Windows.Forms.CheckBox()
        Me.lblCodigoGarcom = New System.Windows.Forms.Label()
        Me.textPC1CodigoGarcomFixo = New System.Windows.Forms.TextBox()
        Me.lblImpressoraPagamento = New System.Windows.Forms.Label()
        Me.lblImpressoraPedidos = New System.Windows.Forms.Label()
        Me.lblImpressoraRelatorios = New System.Windows.Forms.Label()
        Me.lblImpressoraDelivery = New System.Windows.Forms.Label()
        Me.lblImpressoraFechamento = New System.Windows.Forms.Label()
        Me.lblNomePC = New System.Windows.Forms.Label()
        Me.textPC1Nome = New System.Windows.Forms.TextBox()
        Me.btFechar = New System.Windows.Forms.Button()
        Me.btOk = New System.Windows.Forms.Button()
        Me.btAddPC = New System.Windows.Forms.Button()
        Me.CheckBoxPC1AtivaFiscal = New System.Windows.Forms.CheckBox()
        Me.dropCAIXAPC1SATCAMINHO = New System.Windows.Forms.ComboBox()
        Me.TabControlConfiguracoes.SuspendLayout()
        Me.textSKUPizzaMeio.SuspendLayout()
        Me.TabPageSATCFE.SuspendLayout()
        Me.GroupBoxSAT2.SuspendLayout()
        Me.GroupBoxSAT1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPagePC1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControlConfiguracoes
        '
        Me.TabControlConfiguracoes.Controls.Add(Me.textSKUPizzaMeio)
        Me.TabControlConfiguracoes.Controls.Add(Me.TabPageSATCFE)
        Me.TabControlConfiguracoes.Controls.Add(Me.TabPage1)
        Me.TabControlConfiguracoes.Controls.Add(Me.TabPageCLOUDBANCODEDADOSINTEGRACOES)
        Me.TabControlConfiguracoes.Controls.Add(Me.TabPagePC1)
        Me.TabControlConfiguracoes.Location = New System.Drawing.Point(6, 6)
        Me.TabControlConfiguracoes.Name = "TabControlConfiguracoes"
        Me.TabControlConfiguracoes.SelectedIndex = 0
        Me.TabControlConfiguracoes.Size = New System.Drawing.Size(751, 556)
        Me.TabControlConfiguracoes.TabIndex = 57
        '
        'textSKUPizzaMeio
        '
        Me.textSKUPizzaMeio.Controls.Add(Me.btnBaixarBackups)
        Me.textSKUPizzaMeio.Controls.Add(Me.btnDescriptografa)
        Me.textSKUPizzaMeio.Controls.Add(Me.CheckBoxDesativarBuscaAutomaticaPorCodigoParaAddProduto)
        Me.textSKUPizzaMeio.Controls.Add(Me.CheckBoxPermiteTransferenciaApenasPeloCaixa)
        Me.textSKUPizzaMeio.Controls.Add(Me.lblInfoMinutoMinimoIntegracao)
        Me.textSKUPizzaMeio.Controls.Add(Me.CheckBoxExibeNomeOBS)
        Me.textSKUPizzaMeio.Controls.Add(Me.CheckBoxSolicitarSenhaFinalizadorasFuncoesExtras)
        Me.textSKUPizzaMeio.Controls.Add(Me.CheckBoxOcultaProdutoSemEstoquePraVenda)
        Me.textSKUPizzaMeio.Controls.Add(Me.CheckBoxIntegraEstoque)
        Me.textSKUPizzaMeio.Controls.Add(Me.CheckBoxImprimeAdicionaisPorLinhaNoPedido)
        Me.textSKUPizzaMeio.Controls.Add(Me.CheckBoxFechamentoMobileEntraComoPago)
        Me.textSKUPizzaMeio.Controls.Add(Me.checkBoxAtivaTaxaSomenteMobile)
        Me.textSKUPizzaMeio.Controls.Add(Me.checkBoxAtivaValidacaoExclusaoMobile)
        Me.textSKUPizzaMeio.Controls.Add(Me.Label5)
        Me.textSKUPizzaMeio.Controls.Add(Me.textQtdItensPorPagina)
        Me.textSKUPizzaMeio.Controls.Add(Me.checkAtivaJanelaEdicaoPrecoTouch)
        Me.textSKUPizzaMeio.Controls.Add(Me.Label31)
        Me.textSKUPizzaMeio.Controls.Add(Me.textNumeroViaPagamentoFidelidade)
        Me.textSKUPizzaMeio.Controls.Add(Me.CheckBoxImprimeComprovanteFidelidadeMC)
        Me.textSKUPizzaMeio.Controls.Add(Me.CheckBoxAtivaPrecoMedioPizza)
        Me.textSKUPizzaMeio.Controls.Add(Me.checkEnviaParaCozinhaSomenteAposPago)
        Me.textSKUPizzaMeio.Controls.Add(Me.Label35)
        Me.textSKUPizzaMeio.Controls.Add(Me.textLarguraBotoes)
        Me.textSKUPizzaMeio.Controls.Add(Me.Label36)
        Me.textSKUPizzaMeio.Controls.Add(Me.textAlturaBotoes)
        Me.textSKUPizzaMeio.Controls.Add(Me.CheckBoxAtivaTelaDadosClienteAntesDosItens)
        Me.textSKUPizzaMeio.Controls.Add(Me.Label34)
        Me.textSKUPizzaMeio.Controls.Add(Me.textIDPizzaMeioMeio)
        Me.textSKUPizzaMeio.Controls.Add(Me.CheckBoxAtivaMovimento)
        Me.textSKUPizzaMeio.Controls.Add(Me.CheckBoxIntegraMobile)
        Me.textSKUPizzaMeio.Controls.Add(Me.Label26)
        Me.textSKUPizzaMeio.Controls.Add(Me.textHeightPanelAdicionais)
        Me.textSKUPizzaMeio.Controls.Add(Me.Label24)
        Me.textSKUPizzaMeio.Controls.Add(Me.Label25)
        Me.textSKUPizzaMeio.Controls.Add(Me.textHeightPanelProdutos)
        Me.textSKUPizzaMeio.Controls.Add(Me.textHeightPanelControlesCentral)
        Me.textSKUPizzaMeio.Controls.Add(Me.Label23)
        Me.textSKUPizzaMeio.Controls.Add(Me.textQtdMultiplosAdd)
        Me.textSKUPizzaMeio.Controls.Add(Me.CheckBoxBloqueiaEdicaoMultiplos)
        Me.textSKUPizzaMeio.Controls.Add(Me.CheckBoxDesativaAdicionaisComCategoriaNaoInformada)
        Me.textSKUPizzaMeio.Controls.Add(Me.CheckBoxImprimeNomeCategoriaNasImpressoes)
        Me.textSKUPizzaMeio.Controls.Add(Me.CheckBoxPreencheDinheiroAutomaticamenteEmDinheiro)
        Me.textSKUPizzaMeio.Controls.Add(Me.CheckBoxAtivaAdicionaisEmSegundaTela)
        Me.textSKUPizzaMeio.Controls.Add(Me.checkAtivaDescricaoAdicional)
        Me.textSKUPizzaMeio.Controls.Add(Me.Label12)
        Me.textSKUPizzaMeio.Controls.Add(Me.Label11)
        Me.textSKUPizzaMeio.Controls.Add(Me.Label3)
        Me.textSKUPizzaMeio.Controls.Add(Me.textNumeroViasPedidoCozinha)
        Me.textSKUPizzaMeio.Controls.Add(Me.textNumeroViasDemonstrativoPagamento)
        Me.textSKUPizzaMeio.Controls.Add(Me.textNumeroViasPedidoDelivery)
        Me.textSKUPizzaMeio.Controls.Add(Me.textFoneDelivery)
        Me.textSKUPizzaMeio.Controls.Add(Me.Label13)
        Me.textSKUPizzaMeio.Controls.Add(Me.checkImprimeCodigoDemonstrativoPagamento)
        Me.textSKUPizzaMeio.Controls.Add(Me.checkImprimeDemonstrativoPagamento)
        Me.textSKUPizzaMeio.Controls.Add(Me.checkImprimePedidoDelivery)
        Me.textSKUPizzaMeio.Controls.Add(Me.checkImprimeFechamentoComanda)
        Me.textSKUPizzaMeio.Controls.Add(Me.checkImprimeTodosPedidosParaCozinha)
        Me.textSKUPizzaMeio.Controls.Add(Me.Label10)
        Me.textSKUPizzaMeio.Controls.Add(Me.textPercentualTaxaServico)
        Me.textSKUPizzaMeio.Controls.Add(Me.checkAtivaTaxaServico)
        Me.textSKUPizzaMeio.Controls.Add(Me.checkIntegraWS)
        Me.textSKUPizzaMeio.Controls.Add(Me.Label9)
        Me.textSKUPizzaMeio.Controls.Add(Me.textNomeFantasia)
        Me.textSKUPizzaMeio.Controls.Add(Me.Label8)
        Me.textSKUPizzaMeio.Controls.Add(Me.textTituloSuperiorBarraSuperior)
        Me.textSKUPizzaMeio.Controls.Add(Me.Label7)
        Me.textSKUPizzaMeio.Controls.Add(Me.textTempoSincronizador)
        Me.textSKUPizzaMeio.Controls.Add(Me.checkAtivaBandeiraCartoesCreditoDebito)
        Me.textSKUPizzaMeio.Controls.Add(Me.checkAtivaDisplayGrandePagamentoMesaComanda)
        Me.textSKUPizzaMeio.Controls.Add(Me.checkAtivaOBSAberturaMesaComanda)
        Me.textSKUPizzaMeio.Controls.Add(Me.checkFormatImpressaoReduzida)
        Me.textSKUPizzaMeio.Controls.Add(Me.checkBloqueiaEdicaoPrecos)
        Me.textSKUPizzaMeio.Controls.Add(Me.checkImprimeQtdDosAdicionais)
        Me.textSKUPizzaMeio.Controls.Add(Me.Label2)
        Me.textSKUPizzaMeio.Controls.Add(Me.textNumeroInicialComandaAutomatica)
        Me.textSKUPizzaMeio.Controls.Add(Me.Label1)
        Me.textSKUPizzaMeio.Controls.Add(Me.textNumeroMaximoComandaAutomatica)
        Me.textSKUPizzaMeio.Controls.Add(Me.checkAtivaQtdAdicionalDiferenteItemPrincipal)
        Me.textSKUPizzaMeio.Location = New System.Drawing.Point(4, 22)
        Me.textSKUPizzaMeio.Name = "textSKUPizzaMeio"
        Me.textSKUPizzaMeio.Padding = New System.Windows.Forms.Padding(3)
        Me.textSKUPizzaMeio.Size = New System.Drawing.Size(743, 530)
        Me.textSKUPizzaMeio.TabIndex = 0
        Me.textSKUPizzaMeio.Text = "Configurações Gerais"
        Me.textSKUPizzaMeio.UseVisualStyleBackColor = True
        '
        'btnBaixarBackups
        '
        Me.btnBaixarBackups.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnBaixarBackups.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBaixarBackups.Location = New System.Drawing.Point(96, 505)
        Me.btnBaixarBackups.Name = "btnBaixarBackups"
        Me.btnBaixarBackups.Size = New System.Drawing.Size(100, 22)
        Me.btnBaixarBackups.TabIndex = 1020
        Me.btnBaixarBackups.Text = "Baixar Backups"
        Me.btnBaixarBackups.UseVisualStyleBackColor = True
        '
        'btnDescriptografa
        '
        Me.btnDescriptografa.Location = New System.Drawing.Point(6, 505)
        Me.btnDescriptografa.Margin = New System.Windows.Forms.Padding(2)
        Me.btnDescriptografa.Name = "btnDescriptografa"
        Me.btnDescriptografa.Size = New System.Drawing.Size(87, 22)
        Me.btnDescriptografa.TabIndex = 156
        Me.btnDescriptografa.Text = "Descriptografar"
        Me.btnDescriptografa.UseVisualStyleBackColor = True
        '
        'CheckBoxDesativarBuscaAutomaticaPorCodigoParaAddProduto
        '
        Me.CheckBoxDesativarBuscaAutomaticaPorCodigoParaAddProduto.AutoSize = True
        Me.CheckBoxDesativarBuscaAutomaticaPorCodigoParaAddProduto.Location = New System.Drawing.Point(352, 499)
        Me.CheckBoxDesativarBuscaAutomaticaPorCodigoParaAddProduto.Name = "CheckBoxDesativarBuscaAutomaticaPorCodigoParaAddProduto"
        Me.CheckBoxDesativarBuscaAutomaticaPorCodigoParaAddProduto.Size = New System.Drawing.Size(382, 17)
        Me.CheckBoxDesativarBuscaAutomaticaPorCodigoParaAddProduto.TabIndex = 155
        Me.CheckBoxDesativarBuscaAutomaticaPorCodigoParaAddProduto.Text = "Desativa Busca Automática na Digitação do Código para Adicionar Produto"
        Me.CheckBoxDesativarBuscaAutomaticaPorCodigoParaAddProduto.UseVisualStyleBackColor = True
        '
        'CheckBoxPermiteTransferenciaApenasPeloCaixa
        '
        Me.CheckBoxPermiteTransferenciaApenasPeloCaixa.AutoSize = True
        Me.CheckBoxPermiteTransferenciaApenasPeloCaixa.Location = New System.Drawing.Point(352, 478)
        Me.CheckBoxPermiteTransferenciaApenasPeloCaixa.Name = "CheckBoxPermiteTransferenciaApenasPeloCaixa"
        Me.CheckBoxPermiteTransferenciaApenasPeloCaixa.Size = New System.Drawing.Size(306, 17)
        Me.CheckBoxPermiteTransferenciaApenasPeloCaixa.TabIndex = 154
        Me.CheckBoxPermiteTransferenciaApenasPeloCaixa.Text = "Permite Transferência apenas pelo Caixa e não pelo Mobile"
        Me.CheckBoxPermiteTransferenciaApenasPeloCaixa.UseVisualStyleBackColor = True
        '
        'lblInfoMinutoMinimoIntegracao
        '
        Me.lblInfoMinutoMinimoIntegracao.AutoSize = True
        Me.lblInfoMinutoMinimoIntegracao.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoMinutoMinimoIntegracao.Location = New System.Drawing.Point(451, 26)
        Me.lblInfoMinutoMinimoIntegracao.Name = "lblInfoMinutoMinimoIntegracao"
        Me.lblInfoMinutoMinimoIntegracao.Size = New System.Drawing.Size(76, 9)
        Me.lblInfoMinutoMinimoIntegracao.TabIndex = 153
        Me.lblInfoMinutoMinimoIntegracao.Text = "Minimo de 3 minutos"
        '
        'CheckBoxExibeNomeOBS
        '
        Me.CheckBoxExibeNomeOBS.AutoSize = True
        Me.CheckBoxExibeNomeOBS.Location = New System.Drawing.Point(352, 457)
        Me.CheckBoxExibeNomeOBS.Name = "CheckBoxExibeNomeOBS"
        Me.CheckBoxExibeNomeOBS.Size = New System.Drawing.Size(277, 17)
        Me.CheckBoxExibeNomeOBS.TabIndex = 152
        Me.CheckBoxExibeNomeOBS.Text = "Exibe Nome/OBS com o número da comanda na tela"
        Me.CheckBoxExibeNomeOBS.UseVisualStyleBackColor = True
        '
        'CheckBoxSolicitarSenhaFinalizadorasFuncoesExtras
        '
        Me.CheckBoxSolicitarSenhaFinalizadorasFuncoesExtras.AutoSize = True
        Me.CheckBoxSolicitarSenhaFinalizadorasFuncoesExtras.Location = New System.Drawing.Point(352, 436)
        Me.CheckBoxSolicitarSenhaFinalizadorasFuncoesExtras.Name = "CheckBoxSolicitarSenhaFinalizadorasFuncoesExtras"
        Me.CheckBoxSolicitarSenhaFinalizadorasFuncoesExtras.Size = New System.Drawing.Size(330, 17)
        Me.CheckBoxSolicitarSenhaFinalizadorasFuncoesExtras.TabIndex = 151
        Me.CheckBoxSolicitarSenhaFinalizadorasFuncoesExtras.Text = "Solicitar Senha para Acesso as Finalizadoras em Funções Extras"
        Me.CheckBoxSolicitarSenhaFinalizadorasFuncoesExtras.UseVisualStyleBackColor = True
        '
        'CheckBoxOcultaProdutoSemEstoquePraVenda
        '
        Me.CheckBoxOcultaProdutoSemEstoquePraVenda.AutoSize = True
        Me.CheckBoxOcultaProdutoSemEstoquePraVenda.Location = New System.Drawing.Point(352, 414)
        Me.CheckBoxOcultaProdutoSemEstoquePraVenda.Name = "CheckBoxOcultaProdutoSemEstoquePraVenda"
        Me.CheckBoxOcultaProdutoSemEstoquePraVenda.Size = New System.Drawing.Size(216, 17)
        Me.CheckBoxOcultaProdutoSemEstoquePraVenda.TabIndex = 150
        Me.CheckBoxOcultaProdutoSemEstoquePraVenda.Text = "Produto Sem Estoque Oculta Pra Venda"
        Me.CheckBoxOcultaProdutoSemEstoquePraVenda.UseVisualStyleBackColor = True
        '
        'CheckBoxIntegraEstoque
        '
        Me.CheckBoxIntegraEstoque.AutoSize = True
        Me.CheckBoxIntegraEstoque.Location = New System.Drawing.Point(352, 394)
        Me.CheckBoxIntegraEstoque.Name = "CheckBoxIntegraEstoque"
        Me.CheckBoxIntegraEstoque.Size = New System.Drawing.Size(101, 17)
        Me.CheckBoxIntegraEstoque.TabIndex = 149
        Me.CheckBoxIntegraEstoque.Text = "Integra Estoque"
        Me.CheckBoxIntegraEstoque.UseVisualStyleBackColor = True
        '
        'CheckBoxImprimeAdicionaisPorLinhaNoPedido
        '
        Me.CheckBoxImprimeAdicionaisPorLinhaNoPedido.AutoSize = True
        Me.CheckBoxImprimeAdicionaisPorLinhaNoPedido.Location = New System.Drawing.Point(520, 88)
        Me.CheckBoxImprimeAdicionaisPorLinhaNoPedido.Name = "CheckBoxImprimeAdicionaisPorLinhaNoPedido"
        Me.CheckBoxImprimeAdicionaisPorLinhaNoPedido.Size = New System.Drawing.Size(212, 17)
        Me.CheckBoxImprimeAdicionaisPorLinhaNoPedido.TabIndex = 148
        Me.CheckBoxImprimeAdicionaisPorLinhaNoPedido.Text = "Imprime Adicionais Por Linha no Pedido"
        Me.CheckBoxImprimeAdicionaisPorLinhaNoPedido.UseVisualStyleBackColor = True
        '
        'CheckBoxFechamentoMobileEntraComoPago
        '
        Me.CheckBoxFechamentoMobileEntraComoPago.AutoSize = True
        Me.CheckBoxFechamentoMobileEntraComoPago.Location = New System.Drawing.Point(543, 27)
        Me.CheckBoxFechamentoMobileEntraComoPago.Name = "CheckBoxFechamentoMobileEntraComoPago"
        Me.CheckBoxFechamentoMobileEntraComoPago.Size = New System.Drawing.Size(204, 17)
        Me.CheckBoxFechamentoMobileEntraComoPago.TabIndex = 147
        Me.CheckBoxFechamentoMobileEntraComoPago.Text = "Fechamento Mobile Entra como Pago"
        Me.CheckBoxFechamentoMobileEntraComoPago.UseVisualStyleBackColor = True
        '
        'checkBoxAtivaTaxaSomenteMobile
        '
        Me.checkBoxAtivaTaxaSomenteMobile.AutoSize = True
        Me.checkBoxAtivaTaxaSomenteMobile.Location = New System.Drawing.Point(573, 229)
        Me.checkBoxAtivaTaxaSomenteMobile.Name = "checkBoxAtivaTaxaSomenteMobile"
        Me.checkBoxAtivaTaxaSomenteMobile.Size = New System.Drawing.Size(174, 17)
        Me.checkBoxAtivaTaxaSomenteMobile.TabIndex = 146
        Me.checkBoxAtivaTaxaSomenteMobile.Text = "Ativa Taxa Apenas para Mobile"
        Me.checkBoxAtivaTaxaSomenteMobile.UseVisualStyleBackColor = True
        '
        'checkBoxAtivaValidacaoExclusaoMobile
        '
        Me.checkBoxAtivaValidacaoExclusaoMobile.AutoSize = True
        Me.checkBoxAtivaValidacaoExclusaoMobile.Location = New System.Drawing.Point(543, 7)
        Me.checkBoxAtivaValidacaoExclusaoMobile.Name = "checkBoxAtivaValidacaoExclusaoMobile"
        Me.checkBoxAtivaValidacaoExclusaoMobile.Size = New System.Drawing.Size(197, 17)
        Me.checkBoxAtivaValidacaoExclusaoMobile.TabIndex = 145
        Me.checkBoxAtivaValidacaoExclusaoMobile.Text = "Ativa Validação De Exclusão Mobile"
        Me.checkBoxAtivaValidacaoExclusaoMobile.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(36, 409)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(126, 13)
        Me.Label5.TabIndex = 144
        Me.Label5.Text = "Qtd Registros Por Página"
        '
        'textQtdItensPorPagina
        '
        Me.textQtdItensPorPagina.Location = New System.Drawing.Point(6, 406)
        Me.textQtdItensPorPagina.MaxLength = 3
        Me.textQtdItensPorPagina.Name = "textQtdItensPorPagina"
        Me.textQtdItensPorPagina.Size = New System.Drawing.Size(27, 20)
        Me.textQtdItensPorPagina.TabIndex = 143
        '
        'checkAtivaJanelaEdicaoPrecoTouch
        '
        Me.checkAtivaJanelaEdicaoPrecoTouch.AutoSize = True
        Me.checkAtivaJanelaEdicaoPrecoTouch.Location = New System.Drawing.Point(352, 374)
        Me.checkAtivaJanelaEdicaoPrecoTouch.Name = "checkAtivaJanelaEdicaoPrecoTouch"
        Me.checkAtivaJanelaEdicaoPrecoTouch.Size = New System.Drawing.Size(215, 17)
        Me.checkAtivaJanelaEdicaoPrecoTouch.TabIndex = 142
        Me.checkAtivaJanelaEdicaoPrecoTouch.Text = "Ativa Janela de Edição Preço no Touch"
        Me.checkAtivaJanelaEdicaoPrecoTouch.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(36, 280)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(133, 13)
        Me.Label31.TabIndex = 141
        Me.Label31.Text = "Número de Vias Fidelidade"
        '
        'textNumeroViaPagamentoFidelidade
        '
        Me.textNumeroViaPagamentoFidelidade.Location = New System.Drawing.Point(6, 278)
        Me.textNumeroViaPagamentoFidelidade.MaxLength = 1
        Me.textNumeroViaPagamentoFidelidade.Name = "textNumeroViaPagamentoFidelidade"
        Me.textNumeroViaPagamentoFidelidade.Size = New System.Drawing.Size(27, 20)
        Me.textNumeroViaPagamentoFidelidade.TabIndex = 140
        '
        'CheckBoxImprimeComprovanteFidelidadeMC
        '
        Me.CheckBoxImprimeComprovanteFidelidadeMC.AutoSize = True
        Me.CheckBoxImprimeComprovanteFidelidadeMC.Location = New System.Drawing.Point(6, 239)
        Me.CheckBoxImprimeComprovanteFidelidadeMC.Name = "CheckBoxImprimeComprovanteFidelidadeMC"
        Me.CheckBoxImprimeComprovanteFidelidadeMC.Size = New System.Drawing.Size(292, 17)
        Me.CheckBoxImprimeComprovanteFidelidadeMC.TabIndex = 139
        Me.CheckBoxImprimeComprovanteFidelidadeMC.Text = "Imprime Comprovante de Flidelidade em Mesa/Comanda"
        Me.CheckBoxImprimeComprovanteFidelidadeMC.UseVisualStyleBackColor = True
        '
        'CheckBoxAtivaPrecoMedioPizza
        '
        Me.CheckBoxAtivaPrecoMedioPizza.AutoSize = True
        Me.CheckBoxAtivaPrecoMedioPizza.Location = New System.Drawing.Point(181, 383)
        Me.CheckBoxAtivaPrecoMedioPizza.Name = "CheckBoxAtivaPrecoMedioPizza"
        Me.CheckBoxAtivaPrecoMedioPizza.Size = New System.Drawing.Size(167, 17)
        Me.CheckBoxAtivaPrecoMedioPizza.TabIndex = 138
        Me.CheckBoxAtivaPrecoMedioPizza.Text = "Calculo Preço Médio na Pizza"
        Me.CheckBoxAtivaPrecoMedioPizza.UseVisualStyleBackColor = True
        '
        'checkEnviaParaCozinhaSomenteAposPago
        '
        Me.checkEnviaParaCozinhaSomenteAposPago.AutoSize = True
        Me.checkEnviaParaCozinhaSomenteAposPago.Location = New System.Drawing.Point(6, 259)
        Me.checkEnviaParaCozinhaSomenteAposPago.Name = "checkEnviaParaCozinhaSomenteAposPago"
        Me.checkEnviaParaCozinhaSomenteAposPago.Size = New System.Drawing.Size(216, 17)
        Me.checkEnviaParaCozinhaSomenteAposPago.TabIndex = 137
        Me.checkEnviaParaCozinhaSomenteAposPago.Text = "Envia Para CozinhaSomente Após Pago"
        Me.checkEnviaParaCozinhaSomenteAposPago.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(227, 438)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(99, 13)
        Me.Label35.TabIndex = 136
        Me.Label35.Text = "Largura dos Botões"
        '
        'textLarguraBotoes
        '
        Me.textLarguraBotoes.Location = New System.Drawing.Point(194, 434)
        Me.textLarguraBotoes.MaxLength = 3
        Me.textLarguraBotoes.Name = "textLarguraBotoes"
        Me.textLarguraBotoes.Size = New System.Drawing.Size(27, 20)
        Me.textLarguraBotoes.TabIndex = 135
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(227, 413)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(90, 13)
        Me.Label36.TabIndex = 134
        Me.Label36.Text = "Altura dos Botões"
        '
        'textAlturaBotoes
        '
        Me.textAlturaBotoes.Location = New System.Drawing.Point(194, 410)
        Me.textAlturaBotoes.MaxLength = 3
        Me.textAlturaBotoes.Name = "textAlturaBotoes"
        Me.textAlturaBotoes.Size = New System.Drawing.Size(27, 20)
        Me.textAlturaBotoes.TabIndex = 133
        '
        'CheckBoxAtivaTelaDadosClienteAntesDosItens
        '
        Me.CheckBoxAtivaTelaDadosClienteAntesDosItens.AutoSize = True
        Me.CheckBoxAtivaTelaDadosClienteAntesDosItens.Location = New System.Drawing.Point(352, 355)
        Me.CheckBoxAtivaTelaDadosClienteAntesDosItens.Name = "CheckBoxAtivaTelaDadosClienteAntesDosItens"
        Me.CheckBoxAtivaTelaDadosClienteAntesDosItens.Size = New System.Drawing.Size(319, 17)
        Me.CheckBoxAtivaTelaDadosClienteAntesDosItens.TabIndex = 132
        Me.CheckBoxAtivaTelaDadosClienteAntesDosItens.Text = "Ativa Cadastro do Cliente do Delivery Antes de Adicionar Itens"
        Me.CheckBoxAtivaTelaDadosClienteAntesDosItens.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(51, 384)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(133, 13)
        Me.Label34.TabIndex = 131
        Me.Label34.Text = "SKU de Pizza Meio a Meio"
        '
        'textIDPizzaMeioMeio
        '
        Me.textIDPizzaMeioMeio.Location = New System.Drawing.Point(6, 381)
        Me.textIDPizzaMeioMeio.MaxLength = 18
        Me.textIDPizzaMeioMeio.Name = "textIDPizzaMeioMeio"
        Me.textIDPizzaMeioMeio.Size = New System.Drawing.Size(41, 20)
        Me.textIDPizzaMeioMeio.TabIndex = 130
        '
        'CheckBoxAtivaMovimento
        '
        Me.CheckBoxAtivaMovimento.AutoSize = True
        Me.CheckBoxAtivaMovimento.Location = New System.Drawing.Point(352, 335)
        Me.CheckBoxAtivaMovimento.Name = "CheckBoxAtivaMovimento"
        Me.CheckBoxAtivaMovimento.Size = New System.Drawing.Size(162, 17)
        Me.CheckBoxAtivaMovimento.TabIndex = 129
        Me.CheckBoxAtivaMovimento.Text = "Ativa Controle de Movimento"
        Me.CheckBoxAtivaMovimento.UseVisualStyleBackColor = True
        '
        'CheckBoxIntegraMobile
        '
        Me.CheckBoxIntegraMobile.AutoSize = True
        Me.CheckBoxIntegraMobile.Location = New System.Drawing.Point(352, 27)
        Me.CheckBoxIntegraMobile.Name = "CheckBoxIntegraMobile"
        Me.CheckBoxIntegraMobile.Size = New System.Drawing.Size(93, 17)
        Me.CheckBoxIntegraMobile.TabIndex = 128
        Me.CheckBoxIntegraMobile.Text = "Integra Mobile"
        Me.CheckBoxIntegraMobile.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(36, 480)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(147, 13)
        Me.Label26.TabIndex = 127
        Me.Label26.Text = "Altura do Painel de Adicionais"
        '
        'textHeightPanelAdicionais
        '
        Me.textHeightPanelAdicionais.Location = New System.Drawing.Point(6, 477)
        Me.textHeightPanelAdicionais.MaxLength = 3
        Me.textHeightPanelAdicionais.Name = "textHeightPanelAdicionais"
        Me.textHeightPanelAdicionais.Size = New System.Drawing.Size(27, 20)
        Me.textHeightPanelAdicionais.TabIndex = 126
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(36, 456)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(179, 13)
        Me.Label24.TabIndex = 125
        Me.Label24.Text = "Altura do Painel de Controles Central"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(36, 432)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(126, 13)
        Me.Label25.TabIndex = 124
        Me.Label25.Text = "Altura do Painel Produtos"
        '
        'textHeightPanelProdutos
        '
        Me.textHeightPanelProdutos.Location = New System.Drawing.Point(6, 430)
        Me.textHeightPanelProdutos.MaxLength = 3
        Me.textHeightPanelProdutos.Name = "textHeightPanelProdutos"
        Me.textHeightPanelProdutos.Size = New System.Drawing.Size(27, 20)
        Me.textHeightPanelProdutos.TabIndex = 123
        '
        'textHeightPanelControlesCentral
        '
        Me.textHeightPanelControlesCentral.Location = New System.Drawing.Point(6, 453)
        Me.textHeightPanelControlesCentral.MaxLength = 3
        Me.textHeightPanelControlesCentral.Name = "textHeightPanelControlesCentral"
        Me.textHeightPanelControlesCentral.Size = New System.Drawing.Size(27, 20)
        Me.textHeightPanelControlesCentral.TabIndex = 122
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(558, 48)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(105, 13)
        Me.Label23.TabIndex = 121
        Me.Label23.Text = "Qtd de Multiplos Add"
        '
        'textQtdMultiplosAdd
        '
        Me.textQtdMultiplosAdd.Location = New System.Drawing.Point(669, 44)
        Me.textQtdMultiplosAdd.MaxLength = 3
        Me.textQtdMultiplosAdd.Name = "textQtdMultiplosAdd"
        Me.textQtdMultiplosAdd.Size = New System.Drawing.Size(27, 20)
        Me.textQtdMultiplosAdd.TabIndex = 120
        '
        'CheckBoxBloqueiaEdicaoMultiplos
        '
        Me.CheckBoxBloqueiaEdicaoMultiplos.AutoSize = True
        Me.CheckBoxBloqueiaEdicaoMultiplos.Location = New System.Drawing.Point(352, 47)
        Me.CheckBoxBloqueiaEdicaoMultiplos.Name = "CheckBoxBloqueiaEdicaoMultiplos"
        Me.CheckBoxBloqueiaEdicaoMultiplos.Size = New System.Drawing.Size(162, 17)
        Me.CheckBoxBloqueiaEdicaoMultiplos.TabIndex = 119
        Me.CheckBoxBloqueiaEdicaoMultiplos.Text = "Bloqueia Edição de Multiplos"
        Me.CheckBoxBloqueiaEdicaoMultiplos.UseVisualStyleBackColor = True
        '
        'CheckBoxDesativaAdicionaisComCategoriaNaoInformada
        '
        Me.CheckBoxDesativaAdicionaisComCategoriaNaoInformada.AutoSize = True
        Me.CheckBoxDesativaAdicionaisComCategoriaNaoInformada.Location = New System.Drawing.Point(352, 315)
        Me.CheckBoxDesativaAdicionaisComCategoriaNaoInformada.Name = "CheckBoxDesativaAdicionaisComCategoriaNaoInformada"
        Me.CheckBoxDesativaAdicionaisComCategoriaNaoInformada.Size = New System.Drawing.Size(263, 17)
        Me.CheckBoxDesativaAdicionaisComCategoriaNaoInformada.TabIndex = 118
        Me.CheckBoxDesativaAdicionaisComCategoriaNaoInformada.Text = "Desativa Adicionais com Categoria Não Informada"
        Me.CheckBoxDesativaAdicionaisComCategoriaNaoInformada.UseVisualStyleBackColor = True
        '
        'CheckBoxImprimeNomeCategoriaNasImpressoes
        '
        Me.CheckBoxImprimeNomeCategoriaNasImpressoes.AutoSize = True
        Me.CheckBoxImprimeNomeCategoriaNasImpressoes.Location = New System.Drawing.Point(352, 294)
        Me.CheckBoxImprimeNomeCategoriaNasImpressoes.Name = "CheckBoxImprimeNomeCategoriaNasImpressoes"
        Me.CheckBoxImprimeNomeCategoriaNasImpressoes.Size = New System.Drawing.Size(232, 17)
        Me.CheckBoxImprimeNomeCategoriaNasImpressoes.TabIndex = 117
        Me.CheckBoxImprimeNomeCategoriaNasImpressoes.Text = "Imprime Nome da Categoria nas Impressões"
        Me.CheckBoxImprimeNomeCategoriaNasImpressoes.UseVisualStyleBackColor = True
        '
        'CheckBoxPreencheDinheiroAutomaticamenteEmDinheiro
        '
        Me.CheckBoxPreencheDinheiroAutomaticamenteEmDinheiro.AutoSize = True
        Me.CheckBoxPreencheDinheiroAutomaticamenteEmDinheiro.Location = New System.Drawing.Point(352, 273)
        Me.CheckBoxPreencheDinheiroAutomaticamenteEmDinheiro.Name = "CheckBoxPreencheDinheiroAutomaticamenteEmDinheiro"
        Me.CheckBoxPreencheDinheiroAutomaticamenteEmDinheiro.Size = New System.Drawing.Size(282, 17)
        Me.CheckBoxPreencheDinheiroAutomaticamenteEmDinheiro.TabIndex = 116
        Me.CheckBoxPreencheDinheiroAutomaticamenteEmDinheiro.Text = "Preenche Dinheiro Auto. no Pagto de Mesa/Comanda"
        Me.CheckBoxPreencheDinheiroAutomaticamenteEmDinheiro.UseVisualStyleBackColor = True
        '
        'CheckBoxAtivaAdicionaisEmSegundaTela
        '
        Me.CheckBoxAtivaAdicionaisEmSegundaTela.AutoSize = True
        Me.CheckBoxAtivaAdicionaisEmSegundaTela.Location = New System.Drawing.Point(352, 252)
        Me.CheckBoxAtivaAdicionaisEmSegundaTela.Name = "CheckBoxAtivaAdicionaisEmSegundaTela"
        Me.CheckBoxAtivaAdicionaisEmSegundaTela.Size = New System.Drawing.Size(188, 17)
        Me.CheckBoxAtivaAdicionaisEmSegundaTela.TabIndex = 115
        Me.CheckBoxAtivaAdicionaisEmSegundaTela.Text = "Ativa Adicionais em Segunda Tela"
        Me.CheckBoxAtivaAdicionaisEmSegundaTela.UseVisualStyleBackColor = True
        '
        'checkAtivaDescricaoAdicional
        '
        Me.checkAtivaDescricaoAdicional.AutoSize = True
        Me.checkAtivaDescricaoAdicional.Location = New System.Drawing.Point(352, 148)
        Me.checkAtivaDescricaoAdicional.Name = "checkAtivaDescricaoAdicional"
        Me.checkAtivaDescricaoAdicional.Size = New System.Drawing.Size(185, 17)
        Me.checkAtivaDescricaoAdicional.TabIndex = 114
        Me.checkAtivaDescricaoAdicional.Text = "Ativa Descrição Adicional no Item"
        Me.checkAtivaDescricaoAdicional.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(36, 358)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(189, 13)
        Me.Label12.TabIndex = 113
        Me.Label12.Text = "Número de Vias do Pedido de Delivery"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(36, 333)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(240, 13)
        Me.Label11.TabIndex = 112
        Me.Label11.Text = "Número de Vias do Demonstrativo de Pagamento"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(36, 306)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(198, 13)
        Me.Label3.TabIndex = 111
        Me.Label3.Text = "Número de Vias do Pedido para Cozinha"
        '
        'textNumeroViasPedidoCozinha
        '
        Me.textNumeroViasPedidoCozinha.Location = New System.Drawing.Point(6, 304)
        Me.textNumeroViasPedidoCozinha.MaxLength = 1
        Me.textNumeroViasPedidoCozinha.Name = "textNumeroViasPedidoCozinha"
        Me.textNumeroViasPedidoCozinha.Size = New System.Drawing.Size(27, 20)
        Me.textNumeroViasPedidoCozinha.TabIndex = 110
        '
        'textNumeroViasDemonstrativoPagamento
        '
        Me.textNumeroViasDemonstrativoPagamento.Location = New System.Drawing.Point(6, 330)
        Me.textNumeroViasDemonstrativoPagamento.MaxLength = 1
        Me.textNumeroViasDemonstrativoPagamento.Name = "textNumeroViasDemonstrativoPagamento"
        Me.textNumeroViasDemonstrativoPagamento.Size = New System.Drawing.Size(27, 20)
        Me.textNumeroViasDemonstrativoPagamento.TabIndex = 109
        '
        'textNumeroViasPedidoDelivery
        '
        Me.textNumeroViasPedidoDelivery.Location = New System.Drawing.Point(6, 356)
        Me.textNumeroViasPedidoDelivery.MaxLength = 1
        Me.textNumeroViasPedidoDelivery.Name = "textNumeroViasPedidoDelivery"
        Me.textNumeroViasPedidoDelivery.Size = New System.Drawing.Size(27, 20)
        Me.textNumeroViasPedidoDelivery.TabIndex = 108
        '
        'textFoneDelivery
        '
        Me.textFoneDelivery.Location = New System.Drawing.Point(6, 110)
        Me.textFoneDelivery.Mask = "(00) 0000-00009"
        Me.textFoneDelivery.Name = "textFoneDelivery"
        Me.textFoneDelivery.Size = New System.Drawing.Size(127, 20)
        Me.textFoneDelivery.TabIndex = 107
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(139, 113)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(87, 13)
        Me.Label13.TabIndex = 106
        Me.Label13.Text = "Fone do Delivery"
        '
        'checkImprimeCodigoDemonstrativoPagamento
        '
        Me.checkImprimeCodigoDemonstrativoPagamento.AutoSize = True
        Me.checkImprimeCodigoDemonstrativoPagamento.Location = New System.Drawing.Point(6, 219)
        Me.checkImprimeCodigoDemonstrativoPagamento.Name = "checkImprimeCodigoDemonstrativoPagamento"
        Me.checkImprimeCodigoDemonstrativoPagamento.Size = New System.Drawing.Size(256, 17)
        Me.checkImprimeCodigoDemonstrativoPagamento.TabIndex = 100
        Me.checkImprimeCodigoDemonstrativoPagamento.Text = "Imprime Código no Demonstrativo de Pagamento"
        Me.checkImprimeCodigoDemonstrativoPagamento.UseVisualStyleBackColor = True
        '
        'checkImprimeDemonstrativoPagamento
        '
        Me.checkImprimeDemonstrativoPagamento.AutoSize = True
        Me.checkImprimeDemonstrativoPagamento.Location = New System.Drawing.Point(6, 199)
        Me.checkImprimeDemonstrativoPagamento.Name = "checkImprimeDemonstrativoPagamento"
        Me.checkImprimeDemonstrativoPagamento.Size = New System.Drawing.Size(205, 17)
        Me.checkImprimeDemonstrativoPagamento.TabIndex = 97
        Me.checkImprimeDemonstrativoPagamento.Text = "Imprime Demonstrativo de Pagamento"
        Me.checkImprimeDemonstrativoPagamento.UseVisualStyleBackColor = True
        '
        'checkImprimePedidoDelivery
        '
        Me.checkImprimePedidoDelivery.AutoSize = True
        Me.checkImprimePedidoDelivery.Location = New System.Drawing.Point(6, 178)
        Me.checkImprimePedidoDelivery.Name = "checkImprimePedidoDelivery"
        Me.checkImprimePedidoDelivery.Size = New System.Drawing.Size(154, 17)
        Me.checkImprimePedidoDelivery.TabIndex = 96
        Me.checkImprimePedidoDelivery.Text = "Imprime Pedido do Delivery"
        Me.checkImprimePedidoDelivery.UseVisualStyleBackColor = True
        '
        'checkImprimeFechamentoComanda
        '
        Me.checkImprimeFechamentoComanda.AutoSize = True
        Me.checkImprimeFechamentoComanda.Location = New System.Drawing.Point(6, 157)
        Me.checkImprimeFechamentoComanda.Name = "checkImprimeFechamentoComanda"
        Me.checkImprimeFechamentoComanda.Size = New System.Drawing.Size(187, 17)
        Me.checkImprimeFechamentoComanda.TabIndex = 95
        Me.checkImprimeFechamentoComanda.Text = "Imprime Fechamento da Comanda"
        Me.checkImprimeFechamentoComanda.UseVisualStyleBackColor = True
        '
        'checkImprimeTodosPedidosParaCozinha
        '
        Me.checkImprimeTodosPedidosParaCozinha.AutoSize = True
        Me.checkImprimeTodosPedidosParaCozinha.Location = New System.Drawing.Point(6, 136)
        Me.checkImprimeTodosPedidosParaCozinha.Name = "checkImprimeTodosPedidosParaCozinha"
        Me.checkImprimeTodosPedidosParaCozinha.Size = New System.Drawing.Size(215, 17)
        Me.checkImprimeTodosPedidosParaCozinha.TabIndex = 94
        Me.checkImprimeTodosPedidosParaCozinha.Text = "Imprime Todos os Pedidos para Cozinha"
        Me.checkImprimeTodosPedidosParaCozinha.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(505, 233)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(69, 13)
        Me.Label10.TabIndex = 91
        Me.Label10.Text = "% de Serviço"
        '
        'textPercentualTaxaServico
        '
        Me.textPercentualTaxaServico.Location = New System.Drawing.Point(478, 229)
        Me.textPercentualTaxaServico.MaxLength = 2
        Me.textPercentualTaxaServico.Name = "textPercentualTaxaServico"
        Me.textPercentualTaxaServico.Size = New System.Drawing.Size(27, 20)
        Me.textPercentualTaxaServico.TabIndex = 90
        '
        'checkAtivaTaxaServico
        '
        Me.checkAtivaTaxaServico.AutoSize = True
        Me.checkAtivaTaxaServico.Location = New System.Drawing.Point(352, 231)
        Me.checkAtivaTaxaServico.Name = "checkAtivaTaxaServico"
        Me.checkAtivaTaxaServico.Size = New System.Drawing.Size(131, 17)
        Me.checkAtivaTaxaServico.TabIndex = 89
        Me.checkAtivaTaxaServico.Text = "Ativa Taxa de Serviço"
        Me.checkAtivaTaxaServico.UseVisualStyleBackColor = True
        '
        'checkIntegraWS
        '
        Me.checkIntegraWS.AutoSize = True
        Me.checkIntegraWS.Location = New System.Drawing.Point(352, 7)
        Me.checkIntegraWS.Name = "checkIntegraWS"
        Me.checkIntegraWS.Size = New System.Drawing.Size(80, 17)
        Me.checkIntegraWS.TabIndex = 88
        Me.checkIntegraWS.Text = "Integra WS"
        Me.checkIntegraWS.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(139, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(174, 13)
        Me.Label9.TabIndex = 86
        Me.Label9.Text = "Nome Fantasia do Estabelecimento"
        '
        'textNomeFantasia
        '
        Me.textNomeFantasia.Location = New System.Drawing.Point(6, 6)
        Me.textNomeFantasia.MaxLength = 50
        Me.textNomeFantasia.Name = "textNomeFantasia"
        Me.textNomeFantasia.Size = New System.Drawing.Size(127, 20)
        Me.textNomeFantasia.TabIndex = 85
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(139, 33)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(173, 13)
        Me.Label8.TabIndex = 84
        Me.Label8.Text = "Titulo do Sistema na Barra Superior"
        '
        'textTituloSuperiorBarraSuperior
        '
        Me.textTituloSuperiorBarraSuperior.Location = New System.Drawing.Point(6, 32)
        Me.textTituloSuperiorBarraSuperior.MaxLength = 100
        Me.textTituloSuperiorBarraSuperior.Name = "textTituloSuperiorBarraSuperior"
        Me.textTituloSuperiorBarraSuperior.Size = New System.Drawing.Size(127, 20)
        Me.textTituloSuperiorBarraSuperior.TabIndex = 83
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(467, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 13)
        Me.Label7.TabIndex = 82
        Me.Label7.Text = "Tempo (Min.)"
        '
        'textTempoSincronizador
        '
        Me.textTempoSincronizador.Location = New System.Drawing.Point(440, 4)
        Me.textTempoSincronizador.MaxLength = 3
        Me.textTempoSincronizador.Name = "textTempoSincronizador"
        Me.textTempoSincronizador.Size = New System.Drawing.Size(27, 20)
        Me.textTempoSincronizador.TabIndex = 81
        '
        'checkAtivaBandeiraCartoesCreditoDebito
        '
        Me.checkAtivaBandeiraCartoesCreditoDebito.AutoSize = True
        Me.checkAtivaBandeiraCartoesCreditoDebito.Location = New System.Drawing.Point(352, 189)
        Me.checkAtivaBandeiraCartoesCreditoDebito.Name = "checkAtivaBandeiraCartoesCreditoDebito"
        Me.checkAtivaBandeiraCartoesCreditoDebito.Size = New System.Drawing.Size(347, 17)
        Me.checkAtivaBandeiraCartoesCreditoDebito.TabIndex = 80
        Me.checkAtivaBandeiraCartoesCreditoDebito.Text = "Solicita Bandeiras no Cartões de CRÉDITO/DÉBITO no Pagamento"
        Me.checkAtivaBandeiraCartoesCreditoDebito.UseVisualStyleBackColor = True
        '
        'checkAtivaDisplayGrandePagamentoMesaComanda
        '
        Me.checkAtivaDisplayGrandePagamentoMesaComanda.AutoSize = True
        Me.checkAtivaDisplayGrandePagamentoMesaComanda.Location = New System.Drawing.Point(352, 168)
        Me.checkAtivaDisplayGrandePagamentoMesaComanda.Name = "checkAtivaDisplayGrandePagamentoMesaComanda"
        Me.checkAtivaDisplayGrandePagamentoMesaComanda.Size = New System.Drawing.Size(276, 17)
        Me.checkAtivaDisplayGrandePagamentoMesaComanda.TabIndex = 79
        Me.checkAtivaDisplayGrandePagamentoMesaComanda.Text = "Ativa Display Grande no Pagamento Mesa/Comanda"
        Me.checkAtivaDisplayGrandePagamentoMesaComanda.UseVisualStyleBackColor = True
        '
        'checkAtivaOBSAberturaMesaComanda
        '
        Me.checkAtivaOBSAberturaMesaComanda.AutoSize = True
        Me.checkAtivaOBSAberturaMesaComanda.Location = New System.Drawing.Point(352, 128)
        Me.checkAtivaOBSAberturaMesaComanda.Name = "checkAtivaOBSAberturaMesaComanda"
        Me.checkAtivaOBSAberturaMesaComanda.Size = New System.Drawing.Size(299, 17)
        Me.checkAtivaOBSAberturaMesaComanda.TabIndex = 78
        Me.checkAtivaOBSAberturaMesaComanda.Text = "Ativa Chamada por Nome na Abertura de Mesa/Comanda"
        Me.checkAtivaOBSAberturaMesaComanda.UseVisualStyleBackColor = True
        '
        'checkFormatImpressaoReduzida
        '
        Me.checkFormatImpressaoReduzida.AutoSize = True
        Me.checkFormatImpressaoReduzida.Location = New System.Drawing.Point(352, 108)
        Me.checkFormatImpressaoReduzida.Name = "checkFormatImpressaoReduzida"
        Me.checkFormatImpressaoReduzida.Size = New System.Drawing.Size(184, 17)
        Me.checkFormatImpressaoReduzida.TabIndex = 72
        Me.checkFormatImpressaoReduzida.Text = "Formato de Impressão Reduziada"
        Me.checkFormatImpressaoReduzida.UseVisualStyleBackColor = True
        '
        'checkBloqueiaEdicaoPrecos
        '
        Me.checkBloqueiaEdicaoPrecos.AutoSize = True
        Me.checkBloqueiaEdicaoPrecos.Location = New System.Drawing.Point(352, 210)
        Me.checkBloqueiaEdicaoPrecos.Name = "checkBloqueiaEdicaoPrecos"
        Me.checkBloqueiaEdicaoPrecos.Size = New System.Drawing.Size(154, 17)
        Me.checkBloqueiaEdicaoPrecos.TabIndex = 71
        Me.checkBloqueiaEdicaoPrecos.Text = "Bloqueia Edição de Preços"
        Me.checkBloqueiaEdicaoPrecos.UseVisualStyleBackColor = True
        '
        'checkImprimeQtdDosAdicionais
        '
        Me.checkImprimeQtdDosAdicionais.AutoSize = True
        Me.checkImprimeQtdDosAdicionais.Location = New System.Drawing.Point(352, 88)
        Me.checkImprimeQtdDosAdicionais.Name = "checkImprimeQtdDosAdicionais"
        Me.checkImprimeQtdDosAdicionais.Size = New System.Drawing.Size(153, 17)
        Me.checkImprimeQtdDosAdicionais.TabIndex = 67
        Me.checkImprimeQtdDosAdicionais.Text = "Imprime Qtd dos Adicionais"
        Me.checkImprimeQtdDosAdicionais.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(139, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(193, 13)
        Me.Label2.TabIndex = 64
        Me.Label2.Text = "Número Inicial da Comanda Automática"
        '
        'textNumeroInicialComandaAutomatica
        '
        Me.textNumeroInicialComandaAutomatica.Location = New System.Drawing.Point(6, 57)
        Me.textNumeroInicialComandaAutomatica.MaxLength = 10
        Me.textNumeroInicialComandaAutomatica.Name = "textNumeroInicialComandaAutomatica"
        Me.textNumeroInicialComandaAutomatica.Size = New System.Drawing.Size(127, 20)
        Me.textNumeroInicialComandaAutomatica.TabIndex = 63
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(139, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(202, 13)
        Me.Label1.TabIndex = 62
        Me.Label1.Text = "Número Máximo da Comanda Automática"
        '
        'textNumeroMaximoComandaAutomatica
        '
        Me.textNumeroMaximoComandaAutomatica.Location = New System.Drawing.Point(6, 84)
        Me.textNumeroMaximoComandaAutomatica.MaxLength = 10
        Me.textNumeroMaximoComandaAutomatica.Name = "textNumeroMaximoComandaAutomatica"
        Me.textNumeroMaximoComandaAutomatica.Size = New System.Drawing.Size(127, 20)
        Me.textNumeroMaximoComandaAutomatica.TabIndex = 61
        '
        'checkAtivaQtdAdicionalDiferenteItemPrincipal
        '
        Me.checkAtivaQtdAdicionalDiferenteItemPrincipal.AutoSize = True
        Me.checkAtivaQtdAdicionalDiferenteItemPrincipal.Location = New System.Drawing.Point(352, 67)
        Me.checkAtivaQtdAdicionalDiferenteItemPrincipal.Name = "checkAtivaQtdAdicionalDiferenteItemPrincipal"
        Me.checkAtivaQtdAdicionalDiferenteItemPrincipal.Size = New System.Drawing.Size(194, 17)
        Me.checkAtivaQtdAdicionalDiferenteItemPrincipal.TabIndex = 60
        Me.checkAtivaQtdAdicionalDiferenteItemPrincipal.Text = "Ativa Janela para Qtd de Adicionais"
        Me.checkAtivaQtdAdicionalDiferenteItemPrincipal.UseVisualStyleBackColor = True
        '
        'TabPageSATCFE
        '
        Me.TabPageSATCFE.Controls.Add(Me.GroupBoxSAT2)
        Me.TabPageSATCFE.Controls.Add(Me.GroupBoxSAT1)
        Me.TabPageSATCFE.Location = New System.Drawing.Point(4, 22)
        Me.TabPageSATCFE.Name = "TabPageSATCFE"
        Me.TabPageSATCFE.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageSATCFE.Size = New System.Drawing.Size(743, 530)
        Me.TabPageSATCFE.TabIndex = 2
        Me.TabPageSATCFE.Text = "SAT e CFE"
        Me.TabPageSATCFE.UseVisualStyleBackColor = True
        '
        'GroupBoxSAT2
        '
        Me.GroupBoxSAT2.Controls.Add(Me.checkSATOptanteSimplesNacional2)
        Me.GroupBoxSAT2.Controls.Add(Me.CheckBoxAtivaPIS_COFINS_SimplesNacional2)
        Me.GroupBoxSAT2.Controls.Add(Me.textVersaoXML2)
        Me.GroupBoxSAT2.Controls.Add(Me.Label6)
        Me.GroupBoxSAT2.Controls.Add(Me.dropImpressoraFiscal2)
        Me.GroupBoxSAT2.Controls.Add(Me.Label37)
        Me.GroupBoxSAT2.Controls.Add(Me.Label38)
        Me.GroupBoxSAT2.Controls.Add(Me.textSATClienteFantasia2)
        Me.GroupBoxSAT2.Controls.Add(Me.Label39)
        Me.GroupBoxSAT2.Controls.Add(Me.textSATClienteIE2)
        Me.GroupBoxSAT2.Controls.Add(Me.Label40)
        Me.GroupBoxSAT2.Controls.Add(Me.textSATSINGAC2)
        Me.GroupBoxSAT2.Controls.Add(Me.Label41)
        Me.GroupBoxSAT2.Controls.Add(Me.textSATCodigoAtivacao2)
        Me.GroupBoxSAT2.Controls.Add(Me.Label42)
        Me.GroupBoxSAT2.Controls.Add(Me.textSATSerieEquipamento2)
        Me.GroupBoxSAT2.Controls.Add(Me.Label44)
        Me.GroupBoxSAT2.Controls.Add(Me.textSATCNPJAC2)
        Me.GroupBoxSAT2.Controls.Add(Me.Label45)
        Me.GroupBoxSAT2.Controls.Add(Me.textSATClienteCNPJ2)
        Me.GroupBoxSAT2.Location = New System.Drawing.Point(393, 6)
        Me.GroupBoxSAT2.Name = "GroupBoxSAT2"
        Me.GroupBoxSAT2.Size = New System.Drawing.Size(299, 453)
        Me.GroupBoxSAT2.TabIndex = 150
        Me.GroupBoxSAT2.TabStop = False
        Me.GroupBoxSAT2.Text = "SAT 2"
        '
        'checkSATOptanteSimplesNacional2
        '
        Me.checkSATOptanteSimplesNacional2.AutoSize = True
        Me.checkSATOptanteSimplesNacional2.Location = New System.Drawing.Point(5, 391)
        Me.checkSATOptanteSimplesNacional2.Name = "checkSATOptanteSimplesNacional2"
        Me.checkSATOptanteSimplesNacional2.Size = New System.Drawing.Size(171, 17)
        Me.checkSATOptanteSimplesNacional2.TabIndex = 150
        Me.checkSATOptanteSimplesNacional2.Text = "Optante pelo Simples Nacional"
        Me.checkSATOptanteSimplesNacional2.UseVisualStyleBackColor = True
        '
        'CheckBoxAtivaPIS_COFINS_SimplesNacional2
        '
        Me.CheckBoxAtivaPIS_COFINS_SimplesNacional2.AutoSize = True
        Me.CheckBoxAtivaPIS_COFINS_SimplesNacional2.Location = New System.Drawing.Point(5, 414)
        Me.CheckBoxAtivaPIS_COFINS_SimplesNacional2.Name = "CheckBoxAtivaPIS_COFINS_SimplesNacional2"
        Me.CheckBoxAtivaPIS_COFINS_SimplesNacional2.Size = New System.Drawing.Size(211, 17)
        Me.CheckBoxAtivaPIS_COFINS_SimplesNacional2.TabIndex = 148
        Me.CheckBoxAtivaPIS_COFINS_SimplesNacional2.Text = "Ativa PIS COFINS no Simples Nacional"
        Me.CheckBoxAtivaPIS_COFINS_SimplesNacional2.UseVisualStyleBackColor = True
        '
        'textVersaoXML2
        '
        Me.textVersaoXML2.Location = New System.Drawing.Point(256, 156)
        Me.textVersaoXML2.Name = "textVersaoXML2"
        Me.textVersaoXML2.Size = New System.Drawing.Size(41, 20)
        Me.textVersaoXML2.TabIndex = 147
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(219, 159)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 13)
        Me.Label6.TabIndex = 146
        Me.Label6.Text = "Versão"
        '
        'dropImpressoraFiscal2
        '
        Me.dropImpressoraFiscal2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dropImpressoraFiscal2.FormattingEnabled = True
        Me.dropImpressoraFiscal2.Location = New System.Drawing.Point(113, 21)
        Me.dropImpressoraFiscal2.Name = "dropImpressoraFiscal2"
        Me.dropImpressoraFiscal2.Size = New System.Drawing.Size(184, 21)
        Me.dropImpressoraFiscal2.TabIndex = 130
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(2, 24)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(56, 13)
        Me.Label37.TabIndex = 145
        Me.Label37.Text = "EMISSOR"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(2, 103)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(107, 13)
        Me.Label38.TabIndex = 144
        Me.Label38.Text = "FANTASIA CLIENTE"
        '
        'textSATClienteFantasia2
        '
        Me.textSATClienteFantasia2.Location = New System.Drawing.Point(113, 100)
        Me.textSATClienteFantasia2.Name = "textSATClienteFantasia2"
        Me.textSATClienteFantasia2.Size = New System.Drawing.Size(184, 20)
        Me.textSATClienteFantasia2.TabIndex = 133
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(2, 74)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(17, 13)
        Me.Label39.TabIndex = 143
        Me.Label39.Text = "IE"
        '
        'textSATClienteIE2
        '
        Me.textSATClienteIE2.Location = New System.Drawing.Point(113, 71)
        Me.textSATClienteIE2.Name = "textSATClienteIE2"
        Me.textSATClienteIE2.Size = New System.Drawing.Size(184, 20)
        Me.textSATClienteIE2.TabIndex = 132
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(2, 211)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(76, 13)
        Me.Label40.TabIndex = 142
        Me.Label40.Text = "ASSINATURA"
        '
        'textSATSINGAC2
        '
        Me.textSATSINGAC2.Location = New System.Drawing.Point(113, 208)
        Me.textSATSINGAC2.Multiline = True
        Me.textSATSINGAC2.Name = "textSATSINGAC2"
        Me.textSATSINGAC2.Size = New System.Drawing.Size(184, 168)
        Me.textSATSINGAC2.TabIndex = 139
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(2, 185)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(105, 13)
        Me.Label41.TabIndex = 141
        Me.Label41.Text = "CÓDIGO ATIVAÇÃO"
        '
        'textSATCodigoAtivacao2
        '
        Me.textSATCodigoAtivacao2.Location = New System.Drawing.Point(113, 182)
        Me.textSATCodigoAtivacao2.Name = "textSATCodigoAtivacao2"
        Me.textSATCodigoAtivacao2.Size = New System.Drawing.Size(184, 20)
        Me.textSATCodigoAtivacao2.TabIndex = 138
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(2, 159)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(77, 13)
        Me.Label42.TabIndex = 140
        Me.Label42.Text = "N. SÉRIE SAT"
        '
        'textSATSerieEquipamento2
        '
        Me.textSATSerieEquipamento2.Location = New System.Drawing.Point(113, 156)
        Me.textSATSerieEquipamento2.Name = "textSATSerieEquipamento2"
        Me.textSATSerieEquipamento2.Size = New System.Drawing.Size(103, 20)
        Me.textSATSerieEquipamento2.TabIndex = 136
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(2, 133)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(51, 13)
        Me.Label44.TabIndex = 137
        Me.Label44.Text = "CNPJ AC"
        '
        'textSATCNPJAC2
        '
        Me.textSATCNPJAC2.Location = New System.Drawing.Point(113, 130)
        Me.textSATCNPJAC2.Name = "textSATCNPJAC2"
        Me.textSATCNPJAC2.Size = New System.Drawing.Size(184, 20)
        Me.textSATCNPJAC2.TabIndex = 134
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(2, 48)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(82, 13)
        Me.Label45.TabIndex = 135
        Me.Label45.Text = "CNPJ CLIENTE"
        '
        'textSATClienteCNPJ2
        '
        Me.textSATClienteCNPJ2.Location = New System.Drawing.Point(113, 45)
        Me.textSATClienteCNPJ2.Name = "textSATClienteCNPJ2"
        Me.textSATClienteCNPJ2.Size = New System.Drawing.Size(184, 20)
        Me.textSATClienteCNPJ2.TabIndex = 131
        '
        'GroupBoxSAT1
        '
        Me.GroupBoxSAT1.Controls.Add(Me.checkSATOptanteSimplesNacional)
        Me.GroupBoxSAT1.Controls.Add(Me.CheckBoxAtivaPIS_COFINS_SimplesNacional)
        Me.GroupBoxSAT1.Controls.Add(Me.textVersaoXML)
        Me.GroupBoxSAT1.Controls.Add(Me.Label4)
        Me.GroupBoxSAT1.Controls.Add(Me.dropImpressoraFiscal)
        Me.GroupBoxSAT1.Controls.Add(Me.lblTTImpressoraFiscal)
        Me.GroupBoxSAT1.Controls.Add(Me.Label14)
        Me.GroupBoxSAT1.Controls.Add(Me.textSATClienteFantasia)
        Me.GroupBoxSAT1.Controls.Add(Me.Label15)
        Me.GroupBoxSAT1.Controls.Add(Me.textSATClienteIE)
        Me.GroupBoxSAT1.Controls.Add(Me.Label16)
        Me.GroupBoxSAT1.Controls.Add(Me.textSATSINGAC)
        Me.GroupBoxSAT1.Controls.Add(Me.Label17)
        Me.GroupBoxSAT1.Controls.Add(Me.textSATCodigoAtivacao)
        Me.GroupBoxSAT1.Controls.Add(Me.Label18)
        Me.GroupBoxSAT1.Controls.Add(Me.textSATSerieEquipamento)
        Me.GroupBoxSAT1.Controls.Add(Me.Label19)
        Me.GroupBoxSAT1.Controls.Add(Me.textSATCNPJAC)
        Me.GroupBoxSAT1.Controls.Add(Me.Label20)
        Me.GroupBoxSAT1.Controls.Add(Me.textSATClienteCNPJ)
        Me.GroupBoxSAT1.Location = New System.Drawing.Point(13, 6)
        Me.GroupBoxSAT1.Name = "GroupBoxSAT1"
        Me.GroupBoxSAT1.Size = New System.Drawing.Size(299, 453)
        Me.GroupBoxSAT1.TabIndex = 149
        Me.GroupBoxSAT1.TabStop = False
        Me.GroupBoxSAT1.Text = "SAT 1"
        '
        'checkSATOptanteSimplesNacional
        '
        Me.checkSATOptanteSimplesNacional.AutoSize = True
        Me.checkSATOptanteSimplesNacional.Location = New System.Drawing.Point(5, 391)
        Me.checkSATOptanteSimplesNacional.Name = "checkSATOptanteSimplesNacional"
        Me.checkSATOptanteSimplesNacional.Size = New System.Drawing.Size(171, 17)
        Me.checkSATOptanteSimplesNacional.TabIndex = 149
        Me.checkSATOptanteSimplesNacional.Text = "Optante pelo Simples Nacional"
        Me.checkSATOptanteSimplesNacional.UseVisualStyleBackColor = True
        '
        'CheckBoxAtivaPIS_COFINS_SimplesNacional
        '
        Me.CheckBoxAtivaPIS_COFINS_SimplesNacional.AutoSize = True
        Me.CheckBoxAtivaPIS_COFINS_SimplesNacional.Location = New System.Drawing.Point(5, 414)
        Me.CheckBoxAtivaPIS_COFINS_SimplesNacional.Name = "CheckBoxAtivaPIS_COFINS_SimplesNacional"
        Me.CheckBoxAtivaPIS_COFINS_SimplesNacional.Size = New System.Drawing.Size(211, 17)
        Me.CheckBoxAtivaPIS_COFINS_SimplesNacional.TabIndex = 148
        Me.CheckBoxAtivaPIS_COFINS_SimplesNacional.Text = "Ativa PIS COFINS no Simples Nacional"
        Me.CheckBoxAtivaPIS_COFINS_SimplesNacional.UseVisualStyleBackColor = True
        '
        'textVersaoXML
        '
        Me.textVersaoXML.Location = New System.Drawing.Point(256, 156)
        Me.textVersaoXML.Name = "textVersaoXML"
        Me.textVersaoXML.Size = New System.Drawing.Size(41, 20)
        Me.textVersaoXML.TabIndex = 147
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(219, 159)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 146
        Me.Label4.Text = "Versão"
        '
        'dropImpressoraFiscal
        '
        Me.dropImpressoraFiscal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dropImpressoraFiscal.FormattingEnabled = True
        Me.dropImpressoraFiscal.Location = New System.Drawing.Point(113, 21)
        Me.dropImpressoraFiscal.Name = "dropImpressoraFiscal"
        Me.dropImpressoraFiscal.Size = New System.Drawing.Size(184, 21)
        Me.dropImpressoraFiscal.TabIndex = 130
        '
        'lblTTImpressoraFiscal
        '
        Me.lblTTImpressoraFiscal.AutoSize = True
        Me.lblTTImpressoraFiscal.Location = New System.Drawing.Point(2, 24)
        Me.lblTTImpressoraFiscal.Name = "lblTTImpressoraFiscal"
        Me.lblTTImpressoraFiscal.Size = New System.Drawing.Size(56, 13)
        Me.lblTTImpressoraFiscal.TabIndex = 145
        Me.lblTTImpressoraFiscal.Text = "EMISSOR"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(2, 103)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(107, 13)
        Me.Label14.TabIndex = 144
        Me.Label14.Text = "FANTASIA CLIENTE"
        '
        'textSATClienteFantasia
        '
        Me.textSATClienteFantasia.Location = New System.Drawing.Point(113, 100)
        Me.textSATClienteFantasia.Name = "textSATClienteFantasia"
        Me.textSATClienteFantasia.Size = New System.Drawing.Size(184, 20)
        Me.textSATClienteFantasia.TabIndex = 133
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(2, 74)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(17, 13)
        Me.Label15.TabIndex = 143
        Me.Label15.Text = "IE"
        '
        'textSATClienteIE
        '
        Me.textSATClienteIE.Location = New System.Drawing.Point(113, 71)
        Me.textSATClienteIE.Name = "textSATClienteIE"
        Me.textSATClienteIE.Size = New System.Drawing.Size(184, 20)
        Me.textSATClienteIE.TabIndex = 132
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(2, 211)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(76, 13)
        Me.Label16.TabIndex = 142
        Me.Label16.Text = "ASSINATURA"
        '
        'textSATSINGAC
        '
        Me.textSATSINGAC.Location = New System.Drawing.Point(113, 208)
        Me.textSATSINGAC.Multiline = True
        Me.textSATSINGAC.Name = "textSATSINGAC"
        Me.textSATSINGAC.Size = New System.Drawing.Size(184, 168)
        Me.textSATSINGAC.TabIndex = 139
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(2, 185)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(105, 13)
        Me.Label17.TabIndex = 141
        Me.Label17.Text = "CÓDIGO ATIVAÇÃO"
        '
        'textSATCodigoAtivacao
        '
        Me.textSATCodigoAtivacao.Location = New System.Drawing.Point(113, 182)
        Me.textSATCodigoAtivacao.Name = "textSATCodigoAtivacao"
        Me.textSATCodigoAtivacao.Size = New System.Drawing.Size(184, 20)
        Me.textSATCodigoAtivacao.TabIndex = 138
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(2, 159)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(77, 13)
        Me.Label18.TabIndex = 140
        Me.Label18.Text = "N. SÉRIE SAT"
        '
        'textSATSerieEquipamento
        '
        Me.textSATSerieEquipamento.Location = New System.Drawing.Point(113, 156)
        Me.textSATSerieEquipamento.Name = "textSATSerieEquipamento"
        Me.textSATSerieEquipamento.Size = New System.Drawing.Size(103, 20)
        Me.textSATSerieEquipamento.TabIndex = 136
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(2, 133)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(51, 13)
        Me.Label19.TabIndex = 137
        Me.Label19.Text = "CNPJ AC"
        '
        'textSATCNPJAC
        '
        Me.textSATCNPJAC.Location = New System.Drawing.Point(113, 130)
        Me.textSATCNPJAC.Name = "textSATCNPJAC"
        Me.textSATCNPJAC.Size = New System.Drawing.Size(184, 20)
        Me.textSATCNPJAC.TabIndex = 134
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(2, 48)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(82, 13)
        Me.Label20.TabIndex = 135
        Me.Label20.Text = "CNPJ CLIENTE"
        '
        'textSATClienteCNPJ
        '
        Me.textSATClienteCNPJ.Location = New System.Drawing.Point(113, 45)
        Me.textSATClienteCNPJ.Name = "textSATClienteCNPJ"
        Me.textSATClienteCNPJ.Size = New System.Drawing.Size(184, 20)
        Me.textSATClienteCNPJ.TabIndex = 131
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtClientKeyApiErp)
        Me.TabPage1.Controls.Add(Me.txtUrlApiErp)
        Me.TabPage1.Controls.Add(Me.Label50)
        Me.TabPage1.Controls.Add(Me.Label49)
        Me.TabPage1.Controls.Add(Me.ckbPerguntaEnvioWpp)
        Me.TabPage1.Controls.Add(Me.ckbPerguntaEnvioEmail)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage1.Size = New System.Drawing.Size(743, 530)
        Me.TabPage1.TabIndex = 9
        Me.TabPage1.Text = "NFCe"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txtClientKeyApiErp
        '
        Me.txtClientKeyApiErp.Location = New System.Drawing.Point(83, 84)
        Me.txtClientKeyApiErp.Margin = New System.Windows.Forms.Padding(2)
        Me.txtClientKeyApiErp.Name = "txtClientKeyApiErp"
        Me.txtClientKeyApiErp.ReadOnly = True
        Me.txtClientKeyApiErp.Size = New System.Drawing.Size(278, 20)
        Me.txtClientKeyApiErp.TabIndex = 42
        '
        'txtUrlApiErp
        '
        Me.txtUrlApiErp.Location = New System.Drawing.Point(83, 60)
        Me.txtUrlApiErp.Margin = New System.Windows.Forms.Padding(2)
        Me.txtUrlApiErp.Name = "txtUrlApiErp"
        Me.txtUrlApiErp.ReadOnly = True
        Me.txtUrlApiErp.Size = New System.Drawing.Size(278, 20)
        Me.txtUrlApiErp.TabIndex = 41
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(14, 86)
        Me.Label50.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(54, 13)
        Me.Label50.TabIndex = 40
        Me.Label50.Text = "Client Key"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(14, 62)
        Me.Label49.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(66, 13)
        Me.Label49.TabIndex = 39
        Me.Label49.Text = "URL Api Erp"
        '
        'ckbPerguntaEnvioWpp
        '
        Me.ckbPerguntaEnvioWpp.AutoSize = True
        Me.ckbPerguntaEnvioWpp.Location = New System.Drawing.Point(177, 39)
        Me.ckbPerguntaEnvioWpp.Margin = New System.Windows.Forms.Padding(2)
        Me.ckbPerguntaEnvioWpp.Name = "ckbPerguntaEnvioWpp"
        Me.ckbPerguntaEnvioWpp.Size = New System.Drawing.Size(184, 17)
        Me.ckbPerguntaEnvioWpp.TabIndex = 36
        Me.ckbPerguntaEnvioWpp.Text = "Pergunta se Envia por WhatsApp"
        Me.ckbPerguntaEnvioWpp.UseVisualStyleBackColor = True
        '
        'ckbPerguntaEnvioEmail
        '
        Me.ckbPerguntaEnvioEmail.AutoSize = True
        Me.ckbPerguntaEnvioEmail.Location = New System.Drawing.Point(177, 18)
        Me.ckbPerguntaEnvioEmail.Margin = New System.Windows.Forms.Padding(2)
        Me.ckbPerguntaEnvioEmail.Name = "ckbPerguntaEnvioEmail"
        Me.ckbPerguntaEnvioEmail.Size = New System.Drawing.Size(162, 17)
        Me.ckbPerguntaEnvioEmail.TabIndex = 35
        Me.ckbPerguntaEnvioEmail.Text = "Pergunta se Envia por E-mail"
        Me.ckbPerguntaEnvioEmail.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdbDesativado)
        Me.GroupBox1.Controls.Add(Me.rdbAtivado)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 12)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(152, 43)
        Me.GroupBox1.TabIndex = 32
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ativação NFC-e"
        '
        'rdbDesativado
        '
        Me.rdbDesativado.AutoSize = True
        Me.rdbDesativado.Location = New System.Drawing.Point(69, 17)
        Me.rdbDesativado.Margin = New System.Windows.Forms.Padding(2)
        Me.rdbDesativado.Name = "rdbDesativado"
        Me.rdbDesativado.Size = New System.Drawing.Size(79, 17)
        Me.rdbDesativado.TabIndex = 1
        Me.rdbDesativado.TabStop = True
        Me.rdbDesativado.Text = "Desativado"
        Me.rdbDesativado.UseVisualStyleBackColor = True
        '
        'rdbAtivado
        '
        Me.rdbAtivado.AutoSize = True
        Me.rdbAtivado.Location = New System.Drawing.Point(4, 17)
        Me.rdbAtivado.Margin = New System.Windows.Forms.Padding(2)
        Me.rdbAtivado.Name = "rdbAtivado"
        Me.rdbAtivado.Size = New System.Drawing.Size(61, 17)
        Me.rdbAtivado.TabIndex = 0
        Me.rdbAtivado.TabStop = True
        Me.rdbAtivado.Text = "Ativado"
        Me.rdbAtivado.UseVisualStyleBackColor = True
        '
        'TabPageCLOUDBANCODEDADOSINTEGRACOES
        '
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Controls.Add(Me.btExecutaSQL)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Controls.Add(Me.textQuery)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Controls.Add(Me.lblTTLocalBD)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Controls.Add(Me.dropBancoLocalOuRede)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Controls.Add(Me.textDiretorioBalanca)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Controls.Add(Me.btProcurarDiretorioBalanca)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Controls.Add(Me.Label32)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Controls.Add(Me.PictureBox2)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Controls.Add(Me.PictureBox1)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Controls.Add(Me.lblTTDigitosCodigoBalanca)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Controls.Add(Me.textPosicaoPrecoPesoBalanca)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Controls.Add(Me.lblTTPosicaoPrecoPesoBalanca)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Controls.Add(Me.textQtdDigitosBalanca)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Controls.Add(Me.btTestaConexaoBD)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Controls.Add(Me.Label33)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Controls.Add(Me.textServidorPorta)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Controls.Add(Me.btCriaBD)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Controls.Add(Me.textLiberacaoMobile)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Controls.Add(Me.Label30)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Controls.Add(Me.Label27)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Controls.Add(Me.textServidorNome)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Controls.Add(Me.Label43)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Controls.Add(Me.textServidorIntancia)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Controls.Add(Me.Label28)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Controls.Add(Me.textServidorUsuarioSQL)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Controls.Add(Me.Label29)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Controls.Add(Me.textServidorSenhaSQL)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Controls.Add(Me.Label21)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Controls.Add(Me.textOrganizacao)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Controls.Add(Me.Label22)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Controls.Add(Me.textFilial)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Location = New System.Drawing.Point(4, 22)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Name = "TabPageCLOUDBANCODEDADOSINTEGRACOES"
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Size = New System.Drawing.Size(743, 530)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.TabIndex = 8
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.Text = "Cloud, BD, Mobile e Balança"
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.UseVisualStyleBackColor = True
        '
        'btExecutaSQL
        '
        Me.btExecutaSQL.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btExecutaSQL.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btExecutaSQL.Location = New System.Drawing.Point(523, 248)
        Me.btExecutaSQL.Name = "btExecutaSQL"
        Me.btExecutaSQL.Size = New System.Drawing.Size(207, 20)
        Me.btExecutaSQL.TabIndex = 1018
        Me.btExecutaSQL.Text = "Executar a query sql abaixo:"
        Me.btExecutaSQL.UseVisualStyleBackColor = True
        '
        'textQuery
        '
        Me.textQuery.Location = New System.Drawing.Point(523, 274)
        Me.textQuery.MaxLength = 0
        Me.textQuery.Multiline = True
        Me.textQuery.Name = "textQuery"
        Me.textQuery.Size = New System.Drawing.Size(207, 183)
        Me.textQuery.TabIndex = 1017
        '
        'lblTTLocalBD
        '
        Me.lblTTLocalBD.AutoSize = True
        Me.lblTTLocalBD.Location = New System.Drawing.Point(169, 9)
        Me.lblTTLocalBD.Name = "lblTTLocalBD"
        Me.lblTTLocalBD.Size = New System.Drawing.Size(66, 13)
        Me.lblTTLocalBD.TabIndex = 1010
        Me.lblTTLocalBD.Text = "Local do BD"
        '
        'dropBancoLocalOuRede
        '
        Me.dropBancoLocalOuRede.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dropBancoLocalOuRede.FormattingEnabled = True
        Me.dropBancoLocalOuRede.Location = New System.Drawing.Point(248, 4)
        Me.dropBancoLocalOuRede.Name = "dropBancoLocalOuRede"
        Me.dropBancoLocalOuRede.Size = New System.Drawing.Size(159, 21)
        Me.dropBancoLocalOuRede.TabIndex = 1009
        '
        'textDiretorioBalanca
        '
        Me.textDiretorioBalanca.Location = New System.Drawing.Point(268, 437)
        Me.textDiretorioBalanca.MaxLength = 400
        Me.textDiretorioBalanca.Name = "textDiretorioBalanca"
        Me.textDiretorioBalanca.Size = New System.Drawing.Size(204, 20)
        Me.textDiretorioBalanca.TabIndex = 1008
        Me.textDiretorioBalanca.TabStop = False
        '
        'btProcurarDiretorioBalanca
        '
        Me.btProcurarDiretorioBalanca.Location = New System.Drawing.Point(414, 400)
        Me.btProcurarDiretorioBalanca.Name = "btProcurarDiretorioBalanca"
        Me.btProcurarDiretorioBalanca.Size = New System.Drawing.Size(58, 23)
        Me.btProcurarDiretorioBalanca.TabIndex = 1002
        Me.btProcurarDiretorioBalanca.Text = "Procurar"
        Me.btProcurarDiretorioBalanca.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(265, 405)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(103, 13)
        Me.Label32.TabIndex = 1007
        Me.Label32.Text = "Diretório da Balança"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(6, 371)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(249, 88)
        Me.PictureBox2.TabIndex = 1006
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(6, 255)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(249, 88)
        Me.PictureBox1.TabIndex = 1005
        Me.PictureBox1.TabStop = False
        '
        'lblTTDigitosCodigoBalanca
        '
        Me.lblTTDigitosCodigoBalanca.AutoSize = True
        Me.lblTTDigitosCodigoBalanca.Location = New System.Drawing.Point(3, 236)
        Me.lblTTDigitosCodigoBalanca.Name = "lblTTDigitosCodigoBalanca"
        Me.lblTTDigitosCodigoBalanca.Size = New System.Drawing.Size(408, 13)
        Me.lblTTDigitosCodigoBalanca.TabIndex = 1003
        Me.lblTTDigitosCodigoBalanca.Text = "Qtd Digitos do Código da Balança NÃO Considerando a Primeira Posição da Etiqueta"
        '
        'textPosicaoPrecoPesoBalanca
        '
        Me.textPosicaoPrecoPesoBalanca.Location = New System.Drawing.Point(417, 354)
        Me.textPosicaoPrecoPesoBalanca.MaxLength = 10
        Me.textPosicaoPrecoPesoBalanca.Name = "textPosicaoPrecoPesoBalanca"
        Me.textPosicaoPrecoPesoBalanca.Size = New System.Drawing.Size(55, 20)
        Me.textPosicaoPrecoPesoBalanca.TabIndex = 1001
        '
        'lblTTPosicaoPrecoPesoBalanca
        '
        Me.lblTTPosicaoPrecoPesoBalanca.AutoSize = True
        Me.lblTTPosicaoPrecoPesoBalanca.Location = New System.Drawing.Point(3, 354)
        Me.lblTTPosicaoPrecoPesoBalanca.Name = "lblTTPosicaoPrecoPesoBalanca"
        Me.lblTTPosicaoPrecoPesoBalanca.Size = New System.Drawing.Size(392, 13)
        Me.lblTTPosicaoPrecoPesoBalanca.TabIndex = 1004
        Me.lblTTPosicaoPrecoPesoBalanca.Text = "Posição do Preço/Peso da Balança Condiserando a Primeira Posição da Etiqueta"
        '
        'textQtdDigitosBalanca
        '
        Me.textQtdDigitosBalanca.Location = New System.Drawing.Point(417, 233)
        Me.textQtdDigitosBalanca.MaxLength = 10
        Me.textQtdDigitosBalanca.Name = "textQtdDigitosBalanca"
        Me.textQtdDigitosBalanca.Size = New System.Drawing.Size(55, 20)
        Me.textQtdDigitosBalanca.TabIndex = 1000
        '
        'btTestaConexaoBD
        '
        Me.btTestaConexaoBD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btTestaConexaoBD.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btTestaConexaoBD.Location = New System.Drawing.Point(173, 161)
        Me.btTestaConexaoBD.Name = "btTestaConexaoBD"
        Me.btTestaConexaoBD.Size = New System.Drawing.Size(234, 26)
        Me.btTestaConexaoBD.TabIndex = 5
        Me.btTestaConexaoBD.Text = "Testa conexão com Banco de Dados"
        Me.btTestaConexaoBD.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(169, 86)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(56, 13)
        Me.Label33.TabIndex = 153
        Me.Label33.Text = "Porta SQL"
        '
        'textServidorPorta
        '
        Me.textServidorPorta.Location = New System.Drawing.Point(248, 83)
        Me.textServidorPorta.MaxLength = 100
        Me.textServidorPorta.Name = "textServidorPorta"
        Me.textServidorPorta.Size = New System.Drawing.Size(159, 20)
        Me.textServidorPorta.TabIndex = 2
        '
        'btCriaBD
        '
        Me.btCriaBD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btCriaBD.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btCriaBD.Location = New System.Drawing.Point(173, 192)
        Me.btCriaBD.Name = "btCriaBD"
        Me.btCriaBD.Size = New System.Drawing.Size(234, 26)
        Me.btCriaBD.TabIndex = 6
        Me.btCriaBD.Text = "Cria/Atualiza Banco de Dados"
        Me.btCriaBD.UseVisualStyleBackColor = True
        '
        'textLiberacaoMobile
        '
        Me.textLiberacaoMobile.Location = New System.Drawing.Point(523, 9)
        Me.textLiberacaoMobile.MaxLength = 1000
        Me.textLiberacaoMobile.Multiline = True
        Me.textLiberacaoMobile.Name = "textLiberacaoMobile"
        Me.textLiberacaoMobile.Size = New System.Drawing.Size(207, 209)
        Me.textLiberacaoMobile.TabIndex = 10
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(429, 9)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(88, 13)
        Me.Label30.TabIndex = 145
        Me.Label30.Text = "Liberação Mobile"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(169, 34)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(70, 13)
        Me.Label27.TabIndex = 144
        Me.Label27.Text = "Servidor SQL"
        '
        'textServidorNome
        '
        Me.textServidorNome.Location = New System.Drawing.Point(248, 31)
        Me.textServidorNome.MaxLength = 100
        Me.textServidorNome.Name = "textServidorNome"
        Me.textServidorNome.Size = New System.Drawing.Size(159, 20)
        Me.textServidorNome.TabIndex = 0
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(169, 61)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(74, 13)
        Me.Label43.TabIndex = 142
        Me.Label43.Text = "Instância SQL"
        '
        'textServidorIntancia
        '
        Me.textServidorIntancia.Location = New System.Drawing.Point(248, 58)
        Me.textServidorIntancia.MaxLength = 100
        Me.textServidorIntancia.Name = "textServidorIntancia"
        Me.textServidorIntancia.Size = New System.Drawing.Size(159, 20)
        Me.textServidorIntancia.TabIndex = 1
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(169, 113)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(67, 13)
        Me.Label28.TabIndex = 140
        Me.Label28.Text = "Usuário SQL"
        '
        'textServidorUsuarioSQL
        '
        Me.textServidorUsuarioSQL.Location = New System.Drawing.Point(248, 109)
        Me.textServidorUsuarioSQL.MaxLength = 100
        Me.textServidorUsuarioSQL.Name = "textServidorUsuarioSQL"
        Me.textServidorUsuarioSQL.Size = New System.Drawing.Size(159, 20)
        Me.textServidorUsuarioSQL.TabIndex = 3
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(170, 139)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(62, 13)
        Me.Label29.TabIndex = 138
        Me.Label29.Text = "Senha SQL"
        '
        'textServidorSenhaSQL
        '
        Me.textServidorSenhaSQL.Location = New System.Drawing.Point(248, 135)
        Me.textServidorSenhaSQL.MaxLength = 100
        Me.textServidorSenhaSQL.Name = "textServidorSenhaSQL"
        Me.textServidorSenhaSQL.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.textServidorSenhaSQL.Size = New System.Drawing.Size(159, 20)
        Me.textServidorSenhaSQL.TabIndex = 4
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(3, 9)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(67, 13)
        Me.Label21.TabIndex = 90
        Me.Label21.Text = "Organização"
        '
        'textOrganizacao
        '
        Me.textOrganizacao.Location = New System.Drawing.Point(73, 6)
        Me.textOrganizacao.MaxLength = 50
        Me.textOrganizacao.Name = "textOrganizacao"
        Me.textOrganizacao.ReadOnly = True
        Me.textOrganizacao.Size = New System.Drawing.Size(59, 20)
        Me.textOrganizacao.TabIndex = 999
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(3, 35)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(27, 13)
        Me.Label22.TabIndex = 88
        Me.Label22.Text = "Filial"
        '
        'textFilial
        '
        Me.textFilial.Location = New System.Drawing.Point(73, 32)
        Me.textFilial.MaxLength = 100
        Me.textFilial.Name = "textFilial"
        Me.textFilial.ReadOnly = True
        Me.textFilial.Size = New System.Drawing.Size(59, 20)
        Me.textFilial.TabIndex = 999
        '
        'TabPagePC1
        '
        Me.TabPagePC1.Controls.Add(Me.textPC1SKUPesagem)
        Me.TabPagePC1.Controls.Add(Me.Label46)
        Me.TabPagePC1.Controls.Add(Me.dropCAIXAPC1SATCAMINHO)
        Me.TabPagePC1.Controls.Add(Me.btLeDadosParaTratarCheckOut)
        Me.TabPagePC1.Controls.Add(Me.textPC1ImpressoraProducao5)
        Me.TabPagePC1.Controls.Add(Me.textPC1ImpressoraProducao1)
        Me.TabPagePC1.Controls.Add(Me.textPC1ImpressoraProducao2)
        Me.TabPagePC1.Controls.Add(Me.textPC1ImpressoraProducao3)
        Me.TabPagePC1.Controls.Add(Me.textPC1ImpressoraProducao4)
        Me.TabPagePC1.Controls.Add(Me.textPC1ImpressoraPagamentos)
        Me.TabPagePC1.Controls.Add(Me.textPC1ImpressoraDelivery)
        Me.TabPagePC1.Controls.Add(Me.textPC1ImpressoraDelivery2)
        Me.TabPagePC1.Controls.Add(Me.textPC1ImpressoraRelatorios)
        Me.TabPagePC1.Controls.Add(Me.textPC1ImpressoraPedidos)
        Me.TabPagePC1.Controls.Add(Me.textPC1ImpressoraFechamento)
        Me.TabPagePC1.Controls.Add(Me.lblInfoImpressorasProducaoPedidos)
        Me.TabPagePC1.Controls.Add(Me.textPC1BalancaVelocidadeLeitura)
        Me.TabPagePC1.Controls.Add(Me.lblBalancaVelocidadeLeitura)
        Me.TabPagePC1.Controls.Add(Me.textPC1BalancaQtdBits)
        Me.TabPagePC1.Controls.Add(Me.lblBalancaQtdBits)
        Me.TabPagePC1.Controls.Add(Me.CheckBoxPC1AtivaComandaAutomaticaAleatoria)
        Me.TabPagePC1.Controls.Add(Me.lblImpressoraPC1SegundaViaDelivery)
        Me.TabPagePC1.Controls.Add(Me.CheckBoxPC1LiberaFuncoesAdministrativas)
        Me.TabPagePC1.Controls.Add(Me.CheckBoxPC1LiberaDelivery)
        Me.TabPagePC1.Controls.Add(Me.CheckBoxPC1LiberaMesaComanda)
        Me.TabPagePC1.Controls.Add(Me.CheckBoxPC1LiberaCaixa)
        Me.TabPagePC1.Controls.Add(Me.CheckBoxPC1AtivaBalanca)
        Me.TabPagePC1.Controls.Add(Me.lblBalancaBoundRate)
        Me.TabPagePC1.Controls.Add(Me.textPC1BalancaBoundRate)
        Me.TabPagePC1.Controls.Add(Me.lblBalancaPorta)
        Me.TabPagePC1.Controls.Add(Me.textPC1BalancaPorta)
        Me.TabPagePC1.Controls.Add(Me.CheckBoxPC1AtivaDepartamentoTelaInicial)
        Me.TabPagePC1.Controls.Add(Me.CheckBoxPC1AtivaGeracaoComandaAutomatica)
        Me.TabPagePC1.Controls.Add(Me.lblComandaRapida)
        Me.TabPagePC1.Controls.Add(Me.textPC1NumeroComandaRapida)
        Me.TabPagePC1.Controls.Add(Me.CheckBoxPC1SeparaPagamentosPorTicketQtdxItem)
        Me.TabPagePC1.Controls.Add(Me.lblNumeroCaixa)
        Me.TabPagePC1.Controls.Add(Me.textPC1NumeroCaixa)
        Me.TabPagePC1.Controls.Add(Me.CheckBoxPC1AtivaFiscal)
        Me.TabPagePC1.Controls.Add(Me.lblImpressoraPraca5)
        Me.TabPagePC1.Controls.Add(Me.lblImpressoraPraca4)
        Me.TabPagePC1.Controls.Add(Me.lblImpressoraPraca3)
        Me.TabPagePC1.Controls.Add(Me.lblImpressoraPraca2)
        Me.TabPagePC1.Controls.Add(Me.lblImpressoraPraca1)
        Me.TabPagePC1.Controls.Add(Me.CheckBoxPC1DesativaPerguntaAdicionaProximoItem)
        Me.TabPagePC1.Controls.Add(Me.CheckBoxPC1AtivaTouch)
        Me.TabPagePC1.Controls.Add(Me.lblCodigoGarcom)
        Me.TabPagePC1.Controls.Add(Me.textPC1CodigoGarcomFixo)
        Me.TabPagePC1.Controls.Add(Me.lblImpressoraPagamento)
        Me.TabPagePC1.Controls.Add(Me.lblImpressoraPedidos)
        Me.TabPagePC1.Controls.Add(Me.lblImpressoraRelatorios)
        Me.TabPagePC1.Controls.Add(Me.lblImpressoraDelivery)
        Me.TabPagePC1.Controls.Add(Me.lblImpressoraFechamento)
        Me.TabPagePC1.Controls.Add(Me.lblNomePC)
        Me.TabPagePC1.Controls.Add(Me.textPC1Nome)
        Me.TabPagePC1.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePC1.Name = "TabPagePC1"
        Me.TabPagePC1.Size = New System.Drawing.Size(743, 530)
        Me.TabPagePC1.TabIndex = 3
        Me.TabPagePC1.Text = "PC 1"
        Me.TabPagePC1.UseVisualStyleBackColor = True
        '
        'textPC1SKUPesagem
        '
        Me.textPC1SKUPesagem.Location = New System.Drawing.Point(518, 235)
        Me.textPC1SKUPesagem.MaxLength = 20
        Me.textPC1SKUPesagem.Name = "textPC1SKUPesagem"
        Me.textPC1SKUPesagem.Size = New System.Drawing.Size(159, 20)
        Me.textPC1SKUPesagem.TabIndex = 210
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(360, 238)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(76, 13)
        Me.Label46.TabIndex = 211
        Me.Label46.Text = "SKU Pesagem"
        '
        'btLeDadosParaTratarCheckOut
        '
        Me.btLeDadosParaTratarCheckOut.Location = New System.Drawing.Point(518, 261)
        Me.btLeDadosParaTratarCheckOut.Name = "btLeDadosParaTratarCheckOut"
        Me.btLeDadosParaTratarCheckOut.Size = New System.Drawing.Size(159, 23)
        Me.btLeDadosParaTratarCheckOut.TabIndex = 208
        Me.btLeDadosParaTratarCheckOut.Text = "Testar Balança"
        Me.btLeDadosParaTratarCheckOut.UseVisualStyleBackColor = True
        '
        'textPC1ImpressoraProducao5
        '
        Me.textPC1ImpressoraProducao5.Location = New System.Drawing.Point(518, 417)
        Me.textPC1ImpressoraProducao5.Name = "textPC1ImpressoraProducao5"
        Me.textPC1ImpressoraProducao5.Size = New System.Drawing.Size(159, 20)
        Me.textPC1ImpressoraProducao5.TabIndex = 207
        '
        'textPC1ImpressoraProducao1
        '
        Me.textPC1ImpressoraProducao1.Location = New System.Drawing.Point(518, 310)
        Me.textPC1ImpressoraProducao1.Name = "textPC1ImpressoraProducao1"
        Me.textPC1ImpressoraProducao1.Size = New System.Drawing.Size(159, 20)
        Me.textPC1ImpressoraProducao1.TabIndex = 206
        '
        'textPC1ImpressoraProducao2
        '
        Me.textPC1ImpressoraProducao2.Location = New System.Drawing.Point(518, 338)
        Me.textPC1ImpressoraProducao2.Name = "textPC1ImpressoraProducao2"
        Me.textPC1ImpressoraProducao2.Size = New System.Drawing.Size(159, 20)
        Me.textPC1ImpressoraProducao2.TabIndex = 205
        '
        'textPC1ImpressoraProducao3
        '
        Me.textPC1ImpressoraProducao3.Location = New System.Drawing.Point(518, 363)
        Me.textPC1ImpressoraProducao3.Name = "textPC1ImpressoraProducao3"
        Me.textPC1ImpressoraProducao3.Size = New System.Drawing.Size(159, 20)
        Me.textPC1ImpressoraProducao3.TabIndex = 204
        '
        'textPC1ImpressoraProducao4
        '
        Me.textPC1ImpressoraProducao4.Location = New System.Drawing.Point(518, 389)
        Me.textPC1ImpressoraProducao4.Name = "textPC1ImpressoraProducao4"
        Me.textPC1ImpressoraProducao4.Size = New System.Drawing.Size(159, 20)
        Me.textPC1ImpressoraProducao4.TabIndex = 203
        '
        'textPC1ImpressoraPagamentos
        '
        Me.textPC1ImpressoraPagamentos.Location = New System.Drawing.Point(142, 414)
        Me.textPC1ImpressoraPagamentos.Name = "textPC1ImpressoraPagamentos"
        Me.textPC1ImpressoraPagamentos.Size = New System.Drawing.Size(159, 20)
        Me.textPC1ImpressoraPagamentos.TabIndex = 202
        '
        'textPC1ImpressoraDelivery
        '
        Me.textPC1ImpressoraDelivery.Location = New System.Drawing.Point(142, 310)
        Me.textPC1ImpressoraDelivery.Name = "textPC1ImpressoraDelivery"
        Me.textPC1ImpressoraDelivery.Size = New System.Drawing.Size(159, 20)
        Me.textPC1ImpressoraDelivery.TabIndex = 201
        '
        'textPC1ImpressoraDelivery2
        '
        Me.textPC1ImpressoraDelivery2.Location = New System.Drawing.Point(142, 336)
        Me.textPC1ImpressoraDelivery2.Name = "textPC1ImpressoraDelivery2"
        Me.textPC1ImpressoraDelivery2.Size = New System.Drawing.Size(159, 20)
        Me.textPC1ImpressoraDelivery2.TabIndex = 200
        '
        'textPC1ImpressoraRelatorios
        '
        Me.textPC1ImpressoraRelatorios.Location = New System.Drawing.Point(142, 362)
        Me.textPC1ImpressoraRelatorios.Name = "textPC1ImpressoraRelatorios"
        Me.textPC1ImpressoraRelatorios.Size = New System.Drawing.Size(159, 20)
        Me.textPC1ImpressoraRelatorios.TabIndex = 199
        '
        'textPC1ImpressoraPedidos
        '
        Me.textPC1ImpressoraPedidos.Location = New System.Drawing.Point(142, 388)
        Me.textPC1ImpressoraPedidos.Name = "textPC1ImpressoraPedidos"
        Me.textPC1ImpressoraPedidos.Size = New System.Drawing.Size(159, 20)
        Me.textPC1ImpressoraPedidos.TabIndex = 198
        '
        'textPC1ImpressoraFechamento
        '
        Me.textPC1ImpressoraFechamento.Location = New System.Drawing.Point(142, 280)
        Me.textPC1ImpressoraFechamento.Name = "textPC1ImpressoraFechamento"
        Me.textPC1ImpressoraFechamento.Size = New System.Drawing.Size(159, 20)
        Me.textPC1ImpressoraFechamento.TabIndex = 197
        '
        'lblInfoImpressorasProducaoPedidos
        '
        Me.lblInfoImpressorasProducaoPedidos.AutoSize = True
        Me.lblInfoImpressorasProducaoPedidos.Location = New System.Drawing.Point(4, 449)
        Me.lblInfoImpressorasProducaoPedidos.Name = "lblInfoImpressorasProducaoPedidos"
        Me.lblInfoImpressorasProducaoPedidos.Size = New System.Drawing.Size(539, 13)
        Me.lblInfoImpressorasProducaoPedidos.TabIndex = 196
        Me.lblInfoImpressorasProducaoPedidos.Text = "Quando é informado impressoras em Praças de Produção, a Impressora de Pedidos é r" &
    "emovida automaticamente"
        '
        'textPC1BalancaVelocidadeLeitura
        '
        Me.textPC1BalancaVelocidadeLeitura.Location = New System.Drawing.Point(518, 209)
        Me.textPC1BalancaVelocidadeLeitura.MaxLength = 20
        Me.textPC1BalancaVelocidadeLeitura.Name = "textPC1BalancaVelocidadeLeitura"
        Me.textPC1BalancaVelocidadeLeitura.Size = New System.Drawing.Size(159, 20)
        Me.textPC1BalancaVelocidadeLeitura.TabIndex = 193
        '
        'lblBalancaVelocidadeLeitura
        '
        Me.lblBalancaVelocidadeLeitura.AutoSize = True
        Me.lblBalancaVelocidadeLeitura.Location = New System.Drawing.Point(360, 212)
        Me.lblBalancaVelocidadeLeitura.Name = "lblBalancaVelocidadeLeitura"
        Me.lblBalancaVelocidadeLeitura.Size = New System.Drawing.Size(110, 13)
        Me.lblBalancaVelocidadeLeitura.TabIndex = 195
        Me.lblBalancaVelocidadeLeitura.Text = "Velocidade de Leitura"
        '
        'textPC1BalancaQtdBits
        '
        Me.textPC1BalancaQtdBits.Location = New System.Drawing.Point(518, 183)
        Me.textPC1BalancaQtdBits.MaxLength = 20
        Me.textPC1BalancaQtdBits.Name = "textPC1BalancaQtdBits"
        Me.textPC1BalancaQtdBits.Size = New System.Drawing.Size(159, 20)
        Me.textPC1BalancaQtdBits.TabIndex = 192
        '
        'lblBalancaQtdBits
        '
        Me.lblBalancaQtdBits.AutoSize = True
        Me.lblBalancaQtdBits.Location = New System.Drawing.Point(360, 185)
        Me.lblBalancaQtdBits.Name = "lblBalancaQtdBits"
        Me.lblBalancaQtdBits.Size = New System.Drawing.Size(97, 13)
        Me.lblBalancaQtdBits.TabIndex = 194
        Me.lblBalancaQtdBits.Text = "Quantidade de Bits"
        '
        'CheckBoxPC1AtivaComandaAutomaticaAleatoria
        '
        Me.CheckBoxPC1AtivaComandaAutomaticaAleatoria.AutoSize = True
        Me.CheckBoxPC1AtivaComandaAutomaticaAleatoria.Location = New System.Drawing.Point(7, 216)
        Me.CheckBoxPC1AtivaComandaAutomaticaAleatoria.Name = "CheckBoxPC1AtivaComandaAutomaticaAleatoria"
        Me.CheckBoxPC1AtivaComandaAutomaticaAleatoria.Size = New System.Drawing.Size(257, 17)
        Me.CheckBoxPC1AtivaComandaAutomaticaAleatoria.TabIndex = 180
        Me.CheckBoxPC1AtivaComandaAutomaticaAleatoria.Text = "Ativa Geração de Comanda Automática Aleatória"
        Me.CheckBoxPC1AtivaComandaAutomaticaAleatoria.UseVisualStyleBackColor = True
        '
        'lblImpressoraPC1SegundaViaDelivery
        '
        Me.lblImpressoraPC1SegundaViaDelivery.AutoSize = True
        Me.lblImpressoraPC1SegundaViaDelivery.Location = New System.Drawing.Point(4, 341)
        Me.lblImpressoraPC1SegundaViaDelivery.Name = "lblImpressoraPC1SegundaViaDelivery"
        Me.lblImpressoraPC1SegundaViaDelivery.Size = New System.Drawing.Size(123, 13)
        Me.lblImpressoraPC1SegundaViaDelivery.TabIndex = 179
        Me.lblImpressoraPC1SegundaViaDelivery.Text = "Imp. para 2ª Via Delivery"
        '
        'CheckBoxPC1LiberaFuncoesAdministrativas
        '
        Me.CheckBoxPC1LiberaFuncoesAdministrativas.AutoSize = True
        Me.CheckBoxPC1LiberaFuncoesAdministrativas.Location = New System.Drawing.Point(347, 85)
        Me.CheckBoxPC1LiberaFuncoesAdministrativas.Name = "CheckBoxPC1LiberaFuncoesAdministrativas"
        Me.CheckBoxPC1LiberaFuncoesAdministrativas.Size = New System.Drawing.Size(172, 17)
        Me.CheckBoxPC1LiberaFuncoesAdministrativas.TabIndex = 177
        Me.CheckBoxPC1LiberaFuncoesAdministrativas.Text = "Libera Funções Administrativas"
        Me.CheckBoxPC1LiberaFuncoesAdministrativas.UseVisualStyleBackColor = True
        '
        'CheckBoxPC1LiberaDelivery
        '
        Me.CheckBoxPC1LiberaDelivery.AutoSize = True
        Me.CheckBoxPC1LiberaDelivery.Location = New System.Drawing.Point(347, 59)
        Me.CheckBoxPC1LiberaDelivery.Name = "CheckBoxPC1LiberaDelivery"
        Me.CheckBoxPC1LiberaDelivery.Size = New System.Drawing.Size(148, 17)
        Me.CheckBoxPC1LiberaDelivery.TabIndex = 176
        Me.CheckBoxPC1LiberaDelivery.Text = "Libera Venda por Delivery"
        Me.CheckBoxPC1LiberaDelivery.UseVisualStyleBackColor = True
        '
        'CheckBoxPC1LiberaMesaComanda
        '
        Me.CheckBoxPC1LiberaMesaComanda.AutoSize = True
        Me.CheckBoxPC1LiberaMesaComanda.Location = New System.Drawing.Point(347, 32)
        Me.CheckBoxPC1LiberaMesaComanda.Name = "CheckBoxPC1LiberaMesaComanda"
        Me.CheckBoxPC1LiberaMesaComanda.Size = New System.Drawing.Size(192, 17)
        Me.CheckBoxPC1LiberaMesaComanda.TabIndex = 175
        Me.CheckBoxPC1LiberaMesaComanda.Text = "Libera Venda por Mesa / Comanda"
        Me.CheckBoxPC1LiberaMesaComanda.UseVisualStyleBackColor = True
        '
        'CheckBoxPC1LiberaCaixa
        '
        Me.CheckBoxPC1LiberaCaixa.AutoSize = True
        Me.CheckBoxPC1LiberaCaixa.Location = New System.Drawing.Point(347, 6)
        Me.CheckBoxPC1LiberaCaixa.Name = "CheckBoxPC1LiberaCaixa"
        Me.CheckBoxPC1LiberaCaixa.Size = New System.Drawing.Size(84, 17)
        Me.CheckBoxPC1LiberaCaixa.TabIndex = 174
        Me.CheckBoxPC1LiberaCaixa.Text = "Libera Caixa"
        Me.CheckBoxPC1LiberaCaixa.UseVisualStyleBackColor = True
        '
        'CheckBoxPC1AtivaBalanca
        '
        Me.CheckBoxPC1AtivaBalanca.AutoSize = True
        Me.CheckBoxPC1AtivaBalanca.Location = New System.Drawing.Point(363, 111)
        Me.CheckBoxPC1AtivaBalanca.Name = "CheckBoxPC1AtivaBalanca"
        Me.CheckBoxPC1AtivaBalanca.Size = New System.Drawing.Size(143, 17)
        Me.CheckBoxPC1AtivaBalanca.TabIndex = 173
        Me.CheckBoxPC1AtivaBalanca.Text = "Balança CheckOut Ativa"
        Me.CheckBoxPC1AtivaBalanca.UseVisualStyleBackColor = True
        '
        'lblBalancaBoundRate
        '
        Me.lblBalancaBoundRate.AutoSize = True
        Me.lblBalancaBoundRate.Location = New System.Drawing.Point(360, 158)
        Me.lblBalancaBoundRate.Name = "lblBalancaBoundRate"
        Me.lblBalancaBoundRate.Size = New System.Drawing.Size(103, 13)
        Me.lblBalancaBoundRate.TabIndex = 172
        Me.lblBalancaBoundRate.Text = "Balança BoundRate"
        '
        'textPC1BalancaBoundRate
        '
        Me.textPC1BalancaBoundRate.Location = New System.Drawing.Point(518, 156)
        Me.textPC1BalancaBoundRate.MaxLength = 50
        Me.textPC1BalancaBoundRate.Name = "textPC1BalancaBoundRate"
        Me.textPC1BalancaBoundRate.Size = New System.Drawing.Size(159, 20)
        Me.textPC1BalancaBoundRate.TabIndex = 171
        '
        'lblBalancaPorta
        '
        Me.lblBalancaPorta.AutoSize = True
        Me.lblBalancaPorta.Location = New System.Drawing.Point(360, 132)
        Me.lblBalancaPorta.Name = "lblBalancaPorta"
        Me.lblBalancaPorta.Size = New System.Drawing.Size(74, 13)
        Me.lblBalancaPorta.TabIndex = 170
        Me.lblBalancaPorta.Text = "Balança Porta"
        '
        'textPC1BalancaPorta
        '
        Me.textPC1BalancaPorta.Location = New System.Drawing.Point(518, 130)
        Me.textPC1BalancaPorta.MaxLength = 50
        Me.textPC1BalancaPorta.Name = "textPC1BalancaPorta"
        Me.textPC1BalancaPorta.Size = New System.Drawing.Size(159, 20)
        Me.textPC1BalancaPorta.TabIndex = 169
        '
        'CheckBoxPC1AtivaDepartamentoTelaInicial
        '
        Me.CheckBoxPC1AtivaDepartamentoTelaInicial.AutoSize = True
        Me.CheckBoxPC1AtivaDepartamentoTelaInicial.Location = New System.Drawing.Point(7, 238)
        Me.CheckBoxPC1AtivaDepartamentoTelaInicial.Name = "CheckBoxPC1AtivaDepartamentoTelaInicial"
        Me.CheckBoxPC1AtivaDepartamentoTelaInicial.Size = New System.Drawing.Size(194, 17)
        Me.CheckBoxPC1AtivaDepartamentoTelaInicial.TabIndex = 168
        Me.CheckBoxPC1AtivaDepartamentoTelaInicial.Text = "Ativa Departamentos na Tela Inicial"
        Me.CheckBoxPC1AtivaDepartamentoTelaInicial.UseVisualStyleBackColor = True
        '
        'CheckBoxPC1AtivaGeracaoComandaAutomatica
        '
        Me.CheckBoxPC1AtivaGeracaoComandaAutomatica.AutoSize = True
        Me.CheckBoxPC1AtivaGeracaoComandaAutomatica.Location = New System.Drawing.Point(7, 195)
        Me.CheckBoxPC1AtivaGeracaoComandaAutomatica.Name = "CheckBoxPC1AtivaGeracaoComandaAutomatica"
        Me.CheckBoxPC1AtivaGeracaoComandaAutomatica.Size = New System.Drawing.Size(213, 17)
        Me.CheckBoxPC1AtivaGeracaoComandaAutomatica.TabIndex = 167
        Me.CheckBoxPC1AtivaGeracaoComandaAutomatica.Text = "Ativa Geração de Comanda Automática"
        Me.CheckBoxPC1AtivaGeracaoComandaAutomatica.UseVisualStyleBackColor = True
        '
        'lblComandaRapida
        '
        Me.lblComandaRapida.AutoSize = True
        Me.lblComandaRapida.Location = New System.Drawing.Point(4, 86)
        Me.lblComandaRapida.Name = "lblComandaRapida"
        Me.lblComandaRapida.Size = New System.Drawing.Size(129, 13)
        Me.lblComandaRapida.TabIndex = 166
        Me.lblComandaRapida.Text = "Número Comanda Rápida"
        '
        'textPC1NumeroComandaRapida
        '
        Me.textPC1NumeroComandaRapida.Location = New System.Drawing.Point(142, 83)
        Me.textPC1NumeroComandaRapida.MaxLength = 10
        Me.textPC1NumeroComandaRapida.Name = "textPC1NumeroComandaRapida"
        Me.textPC1NumeroComandaRapida.Size = New System.Drawing.Size(159, 20)
        Me.textPC1NumeroComandaRapida.TabIndex = 165
        '
        'CheckBoxPC1SeparaPagamentosPorTicketQtdxItem
        '
        Me.CheckBoxPC1SeparaPagamentosPorTicketQtdxItem.AutoSize = True
        Me.CheckBoxPC1SeparaPagamentosPorTicketQtdxItem.Location = New System.Drawing.Point(7, 174)
        Me.CheckBoxPC1SeparaPagamentosPorTicketQtdxItem.Name = "CheckBoxPC1SeparaPagamentosPorTicketQtdxItem"
        Me.CheckBoxPC1SeparaPagamentosPorTicketQtdxItem.Size = New System.Drawing.Size(302, 17)
        Me.CheckBoxPC1SeparaPagamentosPorTicketQtdxItem.TabIndex = 164
        Me.CheckBoxPC1SeparaPagamentosPorTicketQtdxItem.Text = "Imprime Pagamentos por Ticket para Retirada de Produtos"
        Me.CheckBoxPC1SeparaPagamentosPorTicketQtdxItem.UseVisualStyleBackColor = True
        '
        'lblNumeroCaixa
        '
        Me.lblNumeroCaixa.AutoSize = True
        Me.lblNumeroCaixa.Location = New System.Drawing.Point(4, 60)
        Me.lblNumeroCaixa.Name = "lblNumeroCaixa"
        Me.lblNumeroCaixa.Size = New System.Drawing.Size(88, 13)
        Me.lblNumeroCaixa.TabIndex = 163
        Me.lblNumeroCaixa.Text = "Número do Caixa"
        '
        'textPC1NumeroCaixa
        '
        Me.textPC1NumeroCaixa.Location = New System.Drawing.Point(142, 57)
        Me.textPC1NumeroCaixa.MaxLength = 2
        Me.textPC1NumeroCaixa.Name = "textPC1NumeroCaixa"
        Me.textPC1NumeroCaixa.Size = New System.Drawing.Size(159, 20)
        Me.textPC1NumeroCaixa.TabIndex = 162
        '
        'lblImpressoraPraca5
        '
        Me.lblImpressoraPraca5.AutoSize = True
        Me.lblImpressoraPraca5.Location = New System.Drawing.Point(360, 418)
        Me.lblImpressoraPraca5.Name = "lblImpressoraPraca5"
        Me.lblImpressoraPraca5.Size = New System.Drawing.Size(147, 13)
        Me.lblImpressoraPraca5.TabIndex = 160
        Me.lblImpressoraPraca5.Text = "Impressora Praça Produção 5"
        '
        'lblImpressoraPraca4
        '
        Me.lblImpressoraPraca4.AutoSize = True
        Me.lblImpressoraPraca4.Location = New System.Drawing.Point(360, 392)
        Me.lblImpressoraPraca4.Name = "lblImpressoraPraca4"
        Me.lblImpressoraPraca4.Size = New System.Drawing.Size(147, 13)
        Me.lblImpressoraPraca4.TabIndex = 158
        Me.lblImpressoraPraca4.Text = "Impressora Praça Produção 4"
        '
        'lblImpressoraPraca3
        '
        Me.lblImpressoraPraca3.AutoSize = True
        Me.lblImpressoraPraca3.Location = New System.Drawing.Point(360, 366)
        Me.lblImpressoraPraca3.Name = "lblImpressoraPraca3"
        Me.lblImpressoraPraca3.Size = New System.Drawing.Size(147, 13)
        Me.lblImpressoraPraca3.TabIndex = 156
        Me.lblImpressoraPraca3.Text = "Impressora Praça Produção 3"
        '
        'lblImpressoraPraca2
        '
        Me.lblImpressoraPraca2.AutoSize = True
        Me.lblImpressoraPraca2.Location = New System.Drawing.Point(360, 342)
        Me.lblImpressoraPraca2.Name = "lblImpressoraPraca2"
        Me.lblImpressoraPraca2.Size = New System.Drawing.Size(147, 13)
        Me.lblImpressoraPraca2.TabIndex = 154
        Me.lblImpressoraPraca2.Text = "Impressora Praça Produção 2"
        '
        'lblImpressoraPraca1
        '
        Me.lblImpressoraPraca1.AutoSize = True
        Me.lblImpressoraPraca1.Location = New System.Drawing.Point(360, 313)
        Me.lblImpressoraPraca1.Name = "lblImpressoraPraca1"
        Me.lblImpressoraPraca1.Size = New System.Drawing.Size(147, 13)
        Me.lblImpressoraPraca1.TabIndex = 152
        Me.lblImpressoraPraca1.Text = "Impressora Praça Produção 1"
        '
        'CheckBoxPC1DesativaPerguntaAdicionaProximoItem
        '
        Me.CheckBoxPC1DesativaPerguntaAdicionaProximoItem.AutoSize = True
        Me.CheckBoxPC1DesativaPerguntaAdicionaProximoItem.Location = New System.Drawing.Point(7, 131)
        Me.CheckBoxPC1DesativaPerguntaAdicionaProximoItem.Name = "CheckBoxPC1DesativaPerguntaAdicionaProximoItem"
        Me.CheckBoxPC1DesativaPerguntaAdicionaProximoItem.Size = New System.Drawing.Size(235, 17)
        Me.CheckBoxPC1DesativaPerguntaAdicionaProximoItem.TabIndex = 150
        Me.CheckBoxPC1DesativaPerguntaAdicionaProximoItem.Text = "Desativa Pergunta se Adiciona Próximo Item"
        Me.CheckBoxPC1DesativaPerguntaAdicionaProximoItem.UseVisualStyleBackColor = True
        '
        'CheckBoxPC1AtivaTouch
        '
        Me.CheckBoxPC1AtivaTouch.AutoSize = True
        Me.CheckBoxPC1AtivaTouch.Location = New System.Drawing.Point(7, 111)
        Me.CheckBoxPC1AtivaTouch.Name = "CheckBoxPC1AtivaTouch"
        Me.CheckBoxPC1AtivaTouch.Size = New System.Drawing.Size(84, 17)
        Me.CheckBoxPC1AtivaTouch.TabIndex = 149
        Me.CheckBoxPC1AtivaTouch.Text = "Ativa Touch"
        Me.CheckBoxPC1AtivaTouch.UseVisualStyleBackColor = True
        '
        'lblCodigoGarcom
        '
        Me.lblCodigoGarcom.AutoSize = True
        Me.lblCodigoGarcom.Location = New System.Drawing.Point(4, 34)
        Me.lblCodigoGarcom.Name = "lblCodigoGarcom"
        Me.lblCodigoGarcom.Size = New System.Drawing.Size(117, 13)
        Me.lblCodigoGarcom.TabIndex = 148
        Me.lblCodigoGarcom.Text = "Código Fixo do Garçom"
        '
        'textPC1CodigoGarcomFixo
        '
        Me.textPC1CodigoGarcomFixo.Location = New System.Drawing.Point(142, 31)
        Me.textPC1CodigoGarcomFixo.MaxLength = 2
        Me.textPC1CodigoGarcomFixo.Name = "textPC1CodigoGarcomFixo"
        Me.textPC1CodigoGarcomFixo.Size = New System.Drawing.Size(159, 20)
        Me.textPC1CodigoGarcomFixo.TabIndex = 147
        '
        'lblImpressoraPagamento
        '
        Me.lblImpressoraPagamento.AutoSize = True
        Me.lblImpressoraPagamento.Location = New System.Drawing.Point(4, 417)
        Me.lblImpressoraPagamento.Name = "lblImpressoraPagamento"
        Me.lblImpressoraPagamento.Size = New System.Drawing.Size(130, 13)
        Me.lblImpressoraPagamento.TabIndex = 146
        Me.lblImpressoraPagamento.Text = "Impressora de Pagamento"
        '
        'lblImpressoraPedidos
        '
        Me.lblImpressoraPedidos.AutoSize = True
        Me.lblImpressoraPedidos.Location = New System.Drawing.Point(4, 391)
        Me.lblImpressoraPedidos.Name = "lblImpressoraPedidos"
        Me.lblImpressoraPedidos.Size = New System.Drawing.Size(114, 13)
        Me.lblImpressoraPedidos.TabIndex = 144
        Me.lblImpressoraPedidos.Text = "Impressora de Pedidos"
        '
        'lblImpressoraRelatorios
        '
        Me.lblImpressoraRelatorios.AutoSize = True
        Me.lblImpressoraRelatorios.Location = New System.Drawing.Point(4, 365)
        Me.lblImpressoraRelatorios.Name = "lblImpressoraRelatorios"
        Me.lblImpressoraRelatorios.Size = New System.Drawing.Size(123, 13)
        Me.lblImpressoraRelatorios.TabIndex = 142
        Me.lblImpressoraRelatorios.Text = "Impressora de Relatórios"
        '
        'lblImpressoraDelivery
        '
        Me.lblImpressoraDelivery.AutoSize = True
        Me.lblImpressoraDelivery.Location = New System.Drawing.Point(4, 315)
        Me.lblImpressoraDelivery.Name = "lblImpressoraDelivery"
        Me.lblImpressoraDelivery.Size = New System.Drawing.Size(114, 13)
        Me.lblImpressoraDelivery.TabIndex = 140
        Me.lblImpressoraDelivery.Text = "Impressora de Delivery"
        '
        'lblImpressoraFechamento
        '
        Me.lblImpressoraFechamento.AutoSize = True
        Me.lblImpressoraFechamento.Location = New System.Drawing.Point(4, 287)
        Me.lblImpressoraFechamento.Name = "lblImpressoraFechamento"
        Me.lblImpressoraFechamento.Size = New System.Drawing.Size(135, 13)
        Me.lblImpressoraFechamento.TabIndex = 138
        Me.lblImpressoraFechamento.Text = "Impressora de Fechamento"
        '
        'lblNomePC
        '
        Me.lblNomePC.AutoSize = True
        Me.lblNomePC.Location = New System.Drawing.Point(4, 8)
        Me.lblNomePC.Name = "lblNomePC"
        Me.lblNomePC.Size = New System.Drawing.Size(110, 13)
        Me.lblNomePC.TabIndex = 136
        Me.lblNomePC.Text = "Nome do Computador"
        '
        'textPC1Nome
        '
        Me.textPC1Nome.Location = New System.Drawing.Point(142, 5)
        Me.textPC1Nome.MaxLength = 50
        Me.textPC1Nome.Name = "textPC1Nome"
        Me.textPC1Nome.Size = New System.Drawing.Size(159, 20)
        Me.textPC1Nome.TabIndex = 135
        '
        'btFechar
        '
        Me.btFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFechar.Image = My.Resources.Resources.close
        Me.btFechar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFechar.Location = New System.Drawing.Point(523, 566)
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(230, 42)
        Me.btFechar.TabIndex = 109
        Me.btFechar.Text = "Fechar sem Salvar"
        Me.btFechar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btFechar.UseVisualStyleBackColor = True
        '
        'btOk
        '
        Me.btOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btOk.Image = My.Resources.Resources.yes
        Me.btOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btOk.Location = New System.Drawing.Point(6, 566)
        Me.btOk.Name = "btOk"
        Me.btOk.Size = New System.Drawing.Size(200, 42)
        Me.btOk.TabIndex = 108
        Me.btOk.Text = "Salvar e Fechar"
        Me.btOk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btOk.UseVisualStyleBackColor = True
        '
        'btAddPC
        '
        Me.btAddPC.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btAddPC.Image = My.Resources.Resources.add_item
        Me.btAddPC.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btAddPC.Location = New System.Drawing.Point(222, 566)
        Me.btAddPC.Name = "btAddPC"
        Me.btAddPC.Size = New System.Drawing.Size(169, 42)
        Me.btAddPC.TabIndex = 110
        Me.btAddPC.Text = "Adicionar PC"
        Me.btAddPC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btAddPC.UseVisualStyleBackColor = True
        '
        'CheckBoxPC1AtivaFiscal
        '
        Me.CheckBoxPC1AtivaFiscal.AutoSize = True
        Me.CheckBoxPC1AtivaFiscal.Location = New System.Drawing.Point(7, 153)
        Me.CheckBoxPC1AtivaFiscal.Name = "CheckBoxPC1AtivaFiscal"
        Me.CheckBoxPC1AtivaFiscal.Size = New System.Drawing.Size(80, 17)
        Me.CheckBoxPC1AtivaFiscal.TabIndex = 161
        Me.CheckBoxPC1AtivaFiscal.Text = "Ativa Fiscal"
        Me.CheckBoxPC1AtivaFiscal.UseVisualStyleBackColor = True
        '
        'dropCAIXAPC1SATCAMINHO
        '
        Me.dropCAIXAPC1SATCAMINHO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dropCAIXAPC1SATCAMINHO.FormattingEnabled = True
        Me.dropCAIXAPC1SATCAMINHO.Location = New System.Drawing.Point(93, 149)
        Me.dropCAIXAPC1SATCAMINHO.Name = "dropCAIXAPC1SATCAMINHO"
        Me.dropCAIXAPC1SATCAMINHO.Size = New System.Drawing.Size(56, 21)
        Me.dropCAIXAPC1SATCAMINHO.TabIndex = 209
        '
        'frm_config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(761, 619)
        Me.ControlBox = False
        Me.Controls.Add(Me.btAddPC)
        Me.Controls.Add(Me.btFechar)
        Me.Controls.Add(Me.TabControlConfiguracoes)
        Me.Controls.Add(Me.btOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_config"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "  "
        Me.TabControlConfiguracoes.ResumeLayout(False)
        Me.textSKUPizzaMeio.ResumeLayout(False)
        Me.textSKUPizzaMeio.PerformLayout()
        Me.TabPageSATCFE.ResumeLayout(False)
        Me.GroupBoxSAT2.ResumeLayout(False)
        Me.GroupBoxSAT2.PerformLayout()
        Me.GroupBoxSAT1.ResumeLayout(False)
        Me.GroupBoxSAT1.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.ResumeLayout(False)
        Me.TabPageCLOUDBANCODEDADOSINTEGRACOES.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPagePC1.ResumeLayout(False)
        Me.TabPagePC1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
