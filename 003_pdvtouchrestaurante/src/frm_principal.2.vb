' Sets up the main point-of-sale form. The constructor loads the shared configSistema settings,
' starts the local SQL Server service when this machine is the database server, clears labels,
' switches timers on or off, and builds a fiscal status line from the settings. Load picks one of
' four start layouts from the automatic-numbering and departments-on-start settings.
' montaPaineisPrincipais then sizes and stacks the product, add-on and control panels from the
' primary screen width and the configured heights, and ajustaGdvHistoricosItens fits the two item
' grids into the height that is left. Each product button carries its settings packed into its
' Name, separated by '#', and abreSegundaTelaAdicionais reads them back by position, so the field
' order written in montaProdutosPainelDireitaInicial and the indexes read there must stay in step.
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.ServiceModel
Imports System.Threading.Thread
Imports System.IO.Ports
Imports pdv_touch_restaurante.Timer
Imports Guna.UI2.WinForms
Imports ClassLibrarySelleRioEvviVo.Movimento

Partial Public Class frm_principal
    Inherits Form

    Dim mesasAbertas As New List(Of ClassLibrarySelleRioEvviVo.mesaComanda)
    Dim listaPedidosImprimir As New List(Of ClassLibrarySelleRioEvviVo.pedidoMesasComandas)
    Dim adicionaisItem As New List(Of ClassLibrarySelleRioEvviVo.PedidoAdicionais)
    Dim skuItemAdd As Integer = 0
    Dim cobraTaxaServicoItemAdd As Integer = 0
    Dim cobraTaxaServicoItemAddTaxa As Double = 0.0
    Dim categoriaAdd As String = ""
    ''' <summary>
    ''' Set from field 2 of a clicked product button's packed Name.
    ''' </summary>
    Dim produtoPrincipalPermiteQtd As Integer = 0
    Dim listaBotoesAdicionais As New List(Of BTAdicionaisValresOriginais)
    ''' <summary>
    ''' One entry is appended for each product button that montaProdutosPainelDireitaInicial builds,
    ''' keeping its packed Name, its caption and the BackColor it had when created, before any click
    ''' highlight such as orange.
    ''' </summary>
    Dim listaBotoesProdutos As New List(Of BTProdutos)
    Dim controlesQtdAdicionaisBOX As New List(Of ListaBTAdicionaisQtdsBox)
    Dim itensPedidoDelivery As New List(Of ClassLibrarySelleRioEvviVo.pedidoItem)
    Dim ativaDelivery As Boolean = False
    Dim coresBtAdicionais As New List(Of ClassLibrarySelleRioEvviVo.Adicionais)
    Dim adicionaisObrigatorios As New List(Of ClassLibrarySelleRioEvviVo.Adicionais)
    Dim obsvenda As String = ""
    Public addMaisPedidos As Boolean = False
    Public tipoFechamentoTotalParcial As Integer = 0
    Public confirmPagamentoFinalizadoras As Boolean = False
    Dim idControleMCPagar As Integer = 0
    Dim DesativaPerguntaAdicionarProximoItem As Integer = 0
    Dim btADComparar As New Button
    ''' <summary>
    ''' Text of field 8 of the clicked button's Name, kept as written.
    ''' </summary>
    Dim naoCobraAdicional As String = ""
    ''' <summary>
    ''' Set from field 5 of the clicked button's Name. Because the field is an Integer, that text
    ''' must be numeric or the implicit conversion throws.
    ''' </summary>
    Dim enviaPedidoCozinha As Integer = 0
    ''' <summary>
    ''' Field 7 of the clicked button's Name, which holds two values joined by '-': an extra add-on
    ''' quantity of 2 and a value of 5 are stored as "2-5".
    ''' </summary>
    Dim valorExtraAdicional As String = ""
    Public confirmFecharSelleRio As Boolean = False
    Dim paginalAtualMC As Integer = 1
    Dim paginalAtualMCHistorico As Integer = 1

    ''' <summary>
    ''' The log cleanup, the organisation status check and the config backup run outside the Try, so
    ''' an exception there escapes the constructor. Everything from the configuration read onward is
    ''' caught, logged locally and shown, and the form still opens.
    ''' </summary>
    Public Sub New()

        ' Esta chamada é requerida pelo designer.
        InitializeComponent()
        ClassLibrarySelleRioEvviVo.configSistemaPDVSelleRioEvviVo.excluiLogs()
        verificaStatusOrganizacao()
        gravaBackupConfig()
        Try
            ' configSistema is assigned here and later read by Load and by the layout and product
            ' code. If this read throws, the rest of the Try is skipped.
            configSistema = New ClassLibrarySelleRioEvviVo.configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC()
            verificaBancoDefinido()
            Control.CheckForIllegalCrossThreadCalls = False
            'iniciar servico
            If (configSistema.ServidorBanco = System.Environment.MachineName) Then
                ' The service start is attempted only on the configured database server machine
                ' and only in "REDE" mode. Any non-empty return string is treated as an error
                ' message.
                If (configSistema.SQLLocalouRede = "REDE") Then
                    Dim retInicioServico As String = iniciaServicoSQLSERVERREDE()
                    If (retInicioServico <> "") Then
                        MsgBox(retInicioServico, MsgBoxStyle.Critical, "SQL SERVER EM REDE")
                    End If
                End If
            End If
            'limpar campos que serão usados
            lblTotaisMesaComanda.Text = ""
            lblSatFiscal.Text = ""
            lblNumeroControleExibir.Text = ""
            lblNMC.Text = ""
            lblNomeItemBusca.Text = ""
            lblMsgUsuarioRodape.Text = ""
            lblInfoImpressoraFiscal.Text = ""
            panelTotal.Visible = False
            lblTotalMC.Text = ""
            lblQtdMC.Text = ""
            lblQTDBox.Text = ""
            lblNomeComputador.Text = ""

            lblVersaoSistema.Text = "V 30.10.329 BD " & configSistema.SQLLocalouRede

            btQtdMaiorQueUM.Visible = False
            gdvItensAtivos.Visible = False
            panelPaginacaoItensAtivos.Visible = False
            panelPaginacaoItensHistorico.Visible = False
            lblControle.Visible = False
            btAcoes.Visible = False
            panelExibeNumeroMC.Visible = False

            bindGargons()
            ocultaPaineisItensTotaisMesa()
            carregaDadosComputadorRedeRodae()

            lblTituloMesaComanda.Text = "Número"

            lblHora.Text = FormatDateTime(Date.Now, DateFormat.ShortTime)

            'estipular uma quantidade de minutos do tempo do enviaregsitro
            TimerEnviaRegistros.Interval = configSistema.TempoSincronizacaoWS

            ' Only the value 1 locks the price box; any other value leaves its designer setting.
            If (configSistema.BloqueiaEdicaoPrecoItem = 1) Then
                textPrecoItem.ReadOnly = True
            End If

            ' The setting is compared as the text "1". When no active movement is found (zero or
            ' less), the operator is warned but start-up goes on.
            If configSistema.AtivaMovimento = "1" Then
                Dim bt As New ClassLibrarySelleRioEvviVo.Movimento
                idMovimento = bt.listaMovimentoAtivo
                If idMovimento <= 0 Then
                    Dim ce As New frm_alert_exclamation("MOVIMENTO AINDA NÃO ABERTO!")
                    ce.ShowDialog()
                End If
            End If

            impFiscal = configSistema.NomeImpressoraFiscal


            'ENCONTATR A IMPRESSORA FISCAL
            Dim ListxConfigPC As New List(Of ClassLibrarySelleRioEvviVo.ComputadorConfiguracoesFixas)
            ' Per-computer settings are matched by machine name. They are used only when there is
            ' exactly one match, so zero or duplicate entries leave the fiscal flag at 0 and keep
            ' the first fiscal printer name.
            ListxConfigPC = New ClassLibrarySelleRioEvviVo.configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC().ComputadorConfiguracoesFixas.Where(Function(i) i.NomeCumputador = System.Environment.MachineName).ToList

            Dim ativaFiscalNumerExibir = 0
            If (ListxConfigPC.Count = 1) Then
                ativaFiscalNumerExibir = ListxConfigPC.Item(0).AtivaFiscal
                ' The value "SAT2" selects the second configured fiscal printer name.
                If (ListxConfigPC.Item(0).SATCaminho = "SAT2") Then
                    impFiscal = configSistema.NomeImpressoraFiscal2
                End If
            End If

            ' The mobile integration timer is switched only on the database server machine; on
            ' other machines it keeps its designer state.
            If (System.Environment.MachineName = configSistema.ServidorBanco) Then
                'iniciar integracao mobile - não precisará desativar TimerEnviaRegistros
                If (configSistema.IntegraMobile = 1) Then
                    TimerIntegraMobile.Enabled = True
                Else
                    TimerIntegraMobile.Enabled = False
                End If
            End If
            'INICIA E VERIFICA SE O WS ESTA ONLINE

            verificaIntegracaoWS()

            'iniciar integracao wssellerio 
            If (configSistema.IntegraWS = 1) Then
                ' The sync timer follows IntegraWS on every machine, after verificaIntegracaoWS
                ' has run. Its interval was taken from TempoSincronizacaoWS above.
                TimerEnviaRegistros.Enabled = True
            Else
                TimerEnviaRegistros.Enabled = False
            End If

            ' The status label is built in steps. For example, caixa 3 with NFC-e, caixa
            ' permission and fiscal on gives "CxPdv 3 NFCE C/Cx C/Fiscal".
            lblInfoImpressoraFiscal.Text = "CxPdv " & configSistema.NumeroCaixa.ToString

            If configSistema.NFCeAtivacao = "1" Then
                lblInfoImpressoraFiscal.Text &= " NFCE"
            ElseIf impFiscal.IndexOf("SAT-") >= 0 Then
                ' The SAT branch runs only when NFC-e is off and the printer name contains "SAT-".
                ' A check result other than "OK" is shown, with "SEM RETORNO" when the result is
                ' empty.
                lblInfoImpressoraFiscal.Text &= " " & impFiscal & " " & configSistema.SatFiscalVersaoDadosEnt
                Dim SatFiscal As New ClassLibrarySelleRioEvviVo.CFeSatFiscal
                Dim retornoVerificaSAT As String = SatFiscal.verificaComunicacaoSAT
                If retornoVerificaSAT <> "OK" Then
                    MsgBox("SAT FISCAL " & vbNewLine & IIf(retornoVerificaSAT <> "", retornoVerificaSAT, "SEM RETORNO"), MsgBoxStyle.Information, "")
                End If
            End If

            If ClassLibrarySelleRioEvviVo.configSistemaPDVSelleRioEvviVo.permissoesCaixa(System.Environment.MachineName) = False Then
                lblInfoImpressoraFiscal.Text &= " S/Cx"
            Else
                lblInfoImpressoraFiscal.Text &= " C/Cx"
            End If


            ' This flag stays 0 unless exactly one per-computer entry matched and had it set.
            If ativaFiscalNumerExibir = 0 Then
                lblInfoImpressoraFiscal.Text &= " S/Fiscal"
            Else
                lblInfoImpressoraFiscal.Text &= " C/Fiscal"
            End If
        Catch ex As Exception
            ' The full exception text is written to the local log before the message box appears,
            ' so it is kept after the box is dismissed.
            ClassLibrarySelleRioEvviVo.configSistemaPDVSelleRioEvviVo.gravaLogLocal(ex.ToString)
            MsgBox("ERRO NA INICIALIZAÇÃO DO SISTEMA: " & vbNewLine & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Chooses the start screen from a numeric setting (automatic numbering) and a text setting
    ''' (departments on start), then lays out the panels. The operator check after the Try runs even
    ''' if setup failed.
    ''' </summary>
    Private Sub frm_principal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            textNumeroMesaComanda.Focus()
            carregaPermissoesComputador(System.Environment.MachineName)
            ' Manual table numbers without departments is the only combination that shows the open
            ' tables and starts their refresh timer.
            If (configSistema.AtivaGeracaoNumeroComandaAutomatica = 0 And configSistema.AtivaDepartamentosTelaInicial = "0") Then
                TimerCarregaMesasComandasAbertasFechadas.Enabled = True
                carregaMesasAbertas()
                btQtdMaiorQueUM.Visible = False
                lblQtdMC.Visible = False
                textNumeroMesaComanda.Focus()

            ElseIf (configSistema.AtivaGeracaoNumeroComandaAutomatica = 1 And configSistema.AtivaDepartamentosTelaInicial = "0") Then
                ' With automatic numbering the table-number box is hidden, so the barcode box is
                ' widened to 177 and moved to x=93, and the operator button is narrowed.
                lblTituloMesaComanda.Text = ""
                textCodigoEANItem.Width = 177
                textCodigoEANItem.Location = New Point(93, 19)
                lblTituloTextBoxCodigoEan.Location = New Point(0, 3)
                textNumeroMesaComanda.Visible = False
                lblTituloMC.Text = "Produtos"
                TimerCarregaMesasComandasAbertasFechadas.Enabled = False
                btAberturaFechamentoOperador.Width = 99
                btVisualizaMesasComandas.Visible = False
            ElseIf (configSistema.AtivaGeracaoNumeroComandaAutomatica = 1 And configSistema.AtivaDepartamentosTelaInicial = "1") Then

                lblTituloMesaComanda.Text = ""
                textCodigoEANItem.Width = 177
                textCodigoEANItem.Location = New Point(93, 19)
                lblTituloTextBoxCodigoEan.Location = New Point(0, 3)
                textNumeroMesaComanda.Visible = False
                lblTituloMC.Text = "CATEGORIAS"
                TimerCarregaMesasComandasAbertasFechadas.Enabled = False
                btAberturaFechamentoOperador.Width = 99
                btVisualizaMesasComandas.Visible = False

            ElseIf (configSistema.AtivaGeracaoNumeroComandaAutomatica = 0 And configSistema.AtivaDepartamentosTelaInicial = "1") Then
                textNumeroMesaComanda.Focus()
                lblTituloMC.Text = "CATEGORIAS"
                TimerCarregaMesasComandasAbertasFechadas.Enabled = False
            End If
            ' The window takes the screen's size first, as a maximized one has on Windows: the
            ' panels below are laid out for it, and their anchors have nothing more to apply.
            ClientSize = Screen.PrimaryScreen.Bounds.Size
            montaPaineisPrincipais()

            ' When add-ons are picked in a second window the inline add-on panel stays hidden.
            ' Otherwise its buttons are loaded here, after the panels have been sized.
            If configSistema.AtivaSegundaTelaAdicionais = 1 Then
                panelAdicionaisDisponiveis.Visible = False
                panelTituloOpcionaisDisponiveis.Visible = False
            Else
                bindAdicionaisInicialmente()
            End If
        Catch ex As Exception
            ClassLibrarySelleRioEvviVo.configSistemaPDVSelleRioEvviVo.gravaLogLocal(ex.ToString)
            MsgBox("ERRO NA INICIALIZAÇÃO DO SISTEMA: " & vbNewLine & ex.ToString)
        End Try

        'verificar se o caixa ja esta aberto
        Dim listaCaixa As New ClassLibrarySelleRioEvviVo.OperadorCaixa

        ' This lookup is outside the Try above, so a failure here is not caught there. A latest
        ' active opening for this machine restores the operator, the opening id and status 1; when
        ' there is none, all three are reset to 0.
        Dim OperadorCaixaConsulta As ClassLibrarySelleRioEvviVo.OperadorCaixa.aberturaFechamentoOperador = listaCaixa.listaUltimaAberturaAtiva(System.Environment.MachineName)

        If OperadorCaixaConsulta IsNot Nothing Then
            codigoOperador = OperadorCaixaConsulta.CodigoOperador
            nomeOperador = OperadorCaixaConsulta.NomeOperador
            idAberturaFechamento = OperadorCaixaConsulta.IdAberturaFechamento
            statusAberturaCaixa = 1
            AbreTelaCaixa()
        Else
            codigoOperador = 0
            idAberturaFechamento = 0
            statusAberturaCaixa = 0
            FechaTelaCaixa()
        End If

    End Sub

    ''' <summary>
    ''' Clears the panel and lays out one button per product in a grid, with 3 px gaps. Example: a
    ''' 600 px panel with 41 px buttons gives floor(600/44) = 13 columns, so the 14th button starts
    ''' at (0, 44).
    ''' </summary>
    Private Sub montaProdutosPainelDireitaInicial(Optional idDepartamento As Integer = 0)
        panelMesasComandasAbertasProdutos.Controls.Clear()
        ' A configured size of zero or less falls back to 41 px.
        Dim larguraBotoes As Integer = IIf(configSistema.LarguraBotoes > 0, configSistema.LarguraBotoes, 41)
        Dim alturaBotoes As Integer = IIf(configSistema.AlturaBotoes > 0, configSistema.AlturaBotoes, 41)

        Dim ListaProdutos As New List(Of ClassLibrarySelleRioEvviVo.produtoPDVTouchRestaurante)
        ' montaPaineisPrincipais calls this with no argument, so idDepartamento is 0 there. The
        ' last argument is 1 when products without stock are hidden, and -1 otherwise.
        ListaProdutos = New ClassLibrarySelleRioEvviVo.produtoPDVTouchRestaurante().listaProdutos("", "", 0, 2, idDepartamento, 0, 0, 1, IIf(configSistema.OcultaProdutoSemEstoquePraVenda = 1, 1, -1))
        'definir quantos produtos cabe na linha
        Dim posicoPXL As Integer = 0
        Dim posicaoPYT As Integer = 0
        Dim widthPanel As Integer = panelMesasComandasAbertasProdutos.Width
        Dim qtdColunas As Integer = Math.Floor(widthPanel / (larguraBotoes + 3))

        Dim contador = 1
        Dim contadorLinhas = 0
        For Each produto In ListaProdutos
            Dim btProto As New Button
            btProto.FlatStyle = FlatStyle.Flat
            ' The Name fields split on '#' are: 0 a fixed prefix, 1 barcode, 2 extra quantity
            ' allowed, 3 add-ons allowed, 4 order value (read back as the product code), 5 kitchen
            ' flag, 6 add-on required, 7 quantity-value pair, 8 no-charge flag, 9 service-fee
            ' flag, 10 fee value. A '#' inside any value would shift every index after it.
            btProto.Name = "selecionaProduto#" & produto.CodigoBarras & "#" & produto.PermiteQtdAdicional & "#" & produto.PermiteAdicionais & "#" & produto.OrdemProdutoSelleRio & "#" & produto.EnviaPedidoCozinha & "#" & produto.RequerSelecaoAdicional & "#" & produto.SelleRioValorExtraAdicionaisQtd.ToString & "-" & produto.SelleRioValorExtraAdicionaisValor.ToString & "#" & produto.SelleRioNaoCobraAdicionaisParaPrincipal & "#" & produto.SelleRioCalculaTaxaServico & "#" & produto.SelleRioValorTaxaServico
            btProto.Text = produto.NomeProduto
            btProto.Width = larguraBotoes
            btProto.Height = alturaBotoes + 1
            btProto.Top = posicaoPYT
            btProto.Left = posicoPXL
            panelMesasComandasAbertasProdutos.Controls.Add(btProto)

            ' The handler is chosen when the button is built. The lambda captures btProto, so each
            ' click passes its own button.
            If configSistema.AtivaSegundaTelaAdicionais = 1 Then
                AddHandler btProto.Click, Sub() abreSegundaTelaAdicionais(btProto)
            Else
                AddHandler btProto.Click, Sub() chamaSubRotinaBotaoProdutoTelaInicial(btProto)
            End If
            Dim btJatem As New BTProdutos
            btJatem.Nome = btProto.Name
            btJatem.Text = btProto.Text
            btJatem.BackCor = btProto.BackColor
            listaBotoesProdutos.Add(btJatem)

            posicoPXL = (larguraBotoes + 3) * (contador)

            ' After the last column the row counter advances and x returns to 0. contador is set
            ' to 0 so that the increment below makes it 1 for the first button of the next row.
            If contador = qtdColunas Then
                contadorLinhas += 1
                posicaoPYT = contadorLinhas * (alturaBotoes + 3)
                contador = 0
                posicoPXL = 0
            End If
            contador += 1
        Next
        panelItensPrincipais = panelMesasComandasAbertasProdutos
    End Sub

    ''' <summary>
    ''' Handles product clicks when the second add-on window is on. It resets the product panel,
    ''' marks the button orange, sets the quantity to 1 and copies the packed flags into form
    ''' fields, then loads the product by barcode.
    ''' </summary>
    Public Sub abreSegundaTelaAdicionais(bt As Button)
        resetaPainelProdutos()
        Dim codProduto As Integer
        Dim codigoEAN As String = ""
        Dim nomeProduto As String = ""
        Dim ativaAdicional = 0
        bt.BackColor = Color.Orange
        lblQtdMC.Text = 1
        nomeProduto = bt.Text
        ' Each Split re-parses the Name. The indexes must match the layout written in
        ' montaProdutosPainelDireitaInicial, and the conversions to numeric fields throw if a
        ' field is not numeric.
        codProduto = bt.Name.Split("#")(4)
        codigoEAN = bt.Name.Split("#")(1)
        enviaPedidoCozinha = bt.Name.Split("#")(5)
        ativaAdicional = bt.Name.Split("#")(3)
        requerAdicional = bt.Name.Split("#")(6)
        produtoPrincipalPermiteQtd = bt.Name.Split("#")(2)
        valorExtraAdicional = bt.Name.Split("#")(7)
        naoCobraAdicional = bt.Name.Split("#")(8)
        ' Only the value 1 takes the add-on path; any other value just loads the product.
        If ativaAdicional = 1 Then
            Dim frm As New frm_adicionais_segunda_tela(codProduto, nomeProduto)
            ' The product is loaded before the add-on dialog is shown, so the dialog works on the
            ' item just selected; a product with no add-ons available is loaded all the same.
            carregaProdutoParaADD(codigoEAN)
            If frm.qtdAdicionais > 0 Then frm.ShowDialog()
            ' The dialog is disposed whether or not it was shown, because it was created before
            ' its add-on count was known.
            frm.Dispose()
        Else
            carregaProdutoParaADD(codigoEAN)
        End If
    End Sub

    ''' <summary>
    ''' Public wrapper; the layout work itself is done in montaPaineisPrincipaisPrivate.
    ''' </summary>
    Public Sub montaPaineisPrincipais()
        montaPaineisPrincipaisPrivate()
    End Sub

    ''' <summary>
    ''' Stacks the panels vertically from the configured heights and the primary screen width minus
    ''' 22. Example: products 400 high and add-ons 150 high put the add-on title at y=430, the
    ''' add-ons at y=455 and the controls at y=550.
    ''' </summary>
    Private Sub montaPaineisPrincipaisPrivate()

        Dim deslocamentoY As Integer = 55
        Dim deslocamentoYProdutos As Integer = 30
        Dim widthTela As Integer = Screen.PrimaryScreen.Bounds.Width - 22
        panelAdicionaisDisponiveis.Size = New Size(widthTela, configSistema.HeightPainelAdicionais)
        ' With automatic numbering the product panel takes the full width. Otherwise it shares the
        ' row with the left detail panel and is narrowed by that panel's width.
        If (configSistema.AtivaGeracaoNumeroComandaAutomatica = 1 And configSistema.AtivaDepartamentosTelaInicial = "1") Then
            panelMesasComandasAbertasProdutos.Size = New Size(widthTela, configSistema.HeightPainelProdutos)
        ElseIf (configSistema.AtivaGeracaoNumeroComandaAutomatica = 1 And configSistema.AtivaDepartamentosTelaInicial = "0") Then
            panelMesasComandasAbertasProdutos.Size = New Size(widthTela, configSistema.HeightPainelProdutos)
        Else
            panelMesasComandasAbertasProdutos.Size = New Size(widthTela - panelEsquerdaDetalhaProdutoMC.Width, configSistema.HeightPainelProdutos)
        End If
        panelControlesCentral.Size = New Size(widthTela, configSistema.HeigthPainelControlesCentral)

        panelTituloOpcionaisDisponiveis.Location = New Point(12, panelMesasComandasAbertasProdutos.Height + deslocamentoYProdutos)

        'SE MESA/COMANDA E GERADA AUTOMATICA E TELA INICIAL SERA C/DEPARTAMENTO
        If (configSistema.AtivaGeracaoNumeroComandaAutomatica = 1 And configSistema.AtivaDepartamentosTelaInicial = "1") Then
            panelMesasComandasAbertasProdutos.Location = New Point(12, PanelTituloMCProdutos.Height + 5)
            'tela sem departamento e quantidade de itens vendidos guna.ui2 dataa-gridview ...
        ElseIf (configSistema.AtivaGeracaoNumeroComandaAutomatica = 1 And configSistema.AtivaDepartamentosTelaInicial = "0") Then
            panelMesasComandasAbertasProdutos.Location = New Point(12, PanelTituloMCProdutos.Height + 5)
            'tela inicial mesas/comandas com departamento
        Else
            ' With manual numbering the panel is shifted right past the left detail panel, plus 17
            ' px.
            panelMesasComandasAbertasProdutos.Location = New Point(panelEsquerdaDetalhaProdutoMC.Width + 17, PanelTituloMCProdutos.Height + 5)
        End If


        panelAdicionaisDisponiveis.Location = New Point(12, panelMesasComandasAbertasProdutos.Height + deslocamentoY)
        panelControlesCentral.Location = New Point(12, panelMesasComandasAbertasProdutos.Height + panelAdicionaisDisponiveis.Height)
        ' The grids are fitted after the panel sizes are set, because their position and height
        ' are derived from those heights.
        ajustaGdvHistoricosItens()

        'posicionar o produto
        Try
            'MONTAR PRODUTOS
            If (configSistema.AtivaGeracaoNumeroComandaAutomatica = 1 And configSistema.AtivaDepartamentosTelaInicial = "0") Then
                dropGargons.Visible = False
                panelEsquerdaDetalhaProdutoMC.Visible = False
                'tela sem departamento e quantidade de itens vendidos guna.ui2 dataa-gridview ...
                PanelTituloMCProdutos.Location = New Point(11, 5)
                PanelTituloMCProdutos.Dock = DockStyle.Top
                panelEsquerdaDetalhaProdutoMC.Size = New Size(368, configSistema.HeightPainelProdutos)
                montaProdutosPainelDireitaInicial()
            ElseIf (configSistema.AtivaDepartamentosTelaInicial = "1" And configSistema.AtivaGeracaoNumeroComandaAutomatica = 1) Then
                dropGargons.Visible = False
                panelEsquerdaDetalhaProdutoMC.Visible = False
                PanelTituloMCProdutos.Location = New Point(11, 5)
                PanelTituloMCProdutos.Dock = DockStyle.Top
                panelEsquerdaDetalhaProdutoMC.Size = New Size(368, configSistema.HeightPainelProdutos)
                carregaDepartamentos()
            ElseIf (configSistema.AtivaDepartamentosTelaInicial = "1" And configSistema.AtivaGeracaoNumeroComandaAutomatica = 0) Then
                'MESA/COMANDA GERADO MANUALMENTE OPERADOR
                carregaDepartamentos()
            End If
        Catch ex As Exception
            ClassLibrarySelleRioEvviVo.configSistemaPDVSelleRioEvviVo.gravaLogLocal(ex.ToString)
            MsgBox(ex.ToString)
        End Try


        If configSistema.AtivaSegundaTelaAdicionais = 1 Then
            panelAdicionaisDisponiveis.Visible = False
            panelTituloOpcionaisDisponiveis.Visible = False
        End If

        ' On screens 822 px wide or narrower (usable width 800 or less), the toolbar buttons get
        ' two-letter captions and a 50 px width, and the operator button is hidden.
        If (widthTela <= 800) Then
            btNovoDelivery.Text = "DL"
            btNovoDelivery.Width = 50
            btListarDelivery.Text = "LD"
            btListarDelivery.Width = 50
            btViagem.Text = "VG"
            btViagem.Width = 50
            btVisualizaMCDelivery.Text = "VM"
            btVisualizaMCDelivery.Width = 50
            btPagtoMulti.Text = "AM"
            btPagtoMulti.Width = 50
            btFuncoes.Text = "FC"
            btFuncoes.Width = 50
            btImpressorFiscal.Text = "IF"
            btImpressorFiscal.Width = 50
            btAberturaFechamentoOperador.Visible = False

        End If

    End Sub
    ''' <summary>
    ''' Fits the active-items grid (500 px wide) and the history grid below the stacked panels.
    ''' Height = screen height − panels − footer − add-on title − grid title − 5; for example, 1080
    ''' − 650 − 40 − 25 − 22 − 5 = 338.
    ''' </summary>
    Private Sub ajustaGdvHistoricosItens()

        Dim widthTela As Integer = Screen.PrimaryScreen.Bounds.Width - 22
        Dim heightTela As Integer = Screen.PrimaryScreen.Bounds.Height
        Dim deslocamentoYDifeHistorico As Integer = (panelMesasComandasAbertasProdutos.Height + panelAdicionaisDisponiveis.Height + panelControlesCentral.Height)

        Dim heightDifeHistorico As Integer = heightTela - deslocamentoYDifeHistorico - panelPrincipalRodape.Height - panelTituloOpcionaisDisponiveis.Height - panelTTItensHistoricoItensAtivos.Height - 5

        ' The same height is shared with other code through heightDeliveryPanelItensAdicionados.
        heightDeliveryPanelItensAdicionados = heightDifeHistorico

        Dim deslocamentoY As Integer = 25
        ' The grids start 25 px below the stacked panels. With panels totalling 650 that is y=675,
        ' and their 22 px title bars sit right above at y=653.
        Dim deslocamentoYH As Integer = (panelMesasComandasAbertasProdutos.Height + panelAdicionaisDisponiveis.Height + panelControlesCentral.Height) + deslocamentoY

        gdvItensAtivos.Size = New Size(500, heightDifeHistorico)
        ' The history grid takes the rest of the width: a 1920 px screen gives 1898 − 500 − 50 =
        ' 1348.
        gdvHistoricoMesaComanda.Size = New Size(widthTela - gdvItensAtivos.Width - 50, heightDifeHistorico)

        gdvHistoricoMesaComanda.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        gdvHistoricoMesaComanda.Anchor = System.Windows.Forms.AnchorStyles.Right


        gdvItensAtivos.Location = New Point(12, deslocamentoYH)
        gdvHistoricoMesaComanda.Location = New Point(40 + gdvItensAtivos.Width, deslocamentoYH)

        panelTTItensHistoricoItensAtivos.Size = New Size(gdvItensAtivos.Width + 26, 22)
        panelTTItensHistoricoItensAtivos.Location = New Point(12, deslocamentoYH - panelTTItensHistoricoItensAtivos.Height)

        panelTTItensHistoricoPedidos.Size = New Size(gdvHistoricoMesaComanda.Width + 27, 22)
        panelTTItensHistoricoPedidos.Location = New Point(gdvItensAtivos.Width + 40, deslocamentoYH - panelTTItensHistoricoPedidos.Height)
        panelTTItensHistoricoPedidos.Anchor = System.Windows.Forms.AnchorStyles.Right

        ' Each paging panel sits at its grid's right edge, level with the grids' top.
        panelPaginacaoItensAtivos.Location = New Point(gdvItensAtivos.Width + 12, deslocamentoYH)
        panelPaginacaoItensHistorico.Location = New Point(40 + gdvItensAtivos.Width + gdvHistoricoMesaComanda.Width, deslocamentoYH)

    End Sub
End Class
