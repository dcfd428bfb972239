' Tests for the business day and the till: a manager opening the day from the menu, an operator's
' opening, sangria and closing, and the closing summary's per-method totals and printout. Where an
' earlier run can leave something open, the test first closes the active business day or the last
' till opening, so the opening paths start from a closed state. Dialog answers are queued in the
' order the screens appear, and one button press then plays them through. Results are checked on
' the main form's fields, on the database rows and on the printouts captured since a recorded
' time.
Imports ClassLibrarySelleRioEvviVo

Public Class CaixaTests

    ' With the business day required and none open, the start warns; a manager opens it from the
    ' administrative menu with the password (a wrong one is refused first).
    <Fact>
    Public Sub GerenteAbreMovimentoPeloMenu()
        ' The business day is required here, and any active one is closed first, so the start
        ' finds none and shows the warning asserted below.
        Tela.configura(Sub(c) c.AtivaMovimento = "1")
        Dim ativo = New Movimento().listaMovimentoAtivo()
        If ativo > 0 Then Call New Movimento().insereFechamentoMovimento(1, ativo)
        ' A manager with the known password 4321 is stored so that the second password attempt
        ' succeeds.
        Dim g As New gerente With {.NomeGerente = "GERENTE MOVIMENTO", .Senha = "4321", .Perfil = "GERENTE"}
        g.insereEditaGerente(g)
        ' The start's warning is queued before Tela.principal, because it appears while the screen
        ' is starting.
        Tela.responde("frm_alert_exclamation", "btFechar")
        Dim frm = Tela.principal()
        Try
            Assert.Contains(Tela.mensagens, Function(m) m.Contains("MOVIMENTO AINDA NÃO ABERTO!"))
            Tela.controle(Of Button)(frm, "btFuncoes").PerformClick()
            Dim menu As Form = Application.OpenForms("frm_funcoes")
            ' Queued in order: the opening dialog's OK, the wrong password 9999, its alert, then
            ' 4321 and the success dialog.
            Tela.responde("frm_abertura_movimento", "btOK")
            Tela.responde("frm_pede_senha_gerente", "btOk", Sub(f) Tela.controle(Of TextBox)(f, "textSenhaGerente").Text = "9999")
            Tela.responde("frm_alert_exclamation", "btFechar")
            Tela.responde("frm_pede_senha_gerente", "btOk", Sub(f) Tela.controle(Of TextBox)(f, "textSenhaGerente").Text = "4321")
            Tela.responde("frm_success", "btFechar")
            Tela.controle(Of Button)(menu, "btMovimento").PerformClick()
            Assert.Contains(Tela.mensagens, Function(m) m.Contains("Senha inválida!"))
            Assert.Contains(Tela.mensagens, Function(m) m.Contains("MOVIMENTO ABERTO!"))
            Dim idMovimento = New Movimento().listaMovimentoAtivo()
            Assert.True(idMovimento > 0)
            ' The main form's idMovimento must equal the new active day, so the menu passes the
            ' new id back to the screen.
            Assert.Equal(idMovimento, CType(frm, frm_principal).idMovimento)
            menu.Close()
        Finally
            Tela.fechaPrincipal()
        End Try
    End Sub

    ' An operator (from the catalogue sync) opens the till with a float, after a wrong
    ' password and an empty float are refused; a sangria is made from the closing screen, which
    ' shows it at once, and its receipt printed; the till is closed leaving cash for the next
    ' opening, its summary printed, and the row shows in the list; the next opening starts with
    ' that cash.
    <Fact>
    Public Sub OperadorAbreFazSangriaEFechaCaixa()
        Tela.configura(Sub(c) c.AtivaMovimento = "0")
        ' At least one operator must be imported, since operator 1 with password 1234 is used
        ' below.
        Assert.True(New OperadorCaixa().importaOperadoresWS() > 0)
        Dim aberta = New OperadorCaixa().listaUltimaAberturaAtiva("PDV01")
        ' A till left open on PDV01 is closed with 0, so the button below opens a till instead of
        ' closing one.
        If aberta IsNot Nothing Then Call New OperadorCaixa().insereAberturaFechamento_FECHAMENTO(aberta.IdAberturaFechamento, 0D)
        Dim frm As frm_principal = Tela.principal()
        Try
            ' abre queues one answer to the opening dialog with the given password and float; the
            ' operator code is 1 every time.
            Dim abre = Sub(senha As String, suprimento As String) Tela.responde("frm_efetua_abertura_caixa", "btOk", Sub(f)
                                                                                                                       Tela.controle(Of TextBox)(f, "textCodigoOperador").Text = "1"
                                                                                                                       Tela.controle(Of TextBox)(f, "textSenhaOperador").Text = senha
                                                                                                                       Tela.controle(Of TextBox)(f, "textSuprimento").Text = suprimento
                                                                                                                   End Sub)
            ' Three attempts in order: the wrong password 0000 is refused, the empty float is
            ' refused, then 1234 with 100,00 is accepted; each refusal's alert is closed in
            ' between.
            abre("0000", "100,00")
            Tela.responde("frm_alert_exclamation", "btFechar")
            abre("1234", "")
            Tela.responde("frm_alert_exclamation", "btFechar")
            abre("1234", "100,00")
            Tela.controle(Of Button)(frm, "btAberturaFechamentoOperador").PerformClick()
            Assert.Contains(Tela.mensagens, Function(m) m.Contains("Operador inválido"))
            Assert.Contains(Tela.mensagens, Function(m) m.Contains("Suprimento inválido"))
            ' A status of 1 means the till is open, and its id must be PDV01's latest active
            ' opening.
            Assert.Equal(1, frm.statusAberturaCaixa)
            Dim idAbertura = frm.idAberturaFechamento
            Assert.Equal(idAbertura, New OperadorCaixa().listaUltimaAberturaAtiva("PDV01").IdAberturaFechamento)

            Dim inicio = Date.Now
            ' From the closing screen btSangria opens the sangria: 30,00 with reason troco,
            ' confirmed, success closed, then back to the closing screen.
            Tela.responde("frm_efetua_fechamento_operador", "btSangria")
            Tela.responde("frm_efetua_sangria", "btOk", Sub(f)
                                                            Tela.controle(Of TextBox)(f, "textValor").Text = "30,00"
                                                            Tela.controle(Of TextBox)(f, "textMotivo").Text = "troco"
                                                        End Sub)
            Tela.responde("frm_confirm_padrao_geral_mc", "btSim")
            Tela.responde("frm_success", "btFechar")
            Tela.responde("frm_efetua_sangria", "btFechar")
            Dim resumo As String = ""
            ' Back on the closing screen the summary is captured, already counting the sangria,
            ' and 70,00 is set as transporte for the next opening.
            Tela.responde("frm_efetua_fechamento_operador", "btOk", Sub(f)
                                                                       resumo = Tela.controle(Of Label)(f, "lblResumo").Text
                                                                       Tela.controle(Of TextBox)(f, "textTransporte").Text = "70,00"
                                                                   End Sub)
            Tela.responde("frm_confirm_padrao_geral_mc", "btSim")
            Tela.responde("frm_success", "btFechar")
            Tela.controle(Of Button)(frm, "btAberturaFechamentoOperador").PerformClick()
            ' A status of 0 means the same button has now closed the till.
            Assert.Equal(0, frm.statusAberturaCaixa)
            Assert.Matches("SANGRIAS\s+30,00", resumo)
            Assert.Equal(30D, New Sangria().listaSangrias(idAbertura, "", "", 0).Single().Valor)

            ' The receipt is matched on TROCO, the reason that was typed in lower case.
            Assert.NotEqual("", Impressao.impresso(inicio, "COMPROVANTE DE SANGRIA", "TROCO"))
            Assert.NotEqual("", Impressao.impresso(inicio, "FECHAMENTO DE CAIXA", "SANGRIAS", "TRANSPORTE", "70,00"))
            Dim linha = New OperadorCaixa().listaAbertuasFechamentosAtiva(idAbertura, 0, 0, "", "").Single()
            Assert.Equal("FECHADO", linha.DescricacaoStatusAbertura)
            ' A new opening dialog fills textSuprimento with the 70,00 left at the closing.
            Assert.Equal("70,00", New frm_efetua_abertura_caixa().Controls.Find("textSuprimento", True)(0).Text)
        Finally
            Tela.fechaPrincipal()
        End Try
    End Sub

    ' The till's summary: what each payment method took since the opening, cash net of change; each
    ' method's line fits the roll's 283/100 inch in its 13-pt Courier (7,8 pt a character): 26.
    <Fact>
    Public Sub FechamentoTotalizaPorFormaDePagamento()
        Tela.configura()
        ' An opening for operator 2 with a float of 50 on PDV09; its id ties the payment to it.
        Dim id = New OperadorCaixa().insereAberturaFechamento_ABERTURA(2, 50D, "PDV09", "")
        Dim pagamentos As New List(Of finalizadorasPagamentoPedido) From {
            New finalizadorasPagamentoPedido With {.NomeFinalizadora = "DINHEIRO", .ValorPagoFinalizadora = 50D, .NomeBandeiraCartao = ""},
            New finalizadorasPagamentoPedido With {.NomeFinalizadora = "CARTAO_CREDITO", .ValorPagoFinalizadora = 12.5D, .NomeBandeiraCartao = ""}}
        ' The payment is 50 in cash and 12,50 on credit with 5 of change: cash counts 50 − 5 = 45,
        ' and 45 + 12,50 = 57,50 received.
        Call New pedidoDelivery().registraPagamentoDelivery(0, 0, 57.5D, 0D, pagamentos, 5D, 0, id, 2, 0, 0, 0D, 1, 0, "")
        Dim resumo = New OperadorCaixa().imprimeFinalizadoras(id)
        Assert.Matches("DINHEIRO\s+45,00", resumo)
        Assert.Matches("CARTÃO DE CRÉDITO\s+12,50", resumo)
        Assert.Matches("TOTAL RECEBIDO\s+57,50", resumo)
        ' Each tagged line is measured without its tag: 283/100 inch is 2,83 × 72 ≈ 203,8 pt, and
        ' 203,8 / 7,8 ≈ 26,1, so at most 26 characters fit.
        Assert.All(Split(resumo, vbNewLine).Where(Function(l) l.StartsWith("TEXTOVALORFECHAMENTODIA-")), Sub(l) Assert.InRange(l.Length - "TEXTOVALORFECHAMENTODIA-".Length, 1, 26))
    End Sub

    ' The summary printed again from the list of openings and closings: TOTAL RECEBIDO with its
    ' value and the period each in its box, the operator's line whole below the period.
    <Fact>
    Public Sub FechamentoImpressoMostraTotalEPeriodo()
        Tela.configura(Sub(c) c.AtivaMovimento = "0")
        ' One PIX payment of 59,90, then the till is closed with 0, so the list has the row with
        ' both its opening and closing dates.
        Dim id = New OperadorCaixa().insereAberturaFechamento_ABERTURA(2, 50D, "PDV09", "")
        Dim pagamentos As New List(Of finalizadorasPagamentoPedido) From {New finalizadorasPagamentoPedido With {.NomeFinalizadora = "PIX", .ValorPagoFinalizadora = 59.9D, .NomeBandeiraCartao = ""}}
        Call New pedidoDelivery().registraPagamentoDelivery(0, 0, 59.9D, 0D, pagamentos, 0D, 0, id, 2, 0, 0, 0D, 1, 0, "")
        Call New OperadorCaixa().insereAberturaFechamento_FECHAMENTO(id, 0D)
        Dim caixa = New OperadorCaixa().listaAbertuasFechamentosAtiva(id, 0, 0, "", "").Single()
        Using lista As New frm_lista_aberturas_fechamentos
            lista.Show()
            Tela.controle(Of Button)(lista, "btGeraRelatorio").PerformClick()
            Dim grade = Tela.controle(Of DataGridView)(lista, "gdvAberturasFechamentos")
            Dim linha = grade.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("IdAberturaFechamento").Value) = id)
            ' The current cell is put on the Imprimir column, and the event names column 8 with
            ' that row's index, as a real click would.
            grade.CurrentCell = linha.Cells("Imprimir")
            Dim inicio = Date.Now
            Passos.dispara(grade, "CellContentClick", New DataGridViewCellEventArgs(8, linha.Index))
            ' The page is found by its title and the PDV name, among the prints made since inicio.
            Dim pagina = Impressao.impresso(inicio, "FECHAMENTO DE CAIXA", "PDV09")
            Assert.Matches("TOTAL RECEBIDO\s+59,90", pagina)
            ' The period is built from the stored opening and closing dates in dd/MM HH:mm.
            Assert.Contains(CDate(caixa.DataAbertura).ToString("dd/MM HH:mm") & " - " & CDate(caixa.DataFechamento).ToString("dd/MM HH:mm"), pagina)
            Assert.Matches("Operador: 2 .*- PDV09", pagina)
        End Using
    End Sub

End Class
