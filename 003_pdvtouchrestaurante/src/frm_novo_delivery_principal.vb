' Enters a new delivery order or edits an existing one for a list of items handed in by the
' caller, collecting customer, address, delivery fee, payment method, change, scheduled time and
' discount, then saving customer, order and items. Load binds the lists, refills an edited order
' and restores any customer that frm_principal kept from an unfinished session. somaPedido
' recomputes the item, fee, discount and change totals and reruns whenever the fee, change,
' counter option, customer or discount changes. Confirming runs btConfirmar_Click,
' confirmaDelivery, efetuaValidacao and calculaDesconto before efetivaPedidoDelivery writes the
' customer, the order and then its items and closes the form. The fields rt, totalDesconto and
' totalBrutoPedido are shared by these steps, and closing without saving hands the typed customer
' back to frm_principal.
Imports ClassLibrarySelleRioEvviVo

Public Class frm_novo_delivery_principal
    ''' <summary>
    ''' The customer the order is for; Nothing when no customer was found, in which case
    ''' preecheObjetoClientePrivate creates a new one from the typed fields before saving.
    ''' </summary>
    Public clienteDelivery As cliente
    Public idSku As Integer
    Public itemAdd As pedidoItem
    ''' <summary>
    ''' The items being ordered; the constructor replaces this list with the caller's own list
    ''' object, which somaPedido totals and efetivaPedidoDelivery saves.
    ''' </summary>
    Private itensPedidoAdd As New List(Of pedidoItem)
    Private adicionaisItem As New List(Of PedidoAdicionais)
    Private produtoPrincipalPermiteQtd As Integer
    ''' <summary>
    ''' Sum of item prices times quantities plus add-ons, rebuilt on each somaPedido call.
    ''' </summary>
    Private totalItens As Decimal = 0.0
    ''' <summary>
    ''' Order being edited, or 0 for a new order; it picks the load path, is sent as the order id
    ''' when saving, and decides between printing a new order and refreshing the active-delivery
    ''' list.
    ''' </summary>
    Private idPedidoAlteracao As Integer = 0
    ''' <summary>
    ''' Items plus fee minus totalDesconto; efetuaValidacao rejects it when negative.
    ''' </summary>
    Private totalPedido As Decimal = 0.0
    ''' <summary>
    ''' Amount in the change box minus totalPedido, set by somaPedido.
    ''' </summary>
    Private troco As Decimal = 0.0
    ''' <summary>
    ''' Card brand chosen for the order, loaded from the order when editing and kept across
    ''' confirmation attempts, so the brand dialog opens with the previous choice.
    ''' </summary>
    Private bandeiraCartaoSelecionada As Integer = 0
    Private nomeBandeiraCartaoSelecionada As String = ""
    ''' <summary>
    ''' Items plus fee before any discount; the base that calculaDesconto and aplicaDescontoParceiro
    ''' take percentages of.
    ''' </summary>
    Private totalBrutoPedido As Decimal
    ''' <summary>
    ''' Discount in money that somaPedido subtracts; calculaDesconto zeroes it and sets it again
    ''' only when the box holds an accepted discount.
    ''' </summary>
    Public totalDesconto As Decimal = 0
    ''' <summary>
    ''' Partner discount sent with the order by efetivaPedidoDelivery and cleared after the order is
    ''' stored or by the remove button.
    ''' </summary>
    Public idParceiroDesconto As Integer = 0
    Public codigoDescontoParceiro As String = ""
    ''' <summary>
    ''' A discount in money (a partner's of a value, or the order's when edited) that the box shows
    ''' as a percentage rounded to 2 places: while it shows that, calculaDesconto applies the money.
    ''' </summary>
    Private descontoEmValor As Decimal = 0
    ''' <summary>What the box was given for descontoEmValor, kept when the fee or the items change.</summary>
    Private descontoEmValorNaCaixa As Decimal = 0
    ''' <summary>
    ''' Set just before a successful save closes the form, so FormClosing does not hand the customer
    ''' back to frm_principal.
    ''' </summary>
    Private pedidoFinalizado As Boolean
    ''' <summary>
    ''' Go-ahead flag shared by confirmaDelivery and calculaDesconto: confirmaDelivery sets it from
    ''' the fee check, and calculaDesconto clears it when the discount reaches the gross total,
    ''' which stops the save.
    ''' </summary>
    Public rt As Boolean = False

    ''' <summary>
    ''' idPedido is 0 for a new order or the id of the order to edit; itensDelivery becomes the item
    ''' list this form totals and saves.
    ''' </summary>
    Public Sub New(idPedido As Integer, itensDelivery As List(Of pedidoItem))
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        lblTotal.Text = ""
        lblTotalItens.Text = ""
        lblTaxaEntrega.Text = ""
        lblDesconto.Text = ""
        lblTroco.Text = ""
        ' The caller's list object itself is kept, not a copy.
        itensPedidoAdd = Nothing
        itensPedidoAdd = itensDelivery

        idPedidoAlteracao = idPedido

        textTelefoneBuscar.Focus()
    End Sub

    ''' <summary>
    ''' Cities, neighbourhoods, couriers and payment methods are bound first, because the edited
    ''' order and the kept customer are then applied by selecting values in those lists.
    ''' </summary>
    Private Sub frm_novo_delivery_principal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'tratamento se tem pedido a merge
        bindCidades(0, 0)
        bindBairros(0, 0)
        bindEntregadores(0)

        textDataEntrega.Text = ""
        lblParceiroDesconto.Text = ""

        bindFormasPagamento()

        If idPedidoAlteracao > 0 Then
            Dim pedidoDeliverys As New List(Of ClassLibrarySelleRioEvviVo.pedidoDelivery)

            ' Looks the order up by its id alone; the form is filled from it only when exactly one
            ' order comes back.
            pedidoDeliverys = (New ClassLibrarySelleRioEvviVo.pedidoDelivery).listaPedidos(idPedidoAlteracao, 0, "", "", 0, "", "", 0, "", "", "", "", "", "", 0, 0, "")

            If pedidoDeliverys.Count = 1 Then
                lblAlterandoPedido.Text = "Atenção! Você está alterando o Delivery" & vbCrLf

                lblAlterandoPedido.Text &= "N.º " & Me.idPedidoAlteracao.ToString
                panelAlertaEdicaoDelivery.Visible = True
                textTelefoneBuscar.Text = pedidoDeliverys.Item(0).Telefone
                checkBalcao.Checked = pedidoDeliverys.Item(0).Balcao
                ' Writing the fee and the change raises their TextChanged handlers, so somaPedido
                ' reruns as each is filled.
                textValorTaxaEntrega.Text = pedidoDeliverys.Item(0).ValorTaxaEntrega
                textDataEntrega.Text = pedidoDeliverys.Item(0).DataEntregaProgramada
                textHoraEntrega.Text = pedidoDeliverys.Item(0).HoraEntregaProgramada
                textPontoReferencias.Text = pedidoDeliverys.Item(0).PontoReferencia
                textTroco.Text = pedidoDeliverys.Item(0).ValorTroco
                ' The order keeps its discount in money; under the percentage setting the box takes
                ' it as a percentage of the items and the fee filled above.
                somaPedido()
                Dim descontoPercentual As Boolean = (New configSistemaPDVSelleRioEvviVo).listaConfiguracoesMC.DescontoMaximoEmPercentual > 0
                descontoEmValor = pedidoDeliverys.Item(0).Desconto
                descontoEmValorNaCaixa = If(descontoPercentual And totalBrutoPedido > 0, Math.Round(pedidoDeliverys.Item(0).Desconto * 100 / totalBrutoPedido, 2), pedidoDeliverys.Item(0).Desconto)
                textValorDesconto.Text = descontoEmValorNaCaixa
                ' The partner's code stays with the order when it is saved again.
                idParceiroDesconto = Val(pedidoDeliverys.Item(0).IdParceiroDesconto)
                codigoDescontoParceiro = pedidoDeliverys.Item(0).CodigoDescontoParceiro
                lblParceiroDesconto.Text = codigoDescontoParceiro
                bandeiraCartaoSelecionada = pedidoDeliverys.Item(0).IdBandeiraCartaoPagamento
                nomeBandeiraCartaoSelecionada = pedidoDeliverys.Item(0).NomeBandeiraCartaoPagamento

                Dim idEntregadorPosicao As Integer = 0

                ' Finds the courier by walking the bound list and counting positions; with no
                ' match the selection stays on the "Selecione" entry set by bindEntregadores, and
                ' with several matches the last one wins.
                For Each item In dropEntregadores.Items
                    If item.IdEntregador = pedidoDeliverys.Item(0).IdEntregador Then
                        dropEntregadores.SelectedIndex = idEntregadorPosicao
                    End If
                    idEntregadorPosicao += 1
                Next

                ' Selecting the method runs dropFormasPagamento_SelectedIndexChanged: for any
                ' method other than DINHEIRO it writes 0 into the change box and disables it,
                ' replacing the change loaded above.
                dropFormasPagamento.SelectedValue = pedidoDeliverys.Item(0).FormaPagamentoNomePadrao

            End If
        Else
            lblAlterandoPedido.Text = ""
            panelAlertaEdicaoDelivery.Visible = False
        End If

        Dim frmPrincipal As frm_principal

        ' frm_principal must be open: its objClienteDelivery holds a customer stored by this
        ' form's FormClosing when an earlier session ended without saving.
        frmPrincipal = Application.OpenForms("frm_principal")

        If frmPrincipal.objClienteDelivery IsNot Nothing Then
            Me.clienteDelivery = frmPrincipal.objClienteDelivery

            textTelefoneBuscar.Text = clienteDelivery.Telefone
            textCPF.Text = clienteDelivery.CPF
            textNome.Text = clienteDelivery.Nome
            textEndereco.Text = clienteDelivery.Endereco
            textNumero.Text = clienteDelivery.Numero
            textCEP.Text = clienteDelivery.CEP
            textPontoReferencias.Text = clienteDelivery.PontoReferencia
            textOBS.Text = clienteDelivery.OBS
            textEmail.Text = clienteDelivery.Email
            ' The city is set before the neighbourhood because a city change rebinds the
            ' neighbourhoods with none selected; the neighbourhood choice then looks up its
            ' delivery fee through buscaFreteBairro.
            dropCidades.SelectedValue = clienteDelivery.IdCidade
            dropBairros.SelectedValue = clienteDelivery.IdBairro

        Else

            ' A new order with no kept customer starts blank; an edited order keeps the phone,
            ' reference and fee filled from it.
            If idPedidoAlteracao = 0 Then
                clienteDelivery = Nothing

                textTelefoneBuscar.Text = ""
                textCPF.Text = ""
                textNome.Text = ""
                textEndereco.Text = ""
                textNumero.Text = ""
                textCEP.Text = ""
                textPontoReferencias.Text = ""
                textOBS.Text = ""
                textEmail.Text = ""
                dropCidades.SelectedValue = 0
                dropBairros.SelectedValue = 0

            End If

        End If

        ' Final recount with the fee, change and discount now in place.
        somaPedido()

        textTelefoneBuscar.Focus()
    End Sub

    ''' <summary>
    ''' acao 1 enables the confirm and close buttons; any other value disables both, which keeps
    ''' them from being pressed while a step runs.
    ''' </summary>
    Private Sub travaControlesEfetuaConfirmacao(acao)
        If acao = 1 Then
            btConfirmar.Enabled = True
            btFecharTela.Enabled = True
        Else
            btConfirmar.Enabled = False
            btFecharTela.Enabled = False
        End If
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks that the order has items and that the phone, when its mask is complete, is not held
    ''' by another customer, then hands over to confirmaDelivery.
    ''' </summary>
    Private Sub btConfirmar_Click(sender As Object, e As EventArgs) Handles btConfirmar.Click
        Dim objCliente As cliente
        Dim idCliente As Integer
        Dim qtdTelefone As Integer = 0

        ' The F5 key presses this button, so the key goes through this item check and the phone
        ' check below too.
        If itensPedidoAdd.Count > 0 Then
            objCliente = New cliente

            If clienteDelivery IsNot Nothing Then
                idCliente = clienteDelivery.IdCliente
            Else
                idCliente = 0
            End If

            If textTelefoneBuscar.MaskCompleted Then
                ' validaTelefone gets the current customer's id, or 0 with none; a result above 0
                ' is reported as the phone belonging to a different customer. With an incomplete
                ' mask the count stays 0 and the check passes.
                qtdTelefone = objCliente.validaTelefone(idCliente, textTelefoneBuscar.Text)
            End If

            If qtdTelefone > 0 Then
                Dim frm As New frm_error("Duplicidade, este telefone já está associado a um outro" & vbCrLf & "cliente dentro do sistema!")
                frm.ShowDialog()
            Else
                confirmaDelivery()
            End If
        Else
            Dim frm As New frm_alert_exclamation("Delivery SEM itens adicionado!")
            frm.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Disables the buttons, validates the form, checks the delivery fee, applies the discount,
    ''' asks for the card brand when needed and saves.
    ''' </summary>
    Private Sub confirmaDelivery()
        travaControlesEfetuaConfirmacao(0)

        If efetuaValidacao() = True Then

            ' For a delivery, a blank or zero fee opens a confirm dialog keyed
            ' CONFIRMA_DELIVERY_SEM_TAXA_ENTREGA without setting rt here, a non-numeric fee sets
            ' rt to False, and a positive fee sets it to True; counter pickup always sets it to
            ' True.
            If checkBalcao.Checked = False Then

                If textValorTaxaEntrega.Text = "" Then
                    Dim frm As New frm_confirm_padrao_geral("Taxa de entrega está zerada, confirma?", "CONFIRMA_DELIVERY_SEM_TAXA_ENTREGA")
                    frm.ShowDialog()
                    travaControlesEfetuaConfirmacao(1)
                Else
                    If IsNumeric(textValorTaxaEntrega.Text) Then
                        If textValorTaxaEntrega.Text = 0 Then
                            Dim frm As New frm_confirm_padrao_geral("Taxa de entrega está zerada, confirma?", "CONFIRMA_DELIVERY_SEM_TAXA_ENTREGA")
                            frm.ShowDialog()
                            travaControlesEfetuaConfirmacao(1)
                        Else
                            rt = True
                        End If
                    Else
                        rt = False
                        Dim frm As New frm_error("Taxa de entrega inválida!")
                        frm.ShowDialog()
                        travaControlesEfetuaConfirmacao(1)
                    End If
                End If
            Else
                rt = True
            End If

            ' The discount is recomputed right before saving so totalDesconto matches the box;
            ' this may clear rt when the discount reaches the gross total.
            calculaDesconto()

            If rt = True Then
                Dim bandeiraSelecionada = True

                Dim objConfig As configSistemaPDVSelleRioEvviVo = (New configSistemaPDVSelleRioEvviVo).listaConfiguracoesMC

                ' With brand selection switched on and a card payment, the dialog opens with the
                ' last brand; a returned id of 0 with an empty name blocks saving, and any other
                ' answer lets it go on.
                If objConfig.AtivaSolicitacaoBandeiras = 1 Then
                    If dropFormasPagamento.SelectedValue = "CARTAO_DEBITO" Or dropFormasPagamento.SelectedValue = "CARTAO_CREDITO" Then
                        Dim frm As New frm_seleciona_bandeira_cartao(bandeiraCartaoSelecionada, nomeBandeiraCartaoSelecionada)
                        frm.ShowDialog()
                        bandeiraCartaoSelecionada = frm.idBandeiraAdd
                        nomeBandeiraCartaoSelecionada = frm.nomeNomeBandeiraAdd
                        If bandeiraCartaoSelecionada = 0 And nomeBandeiraCartaoSelecionada = "" Then
                            bandeiraSelecionada = False
                        ElseIf bandeiraCartaoSelecionada > 0 And nomeBandeiraCartaoSelecionada <> "" Then
                            bandeiraSelecionada = True
                        End If
                    End If
                End If

                If bandeiraSelecionada = True Then
                    ' On success efetivaPedidoDelivery closes the form; on failure it shows its
                    ' own error and the buttons are enabled again below.
                    efetivaPedidoDelivery(itensPedidoAdd, bandeiraCartaoSelecionada, nomeBandeiraCartaoSelecionada)
                Else
                    Dim frm As New frm_error("Selecione a bandeira do CARTÃO de CRÉDITO/DÉBITO!")
                    frm.ShowDialog()
                End If

                travaControlesEfetuaConfirmacao(1)

            End If

        Else
            travaControlesEfetuaConfirmacao(1)
        End If
    End Sub


    ''' <summary>
    ''' Returns True only when every check passes. Name, payment method and cash change show a
    ''' message only for the first of them that fails; the time, total and date checks show their
    ''' own messages even after an earlier failure.
    ''' </summary>
    Private Function efetuaValidacao()
        Dim rt As Boolean = True
        If Trim(textNome.Text) = "" And rt = True Then
            Dim frm As New frm_alert_exclamation("Nome do cliente inválido")
            frm.ShowDialog()
            textNome.Focus()
            rt = False
        End If

        If dropFormasPagamento.SelectedValue = "" And rt = True Then
            Dim frm As New frm_alert_exclamation("Selecione a forma de pagamento!")
            frm.ShowDialog()
            dropFormasPagamento.Focus()
            rt = False
        End If

        ' VB's And evaluates validaPedidoQDODinheiro even when rt is already False, but its
        ' message shows only while rt is still True.
        If dropFormasPagamento.SelectedValue.ToString = "DINHEIRO" Then
            If validaPedidoQDODinheiro() = False And rt = True Then
                Dim frm As New frm_alert_exclamation("Troco inválido!")
                frm.ShowDialog()
                textTroco.Focus()
                rt = False
            End If
        End If

        ' The time is read as hours before the colon and minutes after; a time in range also needs
        ' a complete delivery date.
        If textHoraEntrega.MaskCompleted Then
            Dim HoraEntrega As Integer = Convert.ToInt32(textHoraEntrega.Text.Split(":"c)(0))
            Dim MinutoEntrega As Integer = Convert.ToInt32(textHoraEntrega.Text.Split(":"c)(1))
            If HoraEntrega >= 25 Or MinutoEntrega >= 61 Then
                Dim frm As New frm_alert_exclamation("Horário de entrega inválido!")
                frm.ShowDialog()
                textDataEntrega.Focus()
                rt = False
            Else
                If textDataEntrega.MaskCompleted = False Then
                    Dim frm As New frm_alert_exclamation("Informe dia e mês para entrega!")
                    frm.ShowDialog()
                    textDataEntrega.Focus()
                    rt = False
                End If
            End If
        End If

        ' totalPedido is the value from the last somaPedido, before confirmaDelivery reapplies the
        ' discount.
        If totalPedido < 0 Then
            Dim frm As New frm_alert_exclamation("Total do pedido inválido!")
            frm.ShowDialog()
            rt = False
        End If


        ' Only a day and month are accepted: the text must parse as a date and hold exactly 4
        ' digits, so a typed year fails. Both dates are cut to their short form so the time of day
        ' does not count; a day before today is rejected, today passes.
        If textDataEntrega.MaskCompleted Then
            If IsDate(textDataEntrega.Text) Then
                If configSistemaPDVSelleRioEvviVo.ExtractNumbers(textDataEntrega.Text).Length = 4 Then
                    Dim dataAtual, dataEntrega As Date
                    dataAtual = FormatDateTime(DateTime.Now, DateFormat.ShortDate)
                    dataEntrega = FormatDateTime(CDate(textDataEntrega.Text), DateFormat.ShortDate)

                    If dataAtual > dataEntrega Then
                        Dim frm As New frm_alert_exclamation("Data para entrega não pode ser menor" & vbCrLf & "que a data atual!")
                        frm.ShowDialog()
                        textDataEntrega.Focus()
                        rt = False
                    End If
                Else
                    Dim frm As New frm_alert_exclamation("Data para entrega inválida!")
                    frm.ShowDialog()
                    textDataEntrega.Focus()
                    rt = False
                End If
            Else
                Dim frm As New frm_alert_exclamation("Data para entrega inválida!")
                frm.ShowDialog()
                textDataEntrega.Focus()
                rt = False
            End If
        End If

        Return rt
    End Function


    ''' <summary>
    ''' Binds all couriers and appends a "Selecione" entry with id 0, which is the starting
    ''' selection.
    ''' </summary>
    Private Sub bindEntregadores(ByVal idEntregador As Integer)
        Dim objEntregadores As List(Of entregador) = (New entregador).listaEntregador(0)

        Dim objEntregador As New entregador

        objEntregador.IdEntregador = 0
        objEntregador.NomeEntregador = "Selecione"

        objEntregadores.Add(New entregador(objEntregador))

        dropEntregadores.DataSource = objEntregadores
        dropEntregadores.DisplayMember = "NomeEntregador"
        dropEntregadores.ValueMember = "IdEntregador"
        dropEntregadores.SelectedValue = 0
    End Sub

    ''' <summary>
    ''' Public entry that copies the form's customer fields into clienteDelivery.
    ''' </summary>
    Public Sub preecheObjetoCliente()
        preecheObjetoClientePrivate()
    End Sub

    ''' <summary>
    ''' Creates the customer object when none is set, then overwrites its fields from the form:
    ''' name, address, reference and notes are trimmed and upper-cased, the e-mail lower-cased, and
    ''' the CEP kept only when its mask is complete, else empty.
    ''' </summary>
    Private Sub preecheObjetoClientePrivate()
        If clienteDelivery Is Nothing Then
            clienteDelivery = New cliente
        End If

        clienteDelivery.CPF = textCPF.Text
        clienteDelivery.Telefone = textTelefoneBuscar.Text
        clienteDelivery.Nome = Trim(textNome.Text.ToUpper)
        clienteDelivery.Endereco = Trim(textEndereco.Text.ToUpper)
        clienteDelivery.Numero = textNumero.Text
        clienteDelivery.CEP = IIf(textCEP.MaskCompleted = True, textCEP.Text, "")
        clienteDelivery.PontoReferencia = Trim(textPontoReferencias.Text.ToUpper)
        clienteDelivery.OBS = Trim(textOBS.Text.ToUpper)
        clienteDelivery.Email = Trim(textEmail.Text.ToLower)
        clienteDelivery.IdCidade = dropCidades.SelectedValue
        clienteDelivery.IdBairro = dropBairros.SelectedValue
    End Sub

    ''' <summary>
    ''' Saves the customer from the form fields; a positive id is stored back on clienteDelivery,
    ''' and the id, positive or not, is returned for efetivaPedidoDelivery to check.
    ''' </summary>
    Private Function alteraCliente()
        Me.preecheObjetoCliente()

        Dim idCliente As Integer = (New cliente).insereEditaCliente(clienteDelivery)
        If idCliente > 0 Then
            clienteDelivery.IdCliente = idCliente
        End If

        Return idCliente
    End Function

    ''' <summary>
    ''' Writes the customer, then the order, then removes the order's stored items and inserts the
    ''' current list, so an edited order ends up with exactly the items on screen. Each failing step
    ''' shows its own error and leaves the form open.
    ''' </summary>
    Private Sub efetivaPedidoDelivery(ItensPedido As List(Of pedidoItem), idBandeiraPagamento As Integer, nomeBandeiraPagamento As String)

        Dim idCliente As Integer = Me.alteraCliente()

        If idCliente > 0 Then
            If clienteDelivery.IdCliente > 0 Then
                Dim pedidoDelivery As New pedidoDelivery
                pedidoDelivery.IdPedido = idPedidoAlteracao
                pedidoDelivery.IdCliente = clienteDelivery.IdCliente
                ' A blank or non-numeric fee or change is saved as 0.
                pedidoDelivery.ValorTaxaEntrega = IIf(IsNumeric(textValorTaxaEntrega.Text) = True, textValorTaxaEntrega.Text, 0)
                pedidoDelivery.PontoReferencia = Trim(clienteDelivery.PontoReferencia)
                pedidoDelivery.ValorTroco = IIf(IsNumeric(textTroco.Text) = True, textTroco.Text, 0)
                pedidoDelivery.IdEntregador = dropEntregadores.SelectedValue
                pedidoDelivery.Balcao = checkBalcao.Checked
                pedidoDelivery.FormaPagamentoNomePadrao = dropFormasPagamento.SelectedValue
                ' Date and time are saved only when their masks are complete, else as empty text.
                pedidoDelivery.DataEntregaProgramada = IIf(textDataEntrega.MaskCompleted, textDataEntrega.Text, "")
                pedidoDelivery.HoraEntregaProgramada = IIf(textHoraEntrega.MaskCompleted, textHoraEntrega.Text, "")
                pedidoDelivery.TelefoneImpressao = textTelefoneBuscar.Text
                ' The discount is stored in money, the amount calculaDesconto applied, also when
                ' it was typed as a percentage.
                pedidoDelivery.Desconto = totalDesconto

                Dim frmPrincipal As frm_principal = Application.OpenForms("frm_principal")

                'aqui vai fazer a insercao propriamente dita do pedido, retornara um id 
                Dim idPedido As Integer = pedidoDelivery.insereEditaPedido(pedidoDelivery, frmPrincipal.codigoOperador, frmPrincipal.idAberturaFechamento,
                                                                           idBandeiraPagamento, nomeBandeiraPagamento, frmPrincipal.idMovimento, 0, Me.idParceiroDesconto, Me.codigoDescontoParceiro)

                If idPedido > 0 Then

                    'reseta desconto parceiro
                    Me.codigoDescontoParceiro = ""
                    Me.idParceiroDesconto = 0

                    pedidoDelivery.IdPedido = idPedido

                    Dim objPedido As New pedidoItem

                    ' All stored items of the order are removed first; a negative result stops the
                    ' save before any item is inserted.
                    Dim retornoExclusaoItens As Integer = pedidoDelivery.excluiItensPedido(idPedido, 0, 0)

                    If Not retornoExclusaoItens < 0 Then
                        Dim msg As String = ""
                        'Inserir os itens do pedido
                        If itensPedidoAdd.Count > 0 Then
                            ' This local rt is the item-insert result, not the form's rt field; a
                            ' value above 0 counts as success.
                            Dim rt As Integer = objPedido.inserePedidoItens(itensPedidoAdd, idPedido, frmPrincipal.codigoOperador, frmPrincipal.idAberturaFechamento, frmPrincipal.idMovimento)

                            If rt > 0 Then

                                ' A new order is printed when ImprimePedidoDelivery is 1: its
                                ' items are read back from storage by order id and printed with
                                ' the current time as the order date, then focus returns to this
                                ' form.
                                If idPedidoAlteracao = 0 Then
                                    Dim objConfig As configSistemaPDVSelleRioEvviVo = (New configSistemaPDVSelleRioEvviVo).listaConfiguracoesMC
                                    If objConfig.ImprimePedidoDelivery = 1 Then
                                        Dim objitensPedidoDelivery As New List(Of pedidoItem)
                                        objitensPedidoDelivery = (New pedidoItem).listaItensPedido(pedidoDelivery.IdPedido, "", "", "", "", 0, 0, 0, 0, 0)
                                        If objitensPedidoDelivery.Count > 0 Then
                                            pedidoDelivery.DataPedido = Date.Now
                                            pedidoDelivery.imprimeDeliverySaidaEntrega(pedidoDelivery, objitensPedidoDelivery)
                                            configSistemaPDVSelleRioEvviVo.AtivaFocuApp(Me)
                                        End If
                                    End If
                                    msg = "Pedido Delivery EFETUADO com sucesso!"
                                Else
                                    msg = "Pedido Delivery ALTERADO com sucesso!"

                                    ' An edited order refreshes the active-deliveries list, when
                                    ' that form is open.
                                    Dim frm As frm_lista_delivery_ativos = Application.OpenForms("frm_lista_delivery_ativos")

                                    If Not frm Is Nothing Then
                                        frm.bindPedidos()
                                    End If
                                End If

                                Dim frmSucesso As New frm_success(msg)
                                frmSucesso.ShowDialog()

                                ' The main form is cleared and its kept customer dropped so the
                                ' next order starts fresh; pedidoFinalizado keeps FormClosing from
                                ' storing the customer again.
                                frmPrincipal.limpaControles()
                                frmPrincipal.objClienteDelivery = Nothing

                                pedidoFinalizado = True
                                Me.Close()
                            Else
                                Dim frm As New frm_error("Houve um erro ao inserir os itens do pedido, comunique o suporte urgente!" & vbCrLf & "Consulte o LOG")
                                frm.ShowDialog()
                            End If
                        Else
                            ' With an empty item list the order is reported as altered: the list
                            ' form is refreshed and this form closes without a success dialog.
                            msg = "Pedido Delivery ALTERADO com sucesso!"

                            Dim frm As frm_lista_delivery_ativos = Application.OpenForms("frm_lista_delivery_ativos")

                            If Not frm Is Nothing Then
                                frm.bindPedidos()
                            End If


                            frmPrincipal.limpaControles()
                            frmPrincipal.objClienteDelivery = Nothing

                            pedidoFinalizado = True

                            Me.Close()
                        End If

                    Else
                        Dim frm As New frm_error("Erro ao refazer os itens do pedido!")
                        frm.ShowDialog()
                    End If
                Else
                    Dim frm As New frm_error("Houve um erro no registro do pedido!")
                    frm.ShowDialog()
                End If
            Else
                Dim frm As New frm_error("Cliente inválido!")
                frm.ShowDialog()
            End If
        Else
            Dim frm As New frm_error("Houve um erro na confirmação do cliente!")
            frm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Public entry to somaPedidoPrivate, which recomputes the totals and their labels.
    ''' </summary>
    Public Sub somaPedido()
        somaPedidoPrivate()
    End Sub


    Private Sub somaPedidoPrivate()
        Dim valorTaxa, valorTroco As Decimal

        totalItens = 0.0
        totalItens = 0.0

        ' Item total is price times quantity plus each add-on's price times its own quantity, a
        ' quantity of 0 counting as 1; add-ons are not multiplied by the item quantity. Example: 2
        ' × 10.00 with one add-on of 1.50 at quantity 0 gives 21.50; with a fee of 5.00 the gross
        ' is 26.50, and a discount of 2.65 leaves 23.85.
        For Each item As pedidoItem In itensPedidoAdd
            totalItens += item.PrecoProduto * item.Qtd
            For Each ad As PedidoAdicionais In item.Adicionais
                totalItens += ad.Preco * (IIf(ad.Qtd = 0, 1, ad.Qtd))
            Next
        Next

        ' A blank or non-numeric fee counts as 0.
        valorTaxa = IIf(IsNumeric(textValorTaxaEntrega.Text) = True, textValorTaxaEntrega.Text, 0)

        lblTaxaEntrega.Text = "Taxa Entrega" & vbCrLf & FormatNumber(valorTaxa, 2)
        lblTotalItens.Text = "Total Itens" & vbCrLf & FormatNumber(totalItens, 2)

        totalPedido = ((totalItens + valorTaxa) - totalDesconto)
        totalBrutoPedido = totalItens + valorTaxa

        lblTotal.Text = "TOTAL" & vbCrLf & FormatNumber(totalPedido, 2)

        valorTroco = IIf(IsNumeric(textTroco.Text) = True, textTroco.Text, 0)
        ' Continuing the example, 50.00 in the change box gives troco 26.15; the label shows the
        ' same figure as 50.00 + 2.65 − 26.50.
        troco = valorTroco - totalPedido

        If valorTroco >= 0 Then
            lblTroco.Text = "Troco" & vbNewLine & FormatNumber(valorTroco + totalDesconto - (totalItens + valorTaxa), 2)
        End If

        ' The change label shows zero unless the method is DINHEIRO, including while nothing is
        ' selected.
        If dropFormasPagamento.SelectedValue Is Nothing Then
            lblTroco.Text = "Troco" & vbNewLine & "0,00"
        ElseIf dropFormasPagamento.SelectedValue.ToString <> "DINHEIRO" Then
            lblTroco.Text = "Troco" & vbNewLine & "0,00"
        End If


    End Sub

    ''' <summary>
    ''' Leaving, entering or editing the fee or change box all rerun somaPedido, so the totals
    ''' follow each keystroke.
    ''' </summary>
    Private Sub textTroco_Leave(sender As Object, e As EventArgs) Handles textTroco.Leave
        somaPedido()
    End Sub

    Private Sub textValorTaxaEntrega_Leave(sender As Object, e As EventArgs) Handles textValorTaxaEntrega.Leave
        somaPedido()
    End Sub

    Private Sub textValorTaxaEntrega_Enter(sender As Object, e As EventArgs) Handles textValorTaxaEntrega.Enter
        somaPedido()
    End Sub

    Private Sub textTroco_Enter(sender As Object, e As EventArgs) Handles textTroco.Enter
        somaPedido()
    End Sub

    Private Sub textValorTaxaEntrega_TextChanged(sender As Object, e As EventArgs) Handles textValorTaxaEntrega.TextChanged
        somaPedido()
    End Sub

    Private Sub textTroco_TextChanged(sender As Object, e As EventArgs) Handles textTroco.TextChanged
        somaPedido()
    End Sub

    ''' <summary>
    ''' True for counter pickup or any method other than DINHEIRO; for a cash delivery the amount in
    ''' the change box must cover items plus fee minus totalDesconto, after somaPedidoPrivate
    ''' refreshes totalItens. Example: items 21.50, fee 5.00 and discount 2.65 need 23.85, so 20.00
    ''' fails and 50.00 passes.
    ''' </summary>
    Private Function validaPedidoQDODinheiro() As Boolean
        Dim rt As Boolean
        If checkBalcao.Checked = False And dropFormasPagamento.SelectedValue = "DINHEIRO" Then
            somaPedidoPrivate()

            Dim valorTotalItens = Me.totalItens
            Dim taxaEntrega As Decimal = IIf(IsNumeric(textValorTaxaEntrega.Text) = True, textValorTaxaEntrega.Text, 0)
            Dim totalTroco As Decimal = IIf(IsNumeric(textTroco.Text) = True, textTroco.Text, 0)
            Dim valorDesconto As Decimal = totalDesconto

            Dim totalApagar = valorTotalItens + taxaEntrega - valorDesconto

            If totalTroco >= totalApagar Then
                rt = True
            Else
                rt = False
            End If
        Else
            rt = True
        End If
        Return rt
    End Function

    ''' <summary>
    ''' Counter pickup clears and locks the fee and change boxes; unchecking only unlocks them. The
    ''' buttons stay disabled while the totals are recomputed.
    ''' </summary>
    Private Sub checkBalcao_CheckedChanged(sender As Object, e As EventArgs) Handles checkBalcao.CheckedChanged
        travaControlesEfetuaConfirmacao(0)
        If checkBalcao.Checked = True Then
            textValorTaxaEntrega.Text = ""
            textTroco.Text = ""
            textTroco.Enabled = False
            textValorTaxaEntrega.Enabled = False
        Else
            textValorTaxaEntrega.Enabled = True
            textTroco.Enabled = True
        End If

        somaPedido()

        travaControlesEfetuaConfirmacao(1)
    End Sub

    ''' <summary>
    ''' Binds the payment methods with a "Selecione" entry whose system name is empty, selected at
    ''' start; efetuaValidacao treats that empty value as no method chosen. The system names
    ''' DINHEIRO, CARTAO_DEBITO, CARTAO_CREDITO and CORTESIA drive the change, brand and discount
    ''' rules.
    ''' </summary>
    Private Sub bindFormasPagamento()
        Dim formaPagamento As New formasPagamento
        Dim objFormaPagamento As List(Of formasPagamento) = formaPagamento.listaFormasPagamento

        Dim obj As New formasPagamento

        obj.NomeExibicaoFormaPagamento = "Selecione"
        obj.NomePadraoSistemaFormaPagamento = ""

        objFormaPagamento.Add(New formasPagamento(obj))

        dropFormasPagamento.DataSource = objFormaPagamento
        dropFormasPagamento.DisplayMember = "NomeExibicaoFormaPagamento"
        dropFormasPagamento.ValueMember = "NomePadraoSistemaFormaPagamento"
        dropFormasPagamento.SelectedValue = ""
    End Sub

    ''' <summary>
    ''' Only DINHEIRO unlocks the change box; any other method writes 0 into it. A discount at or
    ''' above the gross total is then dropped, and clearing the box reruns calculaDesconto.
    ''' </summary>
    Private Sub dropFormasPagamento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles dropFormasPagamento.SelectedIndexChanged

        If dropFormasPagamento.SelectedValue.ToString = "DINHEIRO" Then
            textTroco.Enabled = True
        Else
            textTroco.Text = 0
            textTroco.Enabled = False
        End If

        If totalDesconto >= totalBrutoPedido Then
            textValorDesconto.Text = ""
            totalDesconto = 0
        End If

    End Sub

    ''' <summary>
    ''' Looks the customer up by id or phone; with exactly one match it becomes clienteDelivery and
    ''' its neighbourhood's delivery price fills the fee, while zero or several matches clear the
    ''' customer fields so a new customer is saved.
    ''' </summary>
    Public Sub buscaCliente(idCliente As Integer, fone As String)

        travaControlesEfetuaConfirmacao(0)
        Dim objClientes As List(Of cliente)

        objClientes = (New cliente).listaClientes(idCliente, fone, "", "")

        If objClientes.Count = 1 Then
            Me.clienteDelivery = objClientes.Item(0) 'preenche o objeto global do cliente
            'preenche os campos conforme o retorno da busca

            If clienteDelivery.IdCidade > 0 And clienteDelivery.IdBairro > 0 Then
                Dim objBairroCidade = (New bairroCidade).listaBairros(clienteDelivery.IdCidade, clienteDelivery.IdBairro, "")
                If objBairroCidade.Count = 1 Then
                    textValorTaxaEntrega.Text = objBairroCidade.Item(0).PrecoDelivery
                End If
            End If

            exibeInfoCliente(objClientes.Item(0))
        Else
            clienteDelivery = Nothing

            textCPF.Text = ""
            textNome.Text = ""
            textEndereco.Text = ""
            textNumero.Text = ""
            textNumero.Text = ""
            textCEP.Text = ""
            textPontoReferencias.Text = ""
            textOBS.Text = ""
            textEmail.Text = ""
            dropCidades.SelectedValue = 0
            dropBairros.SelectedValue = 0
        End If

        somaPedido()

        travaControlesEfetuaConfirmacao(1)
    End Sub

    ''' <summary>
    ''' The phone box is filled only when it holds no digits, from the first non-empty of the
    ''' customer's six phone numbers; a phone already typed is kept. City is set before
    ''' neighbourhood for the same rebinding reason as in Load.
    ''' </summary>
    Public Sub exibeInfoCliente(cli As cliente)


        If configSistemaPDVSelleRioEvviVo.ExtractNumbers(textTelefoneBuscar.Text) = "" Then
            If cli.Telefone <> "" Then
                textTelefoneBuscar.Text = cli.Telefone
            ElseIf cli.Telefone2 <> "" Then
                textTelefoneBuscar.Text = cli.Telefone2
            ElseIf cli.Telefone3 <> "" Then
                textTelefoneBuscar.Text = cli.Telefone3
            ElseIf cli.Telefone4 <> "" Then
                textTelefoneBuscar.Text = cli.Telefone4
            ElseIf cli.Telefone5 <> "" Then
                textTelefoneBuscar.Text = cli.Telefone5
            ElseIf cli.Telefone6 <> "" Then
                textTelefoneBuscar.Text = cli.Telefone6
            End If
        End If

        textNome.Text = cli.Nome
        textEndereco.Text = cli.Endereco
        textNumero.Text = cli.Numero
        textNumero.Text = cli.Numero
        textCEP.Text = cli.CEP
        textPontoReferencias.Text = cli.PontoReferencia
        textOBS.Text = cli.OBS
        textEmail.Text = cli.Email
        dropCidades.SelectedValue = cli.IdCidade
        dropBairros.SelectedValue = cli.IdBairro
        textCPF.Text = cli.CPF

    End Sub

    ''' <summary>
    ''' Builds delivery items from pedidoMesasComandas entries, each with order id 0 and the current
    ''' time, copying product, price, quantity and add-on data.
    ''' </summary>
    Private Function convertItensMCparaItensDelivery(mc As List(Of pedidoMesasComandas))
        Dim itensDelivery As New List(Of pedidoItem)
        Dim count As Integer = 1
        For Each m As pedidoMesasComandas In mc
            Dim itemAdd As New pedidoItem

            itemAdd.IdPedido = 0
            itemAdd.Adicionais = m.Adicionais
            itemAdd.EanProduto = m.EanProduto
            itemAdd.DataPedido = Date.Now
            itemAdd.IdSku = m.SkuProduto
            itemAdd.Item = count
            itemAdd.NomeProduto = m.NomeProduto
            itemAdd.PrecoProduto = m.PrecoProduto
            itemAdd.Qtd = m.Qtd
            itemAdd.QtdAdicionais = m.QtdAdicionais
            itemAdd.TotalAdicionais = m.ValorTotalAdicionais

            itensDelivery.Add(itemAdd)

        Next

        Return itensDelivery
    End Function

    ''' <summary>
    ''' Binds every city plus an appended "Sem Cidade" entry with code 0; with codCidade above 0 it
    ''' selects that city only when a lookup by that code returns exactly one.
    ''' </summary>
    Private Sub bindCidades(ByVal codCidade As Integer, ByVal codBairro As Integer)
        Dim objCidades As New List(Of ClassLibrarySelleRioEvviVo.cidade)
        objCidades = (New ClassLibrarySelleRioEvviVo.cidade).listaCidade(0, "")

        dropCidades.DisplayMember = "NomeCidade"
        dropCidades.ValueMember = "CodigoCidade"

        Dim cid As New ClassLibrarySelleRioEvviVo.cidade
        cid.CodigoCidade = 0
        cid.NomeCidade = "Sem Cidade"
        objCidades.Add(cid)

        dropCidades.DataSource = objCidades

        If codCidade > 0 Then
            Dim cidades = (New ClassLibrarySelleRioEvviVo.cidade).listaCidade(codCidade, "")

            If cidades.Count = 1 Then

                dropCidades.SelectedValue = cidades.Item(0).CodigoCidade

            End If

        Else
            ' Binding shows the first city; "Sem Cidade" is chosen instead, so that the
            ' neighbourhoods bound next are the shown city's.
            dropCidades.SelectedValue = 0
        End If
    End Sub

    ''' <summary>
    ''' The list starts with "Sem bairro" (code 0) followed by the city's neighbourhoods, and a
    ''' requested neighbourhood not in the city falls back to 0. Example: city 3 with neighbourhoods
    ''' 10 and 11 and idBairro 12 selects "Sem bairro"; with city 0 only that entry is bound.
    ''' </summary>
    Private Sub bindBairros(ByVal idCidade As Integer, ByVal idBairro As Integer)
        Dim objBairros As New List(Of ClassLibrarySelleRioEvviVo.bairroCidade)

        Dim bai As New ClassLibrarySelleRioEvviVo.bairroCidade
        bai.CodigoBairro = 0
        bai.NomeBairro = "Sem bairro"
        objBairros.Add(bai)

        If idCidade > 0 Then
            Dim bairros = (New ClassLibrarySelleRioEvviVo.bairroCidade).listaBairros(idCidade, 0, "")

            objBairros.AddRange(bairros)

            If bairros.FindAll(Function(i) i.CodigoBairro = idBairro).Count() = 0 Then
                idBairro = 0
            End If

        End If

        dropBairros.DisplayMember = "NomeBairro"
        dropBairros.ValueMember = "CodigoBairro"

        dropBairros.DataSource = objBairros
        dropBairros.SelectedValue = idBairro

    End Sub

    ''' <summary>
    ''' F4 closes through FormClosing, which keeps the typed customer when nothing was saved.
    ''' </summary>
    Private Sub frm_novo_delivery_principal_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F4 Then
            Me.Close()
        End If

        If e.KeyCode = Keys.F5 Then
            btConfirmar.PerformClick()
        End If
    End Sub

    Private Sub dropBairros_SelectedIndexChanged(sender As Object, e As EventArgs) Handles dropBairros.SelectedIndexChanged
        buscaFreteBairro()
    End Sub

    ''' <summary>
    ''' The neighbourhood price fills the fee only when both city and neighbourhood are chosen and
    ''' exactly one record matches; counter pickup and "Sem bairro" then blank the fee, and these
    ''' later steps win over the lookup. Each write to the fee box reruns somaPedido.
    ''' </summary>
    Private Sub buscaFreteBairro()
        If dropBairros.SelectedValue > 0 And dropCidades.SelectedValue > 0 Then
            Dim objBairroCidade = (New bairroCidade).listaBairros(dropCidades.SelectedValue, dropBairros.SelectedValue, "")
            If objBairroCidade.Count = 1 Then
                textValorTaxaEntrega.Text = objBairroCidade.Item(0).PrecoDelivery
            End If
        End If

        If checkBalcao.Checked = True Then
            textValorTaxaEntrega.Text = ""
        End If

        If dropBairros.SelectedValue = 0 Then
            textValorTaxaEntrega.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' A city change rebinds the neighbourhoods for that city with "Sem bairro" selected.
    ''' </summary>
    Private Sub dropCidades_SelectedValueChanged(sender As Object, e As EventArgs) Handles dropCidades.SelectedValueChanged
        bindBairros(dropCidades.SelectedValue, 0)
    End Sub

    Private Sub btFecharTela_Click(sender As Object, e As EventArgs) Handles btFecharTela.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Unless the order was saved, the typed customer fields are stored on
    ''' frm_principal.objClienteDelivery so that reopening this form restores them in Load.
    ''' </summary>
    Private Sub frm_novo_delivery_principal_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If pedidoFinalizado = False Then

            Me.preecheObjetoCliente()

            Dim frm As frm_principal = Application.OpenForms("frm_principal")
            frm.objClienteDelivery = Me.clienteDelivery
        End If
    End Sub

    ''' <summary>
    ''' The lookup runs only while the box still reports focus, then moves on to the name.
    ''' </summary>
    Private Sub textTelefoneBuscar_Leave(sender As Object, e As EventArgs) Handles textTelefoneBuscar.Leave
        If textTelefoneBuscar.Focused = True Then
            buscaCliente(0, textTelefoneBuscar.Text)
            textNome.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Enter in the phone box runs the same lookup as leaving it.
    ''' </summary>
    Private Sub textTelefoneBuscar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles textTelefoneBuscar.KeyPress
        If e.KeyChar = Chr(Keys.Return) Then
            buscaCliente(0, textTelefoneBuscar.Text)
            textNome.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Fills today's day and month, the only date form efetuaValidacao accepts.
    ''' </summary>
    Private Sub textDataEntrega_DoubleClick(sender As Object, e As EventArgs) Handles textDataEntrega.DoubleClick
        Dim diaAtual, mesAtual As String
        diaAtual = Date.Now.ToString("dd")
        mesAtual = Date.Now.ToString("MM")
        textDataEntrega.Text = diaAtual & "/" & mesAtual
    End Sub

    ''' <summary>
    ''' Every change to the discount box, typed or written by code, recomputes the discount.
    ''' </summary>
    Private Sub textDesconto_TextChanged(sender As Object, e As EventArgs) Handles textValorDesconto.TextChanged
        calculaDesconto()
    End Sub

    Private Sub btBuscarCliente_Click(sender As Object, e As EventArgs) Handles btBuscarCliente.Click
        Dim frm As New frm_busca_cliente
        frm.ShowDialog()
    End Sub

    Private Sub btDescontParceiro_Click(sender As Object, e As EventArgs) Handles btDescontParceiro.Click
        Dim frm As New frm_busca_codigo_desconto_parceiro("DL")
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Clearing the box reruns calculaDesconto, which zeroes totalDesconto.
    ''' </summary>
    Private Sub btRemoDescontoParceiro_Click(sender As Object, e As EventArgs) Handles btRemoDescontoParceiro.Click
        idParceiroDesconto = 0
        codigoDescontoParceiro = ""
        textValorDesconto.Text = ""
        lblParceiroDesconto.Text = ""
        somaPedido()
    End Sub

    ''' <summary>
    ''' Turns the box into totalDesconto: the value is capped at DescontoMaximoEmPercentual when
    ''' that is above 0, otherwise at DescontoMaximoEmValor, and under the percentage setting it is
    ''' taken as a percentage of totalBrutoPedido. Example: cap 15, box 10, gross 26.50 gives 2.65;
    ''' a box of 20 is first written back as 15.
    ''' </summary>
    Private Sub calculaDesconto()
        lblDesconto.Text = ""
        totalDesconto = 0

        ' Refreshes totalBrutoPedido first, the base for the percentage below, and the totals
        ' without a discount when the box holds none.
        somaPedido()

        Dim auxDesconto As String = textValorDesconto.Text
        Dim descontoPercentual As Integer = 0

        Dim objConfig As configSistemaPDVSelleRioEvviVo = (New configSistemaPDVSelleRioEvviVo).listaConfiguracoesMC
        descontoPercentual = IIf(objConfig.DescontoMaximoEmPercentual > 0, 1, 0)

        If IsNumeric(auxDesconto) Then

            If objConfig.DescontoMaximoEmPercentual > 0 Then
                ' Writing the capped value back into the box raises TextChanged, which runs
                ' calculaDesconto again with that value.
                If auxDesconto > objConfig.DescontoMaximoEmPercentual Then
                    auxDesconto = objConfig.DescontoMaximoEmPercentual
                    textValorDesconto.Text = objConfig.DescontoMaximoEmPercentual
                End If
            Else
                If auxDesconto > objConfig.DescontoMaximoEmValor Then
                    auxDesconto = objConfig.DescontoMaximoEmValor
                    textValorDesconto.Text = objConfig.DescontoMaximoEmValor
                End If
            End If

            Dim totalDescontAux As Double = auxDesconto

            If descontoPercentual = 1 Then
                totalDescontAux = auxDesconto * totalBrutoPedido / 100
                ' The money discount from the order or a partner is used as is while the box still
                ' shows its rounded percentage, so rounding does not shift it. Example: 5.00 off a
                ' gross of 30.00 shows 16.67, which would give 5.001; 5.00 is kept.
                If descontoEmValor > 0 AndAlso auxDesconto = descontoEmValorNaCaixa Then totalDescontAux = descontoEmValor
            End If

            ' A discount at or above the gross total is refused unless the method is CORTESIA: rt
            ' is cleared so a confirmation in progress stops, and the box is emptied with a
            ' warning when the discount also reaches the current total.
            If totalDescontAux >= totalBrutoPedido And dropFormasPagamento.SelectedValue <> "CORTESIA" Then
                rt = False

                If totalDescontAux >= totalPedido Then
                    totalDescontAux = 0
                    textValorDesconto.Text = ""
                    somaPedido()
                    Dim frm As New frm_alert_exclamation("Para desconto total no pagamento utilize" & vbCrLf & "a forma de pagamento CORTESIA")
                    frm.ShowDialog()
                End If
            Else
                ' An accepted discount is shown in the label and subtracted by the following
                ' somaPedido.
                lblDesconto.Text = "Desc. de R$ " & FormatNumber(totalDescontAux, 2)
                totalDesconto = totalDescontAux
                somaPedido()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A partner's code found by frm_busca_codigo_desconto_parceiro: its discount, "10%" or a value,
    ''' goes into the discount box in the box's unit (a percentage under DescontoMaximoEmPercentual,
    ''' else money), of the items and the fee.
    ''' </summary>
    Public Sub aplicaDescontoParceiro(valorDesconto As String, descricao As String)
        ' Totals are refreshed first so totalBrutoPedido is current for the conversion.
        somaPedido()
        Dim emPercentual As Boolean = valorDesconto.Contains("%")
        Dim valor As Decimal = If(IsNumeric(valorDesconto.Replace("%", "")), CDec(valorDesconto.Replace("%", "")), 0)
        descontoEmValor = If(emPercentual, 0, valor)
        If emPercentual <> ((New configSistemaPDVSelleRioEvviVo).listaConfiguracoesMC.DescontoMaximoEmPercentual > 0) Then
            ' Converts only when the code's unit differs from the box's. With a gross of 40.00,
            ' "10%" under the money setting becomes 4.00, and "5" under the percentage setting
            ' becomes 12.5 while descontoEmValor keeps 5 for calculaDesconto. Non-numeric text
            ' counts as 0.
            valor = If(emPercentual, valor * totalBrutoPedido / 100, If(totalBrutoPedido > 0, valor * 100 / totalBrutoPedido, 0))
        End If
        descontoEmValorNaCaixa = Math.Round(valor, 2)
        lblParceiroDesconto.Text = descricao
        ' Writing the box runs calculaDesconto through TextChanged.
        textValorDesconto.Text = descontoEmValorNaCaixa
    End Sub

    Private Sub frm_novo_delivery_principal_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The blinking warning timer runs only for an edited order.
        TimerAlteracaoCorPedidoAlteracao.Enabled = idPedidoAlteracao > 0
    End Sub

    ''' <summary>While an order is edited, its warning blinks between red and orange.</summary>
    Private Sub TimerAlteracaoCorPedidoAlteracao_Tick(sender As Object, e As EventArgs) Handles TimerAlteracaoCorPedidoAlteracao.Tick
        panelAlertaEdicaoDelivery.BackColor = If(panelAlertaEdicaoDelivery.BackColor = Color.Red, Color.Orange, Color.Red)
    End Sub
End Class
