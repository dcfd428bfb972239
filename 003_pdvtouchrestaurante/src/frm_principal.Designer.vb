Partial Class frm_principal
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_principal))
        Me.dropGargons = New System.Windows.Forms.ComboBox()
        Me.btBuscarProduto = New System.Windows.Forms.Button()
        Me.textTotalItem = New System.Windows.Forms.TextBox()
        Me.textQtdItem = New System.Windows.Forms.TextBox()
        Me.textPrecoItem = New System.Windows.Forms.TextBox()
        Me.textCodigoEANItem = New System.Windows.Forms.TextBox()
        Me.textNumeroMesaComanda = New System.Windows.Forms.TextBox()
        Me.panelTotaliza = New System.Windows.Forms.Panel()
        Me.lblTotaisMesaComanda = New System.Windows.Forms.Label()
        Me.lblControle = New System.Windows.Forms.Label()
        Me.panelTTItensHistoricoItensAtivos = New System.Windows.Forms.Panel()
        Me.lblTTItensAtivos = New System.Windows.Forms.Label()
        Me.lblTituloMesaComanda = New System.Windows.Forms.Label()
        Me.lblTituloTextBoxCodigoEan = New System.Windows.Forms.Label()
        Me.lblTTPrecoItem = New System.Windows.Forms.Label()
        Me.lblTTQTDItem = New System.Windows.Forms.Label()
        Me.lblTTTotalItem = New System.Windows.Forms.Label()
        Me.panelSinalizaStatusMesa = New System.Windows.Forms.Panel()
        Me.gdvItensAtivos = New System.Windows.Forms.DataGridView()
        Me.Excluir = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.EanProduto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NomeProduto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrecoProduto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Qtd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QTDADICIONAISDELIVERY = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.SubTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PedidoMC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdSku = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemSequencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdPedidoDelivery = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PagaTaxaServicoSIMNAO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ValorTaxaServico = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btFuncoes = New System.Windows.Forms.Button()
        Me.gdvHistoricoMesaComanda = New System.Windows.Forms.DataGridView()
        Me.EanProdutoGDV2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NomeProdutoGDV2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrecoProdutoGDV2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QtdGDV2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GarcomAtendimentoGDV2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataHoraPedidoGDV2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Taxa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QtdAdicionais = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ValorTotalAdicionais = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Status = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdPedido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblTTHistoricoPedidoMesa = New System.Windows.Forms.Label()
        Me.panelTTItensHistoricoPedidos = New System.Windows.Forms.Panel()
        Me.btAcoes = New System.Windows.Forms.Button()
        Me.lblHora = New System.Windows.Forms.Label()
        Me.TimerHorarioExibe = New System.Windows.Forms.Timer(Me.components)
        Me.lblNomeItemBusca = New System.Windows.Forms.Label()
        Me.lblSatFiscal = New System.Windows.Forms.Label()
        Me.lblNomeComputador = New System.Windows.Forms.Label()
        Me.lblInfoImpressoraFiscal = New System.Windows.Forms.Label()
        Me.lblMsgUsuarioRodape = New System.Windows.Forms.Label()
        Me.btImpressorFiscal = New System.Windows.Forms.Button()
        Me.btVisualizaMCDelivery = New System.Windows.Forms.Button()
        Me.btListarDelivery = New System.Windows.Forms.Button()
        Me.lblTotalMC = New System.Windows.Forms.Label()
        Me.btNovoDelivery = New System.Windows.Forms.Button()
        Me.panelAdicionaisDisponiveis = New System.Windows.Forms.Panel()
        Me.btPaginaProximaItensAtivos = New System.Windows.Forms.Button()
        Me.btPaginaUltimaItensAtivos = New System.Windows.Forms.Button()
        Me.btPaginaAnteriorItensAtivos = New System.Windows.Forms.Button()
        Me.textPaginacaoItensAtivos = New System.Windows.Forms.TextBox()
        Me.btPaginaPrimeiraItensAtivos = New System.Windows.Forms.Button()
        Me.panelPaginacaoItensAtivos = New System.Windows.Forms.Panel()
        Me.panelMesasComandasAbertasProdutos = New System.Windows.Forms.Panel()
        Me.panelTituloOpcionaisDisponiveis = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelTituloMCProdutos = New System.Windows.Forms.Panel()
        Me.lblTituloMC = New System.Windows.Forms.Label()
        Me.TimerCarregaMesasComandasAbertasFechadas = New System.Windows.Forms.Timer(Me.components)
        Me.lblNumeroControleExibir = New System.Windows.Forms.Label()
        Me.lblNMC = New System.Windows.Forms.Label()
        Me.panelExibeNumeroMC = New System.Windows.Forms.Panel()
        Me.panelEsquerdaDetalhaProdutoMC = New System.Windows.Forms.Panel()
        Me.btBuscaProdutosRapidos = New System.Windows.Forms.Button()
        Me.btQtdMaiorQueUM = New System.Windows.Forms.Button()
        Me.lblQtdMC = New System.Windows.Forms.Label()
        Me.panelTotal = New System.Windows.Forms.Panel()
        Me.panelControlesCentral = New System.Windows.Forms.Panel()
        Me.btVisualizaMesasComandas = New System.Windows.Forms.Button()
        Me.btPagtoMulti = New System.Windows.Forms.Button()
        Me.btAberturaFechamentoOperador = New System.Windows.Forms.Button()
        Me.btViagem = New System.Windows.Forms.Button()
        Me.lblQTDBox = New System.Windows.Forms.Label()
        Me.btAdicionaPedido = New System.Windows.Forms.Button()
        Me.btLimpar = New System.Windows.Forms.Button()
        Me.btFecharMesa = New System.Windows.Forms.Button()
        Me.BackgroundWorkerEnviarRegistros = New System.ComponentModel.BackgroundWorker()
        Me.TimerEnviaRegistros = New System.Windows.Forms.Timer(Me.components)
        Me.TimerSAT = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorkerSATFISCAL = New System.ComponentModel.BackgroundWorker()
        Me.TimerVerificaStatusOrganizacao = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorkerVerificaStatusOrganizacao = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorkerIntegraSelleRio = New System.ComponentModel.BackgroundWorker()
        Me.TimerIntegraMobile = New System.Windows.Forms.Timer(Me.components)
        Me.textPaginacaoHistorico = New System.Windows.Forms.TextBox()
        Me.btPaginaProximaHistorico = New System.Windows.Forms.Button()
        Me.btPaginaPrimeiraHistorico = New System.Windows.Forms.Button()
        Me.btPaginaAnteriorHistorico = New System.Windows.Forms.Button()
        Me.btPaginaUltimaHistorico = New System.Windows.Forms.Button()
        Me.panelPaginacaoItensHistorico = New System.Windows.Forms.Panel()
        Me.TimerAtualizaEstoqueItens = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorkerAtualizaEstoqueProdutos = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorkerIntegraBackup = New System.ComponentModel.BackgroundWorker()
        Me.timerIntegracaoBK = New System.Windows.Forms.Timer(Me.components)
        Me.panelPrincipalRodape = New System.Windows.Forms.TableLayoutPanel()
        Me.lblVersaoSistema = New System.Windows.Forms.Label()
        Me.panelTotaliza.SuspendLayout()
        Me.panelTTItensHistoricoItensAtivos.SuspendLayout()
        CType(Me.gdvItensAtivos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gdvHistoricoMesaComanda, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelTTItensHistoricoPedidos.SuspendLayout()
        Me.panelPaginacaoItensAtivos.SuspendLayout()
        Me.panelTituloOpcionaisDisponiveis.SuspendLayout()
        Me.PanelTituloMCProdutos.SuspendLayout()
        Me.panelExibeNumeroMC.SuspendLayout()
        Me.panelEsquerdaDetalhaProdutoMC.SuspendLayout()
        Me.panelTotal.SuspendLayout()
        Me.panelControlesCentral.SuspendLayout()
        Me.panelPaginacaoItensHistorico.SuspendLayout()
        Me.panelPrincipalRodape.SuspendLayout()
        Me.SuspendLayout()
        '
        'dropGargons
        '
        Me.dropGargons.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dropGargons.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dropGargons.FormattingEnabled = True
        Me.dropGargons.Location = New System.Drawing.Point(0, 118)
        Me.dropGargons.Name = "dropGargons"
        Me.dropGargons.Size = New System.Drawing.Size(270, 39)
        Me.dropGargons.TabIndex = 6
        '
        'btBuscarProduto
        '
        Me.btBuscarProduto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btBuscarProduto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btBuscarProduto.Location = New System.Drawing.Point(274, 19)
        Me.btBuscarProduto.Name = "btBuscarProduto"
        Me.btBuscarProduto.Size = New System.Drawing.Size(94, 38)
        Me.btBuscarProduto.TabIndex = 7
        Me.btBuscarProduto.TabStop = False
        Me.btBuscarProduto.Text = "Buscar Produto"
        Me.btBuscarProduto.UseVisualStyleBackColor = True
        '
        'textTotalItem
        '
        Me.textTotalItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textTotalItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textTotalItem.Location = New System.Drawing.Point(233, 74)
        Me.textTotalItem.Name = "textTotalItem"
        Me.textTotalItem.ReadOnly = True
        Me.textTotalItem.Size = New System.Drawing.Size(135, 38)
        Me.textTotalItem.TabIndex = 5
        '
        'textQtdItem
        '
        Me.textQtdItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textQtdItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textQtdItem.Location = New System.Drawing.Point(138, 74)
        Me.textQtdItem.Name = "textQtdItem"
        Me.textQtdItem.Size = New System.Drawing.Size(84, 38)
        Me.textQtdItem.TabIndex = 4
        '
        'textPrecoItem
        '
        Me.textPrecoItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textPrecoItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textPrecoItem.Location = New System.Drawing.Point(0, 74)
        Me.textPrecoItem.Name = "textPrecoItem"
        Me.textPrecoItem.Size = New System.Drawing.Size(133, 38)
        Me.textPrecoItem.TabIndex = 3
        '
        'textCodigoEANItem
        '
        Me.textCodigoEANItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textCodigoEANItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textCodigoEANItem.Location = New System.Drawing.Point(77, 19)
        Me.textCodigoEANItem.Name = "textCodigoEANItem"
        Me.textCodigoEANItem.Size = New System.Drawing.Size(193, 38)
        Me.textCodigoEANItem.TabIndex = 1
        '
        'textNumeroMesaComanda
        '
        Me.textNumeroMesaComanda.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.textNumeroMesaComanda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textNumeroMesaComanda.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textNumeroMesaComanda.Location = New System.Drawing.Point(0, 19)
        Me.textNumeroMesaComanda.MaxLength = 4
        Me.textNumeroMesaComanda.Name = "textNumeroMesaComanda"
        Me.textNumeroMesaComanda.Size = New System.Drawing.Size(71, 38)
        Me.textNumeroMesaComanda.TabIndex = 0
        '
        'panelTotaliza
        '
        Me.panelTotaliza.BackColor = System.Drawing.Color.Green
        Me.panelTotaliza.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelTotaliza.Controls.Add(Me.lblTotaisMesaComanda)
        Me.panelTotaliza.Location = New System.Drawing.Point(373, 0)
        Me.panelTotaliza.Name = "panelTotaliza"
        Me.panelTotaliza.Size = New System.Drawing.Size(208, 49)
        Me.panelTotaliza.TabIndex = 0
        '
        'lblTotaisMesaComanda
        '
        Me.lblTotaisMesaComanda.AutoSize = True
        Me.lblTotaisMesaComanda.Font = New System.Drawing.Font("Microsoft Tai Le", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotaisMesaComanda.ForeColor = System.Drawing.Color.White
        Me.lblTotaisMesaComanda.Location = New System.Drawing.Point(2, 2)
        Me.lblTotaisMesaComanda.Name = "lblTotaisMesaComanda"
        Me.lblTotaisMesaComanda.Size = New System.Drawing.Size(172, 19)
        Me.lblTotaisMesaComanda.TabIndex = 0
        Me.lblTotaisMesaComanda.Text = "lblTotaisMesaComanda"
        '
        'lblControle
        '
        Me.lblControle.AutoSize = True
        Me.lblControle.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblControle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblControle.Location = New System.Drawing.Point(-3, 167)
        Me.lblControle.Name = "lblControle"
        Me.lblControle.Size = New System.Drawing.Size(61, 17)
        Me.lblControle.TabIndex = 0
        Me.lblControle.Text = "Controle"
        '
        'panelTTItensHistoricoItensAtivos
        '
        Me.panelTTItensHistoricoItensAtivos.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.panelTTItensHistoricoItensAtivos.Controls.Add(Me.lblTTItensAtivos)
        Me.panelTTItensHistoricoItensAtivos.Location = New System.Drawing.Point(12, 516)
        Me.panelTTItensHistoricoItensAtivos.Name = "panelTTItensHistoricoItensAtivos"
        Me.panelTTItensHistoricoItensAtivos.Size = New System.Drawing.Size(581, 22)
        Me.panelTTItensHistoricoItensAtivos.TabIndex = 0
        '
        'lblTTItensAtivos
        '
        Me.lblTTItensAtivos.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblTTItensAtivos.AutoSize = True
        Me.lblTTItensAtivos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTTItensAtivos.ForeColor = System.Drawing.Color.White
        Me.lblTTItensAtivos.Location = New System.Drawing.Point(249, 1)
        Me.lblTTItensAtivos.Name = "lblTTItensAtivos"
        Me.lblTTItensAtivos.Size = New System.Drawing.Size(92, 20)
        Me.lblTTItensAtivos.TabIndex = 0
        Me.lblTTItensAtivos.Text = "Itens Ativos"
        Me.lblTTItensAtivos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTituloMesaComanda
        '
        Me.lblTituloMesaComanda.AutoSize = True
        Me.lblTituloMesaComanda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTituloMesaComanda.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblTituloMesaComanda.Location = New System.Drawing.Point(-2, 3)
        Me.lblTituloMesaComanda.Name = "lblTituloMesaComanda"
        Me.lblTituloMesaComanda.Size = New System.Drawing.Size(47, 13)
        Me.lblTituloMesaComanda.TabIndex = 12
        Me.lblTituloMesaComanda.Text = "lblNMC"
        '
        'lblTituloTextBoxCodigoEan
        '
        Me.lblTituloTextBoxCodigoEan.AutoSize = True
        Me.lblTituloTextBoxCodigoEan.Location = New System.Drawing.Point(76, 3)
        Me.lblTituloTextBoxCodigoEan.Name = "lblTituloTextBoxCodigoEan"
        Me.lblTituloTextBoxCodigoEan.Size = New System.Drawing.Size(78, 13)
        Me.lblTituloTextBoxCodigoEan.TabIndex = 13
        Me.lblTituloTextBoxCodigoEan.Text = "Código do Item"
        '
        'lblTTPrecoItem
        '
        Me.lblTTPrecoItem.AutoSize = True
        Me.lblTTPrecoItem.Location = New System.Drawing.Point(-2, 58)
        Me.lblTTPrecoItem.Name = "lblTTPrecoItem"
        Me.lblTTPrecoItem.Size = New System.Drawing.Size(73, 13)
        Me.lblTTPrecoItem.TabIndex = 14
        Me.lblTTPrecoItem.Text = "Preço do Item"
        '
        'lblTTQTDItem
        '
        Me.lblTTQTDItem.AutoSize = True
        Me.lblTTQTDItem.Location = New System.Drawing.Point(135, 58)
        Me.lblTTQTDItem.Name = "lblTTQTDItem"
        Me.lblTTQTDItem.Size = New System.Drawing.Size(62, 13)
        Me.lblTTQTDItem.TabIndex = 0
        Me.lblTTQTDItem.Text = "Qtd do Item"
        '
        'lblTTTotalItem
        '
        Me.lblTTTotalItem.AutoSize = True
        Me.lblTTTotalItem.Location = New System.Drawing.Point(229, 59)
        Me.lblTTTotalItem.Name = "lblTTTotalItem"
        Me.lblTTTotalItem.Size = New System.Drawing.Size(69, 13)
        Me.lblTTTotalItem.TabIndex = 0
        Me.lblTTTotalItem.Text = "Total do Item"
        '
        'panelSinalizaStatusMesa
        '
        Me.panelSinalizaStatusMesa.Location = New System.Drawing.Point(274, 163)
        Me.panelSinalizaStatusMesa.Name = "panelSinalizaStatusMesa"
        Me.panelSinalizaStatusMesa.Size = New System.Drawing.Size(94, 31)
        Me.panelSinalizaStatusMesa.TabIndex = 0
        '
        'gdvItensAtivos
        '
        Me.gdvItensAtivos.AllowUserToAddRows = False
        Me.gdvItensAtivos.AllowUserToDeleteRows = False
        Me.gdvItensAtivos.AllowUserToResizeColumns = False
        Me.gdvItensAtivos.AllowUserToResizeRows = False
        Me.gdvItensAtivos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gdvItensAtivos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gdvItensAtivos.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gdvItensAtivos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.gdvItensAtivos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gdvItensAtivos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Excluir, Me.EanProduto, Me.NomeProduto, Me.PrecoProduto, Me.Qtd, Me.QTDADICIONAISDELIVERY, Me.SubTotal, Me.PedidoMC, Me.IdSku, Me.ItemSequencia, Me.IdPedidoDelivery, Me.PagaTaxaServicoSIMNAO, Me.ValorTaxaServico})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gdvItensAtivos.DefaultCellStyle = DataGridViewCellStyle2
        Me.gdvItensAtivos.EnableHeadersVisualStyles = False
        Me.gdvItensAtivos.Location = New System.Drawing.Point(11, 542)
        Me.gdvItensAtivos.Name = "gdvItensAtivos"
        Me.gdvItensAtivos.RowHeadersVisible = False
        Me.gdvItensAtivos.RowHeadersWidth = 62
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.gdvItensAtivos.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.gdvItensAtivos.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.gdvItensAtivos.Size = New System.Drawing.Size(560, 124)
        Me.gdvItensAtivos.TabIndex = 0
        Me.gdvItensAtivos.TabStop = False
        '
        'Excluir
        '
        Me.Excluir.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Excluir.DataPropertyName = "Item"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Padding = New System.Windows.Forms.Padding(2)
        Me.Excluir.DefaultCellStyle = DataGridViewCellStyle4
        Me.Excluir.HeaderText = "Excluir"
        Me.Excluir.MinimumWidth = 8
        Me.Excluir.Name = "Excluir"
        Me.Excluir.Width = 44
        '
        'EanProduto
        '
        Me.EanProduto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.EanProduto.DataPropertyName = "EanProduto"
        Me.EanProduto.HeaderText = "Código"
        Me.EanProduto.MinimumWidth = 8
        Me.EanProduto.Name = "EanProduto"
        Me.EanProduto.ReadOnly = True
        Me.EanProduto.Width = 65
        '
        'NomeProduto
        '
        Me.NomeProduto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.NomeProduto.DataPropertyName = "NomeProduto"
        Me.NomeProduto.HeaderText = "Produto"
        Me.NomeProduto.MinimumWidth = 8
        Me.NomeProduto.Name = "NomeProduto"
        Me.NomeProduto.ReadOnly = True
        '
        'PrecoProduto
        '
        Me.PrecoProduto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.PrecoProduto.DataPropertyName = "PrecoProduto"
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.PrecoProduto.DefaultCellStyle = DataGridViewCellStyle5
        Me.PrecoProduto.HeaderText = "Preço"
        Me.PrecoProduto.MinimumWidth = 8
        Me.PrecoProduto.Name = "PrecoProduto"
        Me.PrecoProduto.ReadOnly = True
        '
        'Qtd
        '
        Me.Qtd.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Qtd.DataPropertyName = "Qtd"
        Me.Qtd.HeaderText = "Qtd"
        Me.Qtd.MinimumWidth = 8
        Me.Qtd.Name = "Qtd"
        Me.Qtd.ReadOnly = True
        '
        'QTDADICIONAISDELIVERY
        '
        Me.QTDADICIONAISDELIVERY.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.QTDADICIONAISDELIVERY.DataPropertyName = "QtdAdicionais"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Padding = New System.Windows.Forms.Padding(2)
        Me.QTDADICIONAISDELIVERY.DefaultCellStyle = DataGridViewCellStyle6
        Me.QTDADICIONAISDELIVERY.HeaderText = "Adicionais [Qtd]"
        Me.QTDADICIONAISDELIVERY.MinimumWidth = 8
        Me.QTDADICIONAISDELIVERY.Name = "QTDADICIONAISDELIVERY"
        Me.QTDADICIONAISDELIVERY.ReadOnly = True
        Me.QTDADICIONAISDELIVERY.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.QTDADICIONAISDELIVERY.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.QTDADICIONAISDELIVERY.Width = 97
        '
        'SubTotal
        '
        Me.SubTotal.DataPropertyName = "SubTotal"
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.SubTotal.DefaultCellStyle = DataGridViewCellStyle7
        Me.SubTotal.HeaderText = "SubTotal"
        Me.SubTotal.MinimumWidth = 8
        Me.SubTotal.Name = "SubTotal"
        '
        'PedidoMC
        '
        Me.PedidoMC.DataPropertyName = "IdPedido"
        Me.PedidoMC.HeaderText = "PedidoMC"
        Me.PedidoMC.MinimumWidth = 8
        Me.PedidoMC.Name = "PedidoMC"
        Me.PedidoMC.ReadOnly = True
        Me.PedidoMC.Visible = False
        '
        'IdSku
        '
        Me.IdSku.DataPropertyName = "IdSku"
        Me.IdSku.HeaderText = "IdSku"
        Me.IdSku.MinimumWidth = 8
        Me.IdSku.Name = "IdSku"
        Me.IdSku.ReadOnly = True
        Me.IdSku.Visible = False
        '
        'ItemSequencia
        '
        Me.ItemSequencia.DataPropertyName = "Item"
        Me.ItemSequencia.HeaderText = "ItemSequencia"
        Me.ItemSequencia.MinimumWidth = 8
        Me.ItemSequencia.Name = "ItemSequencia"
        Me.ItemSequencia.Visible = False
        '
        'IdPedidoDelivery
        '
        Me.IdPedidoDelivery.DataPropertyName = "IdPedido"
        Me.IdPedidoDelivery.HeaderText = "IdPedidoDelivery"
        Me.IdPedidoDelivery.MinimumWidth = 8
        Me.IdPedidoDelivery.Name = "IdPedidoDelivery"
        Me.IdPedidoDelivery.ReadOnly = True
        Me.IdPedidoDelivery.Visible = False
        '
        'PagaTaxaServicoSIMNAO
        '
        Me.PagaTaxaServicoSIMNAO.DataPropertyName = "PagaTaxaServicoSIMNAO"
        Me.PagaTaxaServicoSIMNAO.HeaderText = "PagaTaxaServicoSIMNAO"
        Me.PagaTaxaServicoSIMNAO.MinimumWidth = 8
        Me.PagaTaxaServicoSIMNAO.Name = "PagaTaxaServicoSIMNAO"
        Me.PagaTaxaServicoSIMNAO.ReadOnly = True
        Me.PagaTaxaServicoSIMNAO.Visible = False
        '
        'ValorTaxaServico
        '
        Me.ValorTaxaServico.DataPropertyName = "ValorTaxaServico"
        Me.ValorTaxaServico.HeaderText = "ValorTaxaServico"
        Me.ValorTaxaServico.MinimumWidth = 8
        Me.ValorTaxaServico.Name = "ValorTaxaServico"
        Me.ValorTaxaServico.ReadOnly = True
        Me.ValorTaxaServico.Visible = False
        '
        'btFuncoes
        '
        Me.btFuncoes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btFuncoes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btFuncoes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFuncoes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFuncoes.Location = New System.Drawing.Point(909, 54)
        Me.btFuncoes.Name = "btFuncoes"
        Me.btFuncoes.Size = New System.Drawing.Size(99, 40)
        Me.btFuncoes.TabIndex = 20
        Me.btFuncoes.Text = "Funções Administrativas"
        Me.btFuncoes.UseVisualStyleBackColor = True
        '
        'gdvHistoricoMesaComanda
        '
        Me.gdvHistoricoMesaComanda.AllowUserToAddRows = False
        Me.gdvHistoricoMesaComanda.AllowUserToDeleteRows = False
        Me.gdvHistoricoMesaComanda.AllowUserToResizeColumns = False
        Me.gdvHistoricoMesaComanda.AllowUserToResizeRows = False
        Me.gdvHistoricoMesaComanda.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gdvHistoricoMesaComanda.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gdvHistoricoMesaComanda.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gdvHistoricoMesaComanda.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.gdvHistoricoMesaComanda.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gdvHistoricoMesaComanda.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.EanProdutoGDV2, Me.NomeProdutoGDV2, Me.PrecoProdutoGDV2, Me.QtdGDV2, Me.GarcomAtendimentoGDV2, Me.DataHoraPedidoGDV2, Me.Taxa, Me.QtdAdicionais, Me.ValorTotalAdicionais, Me.Status, Me.IdPedido})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gdvHistoricoMesaComanda.DefaultCellStyle = DataGridViewCellStyle9
        Me.gdvHistoricoMesaComanda.EnableHeadersVisualStyles = False
        Me.gdvHistoricoMesaComanda.Location = New System.Drawing.Point(601, 542)
        Me.gdvHistoricoMesaComanda.MultiSelect = False
        Me.gdvHistoricoMesaComanda.Name = "gdvHistoricoMesaComanda"
        Me.gdvHistoricoMesaComanda.RowHeadersVisible = False
        Me.gdvHistoricoMesaComanda.RowHeadersWidth = 62
        Me.gdvHistoricoMesaComanda.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.White
        Me.gdvHistoricoMesaComanda.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.gdvHistoricoMesaComanda.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.gdvHistoricoMesaComanda.Size = New System.Drawing.Size(389, 124)
        Me.gdvHistoricoMesaComanda.TabIndex = 0
        Me.gdvHistoricoMesaComanda.TabStop = False
        '
        'EanProdutoGDV2
        '
        Me.EanProdutoGDV2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.EanProdutoGDV2.DataPropertyName = "EanProduto"
        Me.EanProdutoGDV2.FillWeight = 120.0!
        Me.EanProdutoGDV2.HeaderText = "Código"
        Me.EanProdutoGDV2.MinimumWidth = 8
        Me.EanProdutoGDV2.Name = "EanProdutoGDV2"
        Me.EanProdutoGDV2.ReadOnly = True
        Me.EanProdutoGDV2.Width = 65
        '
        'NomeProdutoGDV2
        '
        Me.NomeProdutoGDV2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.NomeProdutoGDV2.DataPropertyName = "NomeProduto"
        Me.NomeProdutoGDV2.HeaderText = "Produto"
        Me.NomeProdutoGDV2.MinimumWidth = 50
        Me.NomeProdutoGDV2.Name = "NomeProdutoGDV2"
        Me.NomeProdutoGDV2.ReadOnly = True
        '
        'PrecoProdutoGDV2
        '
        Me.PrecoProdutoGDV2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.PrecoProdutoGDV2.DataPropertyName = "PrecoProduto"
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.PrecoProdutoGDV2.DefaultCellStyle = DataGridViewCellStyle10
        Me.PrecoProdutoGDV2.HeaderText = "Preço"
        Me.PrecoProdutoGDV2.MinimumWidth = 8
        Me.PrecoProdutoGDV2.Name = "PrecoProdutoGDV2"
        Me.PrecoProdutoGDV2.ReadOnly = True
        Me.PrecoProdutoGDV2.Width = 60
        '
        'QtdGDV2
        '
        Me.QtdGDV2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.QtdGDV2.DataPropertyName = "Qtd"
        Me.QtdGDV2.HeaderText = "Qtd"
        Me.QtdGDV2.MinimumWidth = 8
        Me.QtdGDV2.Name = "QtdGDV2"
        Me.QtdGDV2.ReadOnly = True
        Me.QtdGDV2.Width = 49
        '
        'GarcomAtendimentoGDV2
        '
        Me.GarcomAtendimentoGDV2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.GarcomAtendimentoGDV2.DataPropertyName = "GarcomAtendimento"
        Me.GarcomAtendimentoGDV2.HeaderText = "Garçom"
        Me.GarcomAtendimentoGDV2.MinimumWidth = 8
        Me.GarcomAtendimentoGDV2.Name = "GarcomAtendimentoGDV2"
        Me.GarcomAtendimentoGDV2.ReadOnly = True
        Me.GarcomAtendimentoGDV2.Width = 69
        '
        'DataHoraPedidoGDV2
        '
        Me.DataHoraPedidoGDV2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataHoraPedidoGDV2.DataPropertyName = "DataHoraPedido"
        Me.DataHoraPedidoGDV2.HeaderText = "Data Hora"
        Me.DataHoraPedidoGDV2.MinimumWidth = 8
        Me.DataHoraPedidoGDV2.Name = "DataHoraPedidoGDV2"
        Me.DataHoraPedidoGDV2.ReadOnly = True
        Me.DataHoraPedidoGDV2.Width = 81
        '
        'Taxa
        '
        Me.Taxa.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Taxa.DataPropertyName = "ValorTaxaServico"
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.Taxa.DefaultCellStyle = DataGridViewCellStyle11
        Me.Taxa.HeaderText = "Taxa"
        Me.Taxa.MinimumWidth = 8
        Me.Taxa.Name = "Taxa"
        Me.Taxa.ReadOnly = True
        Me.Taxa.Width = 56
        '
        'QtdAdicionais
        '
        Me.QtdAdicionais.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.QtdAdicionais.DataPropertyName = "QtdAdicionais"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.Padding = New System.Windows.Forms.Padding(2)
        Me.QtdAdicionais.DefaultCellStyle = DataGridViewCellStyle12
        Me.QtdAdicionais.HeaderText = "Ad"
        Me.QtdAdicionais.MinimumWidth = 8
        Me.QtdAdicionais.Name = "QtdAdicionais"
        Me.QtdAdicionais.ReadOnly = True
        Me.QtdAdicionais.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.QtdAdicionais.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.QtdAdicionais.Width = 45
        '
        'ValorTotalAdicionais
        '
        Me.ValorTotalAdicionais.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ValorTotalAdicionais.DataPropertyName = "ValorTotalAdicionais"
        DataGridViewCellStyle13.Format = "N2"
        DataGridViewCellStyle13.NullValue = Nothing
        Me.ValorTotalAdicionais.DefaultCellStyle = DataGridViewCellStyle13
        Me.ValorTotalAdicionais.HeaderText = "Total Ad"
        Me.ValorTotalAdicionais.MinimumWidth = 8
        Me.ValorTotalAdicionais.Name = "ValorTotalAdicionais"
        Me.ValorTotalAdicionais.ReadOnly = True
        Me.ValorTotalAdicionais.Width = 72
        '
        'Status
        '
        Me.Status.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Status.DataPropertyName = "Status"
        Me.Status.HeaderText = "Status"
        Me.Status.MinimumWidth = 8
        Me.Status.Name = "Status"
        Me.Status.ReadOnly = True
        Me.Status.Width = 62
        '
        'IdPedido
        '
        Me.IdPedido.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.IdPedido.DataPropertyName = "IdPedido"
        Me.IdPedido.HeaderText = "Pedido"
        Me.IdPedido.MinimumWidth = 8
        Me.IdPedido.Name = "IdPedido"
        Me.IdPedido.ReadOnly = True
        Me.IdPedido.Visible = False
        Me.IdPedido.Width = 65
        '
        'lblTTHistoricoPedidoMesa
        '
        Me.lblTTHistoricoPedidoMesa.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblTTHistoricoPedidoMesa.AutoSize = True
        Me.lblTTHistoricoPedidoMesa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTTHistoricoPedidoMesa.ForeColor = System.Drawing.Color.White
        Me.lblTTHistoricoPedidoMesa.Location = New System.Drawing.Point(130, 1)
        Me.lblTTHistoricoPedidoMesa.Name = "lblTTHistoricoPedidoMesa"
        Me.lblTTHistoricoPedidoMesa.Size = New System.Drawing.Size(227, 20)
        Me.lblTTHistoricoPedidoMesa.TabIndex = 0
        Me.lblTTHistoricoPedidoMesa.Text = "Histórico dos Pedidos da Mesa"
        '
        'panelTTItensHistoricoPedidos
        '
        Me.panelTTItensHistoricoPedidos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelTTItensHistoricoPedidos.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.panelTTItensHistoricoPedidos.Controls.Add(Me.lblTTHistoricoPedidoMesa)
        Me.panelTTItensHistoricoPedidos.Location = New System.Drawing.Point(601, 516)
        Me.panelTTItensHistoricoPedidos.Name = "panelTTItensHistoricoPedidos"
        Me.panelTTItensHistoricoPedidos.Size = New System.Drawing.Size(419, 22)
        Me.panelTTItensHistoricoPedidos.TabIndex = 0
        '
        'btAcoes
        '
        Me.btAcoes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btAcoes.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btAcoes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btAcoes.Location = New System.Drawing.Point(0, 54)
        Me.btAcoes.Name = "btAcoes"
        Me.btAcoes.Size = New System.Drawing.Size(110, 40)
        Me.btAcoes.TabIndex = 10
        Me.btAcoes.Text = "Ações"
        Me.btAcoes.UseVisualStyleBackColor = True
        '
        'lblHora
        '
        Me.lblHora.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHora.AutoSize = True
        Me.lblHora.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHora.ForeColor = System.Drawing.Color.White
        Me.lblHora.Location = New System.Drawing.Point(863, 4)
        Me.lblHora.Name = "lblHora"
        Me.lblHora.Size = New System.Drawing.Size(166, 20)
        Me.lblHora.TabIndex = 0
        Me.lblHora.Text = "lblHora"
        Me.lblHora.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TimerHorarioExibe
        '
        Me.TimerHorarioExibe.Enabled = True
        Me.TimerHorarioExibe.Interval = 30000
        '
        'lblNomeItemBusca
        '
        Me.lblNomeItemBusca.AutoSize = True
        Me.lblNomeItemBusca.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblNomeItemBusca.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeItemBusca.ForeColor = System.Drawing.Color.White
        Me.lblNomeItemBusca.Location = New System.Drawing.Point(-4, 201)
        Me.lblNomeItemBusca.Name = "lblNomeItemBusca"
        Me.lblNomeItemBusca.Size = New System.Drawing.Size(158, 22)
        Me.lblNomeItemBusca.TabIndex = 0
        Me.lblNomeItemBusca.Text = "lblNomeItemBusca"
        '
        'lblSatFiscal
        '
        Me.lblSatFiscal.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSatFiscal.AutoSize = True
        Me.lblSatFiscal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSatFiscal.ForeColor = System.Drawing.Color.White
        Me.lblSatFiscal.Location = New System.Drawing.Point(519, 7)
        Me.lblSatFiscal.Name = "lblSatFiscal"
        Me.lblSatFiscal.Size = New System.Drawing.Size(166, 13)
        Me.lblSatFiscal.TabIndex = 2
        Me.lblSatFiscal.Text = "lblSatFiscal"
        '
        'lblNomeComputador
        '
        Me.lblNomeComputador.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNomeComputador.AutoSize = True
        Me.lblNomeComputador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeComputador.ForeColor = System.Drawing.Color.White
        Me.lblNomeComputador.Location = New System.Drawing.Point(691, 7)
        Me.lblNomeComputador.Name = "lblNomeComputador"
        Me.lblNomeComputador.Size = New System.Drawing.Size(166, 13)
        Me.lblNomeComputador.TabIndex = 0
        Me.lblNomeComputador.Text = "lblNomeComputador"
        '
        'lblInfoImpressoraFiscal
        '
        Me.lblInfoImpressoraFiscal.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInfoImpressoraFiscal.AutoSize = True
        Me.lblInfoImpressoraFiscal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoImpressoraFiscal.ForeColor = System.Drawing.Color.White
        Me.lblInfoImpressoraFiscal.Location = New System.Drawing.Point(3, 7)
        Me.lblInfoImpressoraFiscal.Name = "lblInfoImpressoraFiscal"
        Me.lblInfoImpressoraFiscal.Size = New System.Drawing.Size(166, 13)
        Me.lblInfoImpressoraFiscal.TabIndex = 0
        Me.lblInfoImpressoraFiscal.Text = "lblInfoImpressoraFiscal"
        '
        'lblMsgUsuarioRodape
        '
        Me.lblMsgUsuarioRodape.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMsgUsuarioRodape.AutoSize = True
        Me.lblMsgUsuarioRodape.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsgUsuarioRodape.ForeColor = System.Drawing.Color.White
        Me.lblMsgUsuarioRodape.Location = New System.Drawing.Point(347, 7)
        Me.lblMsgUsuarioRodape.Name = "lblMsgUsuarioRodape"
        Me.lblMsgUsuarioRodape.Size = New System.Drawing.Size(166, 13)
        Me.lblMsgUsuarioRodape.TabIndex = 0
        Me.lblMsgUsuarioRodape.Text = "lblMsgUsuarioRodape"
        '
        'btImpressorFiscal
        '
        Me.btImpressorFiscal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btImpressorFiscal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btImpressorFiscal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btImpressorFiscal.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btImpressorFiscal.Location = New System.Drawing.Point(909, 0)
        Me.btImpressorFiscal.Name = "btImpressorFiscal"
        Me.btImpressorFiscal.Size = New System.Drawing.Size(99, 40)
        Me.btImpressorFiscal.TabIndex = 15
        Me.btImpressorFiscal.Text = "Funções Extras"
        Me.btImpressorFiscal.UseVisualStyleBackColor = True
        '
        'btVisualizaMCDelivery
        '
        Me.btVisualizaMCDelivery.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btVisualizaMCDelivery.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btVisualizaMCDelivery.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btVisualizaMCDelivery.Location = New System.Drawing.Point(695, 0)
        Me.btVisualizaMCDelivery.Name = "btVisualizaMCDelivery"
        Me.btVisualizaMCDelivery.Size = New System.Drawing.Size(99, 40)
        Me.btVisualizaMCDelivery.TabIndex = 13
        Me.btVisualizaMCDelivery.Text = "Visualiza"
        Me.btVisualizaMCDelivery.UseVisualStyleBackColor = True
        '
        'btListarDelivery
        '
        Me.btListarDelivery.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btListarDelivery.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btListarDelivery.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btListarDelivery.Location = New System.Drawing.Point(589, 54)
        Me.btListarDelivery.Name = "btListarDelivery"
        Me.btListarDelivery.Size = New System.Drawing.Size(99, 40)
        Me.btListarDelivery.TabIndex = 16
        Me.btListarDelivery.Text = "Listar Delivery"
        Me.btListarDelivery.UseVisualStyleBackColor = True
        '
        'lblTotalMC
        '
        Me.lblTotalMC.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalMC.AutoSize = True
        Me.lblTotalMC.BackColor = System.Drawing.Color.Red
        Me.lblTotalMC.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalMC.ForeColor = System.Drawing.Color.White
        Me.lblTotalMC.Location = New System.Drawing.Point(6, 6)
        Me.lblTotalMC.Name = "lblTotalMC"
        Me.lblTotalMC.Size = New System.Drawing.Size(115, 26)
        Me.lblTotalMC.TabIndex = 0
        Me.lblTotalMC.Text = "lblTotalMC"
        '
        'btNovoDelivery
        '
        Me.btNovoDelivery.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btNovoDelivery.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNovoDelivery.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btNovoDelivery.Location = New System.Drawing.Point(589, 0)
        Me.btNovoDelivery.Name = "btNovoDelivery"
        Me.btNovoDelivery.Size = New System.Drawing.Size(99, 40)
        Me.btNovoDelivery.TabIndex = 12
        Me.btNovoDelivery.Text = "Delivery"
        Me.btNovoDelivery.UseVisualStyleBackColor = True
        '
        'panelAdicionaisDisponiveis
        '
        Me.panelAdicionaisDisponiveis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelAdicionaisDisponiveis.AutoScroll = True
        Me.panelAdicionaisDisponiveis.Location = New System.Drawing.Point(12, 321)
        Me.panelAdicionaisDisponiveis.Name = "panelAdicionaisDisponiveis"
        Me.panelAdicionaisDisponiveis.Size = New System.Drawing.Size(1008, 86)
        Me.panelAdicionaisDisponiveis.TabIndex = 0
        '
        'btPaginaProximaItensAtivos
        '
        Me.btPaginaProximaItensAtivos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btPaginaProximaItensAtivos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPaginaProximaItensAtivos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btPaginaProximaItensAtivos.Location = New System.Drawing.Point(1, 3)
        Me.btPaginaProximaItensAtivos.Name = "btPaginaProximaItensAtivos"
        Me.btPaginaProximaItensAtivos.Size = New System.Drawing.Size(25, 22)
        Me.btPaginaProximaItensAtivos.TabIndex = 55
        Me.btPaginaProximaItensAtivos.Text = ">"
        Me.btPaginaProximaItensAtivos.UseVisualStyleBackColor = True
        '
        'btPaginaUltimaItensAtivos
        '
        Me.btPaginaUltimaItensAtivos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btPaginaUltimaItensAtivos.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPaginaUltimaItensAtivos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btPaginaUltimaItensAtivos.Location = New System.Drawing.Point(1, 99)
        Me.btPaginaUltimaItensAtivos.Name = "btPaginaUltimaItensAtivos"
        Me.btPaginaUltimaItensAtivos.Size = New System.Drawing.Size(25, 22)
        Me.btPaginaUltimaItensAtivos.TabIndex = 52
        Me.btPaginaUltimaItensAtivos.Text = ">|"
        Me.btPaginaUltimaItensAtivos.UseVisualStyleBackColor = True
        '
        'btPaginaAnteriorItensAtivos
        '
        Me.btPaginaAnteriorItensAtivos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btPaginaAnteriorItensAtivos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPaginaAnteriorItensAtivos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btPaginaAnteriorItensAtivos.Location = New System.Drawing.Point(1, 28)
        Me.btPaginaAnteriorItensAtivos.Name = "btPaginaAnteriorItensAtivos"
        Me.btPaginaAnteriorItensAtivos.Size = New System.Drawing.Size(25, 22)
        Me.btPaginaAnteriorItensAtivos.TabIndex = 53
        Me.btPaginaAnteriorItensAtivos.Text = "<"
        Me.btPaginaAnteriorItensAtivos.UseVisualStyleBackColor = True
        '
        'textPaginacaoItensAtivos
        '
        Me.textPaginacaoItensAtivos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textPaginacaoItensAtivos.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textPaginacaoItensAtivos.Location = New System.Drawing.Point(1, 53)
        Me.textPaginacaoItensAtivos.Name = "textPaginacaoItensAtivos"
        Me.textPaginacaoItensAtivos.ReadOnly = True
        Me.textPaginacaoItensAtivos.Size = New System.Drawing.Size(25, 18)
        Me.textPaginacaoItensAtivos.TabIndex = 56
        '
        'btPaginaPrimeiraItensAtivos
        '
        Me.btPaginaPrimeiraItensAtivos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btPaginaPrimeiraItensAtivos.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPaginaPrimeiraItensAtivos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btPaginaPrimeiraItensAtivos.Location = New System.Drawing.Point(1, 74)
        Me.btPaginaPrimeiraItensAtivos.Name = "btPaginaPrimeiraItensAtivos"
        Me.btPaginaPrimeiraItensAtivos.Size = New System.Drawing.Size(25, 22)
        Me.btPaginaPrimeiraItensAtivos.TabIndex = 54
        Me.btPaginaPrimeiraItensAtivos.Text = "|<"
        Me.btPaginaPrimeiraItensAtivos.UseVisualStyleBackColor = True
        '
        'panelPaginacaoItensAtivos
        '
        Me.panelPaginacaoItensAtivos.Controls.Add(Me.btPaginaUltimaItensAtivos)
        Me.panelPaginacaoItensAtivos.Controls.Add(Me.btPaginaProximaItensAtivos)
        Me.panelPaginacaoItensAtivos.Controls.Add(Me.btPaginaPrimeiraItensAtivos)
        Me.panelPaginacaoItensAtivos.Controls.Add(Me.textPaginacaoItensAtivos)
        Me.panelPaginacaoItensAtivos.Controls.Add(Me.btPaginaAnteriorItensAtivos)
        Me.panelPaginacaoItensAtivos.Location = New System.Drawing.Point(572, 542)
        Me.panelPaginacaoItensAtivos.Name = "panelPaginacaoItensAtivos"
        Me.panelPaginacaoItensAtivos.Size = New System.Drawing.Size(28, 123)
        Me.panelPaginacaoItensAtivos.TabIndex = 0
        '
        'panelMesasComandasAbertasProdutos
        '
        Me.panelMesasComandasAbertasProdutos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelMesasComandasAbertasProdutos.AutoScroll = True
        Me.panelMesasComandasAbertasProdutos.Location = New System.Drawing.Point(385, 27)
        Me.panelMesasComandasAbertasProdutos.Name = "panelMesasComandasAbertasProdutos"
        Me.panelMesasComandasAbertasProdutos.Size = New System.Drawing.Size(635, 266)
        Me.panelMesasComandasAbertasProdutos.TabIndex = 0
        Me.panelMesasComandasAbertasProdutos.TabStop = True
        '
        'panelTituloOpcionaisDisponiveis
        '
        Me.panelTituloOpcionaisDisponiveis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelTituloOpcionaisDisponiveis.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.panelTituloOpcionaisDisponiveis.Controls.Add(Me.Label1)
        Me.panelTituloOpcionaisDisponiveis.Location = New System.Drawing.Point(12, 297)
        Me.panelTituloOpcionaisDisponiveis.Name = "panelTituloOpcionaisDisponiveis"
        Me.panelTituloOpcionaisDisponiveis.Size = New System.Drawing.Size(1008, 22)
        Me.panelTituloOpcionaisDisponiveis.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(427, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(163, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Opcionais Disponíveis"
        '
        'PanelTituloMCProdutos
        '
        Me.PanelTituloMCProdutos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelTituloMCProdutos.AutoSize = True
        Me.PanelTituloMCProdutos.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PanelTituloMCProdutos.Controls.Add(Me.lblTituloMC)
        Me.PanelTituloMCProdutos.Location = New System.Drawing.Point(385, 5)
        Me.PanelTituloMCProdutos.Name = "PanelTituloMCProdutos"
        Me.PanelTituloMCProdutos.Size = New System.Drawing.Size(635, 22)
        Me.PanelTituloMCProdutos.TabIndex = 0
        '
        'lblTituloMC
        '
        Me.lblTituloMC.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblTituloMC.AutoSize = True
        Me.lblTituloMC.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTituloMC.ForeColor = System.Drawing.Color.White
        Me.lblTituloMC.Location = New System.Drawing.Point(253, 0)
        Me.lblTituloMC.Name = "lblTituloMC"
        Me.lblTituloMC.Size = New System.Drawing.Size(137, 20)
        Me.lblTituloMC.TabIndex = 0
        Me.lblTituloMC.Text = "Mesas/Comandas"
        '
        'TimerCarregaMesasComandasAbertasFechadas
        '
        Me.TimerCarregaMesasComandasAbertasFechadas.Enabled = True
        Me.TimerCarregaMesasComandasAbertasFechadas.Interval = 10000
        '
        'lblNumeroControleExibir
        '
        Me.lblNumeroControleExibir.AutoSize = True
        Me.lblNumeroControleExibir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumeroControleExibir.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblNumeroControleExibir.Location = New System.Drawing.Point(-3, 181)
        Me.lblNumeroControleExibir.Name = "lblNumeroControleExibir"
        Me.lblNumeroControleExibir.Size = New System.Drawing.Size(142, 15)
        Me.lblNumeroControleExibir.TabIndex = 0
        Me.lblNumeroControleExibir.Text = "lblNumeroControleExibir"
        '
        'lblNMC
        '
        Me.lblNMC.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNMC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblNMC.Location = New System.Drawing.Point(0, 0)
        Me.lblNMC.Name = "lblNMC"
        Me.lblNMC.Size = New System.Drawing.Size(119, 29)
        Me.lblNMC.TabIndex = 0
        Me.lblNMC.Text = "lblNMC"
        Me.lblNMC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'panelExibeNumeroMC
        '
        Me.panelExibeNumeroMC.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.panelExibeNumeroMC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelExibeNumeroMC.Controls.Add(Me.lblNMC)
        Me.panelExibeNumeroMC.Location = New System.Drawing.Point(150, 163)
        Me.panelExibeNumeroMC.Name = "panelExibeNumeroMC"
        Me.panelExibeNumeroMC.Size = New System.Drawing.Size(120, 31)
        Me.panelExibeNumeroMC.TabIndex = 47
        '
        'panelEsquerdaDetalhaProdutoMC
        '
        Me.panelEsquerdaDetalhaProdutoMC.Controls.Add(Me.btBuscaProdutosRapidos)
        Me.panelEsquerdaDetalhaProdutoMC.Controls.Add(Me.lblNumeroControleExibir)
        Me.panelEsquerdaDetalhaProdutoMC.Controls.Add(Me.btBuscarProduto)
        Me.panelEsquerdaDetalhaProdutoMC.Controls.Add(Me.lblTTTotalItem)
        Me.panelEsquerdaDetalhaProdutoMC.Controls.Add(Me.textTotalItem)
        Me.panelEsquerdaDetalhaProdutoMC.Controls.Add(Me.lblTituloTextBoxCodigoEan)
        Me.panelEsquerdaDetalhaProdutoMC.Controls.Add(Me.textCodigoEANItem)
        Me.panelEsquerdaDetalhaProdutoMC.Controls.Add(Me.textNumeroMesaComanda)
        Me.panelEsquerdaDetalhaProdutoMC.Controls.Add(Me.lblTituloMesaComanda)
        Me.panelEsquerdaDetalhaProdutoMC.Controls.Add(Me.textQtdItem)
        Me.panelEsquerdaDetalhaProdutoMC.Controls.Add(Me.lblTTQTDItem)
        Me.panelEsquerdaDetalhaProdutoMC.Controls.Add(Me.lblNomeItemBusca)
        Me.panelEsquerdaDetalhaProdutoMC.Controls.Add(Me.textPrecoItem)
        Me.panelEsquerdaDetalhaProdutoMC.Controls.Add(Me.lblTTPrecoItem)
        Me.panelEsquerdaDetalhaProdutoMC.Controls.Add(Me.dropGargons)
        Me.panelEsquerdaDetalhaProdutoMC.Controls.Add(Me.lblControle)
        Me.panelEsquerdaDetalhaProdutoMC.Controls.Add(Me.panelExibeNumeroMC)
        Me.panelEsquerdaDetalhaProdutoMC.Controls.Add(Me.panelSinalizaStatusMesa)
        Me.panelEsquerdaDetalhaProdutoMC.Location = New System.Drawing.Point(11, 5)
        Me.panelEsquerdaDetalhaProdutoMC.Name = "panelEsquerdaDetalhaProdutoMC"
        Me.panelEsquerdaDetalhaProdutoMC.Size = New System.Drawing.Size(368, 257)
        Me.panelEsquerdaDetalhaProdutoMC.TabIndex = 0
        '
        'btBuscaProdutosRapidos
        '
        Me.btBuscaProdutosRapidos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btBuscaProdutosRapidos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btBuscaProdutosRapidos.Location = New System.Drawing.Point(274, 118)
        Me.btBuscaProdutosRapidos.Name = "btBuscaProdutosRapidos"
        Me.btBuscaProdutosRapidos.Size = New System.Drawing.Size(94, 39)
        Me.btBuscaProdutosRapidos.TabIndex = 48
        Me.btBuscaProdutosRapidos.TabStop = False
        Me.btBuscaProdutosRapidos.Text = "Produtos Rápidos"
        Me.btBuscaProdutosRapidos.UseVisualStyleBackColor = True
        '
        'btQtdMaiorQueUM
        '
        Me.btQtdMaiorQueUM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btQtdMaiorQueUM.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btQtdMaiorQueUM.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btQtdMaiorQueUM.Location = New System.Drawing.Point(116, 54)
        Me.btQtdMaiorQueUM.Name = "btQtdMaiorQueUM"
        Me.btQtdMaiorQueUM.Size = New System.Drawing.Size(110, 40)
        Me.btQtdMaiorQueUM.TabIndex = 11
        Me.btQtdMaiorQueUM.Text = "Quantidade"
        Me.btQtdMaiorQueUM.UseVisualStyleBackColor = True
        '
        'lblQtdMC
        '
        Me.lblQtdMC.AutoSize = True
        Me.lblQtdMC.BackColor = System.Drawing.Color.Transparent
        Me.lblQtdMC.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQtdMC.ForeColor = System.Drawing.Color.Black
        Me.lblQtdMC.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblQtdMC.Location = New System.Drawing.Point(227, 59)
        Me.lblQtdMC.Name = "lblQtdMC"
        Me.lblQtdMC.Size = New System.Drawing.Size(127, 31)
        Me.lblQtdMC.TabIndex = 50
        Me.lblQtdMC.Text = "lblQtdMC"
        '
        'panelTotal
        '
        Me.panelTotal.BackColor = System.Drawing.Color.Red
        Me.panelTotal.Controls.Add(Me.lblTotalMC)
        Me.panelTotal.Location = New System.Drawing.Point(373, 54)
        Me.panelTotal.Name = "panelTotal"
        Me.panelTotal.Size = New System.Drawing.Size(208, 40)
        Me.panelTotal.TabIndex = 0
        '
        'panelControlesCentral
        '
        Me.panelControlesCentral.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelControlesCentral.Controls.Add(Me.btVisualizaMesasComandas)
        Me.panelControlesCentral.Controls.Add(Me.btPagtoMulti)
        Me.panelControlesCentral.Controls.Add(Me.btAberturaFechamentoOperador)
        Me.panelControlesCentral.Controls.Add(Me.btViagem)
        Me.panelControlesCentral.Controls.Add(Me.lblQTDBox)
        Me.panelControlesCentral.Controls.Add(Me.btAdicionaPedido)
        Me.panelControlesCentral.Controls.Add(Me.panelTotal)
        Me.panelControlesCentral.Controls.Add(Me.btFuncoes)
        Me.panelControlesCentral.Controls.Add(Me.btImpressorFiscal)
        Me.panelControlesCentral.Controls.Add(Me.panelTotaliza)
        Me.panelControlesCentral.Controls.Add(Me.lblQtdMC)
        Me.panelControlesCentral.Controls.Add(Me.btListarDelivery)
        Me.panelControlesCentral.Controls.Add(Me.btLimpar)
        Me.panelControlesCentral.Controls.Add(Me.btQtdMaiorQueUM)
        Me.panelControlesCentral.Controls.Add(Me.btVisualizaMCDelivery)
        Me.panelControlesCentral.Controls.Add(Me.btFecharMesa)
        Me.panelControlesCentral.Controls.Add(Me.btNovoDelivery)
        Me.panelControlesCentral.Controls.Add(Me.btAcoes)
        Me.panelControlesCentral.Location = New System.Drawing.Point(12, 423)
        Me.panelControlesCentral.Name = "panelControlesCentral"
        Me.panelControlesCentral.Size = New System.Drawing.Size(1008, 94)
        Me.panelControlesCentral.TabIndex = 0
        '
        'btVisualizaMesasComandas
        '
        Me.btVisualizaMesasComandas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btVisualizaMesasComandas.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btVisualizaMesasComandas.Image = My.Resources.Resources.mesa_comanda
        Me.btVisualizaMesasComandas.Location = New System.Drawing.Point(749, 54)
        Me.btVisualizaMesasComandas.Name = "btVisualizaMesasComandas"
        Me.btVisualizaMesasComandas.Size = New System.Drawing.Size(45, 40)
        Me.btVisualizaMesasComandas.TabIndex = 51
        Me.btVisualizaMesasComandas.UseVisualStyleBackColor = True
        '
        'btPagtoMulti
        '
        Me.btPagtoMulti.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btPagtoMulti.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPagtoMulti.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btPagtoMulti.Location = New System.Drawing.Point(803, 54)
        Me.btPagtoMulti.Name = "btPagtoMulti"
        Me.btPagtoMulti.Size = New System.Drawing.Size(99, 40)
        Me.btPagtoMulti.TabIndex = 17
        Me.btPagtoMulti.Text = "Agrupar MC"
        Me.btPagtoMulti.UseVisualStyleBackColor = True
        '
        'btAberturaFechamentoOperador
        '
        Me.btAberturaFechamentoOperador.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btAberturaFechamentoOperador.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btAberturaFechamentoOperador.Image = My.Resources.Resources.operador_caixa
        Me.btAberturaFechamentoOperador.Location = New System.Drawing.Point(695, 54)
        Me.btAberturaFechamentoOperador.Name = "btAberturaFechamentoOperador"
        Me.btAberturaFechamentoOperador.Size = New System.Drawing.Size(45, 40)
        Me.btAberturaFechamentoOperador.TabIndex = 18
        Me.btAberturaFechamentoOperador.UseVisualStyleBackColor = True
        '
        'btViagem
        '
        Me.btViagem.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btViagem.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btViagem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btViagem.Location = New System.Drawing.Point(803, 0)
        Me.btViagem.Name = "btViagem"
        Me.btViagem.Size = New System.Drawing.Size(99, 40)
        Me.btViagem.TabIndex = 14
        Me.btViagem.Text = "Viagem"
        Me.btViagem.UseVisualStyleBackColor = True
        '
        'lblQTDBox
        '
        Me.lblQTDBox.AutoSize = True
        Me.lblQTDBox.BackColor = System.Drawing.Color.Transparent
        Me.lblQTDBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQTDBox.ForeColor = System.Drawing.Color.Black
        Me.lblQTDBox.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblQTDBox.Location = New System.Drawing.Point(280, 59)
        Me.lblQTDBox.Name = "lblQTDBox"
        Me.lblQTDBox.Size = New System.Drawing.Size(145, 31)
        Me.lblQTDBox.TabIndex = 0
        Me.lblQTDBox.Text = "lblQTDBox"
        '
        'btAdicionaPedido
        '
        Me.btAdicionaPedido.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btAdicionaPedido.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btAdicionaPedido.Image = CType(resources.GetObject("btAdicionaPedido.Image"), System.Drawing.Image)
        Me.btAdicionaPedido.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btAdicionaPedido.Location = New System.Drawing.Point(0, 0)
        Me.btAdicionaPedido.Name = "btAdicionaPedido"
        Me.btAdicionaPedido.Size = New System.Drawing.Size(110, 45)
        Me.btAdicionaPedido.TabIndex = 7
        Me.btAdicionaPedido.Text = "Adicionar"
        Me.btAdicionaPedido.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btAdicionaPedido.UseVisualStyleBackColor = True
        '
        'btLimpar
        '
        Me.btLimpar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btLimpar.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimpar.Image = CType(resources.GetObject("btLimpar.Image"), System.Drawing.Image)
        Me.btLimpar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btLimpar.Location = New System.Drawing.Point(116, 0)
        Me.btLimpar.Name = "btLimpar"
        Me.btLimpar.Size = New System.Drawing.Size(110, 45)
        Me.btLimpar.TabIndex = 8
        Me.btLimpar.Text = "Limpar"
        Me.btLimpar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btLimpar.UseVisualStyleBackColor = True
        '
        'btFecharMesa
        '
        Me.btFecharMesa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btFecharMesa.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFecharMesa.Image = CType(resources.GetObject("btFecharMesa.Image"), System.Drawing.Image)
        Me.btFecharMesa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFecharMesa.Location = New System.Drawing.Point(232, 0)
        Me.btFecharMesa.Name = "btFecharMesa"
        Me.btFecharMesa.Size = New System.Drawing.Size(110, 45)
        Me.btFecharMesa.TabIndex = 9
        Me.btFecharMesa.Text = "Fechar"
        Me.btFecharMesa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btFecharMesa.UseVisualStyleBackColor = True
        '
        'TimerEnviaRegistros
        '
        Me.TimerEnviaRegistros.Enabled = True
        Me.TimerEnviaRegistros.Interval = 300000
        '
        'TimerSAT
        '
        Me.TimerSAT.Enabled = True
        Me.TimerSAT.Interval = 10000
        '
        'TimerVerificaStatusOrganizacao
        '
        Me.TimerVerificaStatusOrganizacao.Enabled = True
        Me.TimerVerificaStatusOrganizacao.Interval = 86400000
        '
        'TimerIntegraMobile
        '
        Me.TimerIntegraMobile.Enabled = True
        Me.TimerIntegraMobile.Interval = 3000
        '
        'textPaginacaoHistorico
        '
        Me.textPaginacaoHistorico.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textPaginacaoHistorico.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textPaginacaoHistorico.Location = New System.Drawing.Point(2, 53)
        Me.textPaginacaoHistorico.Name = "textPaginacaoHistorico"
        Me.textPaginacaoHistorico.ReadOnly = True
        Me.textPaginacaoHistorico.Size = New System.Drawing.Size(25, 18)
        Me.textPaginacaoHistorico.TabIndex = 61
        '
        'btPaginaProximaHistorico
        '
        Me.btPaginaProximaHistorico.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btPaginaProximaHistorico.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPaginaProximaHistorico.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btPaginaProximaHistorico.Location = New System.Drawing.Point(2, 3)
        Me.btPaginaProximaHistorico.Name = "btPaginaProximaHistorico"
        Me.btPaginaProximaHistorico.Size = New System.Drawing.Size(25, 22)
        Me.btPaginaProximaHistorico.TabIndex = 60
        Me.btPaginaProximaHistorico.Text = ">"
        Me.btPaginaProximaHistorico.UseVisualStyleBackColor = True
        '
        'btPaginaPrimeiraHistorico
        '
        Me.btPaginaPrimeiraHistorico.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btPaginaPrimeiraHistorico.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPaginaPrimeiraHistorico.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btPaginaPrimeiraHistorico.Location = New System.Drawing.Point(2, 99)
        Me.btPaginaPrimeiraHistorico.Name = "btPaginaPrimeiraHistorico"
        Me.btPaginaPrimeiraHistorico.Size = New System.Drawing.Size(25, 22)
        Me.btPaginaPrimeiraHistorico.TabIndex = 59
        Me.btPaginaPrimeiraHistorico.Text = "|<"
        Me.btPaginaPrimeiraHistorico.UseVisualStyleBackColor = True
        '
        'btPaginaAnteriorHistorico
        '
        Me.btPaginaAnteriorHistorico.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btPaginaAnteriorHistorico.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPaginaAnteriorHistorico.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btPaginaAnteriorHistorico.Location = New System.Drawing.Point(2, 28)
        Me.btPaginaAnteriorHistorico.Name = "btPaginaAnteriorHistorico"
        Me.btPaginaAnteriorHistorico.Size = New System.Drawing.Size(25, 22)
        Me.btPaginaAnteriorHistorico.TabIndex = 58
        Me.btPaginaAnteriorHistorico.Text = "<"
        Me.btPaginaAnteriorHistorico.UseVisualStyleBackColor = True
        '
        'btPaginaUltimaHistorico
        '
        Me.btPaginaUltimaHistorico.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btPaginaUltimaHistorico.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPaginaUltimaHistorico.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btPaginaUltimaHistorico.Location = New System.Drawing.Point(2, 74)
        Me.btPaginaUltimaHistorico.Name = "btPaginaUltimaHistorico"
        Me.btPaginaUltimaHistorico.Size = New System.Drawing.Size(25, 22)
        Me.btPaginaUltimaHistorico.TabIndex = 57
        Me.btPaginaUltimaHistorico.Text = ">|"
        Me.btPaginaUltimaHistorico.UseVisualStyleBackColor = True
        '
        'panelPaginacaoItensHistorico
        '
        Me.panelPaginacaoItensHistorico.Controls.Add(Me.btPaginaUltimaHistorico)
        Me.panelPaginacaoItensHistorico.Controls.Add(Me.textPaginacaoHistorico)
        Me.panelPaginacaoItensHistorico.Controls.Add(Me.btPaginaPrimeiraHistorico)
        Me.panelPaginacaoItensHistorico.Controls.Add(Me.btPaginaAnteriorHistorico)
        Me.panelPaginacaoItensHistorico.Controls.Add(Me.btPaginaProximaHistorico)
        Me.panelPaginacaoItensHistorico.Location = New System.Drawing.Point(992, 543)
        Me.panelPaginacaoItensHistorico.Name = "panelPaginacaoItensHistorico"
        Me.panelPaginacaoItensHistorico.Size = New System.Drawing.Size(28, 123)
        Me.panelPaginacaoItensHistorico.TabIndex = 0
        '
        'TimerAtualizaEstoqueItens
        '
        Me.TimerAtualizaEstoqueItens.Enabled = True
        Me.TimerAtualizaEstoqueItens.Interval = 300000
        '
        'timerIntegracaoBK
        '
        Me.timerIntegracaoBK.Enabled = True
        Me.timerIntegracaoBK.Interval = 3600000
        '
        'panelPrincipalRodape
        '
        Me.panelPrincipalRodape.BackColor = System.Drawing.Color.OrangeRed
        Me.panelPrincipalRodape.ColumnCount = 6
        Me.panelPrincipalRodape.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.panelPrincipalRodape.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.panelPrincipalRodape.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.panelPrincipalRodape.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.panelPrincipalRodape.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.panelPrincipalRodape.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.panelPrincipalRodape.Controls.Add(Me.lblMsgUsuarioRodape, 2, 0)
        Me.panelPrincipalRodape.Controls.Add(Me.lblSatFiscal, 3, 0)
        Me.panelPrincipalRodape.Controls.Add(Me.lblInfoImpressoraFiscal, 0, 0)
        Me.panelPrincipalRodape.Controls.Add(Me.lblVersaoSistema, 1, 0)
        Me.panelPrincipalRodape.Controls.Add(Me.lblHora, 5, 0)
        Me.panelPrincipalRodape.Controls.Add(Me.lblNomeComputador, 4, 0)
        Me.panelPrincipalRodape.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelPrincipalRodape.Location = New System.Drawing.Point(0, 662)
        Me.panelPrincipalRodape.Name = "panelPrincipalRodape"
        Me.panelPrincipalRodape.RowCount = 1
        Me.panelPrincipalRodape.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.panelPrincipalRodape.Size = New System.Drawing.Size(1032, 28)
        Me.panelPrincipalRodape.TabIndex = 1
        '
        'lblVersaoSistema
        '
        Me.lblVersaoSistema.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVersaoSistema.AutoSize = True
        Me.lblVersaoSistema.ForeColor = System.Drawing.Color.White
        Me.lblVersaoSistema.Location = New System.Drawing.Point(175, 7)
        Me.lblVersaoSistema.Name = "lblVersaoSistema"
        Me.lblVersaoSistema.Size = New System.Drawing.Size(166, 13)
        Me.lblVersaoSistema.TabIndex = 1
        Me.lblVersaoSistema.Text = "lblVersaoSistema"
        '
        'frm_principal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1032, 690)
        Me.Controls.Add(Me.panelPrincipalRodape)
        Me.Controls.Add(Me.panelPaginacaoItensAtivos)
        Me.Controls.Add(Me.panelPaginacaoItensHistorico)
        Me.Controls.Add(Me.panelTTItensHistoricoItensAtivos)
        Me.Controls.Add(Me.gdvItensAtivos)
        Me.Controls.Add(Me.panelControlesCentral)
        Me.Controls.Add(Me.PanelTituloMCProdutos)
        Me.Controls.Add(Me.gdvHistoricoMesaComanda)
        Me.Controls.Add(Me.panelTituloOpcionaisDisponiveis)
        Me.Controls.Add(Me.panelMesasComandasAbertasProdutos)
        Me.Controls.Add(Me.panelTTItensHistoricoPedidos)
        Me.Controls.Add(Me.panelAdicionaisDisponiveis)
        Me.Controls.Add(Me.panelEsquerdaDetalhaProdutoMC)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frm_principal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PDV TOUCH PARA RESTAURANTES EVVIVO"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.panelTotaliza.ResumeLayout(False)
        Me.panelTotaliza.PerformLayout()
        Me.panelTTItensHistoricoItensAtivos.ResumeLayout(False)
        Me.panelTTItensHistoricoItensAtivos.PerformLayout()
        CType(Me.gdvItensAtivos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gdvHistoricoMesaComanda, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelTTItensHistoricoPedidos.ResumeLayout(False)
        Me.panelTTItensHistoricoPedidos.PerformLayout()
        Me.panelPaginacaoItensAtivos.ResumeLayout(False)
        Me.panelPaginacaoItensAtivos.PerformLayout()
        Me.panelTituloOpcionaisDisponiveis.ResumeLayout(False)
        Me.panelTituloOpcionaisDisponiveis.PerformLayout()
        Me.PanelTituloMCProdutos.ResumeLayout(False)
        Me.PanelTituloMCProdutos.PerformLayout()
        Me.panelExibeNumeroMC.ResumeLayout(False)
        Me.panelEsquerdaDetalhaProdutoMC.ResumeLayout(False)
        Me.panelEsquerdaDetalhaProdutoMC.PerformLayout()
        Me.panelTotal.ResumeLayout(False)
        Me.panelTotal.PerformLayout()
        Me.panelControlesCentral.ResumeLayout(False)
        Me.panelControlesCentral.PerformLayout()
        Me.panelPaginacaoItensHistorico.ResumeLayout(False)
        Me.panelPaginacaoItensHistorico.PerformLayout()
        Me.panelPrincipalRodape.ResumeLayout(False)
        Me.panelPrincipalRodape.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
