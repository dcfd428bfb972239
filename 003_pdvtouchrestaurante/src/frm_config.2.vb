' When OK is pressed, the handler loads the stored settings object from the shared library and
' overwrites most of its fields with values read from the form's controls. Checkboxes become 1/0
' flags, and numeric text boxes fall back to fixed defaults when their text is not numeric. The
' per-computer lists are emptied, and atualizaPC is then called with the same object before it is
' saved. The Boolean result of atualizaXml decides the outcome: on success the application ends,
' and on failure an error dialog is shown.
Imports ClassLibrarySelleRioEvviVo

Partial Public Class frm_config
    Inherits System.Windows.Forms.Form

    Private Sub btOk_Click(sender As Object, e As EventArgs) Handles btOk.Click

        ' The new instance is only used to call listaConfiguracoesMC, whose result replaces it.
        ' Any field this handler does not assign therefore keeps its stored value when the object
        ' is saved again.
        Dim configuracoesMC As New ClassLibrarySelleRioEvviVo.configSistemaPDVSelleRioEvviVo
        configuracoesMC = configuracoesMC.listaConfiguracoesMC()

        configuracoesMC.NomeFantasia = Trim(textNomeFantasia.Text.ToUpper())
        configuracoesMC.NomeTituloPrograma = Trim(textTituloSuperiorBarraSuperior.Text.ToUpper)
        ' The form takes minutes and the setting holds milliseconds. For example, "5" becomes 5 ×
        ' 60000 = 300000. Non-numeric text also falls back to 300000, which is five minutes.
        configuracoesMC.TempoSincronizacaoWS = If(IsNumeric(textTempoSincronizador.Text), (CDbl(textTempoSincronizador.Text) * 60000), 300000)
        ' This enforces a three-minute minimum. For example, "2" gives 120000, which is raised to
        ' 180000, and any value from 180000 up is kept.
        If configuracoesMC.TempoSincronizacaoWS < 180000 Then
            configuracoesMC.TempoSincronizacaoWS = 180000
        End If
        ' IIf evaluates both branches and returns Object. The raw text is therefore assigned and
        ' is converted to whatever type the property declares. Non-numeric input falls back to 0
        ' here and to 500 for the automatic comanda maximum on the next line.
        configuracoesMC.NumeroInicialComandas = IIf(IsNumeric(textNumeroInicialComandaAutomatica.Text), textNumeroInicialComandaAutomatica.Text, 0)
        configuracoesMC.NumeroMaximoComandaAutomatica = IIf(IsNumeric(textNumeroMaximoComandaAutomatica.Text), (textNumeroMaximoComandaAutomatica.Text), 500)
        configuracoesMC.FoneDeliveryUM = textFoneDelivery.Text
        ' Each checkbox is stored as the integer 1 when checked and 0 when not. The same pattern
        ' repeats for the print, feature and blocking options below.
        configuracoesMC.ImprimeTodosPedidosParaCozinha = IIf(checkImprimeTodosPedidosParaCozinha.Checked, 1, 0)

        configuracoesMC.ImprimeFechamentoComanda = IIf(checkImprimeFechamentoComanda.Checked, 1, 0)
        configuracoesMC.ImprimePedidoDelivery = IIf(checkImprimePedidoDelivery.Checked, 1, 0)
        configuracoesMC.ImprimeDemonstrativoPagamento = IIf(checkImprimeDemonstrativoPagamento.Checked, 1, 0)
        configuracoesMC.ImprimeCodigoEANDemonstrativoPagamento = IIf(checkImprimeCodigoDemonstrativoPagamento.Checked, 1, 0)
        configuracoesMC.ImprimeAssinaturaMesaComandaFidelidadeEntregaCliente = IIf(CheckBoxImprimeComprovanteFidelidadeMC.Checked, 1, 0)

        ' The copy counts for kitchen, delivery and payment printouts follow the same rule:
        ' numeric text is stored as is, and anything else becomes 0.
        configuracoesMC.NumeroViasPedidoCozinha = IIf(IsNumeric(textNumeroViasPedidoCozinha.Text), textNumeroViasPedidoCozinha.Text, 0)
        configuracoesMC.NumeroViasPedidoDelivery = IIf(IsNumeric(textNumeroViasPedidoDelivery.Text), textNumeroViasPedidoDelivery.Text, 0)
        configuracoesMC.NumeroViasDemonstrativoPagamento = IIf(IsNumeric(textNumeroViasDemonstrativoPagamento.Text), textNumeroViasDemonstrativoPagamento.Text, 0)
        configuracoesMC.IntegraWS = IIf(checkIntegraWS.Checked, 1, 0)
        configuracoesMC.AtivaQtdAdicioanisDiferenteItemPrincipal = IIf(checkAtivaQtdAdicionalDiferenteItemPrincipal.Checked, 1, 0)
        configuracoesMC.ImprimeQtdAdicionais = IIf(checkImprimeQtdDosAdicionais.Checked, 1, 0)
        configuracoesMC.FormatoImpressaoReduziada = IIf(checkFormatImpressaoReduzida.Checked, 1, 0)
        configuracoesMC.AtivaObsComandaVendaBalcao = IIf(checkAtivaOBSAberturaMesaComanda.Checked, 1, 0)
        configuracoesMC.AtivaDescricaoAdicionalItem = IIf(checkAtivaDescricaoAdicional.Checked, 1, 0)
        configuracoesMC.AtivaValidacaoExclusaoMobile = IIf(checkBoxAtivaValidacaoExclusaoMobile.Checked, 1, 0)
        configuracoesMC.AtivaDiplayTotalTrocoGrande = IIf(checkAtivaDisplayGrandePagamentoMesaComanda.Checked, 1, 0)
        configuracoesMC.AtivaSolicitacaoBandeiras = IIf(checkAtivaBandeiraCartoesCreditoDebito.Checked, 1, 0)
        configuracoesMC.BloqueiaEdicaoPrecoItem = IIf(checkBloqueiaEdicaoPrecos.Checked, 1, 0)
        configuracoesMC.AdicionaTaxaServico = IIf(checkAtivaTaxaServico.Checked, 1, 0)
        ' The service-fee percentage is stored independently of the AdicionaTaxaServico flag set
        ' just above. Unchecking the flag leaves the percentage untouched.
        configuracoesMC.ValorTaxaServicoPorcentagem = IIf(IsNumeric(textPercentualTaxaServico.Text), textPercentualTaxaServico.Text, 0)
        configuracoesMC.AtivaSegundaTelaAdicionais = IIf(CheckBoxAtivaAdicionaisEmSegundaTela.Checked, 1, 0)
        configuracoesMC.PreencheDinheiroAutomaticamentePagamentoMesaComanda = IIf(CheckBoxPreencheDinheiroAutomaticamenteEmDinheiro.Checked, 1, 0)
        configuracoesMC.ImprimeNomeCategoriaNasImpressoes = IIf(CheckBoxImprimeNomeCategoriaNasImpressoes.Checked, 1, 0)
        configuracoesMC.DesativaAdicionaisComCategoriaNaoInformada = IIf(CheckBoxDesativaAdicionaisComCategoriaNaoInformada.Checked, 1, 0)
        configuracoesMC.AtivaSolicitacaoDadosDeliveryAntesSelecionarItens = IIf(CheckBoxAtivaTelaDadosClienteAntesDosItens.Checked, 1, 0)
        configuracoesMC.DesativarBuscaAutomaticaPorCodigoParaAddProduto = IIf(CheckBoxDesativarBuscaAutomaticaPorCodigoParaAddProduto.Checked, 1, 0)
        configuracoesMC.NomeImpressoraFiscal = dropImpressoraFiscal.SelectedItem
        configuracoesMC.SatFiscalEmitenteCNPJ = textSATClienteCNPJ.Text
        configuracoesMC.SatFiscalEmitenteIE = textSATClienteIE.Text
        configuracoesMC.SatFiscalEmitenteFantasia = Trim(textSATClienteFantasia.Text)
        configuracoesMC.SatFiscalCNPJSoftwareHouse = textSATCNPJAC.Text
        configuracoesMC.SatFiscalNumeroSerieEquipamento = textSATSerieEquipamento.Text
        configuracoesMC.SatFiscalVersaoDadosEnt = Trim(textVersaoXML.Text)
        configuracoesMC.SatFiscalCodigoAtivacao = Trim(textSATCodigoAtivacao.Text)
        configuracoesMC.SatFiscalSignACSoftwareHouse = Trim(textSATSINGAC.Text)
        configuracoesMC.AtivaPIS_COFINS_SimplesNacional = IIf(CheckBoxAtivaPIS_COFINS_SimplesNacional.Checked, 1, 0)
        configuracoesMC.SatFiscalEmpresaOptantePeloSimples = IIf(checkSATOptanteSimplesNacional.Checked, 1, 0)
        configuracoesMC.SatFiscalEmpresaOptantePeloSimples2 = IIf(checkSATOptanteSimplesNacional2.Checked, 1, 0)
        configuracoesMC.NomeImpressoraFiscal2 = dropImpressoraFiscal2.SelectedItem
        configuracoesMC.SatFiscalEmitenteCNPJ2 = textSATClienteCNPJ2.Text
        configuracoesMC.SatFiscalEmitenteIE2 = textSATClienteIE2.Text
        configuracoesMC.SatFiscalEmitenteFantasia2 = Trim(textSATClienteFantasia2.Text)
        configuracoesMC.SatFiscalCNPJSoftwareHouse2 = textSATCNPJAC2.Text
        configuracoesMC.SatFiscalNumeroSerieEquipamento2 = textSATSerieEquipamento2.Text
        configuracoesMC.SatFiscalVersaoDadosEnt2 = Trim(textVersaoXML2.Text)
        configuracoesMC.SatFiscalCodigoAtivacao2 = Trim(textSATCodigoAtivacao2.Text)
        configuracoesMC.SatFiscalSignACSoftwareHouse2 = Trim(textSATSINGAC2.Text)
        configuracoesMC.AtivaPIS_COFINS_SimplesNacional2 = IIf(CheckBoxAtivaPIS_COFINS_SimplesNacional2.Checked, 1, 0)
        configuracoesMC.MultiploQtdAdicional = IIf(IsNumeric(textQtdMultiplosAdd.Text), textQtdMultiplosAdd.Text, 0)
        configuracoesMC.BloqueiaEdicaoManualMultiplos = IIf(CheckBoxBloqueiaEdicaoMultiplos.Checked, 1, 0)
        ' Trim is applied to the IIf result, so the numeric fallback 0 is passed on as the string
        ' "0". The panel height and button size fields that follow work the same way.
        configuracoesMC.HeightPainelProdutos = Trim(IIf(IsNumeric(textHeightPanelProdutos.Text), textHeightPanelProdutos.Text, 0))
        configuracoesMC.HeigthPainelControlesCentral = Trim(IIf(IsNumeric(textHeightPanelControlesCentral.Text), textHeightPanelControlesCentral.Text, 0))
        configuracoesMC.HeightPainelAdicionais = Trim(IIf(IsNumeric(textHeightPanelAdicionais.Text), textHeightPanelAdicionais.Text, 0))
        configuracoesMC.AlturaBotoes = Trim(IIf(IsNumeric(textAlturaBotoes.Text), textAlturaBotoes.Text, 0))
        configuracoesMC.LarguraBotoes = Trim(IIf(IsNumeric(textLarguraBotoes.Text), textLarguraBotoes.Text, 0))
        configuracoesMC.IntegraMobile = IIf(CheckBoxIntegraMobile.Checked, 1, 0)
        configuracoesMC.AtivaMovimento = IIf(CheckBoxAtivaMovimento.Checked, 1, 0)
        configuracoesMC.EnviaParaCozinhaSomenteAposPago = IIf(checkEnviaParaCozinhaSomenteAposPago.Checked, 1, 0)
        configuracoesMC.AtivaJanelaEdicaoPrecoTouch = IIf(checkAtivaJanelaEdicaoPrecoTouch.Checked, 1, 0)
        ' The SQL Server connection fields are saved trimmed, including the password, which is
        ' stored in the same settings object as everything else.
        configuracoesMC.ServidorBanco = Trim(textServidorNome.Text)
        configuracoesMC.NomeInstanciaSqlServer = Trim(textServidorIntancia.Text)
        configuracoesMC.PortaSQLServer = Trim(textServidorPorta.Text)
        configuracoesMC.UsuarioSqlServer = Trim(textServidorUsuarioSQL.Text)
        configuracoesMC.SenhaSqlServer = Trim(textServidorSenhaSQL.Text)
        configuracoesMC.LiberacaoMobile = Trim(textLiberacaoMobile.Text)
        configuracoesMC.IdSkuMeioaMeio = Trim(IIf(IsNumeric(textIDPizzaMeioMeio.Text), textIDPizzaMeioMeio.Text, 0))
        configuracoesMC.NumeroViasPagamentoFidelidade = textNumeroViaPagamentoFidelidade.Text
        configuracoesMC.DiretorioBalanca = textDiretorioBalanca.Text.Trim()
        ' The scale digit count is checked for being numeric after trimming, and the trimmed text
        ' is what gets stored.
        configuracoesMC.QtdDigitosCodigoBalanca = IIf(IsNumeric(textQtdDigitosBalanca.Text.Trim), textQtdDigitosBalanca.Text.Trim, 0)
        configuracoesMC.PosicaoProdutoPesadoQtdPreco = textPosicaoPrecoPesoBalanca.Text.Trim
        configuracoesMC.QtdRegistrosPagina = IIf(IsNumeric(textQtdItensPorPagina.Text), textQtdItensPorPagina.Text, 0)
        configuracoesMC.AdicionaTaxaServicoApenasMobile = IIf(checkBoxAtivaTaxaSomenteMobile.Checked, 1, 0)
        configuracoesMC.FechamentoMobileEntraComoPago = IIf(CheckBoxFechamentoMobileEntraComoPago.Checked, 1, 0)
        configuracoesMC.QuebraImpressaoAdicionaisEmLinhaNoPedido = IIf(CheckBoxImprimeAdicionaisPorLinhaNoPedido.Checked, 1, 0)
        configuracoesMC.SQLLocalouRede = dropBancoLocalOuRede.SelectedItem
        configuracoesMC.AtivaIntegracaoEstoque = IIf(CheckBoxIntegraEstoque.Checked, 1, 0)
        ' Unlike the earlier flags, these four options are stored as the strings "1" and "0"
        ' rather than as integers.
        configuracoesMC.OcultaProdutoSemEstoquePraVenda = IIf(CheckBoxOcultaProdutoSemEstoquePraVenda.Checked, "1", "0")
        configuracoesMC.SolicitarSenhaFinalizadorasFuncoesExtras = IIf(CheckBoxSolicitarSenhaFinalizadorasFuncoesExtras.Checked, "1", "0")
        configuracoesMC.ExibeNomeOBSNaTelaComNumeroComanda = IIf(CheckBoxExibeNomeOBS.Checked, "1", "0")
        configuracoesMC.PermiteTransferenciaApenasNoPC = IIf(CheckBoxPermiteTransferenciaApenasPeloCaixa.Checked, "1", "0")
        ' All seven per-computer lists are emptied here. Whatever they hold when atualizaXml runs
        ' must come from the later atualizaPC call, not from the loaded configuration.
        configuracoesMC.ComputadorConfiguracoesFixas.Clear()
        configuracoesMC.ComputadoreImpressao.Clear()
        configuracoesMC.ComputadoresCaixa.Clear()
        configuracoesMC.ComputadoresEmissaoDelivery.Clear()
        configuracoesMC.ComputadoresFuncaoLiberada.Clear()
        configuracoesMC.ComputadoresEmissaoComandaMesa.Clear()
        configuracoesMC.ComputadoresAtivaComandaAutomaticaAleatoria.Clear()
        ' The half-and-half pizza rule is either the literal "PRECOMEDIO" or an empty string.
        If CheckBoxAtivaPrecoMedioPizza.Checked = True Then
            configuracoesMC.RegraDivisaoPizzaMeio_a_Meio = "PRECOMEDIO"
        Else
            configuracoesMC.RegraDivisaoPizzaMeio_a_Meio = ""
        End If
        If rdbAtivado.Checked Then
            configuracoesMC.NFCeAtivacao = 1
            configuracoesMC.NomeImpressoraFiscal = "TICKET"
            configuracoesMC.NomeImpressoraFiscal2 = "TICKET"
        Else
            configuracoesMC.NFCeAtivacao = 0
        End If
        ' These two options receive the checkbox's Boolean directly instead of the 1/0 convention
        ' used above.
        configuracoesMC.PerguntaSeEnviaEmailNfce = ckbPerguntaEnvioEmail.Checked
        configuracoesMC.PerguntaSeEnviaWppNFCe = ckbPerguntaEnvioWpp.Checked
        ' atualizaPC receives the same instance, so anything it changes, including the lists
        ' cleared above, is part of what gets saved next.
        atualizaPC(configuracoesMC)

        ' The object saves itself by being passed to its own atualizaXml method. The method's
        ' truthy result chooses between the success path and the error path.
        Dim retorno = configuracoesMC.atualizaXml(configuracoesMC)
        If retorno Then
            ' The form is closed before the modal success message is shown. After that message is
            ' dismissed, Environment.Exit(0) ends the whole application, so the new settings take
            ' effect only on the next start. The message asks the user to restart the program on
            ' the other computers as well.
            Me.Close()
            Dim frmsucess = New frm_success("Sucesso ao Salvar as Configurações!" & vbCrLf & "Fecha e abra o programa nos demais" & vbCrLf & "computadores!")
            frmsucess.ShowDialog()
            Process.GetCurrentProcess().Close()
            Environment.Exit(0)
        Else
            ' On failure Me.Close is never called, so the configuration form stays open with the
            ' user's entries intact after the error dialog is dismissed.
            Dim frmerror = New frm_error("Erro ao atualizar configurações!")
            frmerror.ShowDialog()
        End If

    End Sub

End Class
