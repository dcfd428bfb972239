''' <summary>
''' Lists delivery orders in a grid and runs the actions taken on them: pay, edit, delete, reprint,
''' dispatch, register return, reverse payment. bindPedidosPrivate merges three listaPedidos queries
''' into one ordered list, and gdvPedidos_DataBindingComplete then recolours and relabels each bound
''' row. Each action reads the order id from the current row or from the rows ticked in SELECIONAR.
''' Most actions reload the order by id and check its StatusPedido before acting, and several reload
''' the grid afterwards through bindPedidos. The main form frm_principal must be open, because it is
''' looked up by name for the cash register state, the movement id and order editing.
''' </summary>
Public Class frm_lista_delivery_ativos
    ''' <summary>
    ''' Read after the confirmation dialog in btRecepcionar_Click closes; the dialog receives this
    ''' field's name as a string.
    ''' </summary>
    Public CONFIRMACHEGADADELIVERY As Boolean
    Public Sub New()

        ' Esta chamada é necessária para o designer.
        InitializeComponent()

        ' Adicione qualquer inicialização após a chamada InitializeComponent().
        panelLegendaPAGO.BackColor = Color.Green
        panelLegendaNAOPAGO.BackColor = Color.Orange
        ' Mono counts the hidden columns' widths among those it takes as shown, and scrolled the
        ' grid sideways on a click on Entrega or Total: the hidden StatusPedido is shown last.
        gdvPedidos.Columns("StatusPedido").DisplayIndex = gdvPedidos.Columns.Count - 1
        ' Runs in the constructor so dropStatusEntrega already has a selected value when Load
        ' calls bindPedidos, which passes that value to listaPedidos as a filter.
        bindStatusEntregaDelivery()
    End Sub

    Private Sub frm_lista_delivery_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        bindPedidos()
    End Sub


    ''' <summary>
    ''' Public entry point to refresh the grid from outside the form; the work is in
    ''' bindPedidosPrivate.
    ''' </summary>
    Public Sub bindPedidos()

        bindPedidosPrivate()

    End Sub

    Private Sub bindPedidosPrivate()
        ' Unbinding first makes the later assignment a fresh bind, so DataBindingComplete fires
        ' and the rows are formatted again.
        gdvPedidos.DataSource = Nothing
        Dim pedido As New ClassLibrarySelleRioEvviVo.pedidoDelivery
        Dim lista As New List(Of ClassLibrarySelleRioEvviVo.pedidoDelivery)

        Dim numeroPedidoConsulta As Integer
        ' Any non-numeric text, including an empty box, becomes 0; "125" becomes 125.
        numeroPedidoConsulta = IIf(IsNumeric(textNumeroDelivery.Text), textNumeroDelivery.Text, 0)

        Dim dataInicio, dataFim As String
        ' The two pickers are widened to whole days, from the first day at 00:00 to the last day
        ' at 23:59. Only the second query uses this range.
        dataInicio = FormatDateTime(DateTimePickerDe.Value, DateFormat.ShortDate) + " 00:00"
        dataFim = FormatDateTime(DateTimePickerAte.Value, DateFormat.ShortDate) + " 23:59"
        ' First query, filtered by the selected delivery status and sorted newest first; the
        ' second query's results are appended after it, ordered by
        ' PagamentoFidelidadeIndependente, highest first.
        Dim lista1 As List(Of ClassLibrarySelleRioEvviVo.pedidoDelivery) = pedido.listaPedidos(numeroPedidoConsulta, 1, "", "", 1, "", "", 0, "", dropStatusEntrega.SelectedValue, "", "", "", "", 0, 0, "")
        lista = lista1.OrderByDescending(Function(i) i.DataPedido).ToList
        Dim lista2 As List(Of ClassLibrarySelleRioEvviVo.pedidoDelivery) = pedido.listaPedidos(numeroPedidoConsulta, 4, dataInicio, dataFim, 2, "", "", 0, "", dropStatusEntrega.SelectedValue, "", "", "", "", 0, 0, "")
        lista.AddRange(lista2.OrderByDescending(Function(i) i.PagamentoFidelidadeIndependente))

        Dim listaEntregasAguardandoPagamento As New List(Of ClassLibrarySelleRioEvviVo.pedidoDelivery)
        ' A third query, with no date or status filter. Each order it returns whose IdPedido is in
        ' neither of the first two results is kept in listaEntregasPagas. Because of that test,
        ' these orders never duplicate rows in lista.
        listaEntregasAguardandoPagamento = pedido.listaPedidos(numeroPedidoConsulta, "1,2,4", "", "", 0, "", "", 0, "", "", "", 1, "", "", 0, 0, "")
        Dim listaEntregasPagas As New List(Of ClassLibrarySelleRioEvviVo.pedidoDelivery)
        For Each item In listaEntregasAguardandoPagamento
            Dim lista_itens_encontrado = New List(Of ClassLibrarySelleRioEvviVo.pedidoDelivery)
            lista_itens_encontrado = lista.FindAll(Function(i) i.IdPedido = item.IdPedido).ToList
            If lista_itens_encontrado.Count = 0 Then
                listaEntregasPagas.Add(item)
            End If
        Next

        Dim listaAuxBind1 As List(Of ClassLibrarySelleRioEvviVo.pedidoDelivery)
        ' The merged list is sorted again by DataPedido, so the order applied after the second
        ' query does not carry into the groups built below.
        listaAuxBind1 = lista.OrderByDescending(Function(i) i.DataPedido).ToList
        Dim listaAuxBind2 As New List(Of ClassLibrarySelleRioEvviVo.pedidoDelivery)
        listaAuxBind2.AddRange(listaEntregasPagas)
        ' The first block holds the orders kept from the third query plus every scheduled order
        ' (AgendadoPara not empty) that has not come back. It is sorted by DataTimeEntrega
        ' ascending, so the nearest delivery comes first.
        listaAuxBind2.AddRange(listaAuxBind1.FindAll(Function(i) i.AgendadoPara <> "" And i.StatusEntrega <> "VOLTOU").ToList)
        Dim listaAuxBind3 As List(Of ClassLibrarySelleRioEvviVo.pedidoDelivery)
        listaAuxBind3 = listaAuxBind2.OrderBy(Function(i) i.DataTimeEntrega).ToList
        Dim listaBind As New List(Of ClassLibrarySelleRioEvviVo.pedidoDelivery)
        listaBind.AddRange(listaAuxBind3)
        ' After the first block come four groups, each newest first: unscheduled ESPERA,
        ' unscheduled SAIU, VOLTOU not paid, then VOLTOU with StatusPedido 4. A scheduled ESPERA
        ' order appears only in the first block, while a scheduled VOLTOU order lands in a VOLTOU
        ' group. An unscheduled order with any other StatusEntrega is not shown.
        listaBind.AddRange(listaAuxBind1.FindAll(Function(i) i.StatusEntrega = "ESPERA" And i.AgendadoPara = "").OrderByDescending(Function(i) i.DataPedido).ToList)
        listaBind.AddRange(listaAuxBind1.FindAll(Function(i) i.StatusEntrega = "SAIU" And i.AgendadoPara = "").OrderByDescending(Function(i) i.DataPedido).ToList)
        listaBind.AddRange(listaAuxBind1.FindAll(Function(i) i.StatusEntrega = "VOLTOU" And i.StatusPedido <> 4).OrderByDescending(Function(i) i.DataPedido).ToList)
        listaBind.AddRange(listaAuxBind1.FindAll(Function(i) i.StatusEntrega = "VOLTOU" And i.StatusPedido = 4).OrderByDescending(Function(i) i.DataPedido).ToList)

        ' Only the designer's columns are shown. Cells are read by column name throughout the form
        ' (IdPedido, Tipo, StatusPedido, ENTREGADOR…), so those columns must exist.
        gdvPedidos.AutoGenerateColumns = False
        gdvPedidos.DataSource = listaBind

    End Sub
    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub reimprimirPedido_Click(sender As Object, e As EventArgs) Handles reimprimirPedido.Click
        ' CurrentRow is used as soon as the grid has rows.
        If gdvPedidos.Rows.Count > 0 Then

            Dim pedido As New ClassLibrarySelleRioEvviVo.pedidoDelivery
            Dim codPedido As Integer
            codPedido = gdvPedidos.CurrentRow.Cells("IdPedido").Value
            Dim listaAuxPEd As List(Of ClassLibrarySelleRioEvviVo.pedidoDelivery)
            ' The order is reloaded by id, and printing continues only when exactly one order and
            ' at least one item come back.
            listaAuxPEd = pedido.listaPedidos(codPedido, 0, "", "", 0, "", "", 0, "", "", "", "", "", "", 0, 0, "")
            If listaAuxPEd.Count = 1 Then
                Dim listaItens As List(Of ClassLibrarySelleRioEvviVo.pedidoItem) = New ClassLibrarySelleRioEvviVo.pedidoItem().listaItensPedido(codPedido, "", "", "", "", 0, 0, 0, 0, 0)

                If listaItens.Count > 0 Then
                    Dim confSistema As ClassLibrarySelleRioEvviVo.configSistemaPDVSelleRioEvviVo = New ClassLibrarySelleRioEvviVo.configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC
                    ' Printing happens only when the system setting ImprimePedidoDelivery is 1.
                    ' Otherwise the click only refocuses the application.
                    If confSistema.ImprimePedidoDelivery = 1 Then

                        pedido.imprimeDeliverySaidaEntrega(listaAuxPEd.Item(0), listaItens)
                    End If

                End If
            End If
            ClassLibrarySelleRioEvviVo.configSistemaPDVSelleRioEvviVo.AtivaFocuApp(Me)
        End If
    End Sub

    Private Sub btPagar_Click(sender As Object, e As EventArgs) Handles btPagar.Click

        ' Starts True, so the movement check applies only when AtivaMovimento is "1". A
        ' listaMovimentoAtivo result of 0 counts as no open movement.
        Dim existeMovimentoAberto As Boolean = True
        Dim confSistema As ClassLibrarySelleRioEvviVo.configSistemaPDVSelleRioEvviVo
        confSistema = New ClassLibrarySelleRioEvviVo.configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC
        If confSistema.AtivaMovimento = "1" Then


            Dim idMovimento As Integer = New ClassLibrarySelleRioEvviVo.Movimento().listaMovimentoAtivo
            If idMovimento = 0 Then
                existeMovimentoAberto = False
            End If

        End If

        If existeMovimentoAberto Then
            Dim menu_principal As frm_principal = Application.OpenForms("frm_principal")
            ' The cash register state comes from the open main form: 1 lets the payment go ahead,
            ' and anything else shows the closed-register message.
            If menu_principal.statusAberturaCaixa = 1 Then
                If gdvPedidos.Rows.Count > 0 Then
                    Dim codPedido As Integer = gdvPedidos.CurrentRow.Cells("IdPedido").Value
                    If codPedido > 0 Then
                        Dim pedido As ClassLibrarySelleRioEvviVo.pedidoDelivery = New ClassLibrarySelleRioEvviVo.pedidoDelivery()
                        Dim listaAuxVerifPEd As List(Of ClassLibrarySelleRioEvviVo.pedidoDelivery)
                        listaAuxVerifPEd = pedido.listaPedidos(codPedido, 0, "", "", 0, "", "", 0, "", "", "", "", "", "", 0, 0, "")
                        If listaAuxVerifPEd.Count = 1 Then
                            ' StatusPedido 1 is the unpaid state, the only one that opens the
                            ' payment dialog. Any other status shows who paid instead.
                            If listaAuxVerifPEd.Item(0).StatusPedido = 1 Then
                                Dim pagamento As frm_pagamento_delivery = New frm_pagamento_delivery(codPedido, 0, 0)
                                pagamento.ShowDialog()
                            Else
                                Dim msg As String = "Esse pedido já foi pago!"
                                ' The payment methods of the order are appended to the message.
                                ' With two, it reads "Pago por: 2 finalizadoras" followed by one
                                ' name per line. With none, only the first sentence is shown.
                                Dim finalizadoras As List(Of ClassLibrarySelleRioEvviVo.finalizadorasPagamentoPedido) = New ClassLibrarySelleRioEvviVo.finalizadorasPagamentoPedido().listaFinalizadoras(0, "", "", "", 0, "", 0, 0, codPedido, 0, 0, 0, 0, 0, 0)
                                If finalizadoras.Count > 0 Then
                                    msg += vbCrLf
                                    msg += "Pago por: " + finalizadoras.Count.ToString + " finalizadora" & IIf(finalizadoras.Count > 1, "s", "")
                                    For Each Item In finalizadoras
                                        msg += vbCrLf
                                        msg += Item.NomeFinalizadora
                                    Next
                                End If


                                Dim view_msg As frm_alert_exclamation = New frm_alert_exclamation(msg)
                                view_msg.ShowDialog()
                            End If
                        End If
                    End If
                End If

            Else
                Dim view_msg As frm_alert_exclamation = New frm_alert_exclamation("Seu Caixa Está Fechado")
                view_msg.ShowDialog()
            End If
        Else
            Dim view_msg As frm_alert_exclamation = New frm_alert_exclamation("MOVIMENTO AINDA NÃO ABERTO!")
            view_msg.ShowDialog()
        End If

    End Sub


    Private Sub btAlterar_Click(sender As Object, e As EventArgs) Handles btAlterar.Click

        If gdvPedidos.Rows.Count > 0 Then
            Dim codPedido As Integer = gdvPedidos.CurrentRow.Cells("IdPedido").Value
            If codPedido > 0 Then
                Dim pedido As ClassLibrarySelleRioEvviVo.pedidoDelivery = New ClassLibrarySelleRioEvviVo.pedidoDelivery()
                Dim listaAuxPedido As List(Of ClassLibrarySelleRioEvviVo.pedidoDelivery)
                listaAuxPedido = pedido.listaPedidos(codPedido, 0, "", "", 0, "", "", 0, "", "", "", "", "", "", 0, 0, "")
                If listaAuxPedido.Count = 1 Then
                    ' Only orders with StatusPedido 1 can be edited. The main form receives the
                    ' order id, loads it for editing, takes its delivery fee and totals it. This
                    ' list then closes so editing continues there.
                    If listaAuxPedido.Item(0).StatusPedido = 1 Then
                        Dim menu_principal As frm_principal = Application.OpenForms("frm_principal")
                        menu_principal.idPedidoDeliveryEditarEdicao = listaAuxPedido.Item(0).IdPedido
                        menu_principal.carregEdicaoDelivery(listaAuxPedido.Item(0).IdPedido)
                        menu_principal.taxaDelivery = listaAuxPedido.Item(0).ValorTaxaEntrega
                        menu_principal.totalizaDelivery()
                        Me.Close()
                    Else
                        Dim view_msg As frm_alert_exclamation = New frm_alert_exclamation("Você pode alterar somente pedidos" + vbCrLf + "ABERTO!")
                        view_msg.ShowDialog()
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub btExcluir_Click(sender As Object, e As EventArgs) Handles btExcluir.Click

        If gdvPedidos.Rows.Count > 0 Then
            ' A manager must confirm first; a retornoInt of 0 or less cancels the whole deletion.
            Dim frmGerente As New frm_pede_senha_gerente(False, ClassLibrarySelleRioEvviVo.TipoAcaoGerente.Nenhum)
            frmGerente.ShowDialog()
            If frmGerente.retornoInt > 0 Then
                For Each item As DataGridViewRow In gdvPedidos.Rows
                    ' Every ticked row is processed. Orders whose reloaded StatusPedido is not 1
                    ' are skipped without a message.
                    If item.Cells("SELECIONAR").Value = "True" Then
                        Dim codPedido As Integer = item.Cells("IdPedido").Value
                        Dim pedido As ClassLibrarySelleRioEvviVo.pedidoDelivery = New ClassLibrarySelleRioEvviVo.pedidoDelivery()
                        Dim listaAuxPedido As List(Of ClassLibrarySelleRioEvviVo.pedidoDelivery)
                        listaAuxPedido = pedido.listaPedidos(codPedido, 0, "", "", 0, "", "", 0, "", "", "", "", "", "", 0, 0, "")
                        If listaAuxPedido.Count = 1 Then
                            If listaAuxPedido.Item(0).StatusPedido = 1 Then
                                Dim menu_principal As frm_principal = Application.OpenForms("frm_principal")

                                Dim reseult As Integer = pedido.excluiPedido(codPedido, menu_principal.idMovimento)
                                ' The first negative result stops the loop. Orders deleted before
                                ' it stay deleted, and the grid is reloaded in either case.
                                If reseult < 0 Then
                                    Dim msg As frm_error = New frm_error("Houve um erro ao excrlui o pedido " + codPedido.ToString)
                                    msg.ShowDialog()
                                    Exit For
                                End If
                            End If
                        End If
                    End If
                Next
                bindPedidos()

            End If
        End If
    End Sub

    Private Sub btConcluido_Click(sender As Object, e As EventArgs)
        If gdvPedidos.Rows.Count > 0 Then
            Dim codPedido As Integer = gdvPedidos.CurrentRow.Cells("IdPedido").Value
            If codPedido > 0 Then
                Dim pedido As ClassLibrarySelleRioEvviVo.pedidoDelivery = New ClassLibrarySelleRioEvviVo.pedidoDelivery()
                Dim listaAuxPedido As List(Of ClassLibrarySelleRioEvviVo.pedidoDelivery) = pedido.listaPedidos(codPedido, 0, "", "", 0, "", "", 0, "", "", "", "", "", "", 0, 0, "")
                If listaAuxPedido.Count = 1 Then
                    If listaAuxPedido.Item(0).StatusPedido = 4 Then
                        Dim pedidoDelivery As New ClassLibrarySelleRioEvviVo.pedidoDelivery
                        Dim resultado As Integer = pedidoDelivery.concluiPedido(codPedido)
                        If resultado <= 0 Then
                            Dim view_msg As frm_error = New frm_error("Houve um erro!")
                            view_msg.ShowDialog()
                        Else
                            bindPedidos()
                        End If
                    Else
                        Dim view_msg As frm_alert_exclamation = New frm_alert_exclamation("Você pode concluir somente pedidos pagos!")
                        view_msg.ShowDialog()
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub brSairEntrega_Click(sender As Object, e As EventArgs) Handles brSairEntrega.Click
        If gdvPedidos.Rows.Count > 0 Then

            Dim listaMarcados As New List(Of ClassLibrarySelleRioEvviVo.pedidoDelivery)
            Dim motoboy As Integer = 0
            ' Each ticked row becomes a minimal pedidoDelivery carrying only IdPedido and the hub
            ' order number, and the whole list is passed to the dispatch form with motoboy 0.
            For Each item As DataGridViewRow In gdvPedidos.Rows
                If item.Cells("SELECIONAR").Value = "True" Then
                    Dim codPedido As Integer = item.Cells("IdPedido").Value
                    Dim hub_delivery_order_id As String = item.Cells("hub_delivery_numero").Value
                    Dim _pedido As New ClassLibrarySelleRioEvviVo.pedidoDelivery
                    _pedido.IdPedido = codPedido
                    _pedido.hub_delivery_order_id = hub_delivery_order_id
                    listaMarcados.Add(_pedido)
                End If
            Next
            If listaMarcados.Count > 0 Then
                Dim confirm As frm_sair_pedido_delivery_entrega = New frm_sair_pedido_delivery_entrega(listaMarcados, motoboy)
                confirm.ShowDialog()

            End If
        End If
    End Sub

    ''' <summary>The current row's payment is reversed in frm_estorna_pagamento_delivery.</summary>
    Private Sub btEstornar_Click(sender As Object, e As EventArgs) Handles btEstornar.Click
        Dim frm As New frm_estorna_pagamento_delivery
        ' With no current row the reversal form opens with an empty order number.
        If gdvPedidos.CurrentRow IsNot Nothing Then frm.textNumeroPedido.Text = gdvPedidos.CurrentRow.Cells("IdPedido").Value
        frm.ShowDialog()
    End Sub

    Private Sub btRecepcionar_Click(sender As Object, e As EventArgs) Handles btRecepcionar.Click
        If gdvPedidos.Rows.Count > 0 Then

            Dim confirm As frm_confirm_padrao_geral = New frm_confirm_padrao_geral("Confirma registrar chegada para" + vbCrLf + "os pedidos selecionados?", "CONFIRMACHEGADADELIVERY")
            confirm.ShowDialog()
            If CONFIRMACHEGADADELIVERY Then
                Dim menu_principal As frm_principal = Application.OpenForms("frm_principal")

                Dim rst As Boolean = True
                ' Holds the return code of the last atualizaChegadaDelivery call. It stays 0 when
                ' no ticked row reached that call, and then the grid is not reloaded.
                Dim result As Integer
                If rst Then
                    For Each item As DataGridViewRow In gdvPedidos.Rows
                        If item.Cells("SELECIONAR").Value = True Then
                            Dim pedido As New ClassLibrarySelleRioEvviVo.pedidoDelivery
                            Dim codPedido As Integer = item.Cells("IdPedido").Value
                            Dim listaAuxPedido As List(Of ClassLibrarySelleRioEvviVo.pedidoDelivery)
                            listaAuxPedido = pedido.listaPedidos(codPedido, 0, "", "", 0, "", "", 0, "", "", "", "", "", "", 0, 0, "")
                            If listaAuxPedido.Count = 1 Then
                                ' A return can be registered only for an order whose reloaded
                                ' StatusEntrega is SAIU. The first ticked order that fails this
                                ' check, or whose update fails, stops the loop, and the orders
                                ' handled before it keep their update.
                                If listaAuxPedido.Item(0).StatusEntrega = "SAIU" Then
                                    result = pedido.atualizaChegadaDelivery(codPedido)
                                    If result > 0 Then
                                        ' Unticking the row after a successful update keeps a
                                        ' repeated click from sending that order again.
                                        item.Cells("SELECIONAR").Value = False
                                    Else
                                        Dim msg As frm_error = New frm_error("Houve um erro ao confirmar o pedido:" + vbCrLf + listaAuxPedido.Item(0).IdPedido.ToString)
                                        msg.ShowDialog()
                                        Exit For
                                    End If
                                Else
                                    Dim msg As frm_error = New frm_error("Você precisa registrar no pedido N. " + listaAuxPedido.Item(0).IdPedido.ToString + " que ele saiu" + vbCrLf + "antes de registrar sua volta!")
                                    msg.ShowDialog()
                                    Exit For
                                End If

                            End If
                        End If
                    Next
                End If
                If result > 0 Then
                    bindPedidos()
                End If
            End If
        End If

    End Sub

    Private Sub btBuscar_Click(sender As Object, e As EventArgs) Handles btBuscar.Click
        ' The search reuses the normal bind, so the number box, the date range and the status
        ' filter are all applied.
        bindPedidos()
        If gdvPedidos.Rows.Count = 0 Then
            Dim view_msg As frm_alert_exclamation = New frm_alert_exclamation("Sua busca não retorou pedidos")
            view_msg.ShowDialog()
        End If
    End Sub

    Private Sub gdvPedidos_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles gdvPedidos.CellContentClick

        ' Column 0 is taken to be the SELECIONAR tick column. RowIndex -1 is the header, which is
        ' ignored.
        If e.ColumnIndex = 0 AndAlso e.RowIndex >= 0 Then

            If gdvPedidos.Rows(e.RowIndex).Cells("SELECIONAR").Value = True Then
                gdvPedidos.Rows(e.RowIndex).Cells("SELECIONAR").Value = False
            Else
                gdvPedidos.Rows(e.RowIndex).Cells("SELECIONAR").Value = True
            End If
        End If

    End Sub

    Private Sub gdvPedidos_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles gdvPedidos.DataBindingComplete
        ' Runs after every bind, so the labels and colours are rebuilt whenever bindPedidos
        ' refreshes the grid.
        formataGdvListaDelivery()
        ' Mono sizes the columns (DisplayedCells, Fill) as the rows are added, before they are
        ' formatted: laid out again, they fit the values shown.
        gdvPedidos.PerformLayout()
    End Sub

    Private Sub formataGdvListaDelivery()
        For Each linha As DataGridViewRow In gdvPedidos.Rows

            ' Tipo is copied before the Select below overwrites it with display text, so balcao
            ' still holds "True" or "False" when the Case Else branch tests it.
            Dim balcao As String = linha.Cells("Tipo").Value
            Select Case linha.Cells("Tipo").Value
                Case "True"
                    linha.Cells("Tipo").Value = "Irá retirar"
                Case "False"
                    linha.Cells("Tipo").Value = "ENTREGAR"
            End Select
            ' Orange matches the NÃO PAGO legend and green the PAGO legend set in the constructor.
            ' Each row its own style: under Mono the bound rows share the template's.
            linha.DefaultCellStyle = New DataGridViewCellStyle(linha.DefaultCellStyle)
            ' Orange wins when the order has StatusPedido 1 or a PagamentoFidelidadeIndependente
            ' above 0, even if the status is 4. Otherwise StatusPedido 4 turns the row green with
            ' white text.
            If linha.Cells("StatusPedido").Value = 1 Or linha.Cells("PagamentoFidelidadeIndependente").Value > 0 Then
                linha.DefaultCellStyle.BackColor = Color.Orange
            ElseIf linha.Cells("StatusPedido").Value = 4 Then
                linha.DefaultCellStyle.ForeColor = Color.White
                linha.DefaultCellStyle.BackColor = Color.Green
            End If
            ' ENTREGADOR shows the delivery state instead of a value: SAIU in yellow, VOLTOU in
            ' green. Any other state shows "Retira <<" for pickup orders or "Espera!" in red for
            ' deliveries.
            Select Case CStr(linha.Cells("StatusEntrega").Value)
                Case "SAIU"
                    linha.Cells("ENTREGADOR").Value = "SAIU :)"
                    linha.Cells("ENTREGADOR").Style.BackColor = Color.Yellow
                    linha.Cells("ENTREGADOR").Style.ForeColor = Color.Black
                    Continue For

                Case "VOLTOU"
                    linha.Cells("ENTREGADOR").Value = "Voltou"
                    linha.Cells("ENTREGADOR").Style.BackColor = Color.Green
                    linha.Cells("ENTREGADOR").Style.ForeColor = Color.White
                    Continue For
                Case Else
                    If balcao Then
                        linha.Cells("ENTREGADOR").Value = "Retira <<"
                        linha.Cells("ENTREGADOR").Style.BackColor = Color.Green
                        linha.Cells("ENTREGADOR").Style.ForeColor = Color.White
                    Else
                        linha.Cells("ENTREGADOR").Value = "Espera!"
                        linha.Cells("ENTREGADOR").Style.BackColor = Color.Red
                        linha.Cells("ENTREGADOR").Style.ForeColor = Color.White
                    End If

            End Select

        Next
    End Sub

    Private Sub bindStatusEntregaDelivery()
        Dim lists As New List(Of String)

        Dim todos As New String("TODOS")
        lists.Add(todos)
        Dim espera As New String("ESPERA")
        lists.Add(espera)
        Dim saiu As New String("SAIU")
        lists.Add(saiu)
        Dim voltou As New String("VOLTOU")
        lists.Add(voltou)


        dropStatusEntrega.DataSource = lists


    End Sub


    Private Sub gdvPedidos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gdvPedidos.CellClick
        ' Column index 8 is matched by position, so reordering the designer's columns changes
        ' which column opens this message. The text shown is the order's DescricaoHorariosEntrega,
        ' reloaded by id.
        If e.ColumnIndex = 8 Then
            Dim codPedido As Integer = gdvPedidos.CurrentRow.Cells("IdPedido").Value
            Dim pedido As ClassLibrarySelleRioEvviVo.pedidoDelivery = New ClassLibrarySelleRioEvviVo.pedidoDelivery()
            Dim listaAuxPedido As List(Of ClassLibrarySelleRioEvviVo.pedidoDelivery)
            listaAuxPedido = pedido.listaPedidos(codPedido, 0, "", "", 0, "", "", 0, "", "", "", "", "", "", 0, 0, "")
            If listaAuxPedido.Count = 1 Then
                Dim msg As String = listaAuxPedido.Item(0).DescricaoHorariosEntrega

                Dim pedidos As frm_alert_exclamation = New frm_alert_exclamation(msg)
                pedidos.ShowDialog()
            End If
        End If
    End Sub
End Class
