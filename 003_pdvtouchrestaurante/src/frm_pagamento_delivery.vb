Imports ClassLibrarySelleRioEvviVo

''' <summary>
''' Pays an open delivery order: its items with their add-ons, plus the fee, less the discount
''' (stored in money). One or more payment methods (a card's brand when AtivaSolicitacaoBandeiras
''' = 1); only cash may go beyond what is left, the rest is the change. On a PC with the fiscal
''' printer the coupon is asked for (CONFIRM_NFP_PAGAMENTO).
''' </summary>
Public Class frm_pagamento_delivery
    Inherits Form

    ' Set by frm_confirm_padrao_geral, which finds this form by its Name.
    Public confirmEmissaoNFP As Boolean

    Friend WithEvents lblPedido, lblTotais, lblTroco As Label
    Friend WithEvents dropFormasPagamento As ComboBox
    Friend WithEvents textValor As TextBox
    Friend WithEvents listPagamentos As ListBox
    Friend WithEvents btAdicionar, btRemover, btConfirmar, btFechar As Button
    ''' <summary>
    ''' The order is loaded once, in the constructor, and each handler reads it from here.
    ''' </summary>
    Private pedido As pedidoDelivery
    Private totalPagar As Decimal
    ''' <summary>
    ''' The order of this list matches the rows of listPagamentos, which btRemover relies on to
    ''' remove by index.
    ''' </summary>
    Private pagamentos As New List(Of finalizadorasPagamentoPedido)

    Public Sub New(idPedido As Integer, idControle As Integer, numeroMesaComanda As Integer)
        InitializeComponent()
        ' Single throws unless exactly one order matches the id.
        pedido = New pedidoDelivery().listaPedidos(idPedido, 0, "", "", 0, "", "", 0, "", "", "", "", "", "", 0, 0, "").Single()
        Dim totalItens As Decimal = New pedidoItem().listaItensPedido(idPedido, "", "", "", "", 0, 0, 0, 0, 0).Sum(Function(i) CDec(i.SubTotal))
        ' The discount is subtracted as money. For example, items 50.00, fee 5.00 and discount
        ' 3.00 give 52.00.
        totalPagar = totalItens + pedido.ValorTaxaEntrega - CDec(pedido.Desconto)
        lblPedido.Text = "DELIVERY N. " & idPedido & " - " & pedido.NomeCliente
        lblTotais.Text = "Itens: " & FormatNumber(totalItens, 2) & "   Taxa: " & FormatNumber(pedido.ValorTaxaEntrega, 2) & "   Desconto: " & FormatNumber(pedido.Desconto, 2) &
            vbNewLine & "TOTAL R$ " & FormatNumber(totalPagar, 2)
    End Sub

    Private Sub InitializeComponent()
        Dim fonte As New Font("Microsoft Sans Serif", 12.0!)
        lblPedido = New Label With {.Name = "lblPedido", .Location = New Point(10, 10), .Size = New Size(500, 25), .Font = New Font(fonte, FontStyle.Bold)}
        lblTotais = New Label With {.Name = "lblTotais", .Location = New Point(10, 40), .Size = New Size(500, 50), .Font = fonte}
        dropFormasPagamento = New ComboBox With {.Name = "dropFormasPagamento", .Location = New Point(10, 100), .Width = 220, .Font = fonte, .DropDownStyle = ComboBoxStyle.DropDownList}
        textValor = New TextBox With {.Name = "textValor", .Location = New Point(240, 100), .Width = 120, .Font = fonte}
        btAdicionar = New Button With {.Name = "btAdicionar", .Text = "Adicionar", .Location = New Point(370, 97), .Size = New Size(140, 32), .Font = fonte}
        listPagamentos = New ListBox With {.Name = "listPagamentos", .Location = New Point(10, 140), .Size = New Size(350, 110), .Font = fonte}
        btRemover = New Button With {.Name = "btRemover", .Text = "Remover", .Location = New Point(370, 140), .Size = New Size(140, 32), .Font = fonte}
        lblTroco = New Label With {.Name = "lblTroco", .Location = New Point(10, 260), .Size = New Size(500, 25), .Font = New Font(fonte, FontStyle.Bold)}
        btConfirmar = New Button With {.Name = "btConfirmar", .Text = "Confirmar (F5)", .Location = New Point(10, 295), .Size = New Size(245, 45), .Font = fonte, .BackColor = Color.LightGreen}
        btFechar = New Button With {.Name = "btFechar", .Text = "Fechar (F4)", .Location = New Point(265, 295), .Size = New Size(245, 45), .Font = fonte}
        Me.Controls.AddRange({lblPedido, lblTotais, dropFormasPagamento, textValor, btAdicionar, listPagamentos, btRemover, lblTroco, btConfirmar, btFechar})
        Me.ClientSize = New Size(520, 350)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.Name = "frm_pagamento_delivery"
        Me.Text = "PAGAMENTO DELIVERY"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.KeyPreview = True
    End Sub

    ''' <summary>The order's own payment method comes chosen, with all that is due.</summary>
    Private Sub frm_pagamento_delivery_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dropFormasPagamento.DisplayMember = "NomeExibicaoFormaPagamento"
        dropFormasPagamento.ValueMember = "NomePadraoSistemaFormaPagamento"
        dropFormasPagamento.DataSource = New formasPagamento().listaFormasPagamento()
        dropFormasPagamento.SelectedValue = pedido.FormaPagamentoNomePadrao
        ' The value box starts filled with the whole amount due.
        atualizaPagamentos()
    End Sub

    Private Sub btAdicionar_Click(sender As Object, e As EventArgs) Handles btAdicionar.Click
        adicionaPagamento()
    End Sub

    Private Function adicionaPagamento() As Boolean
        Dim forma As String = dropFormasPagamento.SelectedValue
        ' What is left is recomputed from the list on each call, and it is negative once cash has
        ' gone over the total.
        Dim falta As Decimal = totalPagar - pagamentos.Sum(Function(p) p.ValorPagoFinalizadora)
        Dim msg As String = ""
        If Not IsNumeric(textValor.Text) OrElse CDec(textValor.Text) <= 0 Then
            msg = "Valor inválido!"
        ElseIf forma <> "DINHEIRO" And CDec(textValor.Text) > falta Then
            msg = "Somente em DINHEIRO o valor pode passar" & vbNewLine & "do que falta pagar (troco)!"
        End If
        Dim pagamento As New finalizadorasPagamentoPedido With {.NomeFinalizadora = forma, .ValorPagoFinalizadora = IIf(msg = "", textValor.Text, 0), .NomeBandeiraCartao = ""}
        ' The brand is asked only for a valid card payment with AtivaSolicitacaoBandeiras = 1, and
        ' the dialog starts from the order's own brand.
        If msg = "" And (forma = "CARTAO_CREDITO" Or forma = "CARTAO_DEBITO") AndAlso New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC().AtivaSolicitacaoBandeiras = 1 Then
            Dim frm As New frm_seleciona_bandeira_cartao(pedido.IdBandeiraCartaoPagamento, pedido.NomeBandeiraCartaoPagamento)
            frm.ShowDialog()
            pagamento.IdBandeiraCartao = frm.idBandeiraAdd
            pagamento.NomeBandeiraCartao = frm.nomeNomeBandeiraAdd
            ' A card payment without a brand is refused and is not added.
            If frm.idBandeiraAdd = 0 Or frm.nomeNomeBandeiraAdd = "" Then msg = "Selecione a bandeira do CARTÃO de CRÉDITO/DÉBITO!"
        End If
        ' Any message shown here means nothing is added to the list, and the caller gets False.
        If msg <> "" Then
            Dim frm As New frm_alert_exclamation(msg)
            frm.ShowDialog()
            Return False
        End If
        pagamentos.Add(pagamento)
        atualizaPagamentos()
        Return True
    End Function

    Private Sub btRemover_Click(sender As Object, e As EventArgs) Handles btRemover.Click
        If listPagamentos.SelectedIndex < 0 Then Return
        ' Rows and payments share the same index because atualizaPagamentos rebuilds the rows in
        ' the list's order.
        pagamentos.RemoveAt(listPagamentos.SelectedIndex)
        atualizaPagamentos()
    End Sub

    Private Sub atualizaPagamentos()
        listPagamentos.Items.Clear()
        For Each p In pagamentos
            listPagamentos.Items.Add(p.NomeFinalizadora & " " & p.NomeBandeiraCartao & "  " & FormatNumber(p.ValorPagoFinalizadora, 2))
        Next
        Dim falta As Decimal = totalPagar - pagamentos.Sum(Function(p) p.ValorPagoFinalizadora)
        ' For example, 60 paid against 52 leaves falta at -8, shown as change of 8.
        lblTroco.Text = IIf(falta > 0, "Falta: R$ " & FormatNumber(falta, 2), "Troco: R$ " & FormatNumber(-falta, 2))
        ' The next value is suggested as what is still left, or zero once the total is covered.
        textValor.Text = FormatNumber(Math.Max(falta, 0), 2)
    End Sub

    ''' <summary>
    ''' With no payment added, the method and value on screen are the payment. The coupon question
    ''' comes before the payment is registered; the coupon itself after, from the registered payments.
    ''' </summary>
    Private Sub btConfirmar_Click(sender As Object, e As EventArgs) Handles btConfirmar.Click
        ' With no payment added, the method and value on screen become the single payment; if they
        ' fail validation, nothing is registered.
        If pagamentos.Count = 0 AndAlso Not adicionaPagamento() Then Return
        ' A negative result means the payments fall short of the total.
        Dim troco As Decimal = pagamentos.Sum(Function(p) p.ValorPagoFinalizadora) - totalPagar
        If troco < 0 Then
            Dim frm As New frm_alert_exclamation("Valor pago menor que o total do pedido!")
            frm.ShowDialog()
            Return
        End If
        ' The flag is reset before the optional question, so on a PC without fiscal printing it
        ' stays False and no coupon is issued.
        confirmEmissaoNFP = False
        Dim cfg = New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC()
        ' A PC counts as fiscal when its machine name appears in ComputadorConfiguracoesFixas with
        ' AtivaFiscal = 1.
        If cfg.ComputadorConfiguracoesFixas.Any(Function(c) c.NomeCumputador = Environment.MachineName And c.AtivaFiscal = 1) Then
            Dim frm As New frm_confirm_padrao_geral("Deseja emitir o cupom fiscal" & vbNewLine & "deste pagamento?", "CONFIRM_NFP_PAGAMENTO")
            frm.ShowDialog()
        End If
        ' frm_principal supplies the till, the operator and the movement, so it must be open.
        Dim principal As frm_principal = Application.OpenForms("frm_principal")
        Dim resultado As Integer = New pedidoDelivery().registraPagamentoDelivery(pedido.IdPedido, pedido.IdCliente, totalPagar, pedido.ValorTaxaEntrega, pagamentos, troco,
            pedido.IdCliente, principal.idAberturaFechamento, principal.codigoOperador, 0, 0, pedido.Desconto, principal.idMovimento, Val(pedido.IdParceiroDesconto), pedido.CodigoDescontoParceiro)
        ' A paid order is concluded (status_concluido 2), as the delivery list shows paid orders and
        ' the reversal takes it back to 1.
        If resultado > 0 Then resultado = New pedidoDelivery().concluiPedido(pedido.IdPedido)
        ' A failure either in registering or in concluding keeps this form open for another try.
        If resultado <= 0 Then
            Dim frm As New frm_error("Houve um erro no registro do pagamento!" & vbNewLine & "Consulte o LOG")
            frm.ShowDialog()
            Return
        End If
        ' The coupon is issued only after the payment has been registered and the order concluded.
        If confirmEmissaoNFP Then emiteCupomFiscalDelivery(pedido.IdPedido)
        Dim ok As New frm_success("Pagamento registrado com sucesso!")
        ok.ShowDialog()
        ' The list of active deliveries, if it is open, is refreshed so that it reflects the paid
        ' order.
        Dim lista As frm_lista_delivery_ativos = Application.OpenForms("frm_lista_delivery_ativos")
        If lista IsNot Nothing Then lista.bindPedidos()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The CF-e SAT coupon of the paid order, none without a SAT, for the CPF/CNPJ asked:
    ''' CFeSatFiscal's sale XML from the order's items, its fee and its payments (looked up by
    ''' IdPedido, tipo "DL"), the send to the SAT, gravaRetornoEnviaVenda and imprimeExtratoVenda.
    ''' The SAT's error is shown.
    ''' </summary>
    Private Sub emiteCupomFiscalDelivery(idPedido As Integer)
        ' Without a SAT printer (name starting with "SAT-"), the method returns before asking for
        ' the CPF/CNPJ.
        If Not New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC().NomeImpressoraFiscal.StartsWith("SAT-") Then Return
        Dim cpf As New frm_pergunta_cpf_cnpj
        cpf.ShowDialog()
        Dim itens = New pedidoItem().listaItensPedido(idPedido, "", "", "", "", 0, 0, 0, 0, 0)
        ' The CPF/CNPJ is read from the dialog's text box, and it may be empty.
        Dim retorno As String = New CFeSatFiscal().enviaVendaSAT(Nothing, itens, idPedido, "DL", cpf.textCPFouCNPJ.Text, pedido.ValorTaxaEntrega, "", idPedido, 0, 0)
        ' "OK" or an empty answer shows no error.
        If retorno <> "OK" And retorno <> "" Then
            Dim frm As New frm_error(retorno)
            frm.ShowDialog()
        End If
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub frm_pagamento_delivery_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F4 Then Me.Close()
        ' F5 confirms through the button, so the same checks run.
        If e.KeyCode = Keys.F5 Then btConfirmar.PerformClick()
    End Sub

End Class
