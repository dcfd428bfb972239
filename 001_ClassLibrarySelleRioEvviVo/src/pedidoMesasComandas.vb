Imports System.Data.SqlClient

''' <summary>
''' One item ordered on a table or tab (mesa/comanda), a row of mister_pedidos_mesas_comandas. The
''' items of one opening of a table share its IdControle. Status: 1 open, 2 closed (bill asked),
''' 3 deleted, 4 paid. Its add-ons are rows of mister_pedidos_adicionais with tipo_pedido 'MC',
''' id_pedido = IdPedido and sequencia_item_principal = Item.
''' </summary>
Public Class pedidoMesasComandas
    Inherits acessaDadosBD

#Region "ATRIBUTOS"
    ''' <summary>
    ''' Identity key of the row. Add-ons point to it through id_pedido, and setaIntegracoes,
    ''' transfereMesaComanda and alteraStatusItens take lists of these ids.
    ''' </summary>
    Public Property IdPedido As Integer
    Public Property IdControle As Integer
    Public Property NumeroMesaComanda As Integer
    Public Property SkuProduto As Integer
    Public Property Status As Integer
    Public Property IdGarcom As Integer
    Public Property PagaTaxaServicoSIMNAO As Integer
    Public Property QtdAdicionais As Integer
    Public Property EnviaPedidoCozinha As Integer
    ''' <summary>
    ''' Position of the item within its control, starting at 1. On insert it is computed in SQL as
    ''' the number of rows already in the control plus one.
    ''' </summary>
    Public Property Item As Integer
    Public Property ParaViagem As Integer
    Public Property NomeProduto As String
    Public Property EanProduto As String
    Public Property DataHoraPedido As String
    Public Property GarcomAtendimento As String
    Public Property TipoFechamentoTP As String
    Public Property DataFechamento As String
    Public Property DataPagamento As String
    Public Property DataExclusao As String
    Public Property DataUniaoMC As String
    Public Property NumeroMCAnteriorUniao As String
    Public Property NumeroControleAnteriorMC As String
    Public Property DescricaoAdicional As String
    ''' <summary>
    ''' Decimal, so fractional quantities such as 0.5 are kept.
    ''' </summary>
    Public Property Qtd As Decimal
    Public Property PrecoProduto As Decimal
    Public Property TaxaServico As Decimal
    Public Property ValorTaxaServico As Decimal
    Public Property ValorTotalAdicionais As Decimal
    ''' <summary>
    ''' Not stored. The listing computes it as Qtd times PrecoProduto plus ValorTotalAdicionais, and
    ''' the service fee and discount are not included.
    ''' </summary>
    Public Property SubTotal As Double
    Public Property DescontoRateado As Double
    ''' <summary>
    ''' Starts empty on every instance. The listing fills it only for items that have active
    ''' add-ons, and the insert reads it to save the item's add-ons.
    ''' </summary>
    Public Property Adicionais As New List(Of PedidoAdicionais)
#End Region

    Public Function countRegistrosIntegrar() As Integer
        Return countRegistrosIntegrarPrivate()
    End Function

    ''' <summary>
    ''' Items not yet sent to the web service: -1 on error, 0 none.
    ''' </summary>
    Private Function countRegistrosIntegrarPrivate() As Integer
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim retorno As Integer = 0
        ' A NULL status_integrado counts as not integrated, just as 0 does. This is the same
        ' condition the listing uses when statusIntegrado is greater than 0.
        Dim sql As String = "SELECT COUNT(*) FROM mister_pedidos_mesas_comandas WHERE status_integrado =0 OR status_integrado IS NULL"

        Try
            conn.Open()
            cmd.CommandText = sql
            ' COUNT always returns exactly one row, so the scalar converts to Integer.
            retorno = cmd.ExecuteScalar
        Catch ex As Exception
            retorno = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO CONTAR ITENS DE MESAS/COMANDAS A INTEGRAR: " & ex.ToString)
        Finally
            conn.Close()
        End Try
        Return retorno
    End Function

    Public Function listaItensMesaComanda(idPedido As Integer, idControle As Integer, numeroMesaComanda As Integer, dataDe As String, dataAte As String,
                                          status As Integer, idGarcom As Integer, inicioRegistros As Integer, fimRegistros As Integer, dataPagamentoDe As String, dataPagamentoAte As String,
                                          idMovimento As Integer, skuProduto As Integer, top As Integer, statusIntegrado As Integer,
                                          item As Integer, statusDiferente As Integer, paraViagem As Integer, enviaPedidoCozinha As Integer, pagaTaxaServico As Integer) As List(Of pedidoMesasComandas)
        Return listaItensMesaComandaPrivate(idPedido, idControle, numeroMesaComanda, dataDe, dataAte, status, idGarcom, inicioRegistros, fimRegistros, dataPagamentoDe, dataPagamentoAte,
                                            idMovimento, skuProduto, top, statusIntegrado, item, statusDiferente, paraViagem, enviaPedidoCozinha, pagaTaxaServico)
    End Function

    ''' <summary>
    ''' A filter of 0 or "" adds no condition. statusIntegrado &gt; 0 lists only the items not yet
    ''' integrated; top &gt; 0 takes the most recent n; inicioRegistros and fimRegistros page over
    ''' the rows in item order. Each item comes with its add-ons.
    ''' </summary>
    Private Function listaItensMesaComandaPrivate(idPedido As Integer, idControle As Integer, numeroMesaComanda As Integer, dataDe As String, dataAte As String,
                                          status As Integer, idGarcom As Integer, inicioRegistros As Integer, fimRegistros As Integer, dataPagamentoDe As String, dataPagamentoAte As String,
                                          idMovimento As Integer, skuProduto As Integer, top As Integer, statusIntegrado As Integer,
                                          item As Integer, statusDiferente As Integer, paraViagem As Integer, enviaPedidoCozinha As Integer, pagaTaxaServico As Integer) As List(Of pedidoMesasComandas)
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim dr As SqlDataReader
        Dim lista As New List(Of pedidoMesasComandas)
        ' The inner query computes RowNum and the outer query filters on it, because ROW_NUMBER
        ' cannot be used in the WHERE clause of the query that defines it.
        Dim sql As String = "SELECT * FROM(SELECT "

        ' top is an Integer, so only digits are joined into the SQL.
        If top > 0 Then sql += "TOP (" & top & ") "
        sql += "tab1.*, "
        sql += "(SELECT TOP 1 nome_produto FROM mister_produtos WHERE sku =tab1.sku_produto) AS NOMEITEM, "
        ' Counts the active add-ons of the item by id_pedido alone. The loop at the end uses this
        ' count to decide whether to load the item's add-ons.
        sql += "(SELECT COUNT(*) FROM mister_pedidos_adicionais WHERE tipo_pedido ='MC' AND status =1 AND id_pedido =tab1.id_pedido) AS QTDADICIONAIS, "
        ' Follows the same rule as the table total: an add-on with qtd 0 counts once. The value is
        ' NULL when the item has no active add-ons.
        sql += "(SELECT SUM(preco_adicional * (CASE WHEN qtd =0 THEN 1 ELSE qtd END)) FROM mister_pedidos_adicionais WHERE tipo_pedido ='MC' AND status =1 AND id_pedido =tab1.id_pedido) AS TOTALADICIONAIS, "
        ' Rows are numbered by item over everything that passes the filters, which spans all
        ' controls when no control filter is given.
        sql += "ROW_NUMBER() OVER (ORDER BY item) AS RowNum "
        sql += "FROM mister_pedidos_mesas_comandas tab1 WHERE 1=1 "

        If idPedido > 0 Then
            cmd.Parameters.AddWithValue("@idPedido", idPedido)
            sql += "AND tab1.id_pedido =@idPedido "
        End If
        If idControle > 0 Then
            cmd.Parameters.AddWithValue("@idControle", idControle)
            sql += "AND tab1.id_controle =@idControle "
        End If
        If numeroMesaComanda > 0 Then
            cmd.Parameters.AddWithValue("@numeroMesaComanda", numeroMesaComanda)
            sql += "AND tab1.numero_mesa_comanda =@numeroMesaComanda "
        End If
        If dataDe <> "" Then
            cmd.Parameters.AddWithValue("@dataDe", dataDe)
            sql += "AND tab1.data_pedido >=CONVERT(datetime,@dataDe,103) "
        End If
        If dataAte <> "" Then
            cmd.Parameters.AddWithValue("@dataAte", dataAte)
            sql += "AND tab1.data_pedido <=CONVERT(datetime,@dataAte,103) "
        End If
        If status > 0 Then
            cmd.Parameters.AddWithValue("@status", status)
            sql += "AND tab1.status =@status "
        End If
        ' Excludes one status, for example 3 to leave deleted items out. It can be combined with
        ' the status filter.
        If statusDiferente > 0 Then
            cmd.Parameters.AddWithValue("@statusDiferente", statusDiferente)
            sql += "AND tab1.status <>@statusDiferente "
        End If
        If idGarcom > 0 Then
            cmd.Parameters.AddWithValue("@idGarcom", idGarcom)
            sql += "AND tab1.id_garcom =@idGarcom "
        End If
        If dataPagamentoDe <> "" Then
            cmd.Parameters.AddWithValue("@dataPagamentoDe", dataPagamentoDe)
            sql += "AND tab1.data_pagamento >=CONVERT(datetime,@dataPagamentoDe,103) "
        End If
        If dataPagamentoAte <> "" Then
            cmd.Parameters.AddWithValue("@dataPagamentoAte", dataPagamentoAte)
            sql += "AND tab1.data_pagamento <=CONVERT(datetime,@dataPagamentoAte,103) "
        End If
        If idMovimento > 0 Then
            cmd.Parameters.AddWithValue("@idMovimento", idMovimento)
            sql += "AND tab1.id_movimento =@idMovimento "
        End If
        If skuProduto > 0 Then
            cmd.Parameters.AddWithValue("@skuProduto", skuProduto)
            sql += "AND tab1.sku_produto =@skuProduto "
        End If
        ' Only whether the value is greater than 0 matters. The value itself is not sent.
        If statusIntegrado > 0 Then
            sql += "AND (tab1.status_integrado =0 OR tab1.status_integrado IS NULL) "
        End If
        If item > 0 Then
            cmd.Parameters.AddWithValue("@item", item)
            sql += "AND tab1.item =@item "
        End If
        If paraViagem > 0 Then
            cmd.Parameters.AddWithValue("@paraViagem", paraViagem)
            sql += "AND tab1.para_viagem =@paraViagem "
        End If
        If enviaPedidoCozinha > 0 Then
            cmd.Parameters.AddWithValue("@enviaPedidoCozinha", enviaPedidoCozinha)
            sql += "AND tab1.envia_pedido_cozinha =@enviaPedidoCozinha "
        End If
        If pagaTaxaServico > 0 Then
            cmd.Parameters.AddWithValue("@pagaTaxaServico", pagaTaxaServico)
            sql += "AND tab1.paga_taxa_servico =@pagaTaxaServico "
        End If
        ' An ORDER BY inside a derived table is accepted only with TOP. The n newest rows by
        ' data_pedido are picked here, and the outer query then reorders them by RowNum.
        If top > 0 Then
            sql += "ORDER BY tab1.data_pedido DESC"
        End If
        sql += ") AS TBL_Pedidos "
        ' Paging applies only when both bounds are greater than 0, and both bounds are inclusive.
        ' For example, 11 and 20 give the second page of ten rows.
        If inicioRegistros > 0 And fimRegistros > 0 Then
            cmd.Parameters.AddWithValue("@inicioRegistros", inicioRegistros)
            cmd.Parameters.AddWithValue("@fimRegistros", fimRegistros)
            sql += "WHERE RowNum BETWEEN @inicioRegistros AND @fimRegistros "
        End If
        sql += "ORDER BY RowNum"

        Try
            conn.Open()
            cmd.CommandText = sql
            dr = cmd.ExecuteReader
            While dr.Read
                Dim ped As New pedidoMesasComandas
                ped.IdPedido = dr("id_pedido")
                ped.IdControle = dr("id_controle")
                ped.NumeroMesaComanda = dr("numero_mesa_comanda")
                ped.Item = dr("item")
                ped.SkuProduto = dr("sku_produto")
                ped.EanProduto = dr("ean_produto").ToString
                ped.NomeProduto = dr("NOMEITEM").ToString
                ped.DescricaoAdicional = dr("descricao_adicional").ToString
                ped.Qtd = dr("qtd")
                ped.PrecoProduto = dr("preco_produto")
                ped.Status = dr("status")
                ' The IsNumeric test turns a NULL or non-numeric column into 0. Numeric text is
                ' converted by the assignment to the Integer or Decimal property. The same pattern
                ' repeats for the fields below.
                ped.IdGarcom = IIf(IsNumeric(dr("id_garcom").ToString), dr("id_garcom").ToString, 0)
                ped.GarcomAtendimento = dr("garcom_atendimento").ToString
                ped.DataHoraPedido = dr("data_pedido").ToString
                ped.DataFechamento = dr("data_fechamento").ToString
                ped.DataPagamento = dr("data_pagamento").ToString
                ped.DataExclusao = dr("data_exclusao").ToString
                ped.DataUniaoMC = dr("data_uniao_mc").ToString
                ped.NumeroMCAnteriorUniao = dr("numero_mc_anterior_uniao").ToString
                ped.NumeroControleAnteriorMC = dr("numero_controle_anterior_mc").ToString
                ped.TipoFechamentoTP = dr("tipo_fechamento_tp").ToString
                ped.PagaTaxaServicoSIMNAO = IIf(IsNumeric(dr("paga_taxa_servico").ToString), dr("paga_taxa_servico").ToString, 0)
                ped.TaxaServico = IIf(IsNumeric(dr("taxa_servico").ToString), dr("taxa_servico").ToString, 0)
                ped.ValorTaxaServico = IIf(IsNumeric(dr("valor_taxa_servico").ToString), dr("valor_taxa_servico").ToString, 0)
                ped.EnviaPedidoCozinha = IIf(IsNumeric(dr("envia_pedido_cozinha").ToString), dr("envia_pedido_cozinha").ToString, 0)
                ped.ParaViagem = IIf(IsNumeric(dr("para_viagem").ToString), dr("para_viagem").ToString, 0)
                ped.DescontoRateado = IIf(IsNumeric(dr("desconto_rateado").ToString), dr("desconto_rateado").ToString, 0)
                ' COUNT is never NULL, so no guard is needed here, unlike the add-on total on the
                ' next line.
                ped.QtdAdicionais = dr("QTDADICIONAIS")
                ped.ValorTotalAdicionais = IIf(IsNumeric(dr("TOTALADICIONAIS").ToString), dr("TOTALADICIONAIS").ToString, 0)
                ' For example, qtd 2 at 10.00 with add-ons of 3.00 gives 23.00.
                ped.SubTotal = ped.Qtd * ped.PrecoProduto + ped.ValorTotalAdicionais
                lista.Add(ped)
            End While
        Catch ex As Exception
            lista.Clear()
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO LISTAR ITENS DE MESAS/COMANDAS: " & ex.ToString)
        Finally
            conn.Close()
        End Try

        ' The add-ons are read after the connection is closed, with one query per item that has
        ' any. After an error the list is empty, so this loop does nothing.
        For Each ped In lista
            If ped.QtdAdicionais > 0 Then
                ped.Adicionais = New PedidoAdicionais().listaPedidosAdicionais(ped.IdPedido, "MC", "", 0, ped.Item, 0, ped.IdControle)
            End If
        Next

        Return lista
    End Function

    Public Function setaIntegracoes(pedidosSeta As String) As Integer
        Return setaIntegracoesPrivate(pedidosSeta)
    End Function

    ''' <summary>
    ''' Marks as integrated the items whose ids the web service sent back, comma-separated
    ''' ("12,13,14"). Returns the rows marked, or -1 on error.
    ''' </summary>
    Private Function setaIntegracoesPrivate(pedidosSeta As String) As Integer
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim retorno As Integer
        ' Each id becomes its own parameter. For example, "12,13" gives @id0 and @id1, and then
        ' IN(@id0, @id1).
        Dim listaIds() As String = pedidosSeta.Split(",")
        Dim nomesIds As New List(Of String)
        For indice As Integer = 0 To listaIds.Length - 1
            cmd.Parameters.AddWithValue("@id" & indice, listaIds(indice).Trim)
            nomesIds.Add("@id" & indice)
        Next
        Dim sql As String = "UPDATE mister_pedidos_mesas_comandas SET status_integrado =1, data_ultima_integracao =GETDATE() "
        sql += "WHERE id_pedido IN(" & String.Join(", ", nomesIds) & ")"

        Try
            conn.Open()
            cmd.CommandText = sql
            ' Ids that match no row are not counted, so the result can be lower than the number of
            ' ids sent.
            retorno = cmd.ExecuteNonQuery
        Catch ex As Exception
            retorno = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO MARCAR ITENS DE MESAS/COMANDAS INTEGRADOS: " & ex.ToString)
        Finally
            conn.Close()
        End Try
        Return retorno
    End Function

    ''' <summary>
    ''' Items sold on tables and tabs in the period, with the statuses given ("2, 4"); agrupa sums
    ''' the quantities per EAN, price and SKU.
    ''' </summary>
    Public Function listaVendasMC(dataDe As String, dataAte As String, agrupa As Boolean, statusIN As String, idMovimento As Integer) As List(Of pedidoMesasComandas)
        Return listaVendasMCPrivate(dataDe, dataAte, agrupa, statusIN, idMovimento)
    End Function

    Private Function listaVendasMCPrivate(dataDe As String, dataAte As String, agrupa As Boolean, statusIN As String, idMovimento As Integer) As List(Of pedidoMesasComandas)
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim dr As SqlDataReader
        Dim lista As New List(Of pedidoMesasComandas)
        ' The name comes from a subquery on sku_produto. That column is in the GROUP BY, so the
        ' subquery is valid in the grouped form too.
        Dim sql As String = "SELECT tab1.ean_produto, tab1.preco_produto, (SELECT TOP 1 nome_produto FROM mister_produtos WHERE tab1.sku_produto = sku) AS nome_produto, "

        ' Without agrupa, each item row comes back with its own quantity.
        If agrupa Then
            sql += "SUM(tab1.qtd) as totalitem "
        Else
            sql += "tab1.qtd as totalitem "
        End If
        sql += "FROM mister_pedidos_mesas_comandas tab1 WHERE 1=1 "

        If dataDe <> "" Then
            cmd.Parameters.AddWithValue("@dataDe", dataDe)
            sql += "AND tab1.data_pedido >= CONVERT(datetime, @dataDe, 103) "
        End If
        If dataAte <> "" Then
            cmd.Parameters.AddWithValue("@dataAte", dataAte)
            sql += "AND tab1.data_pedido <= CONVERT(datetime, @dataAte, 103) "
        End If
        ' For example, "2, 4" keeps the items that are closed or paid and leaves out open and
        ' deleted ones.
        If statusIN <> "" Then
            Dim listaStatus() As String = statusIN.Split(",")
            Dim nomesStatus As New List(Of String)
            For indice As Integer = 0 To listaStatus.Length - 1
                cmd.Parameters.AddWithValue("@status" & indice, listaStatus(indice).Trim)
                nomesStatus.Add("@status" & indice)
            Next
            sql += "AND tab1.status IN(" & String.Join(", ", nomesStatus) & ") "
        End If
        If idMovimento > 0 Then
            cmd.Parameters.AddWithValue("@idMovimento", idMovimento)
            sql += "AND tab1.id_movimento =@idMovimento "
        End If
        If agrupa Then
            ' SKU is grouped as well, so rows with the same EAN and price but different SKUs stay
            ' apart. For example, two rows of SKU 7 at 5.00 with quantities 1 and 2 become one row
            ' with totalitem 3.
            sql += "GROUP BY tab1.ean_produto, tab1.preco_produto, tab1.sku_produto"
        End If

        Try
            conn.Open()
            cmd.CommandText = sql
            dr = cmd.ExecuteReader
            While dr.Read
                Dim ped As New pedidoMesasComandas
                ped.EanProduto = dr("ean_produto").ToString
                ped.NomeProduto = dr("nome_produto").ToString
                ped.PrecoProduto = dr("preco_produto")
                ' Holds the summed quantity when grouped. Every field not read here keeps its
                ' default value.
                ped.Qtd = dr("totalitem")
                lista.Add(ped)
            End While
        Catch ex As Exception
            lista.Clear()
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO LISTAR ITENS VENDIDOS EM MESAS/COMANDAS: " & ex.ToString)
        Finally
            conn.Close()
        End Try
        Return lista
    End Function

    Public Function transfereMesaComanda(numeroMesaComandaNova As Integer, idGerente As Integer, pedidosIN As String, motivo As String, idControleAnterior As Integer) As Integer
        Return transfereMesaComandaPrivate(numeroMesaComandaNova, idGerente, pedidosIN, motivo, idControleAnterior)
    End Function

    ''' <summary>
    ''' Moves the items whose ids are listed ("12,13") from their control to the open control of
    ''' the other table or tab, opened if needed, keeping where they came from. The rows moved, or
    ''' -1 on error. The manager and the reason go to the local log.
    ''' </summary>
    Private Function transfereMesaComandaPrivate(numeroMesaComandaNova As Integer, idGerente As Integer, pedidosIN As String, motivo As String, idControleAnterior As Integer) As Integer
        ' Used only to get the number of the source table. An empty result means the control id
        ' does not exist.
        Dim anterior = New mesaComanda().listaMesasComandas(0, "", "", "", idControleAnterior, 0, "ASC", "")
        ' The destination control is found or opened in the movement returned by
        ' listaMovimentoAtivo. This happens before the check below, so a new control may be opened
        ' even when the method then returns -1.
        Dim idControleNovo As Integer = New mesaComanda().controleAberto(numeroMesaComandaNova, New Movimento().listaMovimentoAtivo)
        If idControleNovo <= 0 Or anterior.Count = 0 Then Return -1
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim retorno As Integer
        Dim listaIds() As String = pedidosIN.Split(",")
        Dim nomesIds As New List(Of String)
        For indice As Integer = 0 To listaIds.Length - 1
            cmd.Parameters.AddWithValue("@id" & indice, listaIds(indice).Trim)
            nomesIds.Add("@id" & indice)
        Next
        cmd.Parameters.AddWithValue("@numeroNovo", numeroMesaComandaNova)
        cmd.Parameters.AddWithValue("@controleNovo", idControleNovo)
        cmd.Parameters.AddWithValue("@numeroAnterior", anterior(0).NumeroMesaComanda)
        cmd.Parameters.AddWithValue("@controleAnterior", idControleAnterior)
        ' The source number and control are stored on each moved item. status_integrado goes back
        ' to 0 so the change is sent again.
        Dim sql As String = "UPDATE mister_pedidos_mesas_comandas SET numero_mesa_comanda =@numeroNovo, id_controle =@controleNovo, numero_mc_anterior_uniao =@numeroAnterior, "
        sql += "numero_controle_anterior_mc =@controleAnterior, data_uniao_mc =GETDATE(), status_integrado =0 "
        ' The id_controle condition limits the update to items that really are in the source
        ' control. Listed ids from any other control are left untouched.
        sql += "WHERE id_controle =@controleAnterior AND id_pedido IN(" & String.Join(", ", nomesIds) & ")"
        Try
            conn.Open()
            cmd.CommandText = sql
            retorno = cmd.ExecuteNonQuery
            ' The same command is reused, so the old parameters must go before the new statement
            ' is set.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@controleNovo", idControleNovo)
            ' Sets controle_mc on every MC add-on whose item now sits in the destination control,
            ' including add-ons that were already there. The add-ons keep their id_pedido, so they
            ' follow their items.
            cmd.CommandText = "UPDATE mister_pedidos_adicionais SET controle_mc =@controleNovo WHERE tipo_pedido ='MC' AND id_pedido IN(SELECT id_pedido FROM mister_pedidos_mesas_comandas WHERE id_controle =@controleNovo)"
            cmd.ExecuteNonQuery()
            ' Written only when both updates succeed. It records which items moved, the manager
            ' and the reason.
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("TRANSFERÊNCIA DE ITENS " & pedidosIN & " DA MESA/COMANDA " & anterior(0).NumeroMesaComanda & " PARA " & numeroMesaComandaNova & " - GERENTE " & idGerente & " - MOTIVO: " & motivo)
        Catch ex As Exception
            retorno = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO TRANSFERIR ITENS DE MESA/COMANDA: " & ex.ToString)
        Finally
            conn.Close()
        End Try
        Return retorno
    End Function

    Public Function insereItemMesaComanda(ped As pedidoMesasComandas, idMovimento As Integer) As Integer
        Return insereItemMesaComandaPrivate(ped, idMovimento)
    End Function

    ''' <summary>
    ''' Adds an item to the table or tab ped.NumeroMesaComanda, in its open control (opened now if
    ''' there is none), as the control's next item, with its add-ons (ped.Adicionais). Sets and
    ''' returns the new IdPedido (IdControle and Item too), or -1 on error.
    ''' </summary>
    Private Function insereItemMesaComandaPrivate(ped As pedidoMesasComandas, idMovimento As Integer) As Integer
        ' Reuses the open or closed control of the table, or opens a new one. ped.IdControle stays
        ' set even if a later step fails.
        ped.IdControle = New mesaComanda().controleAberto(ped.NumeroMesaComanda, idMovimento)
        If ped.IdControle <= 0 Then Return -1
        Dim cmd As SqlCommand = conn.CreateCommand
        cmd.Parameters.AddWithValue("@idControle", ped.IdControle)
        cmd.Parameters.AddWithValue("@numero", ped.NumeroMesaComanda)
        cmd.Parameters.AddWithValue("@sku", ped.SkuProduto)
        ' The If operator sends an empty string when the property is Nothing, so the parameter
        ' always has a value.
        cmd.Parameters.AddWithValue("@ean", If(ped.EanProduto, ""))
        cmd.Parameters.AddWithValue("@qtd", ped.Qtd)
        cmd.Parameters.AddWithValue("@preco", ped.PrecoProduto)
        cmd.Parameters.AddWithValue("@idGarcom", ped.IdGarcom)
        cmd.Parameters.AddWithValue("@garcom", If(ped.GarcomAtendimento, ""))
        cmd.Parameters.AddWithValue("@descricao", If(ped.DescricaoAdicional, ""))
        cmd.Parameters.AddWithValue("@pagaTaxa", ped.PagaTaxaServicoSIMNAO)
        cmd.Parameters.AddWithValue("@taxa", ped.TaxaServico)
        cmd.Parameters.AddWithValue("@valorTaxa", ped.ValorTaxaServico)
        cmd.Parameters.AddWithValue("@cozinha", ped.EnviaPedidoCozinha)
        cmd.Parameters.AddWithValue("@viagem", ped.ParaViagem)
        cmd.Parameters.AddWithValue("@idMovimento", idMovimento)
        cmd.Parameters.Add("@id", SqlDbType.Int).Direction = ParameterDirection.Output
        Dim sql As String = "INSERT INTO mister_pedidos_mesas_comandas (id_controle, numero_mesa_comanda, item, sku_produto, ean_produto, qtd, preco_produto, status, id_garcom, garcom_atendimento, "
        sql += "data_pedido, descricao_adicional, paga_taxa_servico, taxa_servico, valor_taxa_servico, envia_pedido_cozinha, para_viagem, id_movimento, status_integrado) "
        ' Counts every row of the control, deleted ones included. For example, a control with
        ' three items, one of them deleted, gives the new item number 4.
        sql += "VALUES (@idControle, @numero, (SELECT COUNT(*) + 1 FROM mister_pedidos_mesas_comandas WHERE id_controle =@idControle), @sku, @ean, @qtd, @preco, 1, @idGarcom, @garcom, "
        sql += "GETDATE(), @descricao, @pagaTaxa, @taxa, @valorTaxa, @cozinha, @viagem, @idMovimento, 0) SET @id = SCOPE_IDENTITY()"
        Try
            conn.Open()
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            ped.IdPedido = cmd.Parameters("@id").Value
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@id", ped.IdPedido)
            ' The item number was computed inside the INSERT, so it is read back to set ped.Item
            ' and to link the add-ons to it.
            cmd.CommandText = "SELECT item FROM mister_pedidos_mesas_comandas WHERE id_pedido =@id"
            ped.Item = cmd.ExecuteScalar
        Catch ex As Exception
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO INSERIR ITEM DE MESA/COMANDA: " & ex.ToString)
            ' Returning from the Catch still runs the Finally, so the connection is closed.
            Return -1
        Finally
            conn.Close()
        End Try
        ' Each add-on is linked to the new item by IdPedido, type "MC", item number and the main
        ' SKU. A failure returns -1 after the item and any earlier add-ons have already been
        ' saved.
        For Each ad In ped.Adicionais
            ad.IdPedido = ped.IdPedido
            ad.TipoPedido = "MC"
            ad.SequenciaItemPrincipal = ped.Item
            ad.SkuItemPrincipal = ped.SkuProduto
            If New PedidoAdicionais().insereAdicionalPedido(ad, idMovimento, ped.IdControle) < 0 Then Return -1
        Next
        Return ped.IdPedido
    End Function

    Public Function alteraStatusItens(idsPedidos As String, status As Integer) As Integer
        Return alteraStatusItensPrivate(idsPedidos, status)
    End Function

    ''' <summary>
    ''' Sets the status of the items listed ("12,13") with the date that goes with it: 3 deleted,
    ''' 4 paid. The rows changed, or -1 on error.
    ''' </summary>
    Private Function alteraStatusItensPrivate(idsPedidos As String, status As Integer) As Integer
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim retorno As Integer
        Dim listaIds() As String = idsPedidos.Split(",")
        Dim nomesIds As New List(Of String)
        For indice As Integer = 0 To listaIds.Length - 1
            cmd.Parameters.AddWithValue("@id" & indice, listaIds(indice).Trim)
            nomesIds.Add("@id" & indice)
        Next
        cmd.Parameters.AddWithValue("@status", status)
        ' status_integrado goes back to 0 so the status change is sent again.
        Dim sql As String = "UPDATE mister_pedidos_mesas_comandas SET status =@status, status_integrado =0"
        ' Only 3 and 4 stamp a date. Any other status changes only the status and the integration
        ' flag.
        Select Case status
            Case 3 : sql += ", data_exclusao =GETDATE()"
            Case 4 : sql += ", data_pagamento =GETDATE()"
        End Select
        sql += " WHERE id_pedido IN(" & String.Join(", ", nomesIds) & ")"
        Try
            conn.Open()
            cmd.CommandText = sql
            retorno = cmd.ExecuteNonQuery
        Catch ex As Exception
            retorno = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO ALTERAR STATUS DE ITENS DE MESA/COMANDA: " & ex.ToString)
        Finally
            conn.Close()
        End Try
        Return retorno
    End Function

End Class
