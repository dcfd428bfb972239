Imports ClassLibrarySelleRioEvviVo

''' <summary>Delivery orders on the main screen: a new order, the list, the overview and the order's items.</summary>
Partial Public Class frm_principal

    ''' <summary>
    ''' The first press puts the screen in delivery mode: the items added go to the order (with
    ''' AtivaSolicitacaoDadosDeliveryAntesSelecionarItens = 1 the customer's screen opens at once).
    ''' Later presses open the order's screen with its items, or, with none added to a new order,
    ''' leave delivery mode; a saved order ends it.
    ''' </summary>
    Private Sub btNovoDelivery_Click(sender As Object, e As EventArgs) Handles btNovoDelivery.Click
        If Not ativaDelivery Then
            ' Starts from a clean screen: the number emptied takes the table's panels off (carregaMesaComanda).
            textNumeroMesaComanda.Text = ""
            ativaDelivery = True
            idPedidoDeliveryEditarEdicao = 0
            taxaDelivery = 0
            itensPedidoDelivery = New List(Of pedidoItem)
            exibeItensDelivery()
            lblNMC.Text = "DELIVERY"
            If New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC().AtivaSolicitacaoDadosDeliveryAntesSelecionarItens <> 1 Then Return
        ElseIf itensPedidoDelivery.Count = 0 And idPedidoDeliveryEditarEdicao = 0 Then
            objClienteDelivery = Nothing
            encerraDelivery()
            Return
        End If
        Dim frm As New frm_novo_delivery_principal(idPedidoDeliveryEditarEdicao, itensPedidoDelivery)
        frm.ShowDialog()
        ' The order's screen leaves objClienteDelivery empty only when it saved the order.
        If objClienteDelivery Is Nothing Then encerraDelivery()
    End Sub

    Private Sub encerraDelivery()
        ativaDelivery = False
        itensPedidoDelivery = New List(Of pedidoItem)
        idPedidoDeliveryEditarEdicao = 0
        taxaDelivery = 0
        ' A number typed in delivery mode goes with it, so that its table's button loads the table.
        textNumeroMesaComanda.Text = ""
        ocultaPaineisItensTotaisMesa()
    End Sub

    Private Sub btListarDelivery_Click(sender As Object, e As EventArgs) Handles btListarDelivery.Click
        Dim frm As New frm_lista_delivery_ativos
        frm.ShowDialog()
    End Sub

    ''' <summary>The right panel shows the open tables and tabs and, after them, the open delivery orders; one of these opens for editing.</summary>
    Private Sub btVisualizaMCDelivery_Click(sender As Object, e As EventArgs) Handles btVisualizaMCDelivery.Click
        TimerCarregaMesasComandasAbertasFechadas.Enabled = False
        lblTituloMC.Text = "Mesas/Comandas e Delivery"
        carregaMesasAbertas()
        Dim largura As Integer = IIf(configSistema.LarguraBotoes > 0, configSistema.LarguraBotoes, 90)
        Dim altura As Integer = IIf(configSistema.AlturaBotoes > 0, configSistema.AlturaBotoes, 60)
        Dim colunas As Integer = Math.Max(1, Math.Floor(panelMesasComandasAbertasProdutos.Width / (largura + 3)))
        Dim i As Integer = panelMesasComandasAbertasProdutos.Controls.Count
        For Each p In New pedidoDelivery().listaPedidos(0, "1", "", "", 1, "", "", 0, "", "", "", "", "", "", 0, 0, "")
            Dim pedido = p
            Dim bt As New Button With {.FlatStyle = FlatStyle.Flat, .Name = "delivery#" & p.IdPedido, .Text = "DL " & p.IdPedido & vbNewLine & p.NomeCliente,
                .BackColor = Color.LightSkyBlue, .Size = New Size(largura, altura), .Location = New Point((i Mod colunas) * (largura + 3), (i \ colunas) * (altura + 3))}
            AddHandler bt.Click, Sub() abreEdicaoDelivery(pedido.IdPedido)
            panelMesasComandasAbertasProdutos.Controls.Add(bt)
            i += 1
        Next
    End Sub

    ''' <summary>
    ''' An open order's items come to the screen for editing, as the delivery list's "Alterar" does:
    ''' the order is read afresh, as it may have been paid or deleted since the overview was built.
    ''' </summary>
    Private Sub abreEdicaoDelivery(idPedido As Integer)
        Dim pedido = New pedidoDelivery().listaPedidos(idPedido, 0, "", "", 0, "", "", 0, "", "", "", "", "", "", 0, 0, "").FirstOrDefault
        If pedido Is Nothing OrElse pedido.StatusPedido <> 1 Then
            Dim frm As New frm_alert_exclamation("Você pode alterar somente pedidos" + vbCrLf + "ABERTO!")
            frm.ShowDialog()
            Return
        End If
        idPedidoDeliveryEditarEdicao = pedido.IdPedido
        carregEdicaoDelivery(pedido.IdPedido)
        taxaDelivery = pedido.ValorTaxaEntrega
        totalizaDelivery()
    End Sub

    ''' <summary>The grid of items shows the delivery order's items, with its totals.</summary>
    Private Sub exibeItensDelivery()
        gdvItensAtivos.AutoGenerateColumns = False
        gdvItensAtivos.DataSource = Nothing
        ' A copy: Mono keeps the list's position, past its end once the last item is deleted.
        gdvItensAtivos.DataSource = itensPedidoDelivery.ToList
        gdvItensAtivos.Visible = True
        ' Laid out again, as Mono sizes the DisplayedCells and Fill columns before the rows show.
        gdvItensAtivos.PerformLayout()
        panelExibeNumeroMC.Visible = True
        totalizaDelivery()
    End Sub

    ''' <summary>
    ''' Delivery mode's "Adicionar": the chosen product, its quantity, its add-ons (a mandatory one
    ''' required) and its note (AtivaDescricaoAdicionalItem = 1) become the order's next item. The
    ''' item's IdPedido stays 0 until the order is saved.
    ''' </summary>
    Private Sub adicionaItemDelivery()
        Dim aviso As String = If(skuItemAdd = 0 Or Not IsNumeric(textPrecoItem.Text) Or Not IsNumeric(textQtdItem.Text), "Selecione o produto!",
                                 If(requerAdicional = 1 And adicionaisItem.Count = 0, "Selecione um adicional obrigatório!", ""))
        If aviso <> "" Then
            Dim frm As New frm_alert_exclamation(aviso)
            frm.ShowDialog()
            Return
        End If
        Dim descricao As String = ""
        If configSistema.AtivaDescricaoAdicionalItem = 1 Then
            Dim obs As New frm_descricao_adicional_item
            obs.ShowDialog()
            descricao = obs.textDescricao.Text
        End If
        Dim item As New pedidoItem With {.Item = If(itensPedidoDelivery.Count > 0, itensPedidoDelivery.Max(Function(i) i.Item) + 1, 1),
            .IdSku = skuItemAdd, .EanProduto = CStr(textCodigoEANItem.Tag), .NomeProduto = lblNomeItemBusca.Text, .PrecoProduto = CDec(textPrecoItem.Text),
            .Qtd = CDec(textQtdItem.Text), .DescricaoAdicional = descricao, .Adicionais = New List(Of PedidoAdicionais)(adicionaisItem), .DataPedido = Date.Now}
        item.QtdAdicionais = item.Adicionais.Count
        item.TotalAdicionais = item.Adicionais.Sum(Function(a) a.Preco * a.Qtd)
        item.SubTotal = item.PrecoProduto * item.Qtd + item.TotalAdicionais
        itensPedidoDelivery.Add(item)
        limpaControles()
        exibeItensDelivery()
    End Sub

    ''' <summary>
    ''' "Excluir" on a delivery item: it leaves the order; an item already saved with the order
    ''' is deleted from it with its add-ons and recorded as a deleted item.
    ''' </summary>
    Private Sub excluiItemDelivery(indice As Integer)
        Dim item = itensPedidoDelivery(indice)
        If idPedidoDeliveryEditarEdicao > 0 And item.IdPedido > 0 Then
            If New pedidoDelivery().excluiItensPedido(idPedidoDeliveryEditarEdicao, item.Item, item.IdSku) < 0 OrElse
               New PedidoAdicionais().excluiAdicionaisItemDelivery(idPedidoDeliveryEditarEdicao, item.Item) < 0 OrElse
               New pedidoItem().gravaItesnExcluidosDelivery(New List(Of pedidoItem) From {item}, idMovimento) < 0 Then
                Dim frm As New frm_error("Erro ao excluir o item do pedido!")
                frm.ShowDialog()
                Return
            End If
        End If
        itensPedidoDelivery.RemoveAt(indice)
        exibeItensDelivery()
    End Sub

End Class
