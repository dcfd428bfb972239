Imports Newtonsoft.Json
Imports System.Data.SqlClient

''' <summary>
''' A product of the catalogue that the web service sends, a row of mister_produtos keyed by sku
''' (CodigoProdutoRetaguarda). TipoProduto 1 is an add-on, 2 a main product. Disponivel 0 hides it
''' from the panels.
''' </summary>
Public Class produtoPDVTouchRestaurante
    Inherits acessaDadosBD

#Region "ATRIBUTOS"
    ''' <summary>
    ''' Filled from and written to the sku column, and used as the key when saving availability and
    ''' importing the catalogue. The web service's JSON fills every property of this class by name,
    ''' so renaming one stops it from being imported.
    ''' </summary>
    Public Property CodigoProdutoRetaguarda As Integer
    Public Property CodigoBarras As String
    Public Property NomeProduto As String
    Public Property PrecoProduto As Decimal
    Public Property TipoProduto As Integer
    Public Property IdDepartamento As Integer
    Public Property Categoria As String
    Public Property PermiteQtdAdicional As Integer
    Public Property PermiteAdicionais As Integer
    Public Property AdicionalObrigatorio As Integer
    Public Property RequerSelecaoAdicional As Integer
    Public Property OrdemProdutoSelleRio As Integer
    Public Property EnviaPedidoCozinha As Integer
    Public Property SelleRioValorExtraAdicionaisQtd As Integer
    Public Property SelleRioValorExtraAdicionaisValor As Decimal
    Public Property SelleRioNaoCobraAdicionaisParaPrincipal As Integer
    Public Property SelleRioCalculaTaxaServico As Integer
    Public Property SelleRioValorTaxaServico As Decimal
    Public Property IdsDepartamentoItemAdicionalSelleRio As String
    Public Property PermiteMeioMeio As Integer
    Public Property Ncm As String
    Public Property Estoque As Decimal
    ''' <summary>
    ''' Written as 1 or 0 to the disponivel column, and read back as True only when the column holds
    ''' 1.
    ''' </summary>
    Public Property Disponivel As Boolean
    ''' <summary>Quantity typed in the half-and-half pizza grid; never stored.</summary>
    Public Property QtdProdutoMeioMeio As Integer
#End Region

    ''' <summary>
    ''' With the optional arguments left out there is no ordering by name, no TOP, and no
    ''' half-and-half filter.
    ''' </summary>
    Public Function listaProdutos(codigoBarras As String, nomeProduto As String, sku As Integer, tipoProduto As Integer, idDepartamento As Integer,
                                  inicioRegistros As Integer, fimRegistros As Integer, somenteDisponiveis As Integer, comEstoque As Integer,
                                  Optional ordenaPorNome As Integer = 0, Optional top As Integer = 0, Optional somenteMeioMeio As Integer = 0) As List(Of produtoPDVTouchRestaurante)
        Return listaProdutosPrivate(codigoBarras, nomeProduto, sku, tipoProduto, idDepartamento, inicioRegistros, fimRegistros, somenteDisponiveis, comEstoque, ordenaPorNome, top, somenteMeioMeio)
    End Function

    ''' <summary>
    ''' Each filter applies only when given: "" and 0 add no condition, comEstoque -1 none (1 keeps
    ''' only products with stock above 0). nomeProduto matches a part of the name. Rows come in
    ''' the catalogue's order (ordem), or by name with ordenaPorNome = 1; inicioRegistros and
    ''' fimRegistros page over them. Empty list on error.
    ''' </summary>
    Private Function listaProdutosPrivate(codigoBarras As String, nomeProduto As String, sku As Integer, tipoProduto As Integer, idDepartamento As Integer,
                                  inicioRegistros As Integer, fimRegistros As Integer, somenteDisponiveis As Integer, comEstoque As Integer,
                                  ordenaPorNome As Integer, top As Integer, somenteMeioMeio As Integer) As List(Of produtoPDVTouchRestaurante)
        ' Each parameter is added in the same step as the condition that uses it, so the command
        ' holds only the parameters that the finished SQL names.
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim dr As SqlDataReader
        Dim lista As New List(Of produtoPDVTouchRestaurante)
        ' With the default order, products that share an ordem value are sorted by name. For
        ' example, two products with ordem 5 come out alphabetically.
        Dim ordem As String = IIf(ordenaPorNome = 1, "nome_produto", "ordem, nome_produto")
        Dim sql As String = "SELECT * FROM(SELECT "

        ' TOP is applied inside the derived table, before the RowNum paging outside. With top 10
        ' and rows 1 to 5 requested, only the first 5 of those 10 rows come back.
        If top > 0 Then sql += "TOP (" & top & ") "
        ' RowNum counts only the rows left after the filters below, in the chosen order. Paging is
        ' therefore over the filtered list, not over the whole table.
        sql += "tab1.*, ROW_NUMBER() OVER (ORDER BY " & ordem & ") AS RowNum "
        ' "1=1" lets every optional condition below start with AND, whichever of them are added.
        sql += "FROM mister_produtos tab1 WHERE 1=1 "

        If codigoBarras <> "" Then
            cmd.Parameters.AddWithValue("@codigoBarras", codigoBarras)
            sql += "AND codigo_barras =@codigoBarras "
        End If
        If nomeProduto <> "" Then
            cmd.Parameters.AddWithValue("@nomeProduto", nomeProduto)
            ' The parameter is placed between wildcards, so a name containing "pizza" anywhere in
            ' it matches. A % or _ typed in nomeProduto also acts as a wildcard.
            sql += "AND nome_produto LIKE '%' + @nomeProduto + '%' "
        End If
        If sku > 0 Then
            cmd.Parameters.AddWithValue("@sku", sku)
            sql += "AND sku =@sku "
        End If
        If tipoProduto > 0 Then
            cmd.Parameters.AddWithValue("@tipoProduto", tipoProduto)
            sql += "AND tipo_produto =@tipoProduto "
        End If
        ' An add-on lists in ids_departamento_item_adicional the departments it serves. Spaces are
        ' removed and the list is wrapped in commas so that only whole ids match. For example, "3,
        ' 12" becomes ",3,12,", which matches id 12 through "%,12,%" but not id 1. The id is sent
        ' as text so that + joins strings instead of adding numbers.
        If idDepartamento > 0 And tipoProduto = 1 Then
            ' For add-ons the group is the department of the main product that takes them.
            cmd.Parameters.AddWithValue("@idDepartamento", idDepartamento.ToString)
            sql += "AND (',' + REPLACE(ids_departamento_item_adicional, ' ', '') + ',') LIKE '%,' + @idDepartamento + ',%' "
        ElseIf idDepartamento > 0 Then
            cmd.Parameters.AddWithValue("@idDepartamento", idDepartamento)
            sql += "AND id_departamento =@idDepartamento "
        End If
        If somenteDisponiveis > 0 Then
            sql += "AND disponivel =1 "
        End If
        ' Only the value 1 filters on stock. The documented -1, and 0, both add no condition.
        If comEstoque = 1 Then
            sql += "AND estoque >0 "
        End If
        If somenteMeioMeio > 0 Then
            sql += "AND permite_meio_meio =1 "
        End If
        ' The inner ORDER BY is only added with TOP. It makes TOP keep the first rows in the
        ' chosen order, and SQL Server accepts an ORDER BY in a derived table only alongside TOP.
        If top > 0 Then
            sql += "ORDER BY " & ordem
        End If
        sql += ") AS TBL_Produtos "
        ' Paging applies only when both bounds are above 0. BETWEEN includes both ends, so 11 and
        ' 20 return ten rows.
        If inicioRegistros > 0 And fimRegistros > 0 Then
            cmd.Parameters.AddWithValue("@inicioRegistros", inicioRegistros)
            cmd.Parameters.AddWithValue("@fimRegistros", fimRegistros)
            sql += "WHERE RowNum BETWEEN @inicioRegistros AND @fimRegistros "
        End If
        ' The outer query sorts again by RowNum, because the derived table's order is not carried
        ' out of it.
        sql += "ORDER BY RowNum"

        Try
            conn.Open()
            cmd.CommandText = sql
            dr = cmd.ExecuteReader
            While dr.Read
                Dim p As New produtoPDVTouchRestaurante
                ' These columns are converted without ToString. A NULL in any of them throws,
                ' which lands in the Catch and returns an empty list.
                p.CodigoProdutoRetaguarda = dr("sku")
                p.CodigoBarras = dr("codigo_barras").ToString
                p.NomeProduto = dr("nome_produto").ToString
                p.PrecoProduto = dr("preco")
                p.TipoProduto = dr("tipo_produto")
                p.IdDepartamento = dr("id_departamento")
                p.Categoria = dr("categoria").ToString
                p.PermiteQtdAdicional = dr("permite_qtd_adicional")
                p.PermiteAdicionais = dr("permite_adicionais")
                p.AdicionalObrigatorio = dr("adicional_obrigatorio")
                p.RequerSelecaoAdicional = dr("requer_selecao_adicional")
                p.OrdemProdutoSelleRio = dr("ordem")
                p.EnviaPedidoCozinha = dr("envia_pedido_cozinha")
                p.SelleRioValorExtraAdicionaisQtd = dr("valor_extra_adicionais_qtd")
                p.SelleRioValorExtraAdicionaisValor = dr("valor_extra_adicionais_valor")
                p.SelleRioNaoCobraAdicionaisParaPrincipal = dr("nao_cobra_adicionais_principal")
                p.SelleRioCalculaTaxaServico = dr("calcula_taxa_servico")
                p.SelleRioValorTaxaServico = dr("valor_taxa_servico")
                p.IdsDepartamentoItemAdicionalSelleRio = dr("ids_departamento_item_adicional").ToString
                p.PermiteMeioMeio = dr("permite_meio_meio")
                p.Estoque = dr("estoque")
                p.Ncm = dr("ncm").ToString
                p.Disponivel = (dr("disponivel") = 1)
                lista.Add(p)
            End While
        Catch ex As Exception
            ' The list is cleared so that rows read before the failure are never returned as
            ' though they were the whole result.
            lista.Clear()
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO LISTAR PRODUTOS: " & ex.ToString)
        Finally
            ' The connection is inherited from acessaDadosBD. Every method here opens it and
            ' closes it in Finally, so it is left closed whether the call succeeds or fails.
            conn.Close()
        End Try
        Return lista
    End Function

    Public Function atualizaDisponibilidadeProdutos(produtos As List(Of produtoPDVTouchRestaurante)) As Integer
        Return atualizaDisponibilidadeProdutosPrivate(produtos)
    End Function

    ''' <summary>Saves each product's Disponivel; the rows changed, or -1 on error.</summary>
    Private Function atualizaDisponibilidadeProdutosPrivate(produtos As List(Of produtoPDVTouchRestaurante)) As Integer
        ' One command is reused for all products. Rows changed are summed, and a sku missing from
        ' mister_produtos adds 0. An empty list returns 0.
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim retorno As Integer = 0
        Try
            conn.Open()
            cmd.CommandText = "UPDATE mister_produtos SET disponivel =@disponivel WHERE sku =@sku"
            For Each p In produtos
                ' Clearing the parameters stops the same names from being added twice on the next
                ' product.
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@disponivel", IIf(p.Disponivel, 1, 0))
                cmd.Parameters.AddWithValue("@sku", p.CodigoProdutoRetaguarda)
                retorno += cmd.ExecuteNonQuery
            Next
        Catch ex As Exception
            retorno = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO ATUALIZAR DISPONIBILIDADE DE PRODUTOS: " & ex.ToString)
        Finally
            conn.Close()
        End Try
        Return retorno
    End Function

    ''' <summary>
    ''' dataInicio is passed to SQL Server as text.
    ''' </summary>
    Public Function resetaIntegraWS(dataInicio As String) As Integer
        Return resetaIntegraWSPrivate(dataInicio)
    End Function

    ''' <summary>
    ''' Marks the sales from dataInicio ("dd/MM/yyyy") on as not integrated, so the next sync sends
    ''' them again: table items, delivery items and payments. The rows marked, or -1 on error.
    ''' </summary>
    Private Function resetaIntegraWSPrivate(dataInicio As String) As Integer
        ' One parameter serves all three UPDATE statements of the batch.
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim retorno As Integer
        cmd.Parameters.AddWithValue("@dataInicio", dataInicio)
        ' Style 103 reads the text as dd/mm/yyyy. Text that does not convert raises an error and
        ' the call returns -1.
        Dim sql As String = "UPDATE mister_pedidos_mesas_comandas SET status_integrado =0 WHERE data_pedido >=CONVERT(datetime,@dataInicio,103); "
        ' Delivery items have no date of their own here, so they are chosen through the date of
        ' their order in delivery_pedidos.
        sql += "UPDATE delivery_pedidos_itens SET status_integrado =0 WHERE id_pedido_delivery IN(SELECT id_pedido_delivery FROM delivery_pedidos WHERE data_pedido >=CONVERT(datetime,@dataInicio,103)); "
        sql += "UPDATE mister_pedidos_finalizadoras_pagamento SET status_integrado =0 WHERE data_pagamento >=CONVERT(datetime,@dataInicio,103)"
        Try
            conn.Open()
            cmd.CommandText = sql
            ' For a batch, ExecuteNonQuery returns the rows affected by all of its statements
            ' together. For example, 4 items, 2 delivery items and 3 payments give 9.
            retorno = cmd.ExecuteNonQuery
        Catch ex As Exception
            retorno = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO RESETAR INTEGRAÇÃO: " & ex.ToString)
        Finally
            conn.Close()
        End Try
        Return retorno
    End Function

    ''' <summary>
    ''' Public entry point for the department list.
    ''' </summary>
    Public Function listaDepartamentos() As List(Of Departamento)
        Return listaDepartamentosPrivate()
    End Function

    ''' <summary>The departments of the available main products, by id; empty on error.</summary>
    Private Function listaDepartamentosPrivate() As List(Of Departamento)
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim lista As New List(Of Departamento)
        Try
            conn.Open()
            ' MAX picks a single name when rows of one department disagree on categoria.
            ' Departments that have only add-ons, or no available products, are left out.
            cmd.CommandText = "SELECT id_departamento, MAX(categoria) AS categoria FROM mister_produtos WHERE tipo_produto =2 AND disponivel =1 GROUP BY id_departamento ORDER BY id_departamento"
            Dim dr As SqlDataReader = cmd.ExecuteReader
            While dr.Read
                lista.Add(New Departamento With {.IdDepartamento = dr("id_departamento"), .NomeDepartamento = dr("categoria").ToString})
            End While
        Catch ex As Exception
            lista.Clear()
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO LISTAR DEPARTAMENTOS: " & ex.ToString)
        Finally
            conn.Close()
        End Try
        Return lista
    End Function

    ''' <summary>
    ''' Public entry point for the catalogue import.
    ''' </summary>
    Public Function importaProdutosWS() As Integer
        Return importaProdutosWSPrivate()
    End Function

    ''' <summary>
    ''' The catalogue from the web service (listaProdtoPdvRestauranteTouch, with the names of
    ''' listaDepartamentos) into mister_produtos: new products are added, known ones updated but
    ''' for their local availability. The products received, or -1 on error.
    ''' </summary>
    Private Function importaProdutosWSPrivate() As Integer
        Dim cfg = New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC()
        ' Without an organisation and a branch the import returns 0 and calls nothing, which keeps
        ' this case apart from the -1 returned on error.
        If Not (cfg.IdOrganizacao > 0 And cfg.IdFilial > 0) Then Return 0
        Dim produtos As List(Of produtoPDVTouchRestaurante)
        Dim departamentos As List(Of Departamento)
        Try
            Dim ws As New ServiceReferenceProdutos.produtosSoapClient
            ' The trailing "0", 0, 0, 0 arguments are passed exactly as written. The reply is JSON
            ' text deserialized onto this class.
            produtos = JsonConvert.DeserializeObject(Of List(Of produtoPDVTouchRestaurante))(ws.listaProdtoPdvRestauranteTouch(cfg.IdOrganizacao, cfg.IdFilial, cfg.UsuarioWS, cfg.SenhaWS, cfg.NumeroCaixa.ToString, "0", 0, 0, 0))
            departamentos = JsonConvert.DeserializeObject(Of List(Of Departamento))(ws.listaDepartamentos(cfg.IdOrganizacao, cfg.IdFilial, cfg.UsuarioWS, cfg.SenhaWS))
            ws.Close()
        Catch ex As Exception
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO BAIXAR PRODUTOS DO WEB SERVICE: " & ex.ToString)
            ' Returning here, before the database is opened, means nothing is written unless both
            ' lists were received.
            Return -1
        End Try

        Dim cmd As SqlCommand = conn.CreateCommand
        ' The UPDATE leaves estoque and disponivel untouched. Stock and availability kept locally
        ' therefore survive each import, and only the INSERT takes the received values.
        Dim sqlAtualiza As String = "UPDATE mister_produtos SET codigo_barras =@codigoBarras, nome_produto =@nome, preco =@preco, tipo_produto =@tipo, id_departamento =@idDepartamento, categoria =@categoria, " &
            "permite_qtd_adicional =@permiteQtd, permite_adicionais =@permiteAdicionais, adicional_obrigatorio =@obrigatorio, requer_selecao_adicional =@requer, ordem =@ordem, envia_pedido_cozinha =@cozinha, " &
            "valor_extra_adicionais_qtd =@extraQtd, valor_extra_adicionais_valor =@extraValor, nao_cobra_adicionais_principal =@naoCobra, calcula_taxa_servico =@calculaTaxa, valor_taxa_servico =@taxa, " &
            "ids_departamento_item_adicional =@idsDepartamento, permite_meio_meio =@meioMeio, ncm =@ncm, data_ultima_atualizacao =GETDATE() WHERE sku =@sku"
        Dim sqlInsere As String = "INSERT INTO mister_produtos (sku, codigo_barras, nome_produto, preco, tipo_produto, id_departamento, categoria, permite_qtd_adicional, permite_adicionais, adicional_obrigatorio, " &
            "requer_selecao_adicional, ordem, envia_pedido_cozinha, valor_extra_adicionais_qtd, valor_extra_adicionais_valor, nao_cobra_adicionais_principal, calcula_taxa_servico, valor_taxa_servico, " &
            "ids_departamento_item_adicional, permite_meio_meio, ncm, estoque, disponivel, data_ultima_atualizacao) VALUES (@sku, @codigoBarras, @nome, @preco, @tipo, @idDepartamento, @categoria, @permiteQtd, " &
            "@permiteAdicionais, @obrigatorio, @requer, @ordem, @cozinha, @extraQtd, @extraValor, @naoCobra, @calculaTaxa, @taxa, @idsDepartamento, @meioMeio, @ncm, @estoque, @disponivel, GETDATE())"
        Try
            conn.Open()
            For Each p In produtos
                ' The department list names the category when it has the product's department.
                ' Otherwise the product's own Categoria is used, or "" when that is Nothing.
                Dim depto = departamentos.FirstOrDefault(Function(d) d.IdDepartamento = p.IdDepartamento)
                ' The INSERT uses every parameter below and the UPDATE all but @estoque and
                ' @disponivel. Adding them once per product serves both statements.
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@sku", p.CodigoProdutoRetaguarda)
                cmd.Parameters.AddWithValue("@codigoBarras", If(p.CodigoBarras, ""))
                cmd.Parameters.AddWithValue("@nome", If(p.NomeProduto, ""))
                cmd.Parameters.AddWithValue("@preco", p.PrecoProduto)
                cmd.Parameters.AddWithValue("@tipo", p.TipoProduto)
                cmd.Parameters.AddWithValue("@idDepartamento", p.IdDepartamento)
                cmd.Parameters.AddWithValue("@categoria", If(depto IsNot Nothing, depto.NomeDepartamento, If(p.Categoria, "")))
                cmd.Parameters.AddWithValue("@permiteQtd", p.PermiteQtdAdicional)
                cmd.Parameters.AddWithValue("@permiteAdicionais", p.PermiteAdicionais)
                cmd.Parameters.AddWithValue("@obrigatorio", p.AdicionalObrigatorio)
                cmd.Parameters.AddWithValue("@requer", p.RequerSelecaoAdicional)
                cmd.Parameters.AddWithValue("@ordem", p.OrdemProdutoSelleRio)
                cmd.Parameters.AddWithValue("@cozinha", p.EnviaPedidoCozinha)
                cmd.Parameters.AddWithValue("@extraQtd", p.SelleRioValorExtraAdicionaisQtd)
                cmd.Parameters.AddWithValue("@extraValor", p.SelleRioValorExtraAdicionaisValor)
                cmd.Parameters.AddWithValue("@naoCobra", p.SelleRioNaoCobraAdicionaisParaPrincipal)
                cmd.Parameters.AddWithValue("@calculaTaxa", p.SelleRioCalculaTaxaServico)
                cmd.Parameters.AddWithValue("@taxa", p.SelleRioValorTaxaServico)
                cmd.Parameters.AddWithValue("@idsDepartamento", If(p.IdsDepartamentoItemAdicionalSelleRio, ""))
                cmd.Parameters.AddWithValue("@meioMeio", p.PermiteMeioMeio)
                cmd.Parameters.AddWithValue("@ncm", If(p.Ncm, ""))
                cmd.Parameters.AddWithValue("@estoque", p.Estoque)
                cmd.Parameters.AddWithValue("@disponivel", IIf(p.Disponivel, 1, 0))
                cmd.CommandText = sqlAtualiza
                ' An UPDATE that affects no rows means the sku is not stored yet, so the product
                ' is inserted. For example, sku 501 absent locally gives 0 and then an INSERT.
                If cmd.ExecuteNonQuery = 0 Then
                    cmd.CommandText = sqlInsere
                    cmd.ExecuteNonQuery()
                End If
            Next
        Catch ex As Exception
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO GRAVAR PRODUTOS DO WEB SERVICE: " & ex.ToString)
            ' Products written before the failure stay in the table, and the caller receives -1.
            Return -1
        Finally
            conn.Close()
        End Try
        ' The count is of products received, not of rows inserted or updated.
        Return produtos.Count
    End Function

    ''' <summary>
    ''' Public entry point for the stock integration.
    ''' </summary>
    Public Function integraEstoqueWS() As Integer
        Return integraEstoqueWSPrivate()
    End Function

    ''' <summary>
    ''' The stock moves the web service holds for this branch are added to the products' stock,
    ''' then acknowledged (atualizaRetornoIntegracaoEstoque). The moves applied, or -1 on error.
    ''' </summary>
    Private Function integraEstoqueWSPrivate() As Integer
        Dim cfg = New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC()
        ' As in the import, a missing organisation or branch returns 0 without calling the
        ' service.
        If Not (cfg.IdOrganizacao > 0 And cfg.IdFilial > 0) Then Return 0
        Dim cmd As SqlCommand = conn.CreateCommand
        ' Only moves whose UPDATE has run go into this list, and only this list is acknowledged
        ' afterwards.
        Dim aplicados As New List(Of IntegraEstoqueItensPdv)
        Try
            Dim ws As New ServiceReferenceProdutos.produtosSoapClient
            Dim itens = JsonConvert.DeserializeObject(Of List(Of IntegraEstoqueItensPdv))(ws.listaEstoqueItensParaIntegrar(cfg.IdOrganizacao, cfg.IdFilial, cfg.UsuarioWS, cfg.SenhaWS).ToString)
            conn.Open()
            cmd.CommandText = "UPDATE mister_produtos SET estoque =estoque + @qtd WHERE sku =@sku"
            For Each item In itens
                cmd.Parameters.Clear()
                ' Parsing with the invariant culture reads "2.5" as 2.5 on any machine. A negative
                ' quantity lowers the stock, and text that does not parse raises an error that
                ' returns -1.
                cmd.Parameters.AddWithValue("@qtd", Decimal.Parse(item.Qtd, Globalization.CultureInfo.InvariantCulture))
                cmd.Parameters.AddWithValue("@sku", item.IdSku)
                ' The rows affected are not checked, so a move for a sku not stored locally still
                ' counts as applied and is acknowledged.
                cmd.ExecuteNonQuery()
                aplicados.Add(item)
            Next
            ' The database is closed before the web service call, so the connection is not held
            ' open while waiting for it. Closing again in Finally does nothing more.
            conn.Close()
            ' The acknowledgement is sent only when some move was applied, with those moves
            ' serialized as JSON.
            If aplicados.Count > 0 Then ws.atualizaRetornoIntegracaoEstoque(cfg.IdOrganizacao, cfg.IdFilial, JsonConvert.SerializeObject(aplicados), cfg.UsuarioWS, cfg.SenhaWS)
            ws.Close()
        Catch ex As Exception
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO INTEGRAR ESTOQUE: " & ex.ToString)
            Return -1
        Finally
            conn.Close()
        End Try
        Return aplicados.Count
    End Function

End Class
