' Fills a configuration form with the stored system settings so they can be viewed and edited. On
' load, the combo boxes first receive their fixed choices. Then carregaConfiguracoes reads one
' settings object through listaConfiguracoesMC and copies each property into a textbox, checkbox,
' radio button or combo box, and finally the first tab is selected. Flags stored as strings turn
' on a checkbox only when they equal "1", and several numeric fields fall back to 0 when the
' stored value is not numeric. The close button only closes the form.
Imports ClassLibrarySelleRioEvviVo
Imports System.Data.SqlClient
Partial Public Class frm_config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Order matters here: the combo boxes must hold their items before carregaConfiguracoes runs,
    ''' because that method picks entries in them by value.
    ''' </summary>
    Private Sub frm_config_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' This list gets thirteen choices, TICKET plus twelve SAT- entries. Any entry added here
        ' and not to the second list below is available to the first fiscal device only.
        dropImpressoraFiscal.Items.Add("TICKET")
        dropImpressoraFiscal.Items.Add("SAT-BEMATECH")
        dropImpressoraFiscal.Items.Add("SAT-ELGIN")
        dropImpressoraFiscal.Items.Add("SAT-DIMEP")
        dropImpressoraFiscal.Items.Add("SAT-KRYPTUS")
        dropImpressoraFiscal.Items.Add("SAT-TANCA")
        dropImpressoraFiscal.Items.Add("SAT-CONTROLID")
        dropImpressoraFiscal.Items.Add("SAT-SWEDA")
        dropImpressoraFiscal.Items.Add("SAT-NITERE")
        dropImpressoraFiscal.Items.Add("SAT-EPSON")
        dropImpressoraFiscal.Items.Add("SAT-URANO")
        dropImpressoraFiscal.Items.Add("SAT-JETWAY")
        dropImpressoraFiscal.Items.Add("SAT-GERTEC")

        ' This list is kept identical to the one above, so the second fiscal device can be set to
        ' any of the same choices as the first.
        dropImpressoraFiscal2.Items.Add("TICKET")
        dropImpressoraFiscal2.Items.Add("SAT-BEMATECH")
        dropImpressoraFiscal2.Items.Add("SAT-ELGIN")
        dropImpressoraFiscal2.Items.Add("SAT-DIMEP")
        dropImpressoraFiscal2.Items.Add("SAT-KRYPTUS")
        dropImpressoraFiscal2.Items.Add("SAT-TANCA")
        dropImpressoraFiscal2.Items.Add("SAT-CONTROLID")
        dropImpressoraFiscal2.Items.Add("SAT-SWEDA")
        dropImpressoraFiscal2.Items.Add("SAT-NITERE")
        dropImpressoraFiscal2.Items.Add("SAT-EPSON")
        dropImpressoraFiscal2.Items.Add("SAT-URANO")
        dropImpressoraFiscal2.Items.Add("SAT-JETWAY")
        dropImpressoraFiscal2.Items.Add("SAT-GERTEC")

        ' These are three fixed path choices, and carregaConfiguracoes selects no value in this
        ' box.
        dropCAIXAPC1SATCAMINHO.Items.Add("SAT1")
        dropCAIXAPC1SATCAMINHO.Items.Add("SAT2")
        dropCAIXAPC1SATCAMINHO.Items.Add("SAT3")

        ' The stored SQLLocalouRede value is later matched against these exact strings, including
        ' the accented "NÃO DEFINIDO". A stored value spelled any other way matches none of them.
        dropBancoLocalOuRede.Items.Add("NÃO DEFINIDO")
        dropBancoLocalOuRede.Items.Add("REDE")
        dropBancoLocalOuRede.Items.Add("LOCAL")

        ' This call runs after all Items.Add calls above, so every combo box already holds its
        ' choices when stored values are applied.
        carregaConfiguracoes()

        ' The tab is selected last, so the form always opens on the first tab whichever tab was
        ' active before loading.
        TabControlConfiguracoes.SelectTab(0)

    End Sub

    ''' <summary>
    ''' Reads each setting from a single settings object and writes it into its control, touching
    ''' only the UI. When every field has been set, it hands off to carregaComputadores.
    ''' </summary>
    Private Sub carregaConfiguracoes()
        ' The new instance is used only to call listaConfiguracoesMC. Its result replaces it, so
        ' every value below comes from the returned object.
        Dim csConfigSistema As configSistemaPDVSelleRioEvviVo = New configSistemaPDVSelleRioEvviVo()
        csConfigSistema = csConfigSistema.listaConfiguracoesMC()


        ' The trade name and the title are shown in upper case whatever case they were stored in.
        textNomeFantasia.Text = csConfigSistema.NomeFantasia.ToUpper
        textTituloSuperiorBarraSuperior.Text = csConfigSistema.NomeTituloPrograma.ToUpper
        ' 60000 is the number of milliseconds in a minute, so a value stored in milliseconds is
        ' shown in minutes. For example, 300000 shows as 5 and 90000 shows as 1.5.
        textTempoSincronizador.Text = csConfigSistema.TempoSincronizacaoWS / 60000
        ' IIf with IsNumeric shows the stored value only when it parses as a number. A stored
        ' "150" shows as 150, while an empty or text value shows as 0.
        textNumeroInicialComandaAutomatica.Text = IIf(IsNumeric(csConfigSistema.NumeroInicialComandas), csConfigSistema.NumeroInicialComandas, 0)
        textNumeroMaximoComandaAutomatica.Text = IIf(IsNumeric(csConfigSistema.NumeroMaximoComandaAutomatica), csConfigSistema.NumeroMaximoComandaAutomatica, 0)
        ' The scale digit count is copied as-is, without the numeric fallback used for the
        ' neighbouring fields.
        textQtdDigitosBalanca.Text = csConfigSistema.QtdDigitosCodigoBalanca
        textPosicaoPrecoPesoBalanca.Text = IIf(IsNumeric(csConfigSistema.PosicaoProdutoPesadoQtdPreco), csConfigSistema.PosicaoProdutoPesadoQtdPreco, 0)
        textDiretorioBalanca.Text = csConfigSistema.DiretorioBalanca
        textFoneDelivery.Text = csConfigSistema.FoneDeliveryUM
        textNumeroViaPagamentoFidelidade.Text = csConfigSistema.NumeroViasPagamentoFidelidade


        ' The page size is copied directly, so a blank or non-numeric stored value appears
        ' unchanged.
        textQtdItensPorPagina.Text = csConfigSistema.QtdRegistrosPagina

        ' This is the pattern for every string flag in this method: exactly "1" checks the box,
        ' and any other value, such as "0", "S" or an empty string, leaves it unchecked.
        If csConfigSistema.ImprimeFechamentoComanda = "1" Then
            checkImprimeFechamentoComanda.Checked = True
        Else
            checkImprimeFechamentoComanda.Checked = False
        End If

        If csConfigSistema.ImprimeTodosPedidosParaCozinha = "1" Then
            checkImprimeTodosPedidosParaCozinha.Checked = True
        Else
            checkImprimeTodosPedidosParaCozinha.Checked = False
        End If

        If csConfigSistema.ImprimePedidoDelivery = "1" Then
            checkImprimePedidoDelivery.Checked = True
        Else
            checkImprimePedidoDelivery.Checked = False
        End If

        If csConfigSistema.ImprimeDemonstrativoPagamento = "1" Then
            checkImprimeDemonstrativoPagamento.Checked = True
        Else
            checkImprimeDemonstrativoPagamento.Checked = False
        End If

        If csConfigSistema.ImprimeCodigoEANDemonstrativoPagamento = "1" Then
            checkImprimeCodigoDemonstrativoPagamento.Checked = True
        Else
            checkImprimeCodigoDemonstrativoPagamento.Checked = False
        End If

        If csConfigSistema.ImprimeAssinaturaMesaComandaFidelidadeEntregaCliente = "1" Then
            CheckBoxImprimeComprovanteFidelidadeMC.Checked = True
        Else
            CheckBoxImprimeComprovanteFidelidadeMC.Checked = False
        End If

        ' All three print-copy counts use the same numeric fallback, so a missing count appears as
        ' 0 copies rather than blank.
        textNumeroViasPedidoDelivery.Text = IIf(IsNumeric(csConfigSistema.NumeroViasPedidoDelivery), csConfigSistema.NumeroViasPedidoDelivery, 0)
        textNumeroViasDemonstrativoPagamento.Text = IIf(IsNumeric(csConfigSistema.NumeroViasDemonstrativoPagamento), csConfigSistema.NumeroViasDemonstrativoPagamento, 0)
        textNumeroViasPedidoCozinha.Text = IIf(IsNumeric(csConfigSistema.NumeroViasPedidoCozinha), csConfigSistema.NumeroViasPedidoCozinha, 0)


        If csConfigSistema.IntegraWS = "1" Then
            checkIntegraWS.Checked = True
        Else
            checkIntegraWS.Checked = False
        End If

        If csConfigSistema.FormatoImpressaoReduziada = "1" Then
            checkFormatImpressaoReduzida.Checked = True
        Else
            checkFormatImpressaoReduzida.Checked = False
        End If

        If csConfigSistema.AtivaObsComandaVendaBalcao = "1" Then
            checkAtivaOBSAberturaMesaComanda.Checked = True
        Else
            checkAtivaOBSAberturaMesaComanda.Checked = False
        End If

        If csConfigSistema.AtivaDescricaoAdicionalItem = "1" Then
            checkAtivaDescricaoAdicional.Checked = True
        Else
            checkAtivaDescricaoAdicional.Checked = False
        End If

        If csConfigSistema.AtivaValidacaoExclusaoMobile = "1" Then
            checkBoxAtivaValidacaoExclusaoMobile.Checked = True
        Else
            checkBoxAtivaValidacaoExclusaoMobile.Checked = False
        End If

        If csConfigSistema.AtivaDiplayTotalTrocoGrande = "1" Then
            checkAtivaDisplayGrandePagamentoMesaComanda.Checked = True
        Else
            checkAtivaDisplayGrandePagamentoMesaComanda.Checked = False
        End If

        If csConfigSistema.AtivaSolicitacaoBandeiras = "1" Then
            checkAtivaBandeiraCartoesCreditoDebito.Checked = True
        Else
            checkAtivaBandeiraCartoesCreditoDebito.Checked = False
        End If

        If csConfigSistema.BloqueiaEdicaoPrecoItem = "1" Then
            checkBloqueiaEdicaoPrecos.Checked = True
        Else
            checkBloqueiaEdicaoPrecos.Checked = False
        End If

        If csConfigSistema.AdicionaTaxaServico = "1" Then
            checkAtivaTaxaServico.Checked = True
        Else
            checkAtivaTaxaServico.Checked = False
        End If

        ' The meaning is inverted here: a checked box means automatic search by code is switched
        ' off.
        If csConfigSistema.DesativarBuscaAutomaticaPorCodigoParaAddProduto = "1" Then
            CheckBoxDesativarBuscaAutomaticaPorCodigoParaAddProduto.Checked = True
        Else
            CheckBoxDesativarBuscaAutomaticaPorCodigoParaAddProduto.Checked = False
        End If

        ' The service fee percentage falls back to 0 when not numeric. A stored "10" shows as 10,
        ' and "10%" fails IsNumeric and shows as 0.
        textPercentualTaxaServico.Text = IIf(IsNumeric(csConfigSistema.ValorTaxaServicoPorcentagem), csConfigSistema.ValorTaxaServicoPorcentagem, 0)


        If csConfigSistema.AtivaSegundaTelaAdicionais = "1" Then
            CheckBoxAtivaAdicionaisEmSegundaTela.Checked = True
        Else
            CheckBoxAtivaAdicionaisEmSegundaTela.Checked = False
        End If

        If csConfigSistema.PreencheDinheiroAutomaticamentePagamentoMesaComanda = "1" Then
            CheckBoxPreencheDinheiroAutomaticamenteEmDinheiro.Checked = True
        Else
            CheckBoxPreencheDinheiroAutomaticamenteEmDinheiro.Checked = False
        End If

        If csConfigSistema.ImprimeNomeCategoriaNasImpressoes = "1" Then
            CheckBoxImprimeNomeCategoriaNasImpressoes.Checked = True
        Else
            CheckBoxImprimeNomeCategoriaNasImpressoes.Checked = False
        End If

        If csConfigSistema.DesativaAdicionaisComCategoriaNaoInformada = "1" Then
            CheckBoxDesativaAdicionaisComCategoriaNaoInformada.Checked = True
        Else
            CheckBoxDesativaAdicionaisComCategoriaNaoInformada.Checked = False
        End If

        If csConfigSistema.ImprimeQtdAdicionais = "1" Then
            checkImprimeQtdDosAdicionais.Checked = True
        Else
            checkImprimeQtdDosAdicionais.Checked = False
        End If

        If csConfigSistema.AtivaQtdAdicioanisDiferenteItemPrincipal = "1" Then
            checkAtivaQtdAdicionalDiferenteItemPrincipal.Checked = True
        Else
            checkAtivaQtdAdicionalDiferenteItemPrincipal.Checked = False
        End If


        If csConfigSistema.EnviaParaCozinhaSomenteAposPago = "1" Then
            checkEnviaParaCozinhaSomenteAposPago.Checked = True
        Else
            checkEnviaParaCozinhaSomenteAposPago.Checked = False
        End If


        If csConfigSistema.AtivaJanelaEdicaoPrecoTouch = "1" Then
            checkAtivaJanelaEdicaoPrecoTouch.Checked = True
        Else
            checkAtivaJanelaEdicaoPrecoTouch.Checked = False
        End If


        If csConfigSistema.AdicionaTaxaServicoApenasMobile = "1" Then
            checkBoxAtivaTaxaSomenteMobile.Checked = True
        Else
            checkBoxAtivaTaxaSomenteMobile.Checked = False
        End If


        If csConfigSistema.FechamentoMobileEntraComoPago = "1" Then
            CheckBoxFechamentoMobileEntraComoPago.Checked = True
        Else
            CheckBoxFechamentoMobileEntraComoPago.Checked = False
        End If

        If csConfigSistema.QuebraImpressaoAdicionaisEmLinhaNoPedido = "1" Then
            CheckBoxImprimeAdicionaisPorLinhaNoPedido.Checked = True
        Else
            CheckBoxImprimeAdicionaisPorLinhaNoPedido.Checked = False
        End If

        ' The mobile release value is shown as stored, with no validation or formatting.
        textLiberacaoMobile.Text = csConfigSistema.LiberacaoMobile

        ' The printer name is applied through Text rather than SelectedItem, so the stored name is
        ' written into the combo box text directly instead of being looked up among the items
        ' added in Load.
        dropImpressoraFiscal.Text = csConfigSistema.NomeImpressoraFiscal

        ' The first fiscal device's issuer, software-house and activation fields are copied
        ' verbatim, so an empty stored value leaves the textbox empty.
        textSATClienteCNPJ.Text = csConfigSistema.SatFiscalEmitenteCNPJ
        textSATClienteIE.Text = csConfigSistema.SatFiscalEmitenteIE
        textSATClienteFantasia.Text = csConfigSistema.SatFiscalEmitenteFantasia
        textSATCNPJAC.Text = csConfigSistema.SatFiscalCNPJSoftwareHouse
        textSATSerieEquipamento.Text = csConfigSistema.SatFiscalNumeroSerieEquipamento
        textVersaoXML.Text = csConfigSistema.SatFiscalVersaoDadosEnt
        textSATCodigoAtivacao.Text = csConfigSistema.SatFiscalCodigoAtivacao
        textSATSINGAC.Text = csConfigSistema.SatFiscalSignACSoftwareHouse

        ' The PIS/COFINS flag and the Simples Nacional flag are separate settings, each with its
        ' own "1" test.
        If csConfigSistema.AtivaPIS_COFINS_SimplesNacional = "1" Then
            CheckBoxAtivaPIS_COFINS_SimplesNacional.Checked = True
        Else
            CheckBoxAtivaPIS_COFINS_SimplesNacional.Checked = False
        End If

        If csConfigSistema.SatFiscalEmpresaOptantePeloSimples = "1" Then
            checkSATOptanteSimplesNacional.Checked = True
        Else
            checkSATOptanteSimplesNacional.Checked = False
        End If

        If csConfigSistema.PermiteTransferenciaApenasNoPC = "1" Then
            CheckBoxPermiteTransferenciaApenasPeloCaixa.Checked = True
        Else
            CheckBoxPermiteTransferenciaApenasPeloCaixa.Checked = False
        End If


        'SAT2

        dropImpressoraFiscal2.Text = csConfigSistema.NomeImpressoraFiscal2

        ' The second fiscal device block mirrors the first through the same properties with a "2"
        ' suffix. A change to one block usually needs the matching change in the other.
        textSATClienteCNPJ2.Text = csConfigSistema.SatFiscalEmitenteCNPJ2
        textSATClienteIE2.Text = csConfigSistema.SatFiscalEmitenteIE2
        textSATClienteFantasia2.Text = csConfigSistema.SatFiscalEmitenteFantasia2
        textSATCNPJAC2.Text = csConfigSistema.SatFiscalCNPJSoftwareHouse2
        textSATSerieEquipamento2.Text = csConfigSistema.SatFiscalNumeroSerieEquipamento2
        textVersaoXML2.Text = csConfigSistema.SatFiscalVersaoDadosEnt2
        textSATCodigoAtivacao2.Text = csConfigSistema.SatFiscalCodigoAtivacao2
        textSATSINGAC2.Text = csConfigSistema.SatFiscalSignACSoftwareHouse2

        If csConfigSistema.AtivaPIS_COFINS_SimplesNacional2 = "1" Then
            CheckBoxAtivaPIS_COFINS_SimplesNacional2.Checked = True
        Else
            CheckBoxAtivaPIS_COFINS_SimplesNacional2.Checked = False
        End If

        If csConfigSistema.SatFiscalEmpresaOptantePeloSimples2 = "1" Then
            checkSATOptanteSimplesNacional2.Checked = True
        Else
            checkSATOptanteSimplesNacional2.Checked = False
        End If


        ' The organization and branch ids are shown unchanged.
        textOrganizacao.Text = csConfigSistema.IdOrganizacao
        textFilial.Text = csConfigSistema.IdFilial

        If csConfigSistema.BloqueiaEdicaoManualMultiplos = "1" Then
            CheckBoxBloqueiaEdicaoMultiplos.Checked = True
        Else
            CheckBoxBloqueiaEdicaoMultiplos.Checked = False
        End If

        ' The multiple quantity and the panel and button sizes are copied as stored, with no
        ' numeric check or fallback.
        textQtdMultiplosAdd.Text = csConfigSistema.MultiploQtdAdicional
        textHeightPanelProdutos.Text = csConfigSistema.HeightPainelProdutos
        textHeightPanelControlesCentral.Text = csConfigSistema.HeigthPainelControlesCentral
        textHeightPanelAdicionais.Text = csConfigSistema.HeightPainelAdicionais
        textAlturaBotoes.Text = csConfigSistema.AlturaBotoes
        textLarguraBotoes.Text = csConfigSistema.LarguraBotoes

        If csConfigSistema.IntegraMobile = "1" Then
            CheckBoxIntegraMobile.Checked = True
        Else
            CheckBoxIntegraMobile.Checked = False
        End If

        If csConfigSistema.AtivaMovimento = "1" Then
            CheckBoxAtivaMovimento.Checked = True
        Else
            CheckBoxAtivaMovimento.Checked = False
        End If

        If csConfigSistema.AtivaSolicitacaoDadosDeliveryAntesSelecionarItens = "1" Then
            CheckBoxAtivaTelaDadosClienteAntesDosItens.Checked = True
        Else
            CheckBoxAtivaTelaDadosClienteAntesDosItens.Checked = False
        End If

        ' This setting holds a rule name rather than a "1" flag. Only the exact text "PRECOMEDIO"
        ' checks the box, and any other rule name leaves it unchecked.
        If csConfigSistema.RegraDivisaoPizzaMeio_a_Meio = "PRECOMEDIO" Then
            CheckBoxAtivaPrecoMedioPizza.Checked = True
        Else
            CheckBoxAtivaPrecoMedioPizza.Checked = False
        End If


        ' Here the value is selected by SelectedItem, so it is compared against the three strings
        ' added in Load, unlike the printer boxes, which are set through Text.
        dropBancoLocalOuRede.SelectedItem = csConfigSistema.SQLLocalouRede

        ' The server, instance, user and port fields are copied verbatim into their textboxes.
        textServidorNome.Text = csConfigSistema.ServidorBanco
        textServidorIntancia.Text = csConfigSistema.NomeInstanciaSqlServer
        textServidorUsuarioSQL.Text = csConfigSistema.UsuarioSqlServer
        textServidorPorta.Text = csConfigSistema.PortaSQLServer
        textServidorSenhaSQL.Text = csConfigSistema.SenhaSqlServer

        ' The half-and-half pizza id is shown as stored.
        textIDPizzaMeioMeio.Text = csConfigSistema.IdSkuMeioaMeio


        ' IIf over the "1" test gives the same result as the If/Else blocks above, just in a
        ' single line.
        CheckBoxIntegraEstoque.Checked = IIf(csConfigSistema.AtivaIntegracaoEstoque = "1", True, False)

        CheckBoxOcultaProdutoSemEstoquePraVenda.Checked = IIf(csConfigSistema.OcultaProdutoSemEstoquePraVenda = "1", True, False)
        CheckBoxSolicitarSenhaFinalizadorasFuncoesExtras.Checked = IIf(csConfigSistema.SolicitarSenhaFinalizadorasFuncoesExtras = "1", True, False)

        CheckBoxExibeNomeOBS.Checked = IIf(csConfigSistema.ExibeNomeOBSNaTelaComNumeroComanda = "1", True, False)
        ' The ERP URL and client key are copied directly with no fallback.
        txtUrlApiErp.Text = csConfigSistema.URL_API_ERP
        txtClientKeyApiErp.Text = csConfigSistema.CLIENT_KEY_API_ERP
        ' This flag is compared with the number 1, not the string "1". Both radio buttons are set
        ' explicitly in each branch, so exactly one of them ends up checked.
        If (csConfigSistema.NFCeAtivacao = 1) Then
            rdbAtivado.Checked = True
            rdbDesativado.Checked = False
        Else
            rdbAtivado.Checked = False
            rdbDesativado.Checked = True
        End If

        ' These two properties are assigned straight to Checked, so their stored values must
        ' convert to Boolean.
        ckbPerguntaEnvioEmail.Checked = csConfigSistema.PerguntaSeEnviaEmailNfce
        ckbPerguntaEnvioWpp.Checked = csConfigSistema.PerguntaSeEnviaWppNFCe

        ' This call runs last, after every configuration field has been filled.
        carregaComputadores()

    End Sub

    ''' <summary>
    ''' The handler just closes the form and saves nothing itself.
    ''' </summary>
    Private Sub btFechar_Click_1(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

End Class
