Imports System.Data.SqlClient

''' <summary>
''' A product of the catalogue that the web service sends, a row of mister_produtos keyed by sku
''' (CodigoProdutoRetaguarda). TipoProduto 1 is an add-on, 2 a main product. Disponivel 0 hides it
''' from the panels.
''' </summary>
Public Class produtoPDVTouchRestaurante
    Inherits acessaDadosBD

#Region "ATRIBUTOS"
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
    Public Property Estoque As Decimal
    Public Property Disponivel As Boolean
    ''' <summary>Quantity typed in the half-and-half pizza grid; never stored.</summary>
    Public Property QtdProdutoMeioMeio As Integer
#End Region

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
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim dr As SqlDataReader
        Dim lista As New List(Of produtoPDVTouchRestaurante)
        Dim ordem As String = IIf(ordenaPorNome = 1, "nome_produto", "ordem, nome_produto")
        Dim sql As String = "SELECT * FROM(SELECT "

        If top > 0 Then sql += "TOP (" & top & ") "
        sql += "tab1.*, ROW_NUMBER() OVER (ORDER BY " & ordem & ") AS RowNum "
        sql += "FROM mister_produtos tab1 WHERE 1=1 "

        If codigoBarras <> "" Then
            cmd.Parameters.AddWithValue("@codigoBarras", codigoBarras)
            sql += "AND codigo_barras =@codigoBarras "
        End If
        If nomeProduto <> "" Then
            cmd.Parameters.AddWithValue("@nomeProduto", nomeProduto)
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
        If idDepartamento > 0 Then
            cmd.Parameters.AddWithValue("@idDepartamento", idDepartamento)
            sql += "AND id_departamento =@idDepartamento "
        End If
        If somenteDisponiveis > 0 Then
            sql += "AND disponivel =1 "
        End If
        If comEstoque = 1 Then
            sql += "AND estoque >0 "
        End If
        If somenteMeioMeio > 0 Then
            sql += "AND permite_meio_meio =1 "
        End If
        If top > 0 Then
            sql += "ORDER BY " & ordem
        End If
        sql += ") AS TBL_Produtos "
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
                Dim p As New produtoPDVTouchRestaurante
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
                p.Disponivel = (dr("disponivel") = 1)
                lista.Add(p)
            End While
        Catch ex As Exception
            lista.Clear()
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO LISTAR PRODUTOS: " & ex.ToString)
        Finally
            conn.Close()
        End Try
        Return lista
    End Function

End Class
