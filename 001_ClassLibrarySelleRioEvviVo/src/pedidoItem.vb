' Stores, reads and flags delivery order items, and deleted items, in SQL Server through the
' connection conn inherited from acessaDadosBD. Each public method forwards to a private twin. The
' twin builds a parameterized SQL string, opens conn for a single statement and closes it in
' Finally, so conn is never left open between calls. Write paths insert one row per item and then
' pass each item's add-ons to PedidoAdicionais. Read paths build each row in a scratch object,
' copy it through the copy constructor, and for order listings attach add-ons once the reader is
' closed. Database failures come back to callers as -1 or an empty list, and most methods also log
' them through configSistemaPDVSelleRioEvviVo.gravaLogLocal.
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports BarcodeLib.Barcode.ISO_IEC_16022

''' <summary>
''' One delivery order line: product, quantity and prices, plus the customer and delivery data of
''' its order repeated on every line, together with the data-access methods that use the inherited
''' conn.
''' </summary>
Public Class pedidoItem
    Inherits acessaDadosBD

#Region "ATRIBUTOS"
    ''' <summary>
    ''' Sequence of the item within its order; together with the order id it is the key used by
    ''' setaIntegracoes and by the add-on lookups.
    ''' </summary>
    Private _item As Integer
    Private _idPedido As Integer
    Private _idSku As Integer
    Private _EanProduto As String
    ''' <summary>
    ''' No query in this class fills it; its value only passes through the copy constructor.
    ''' </summary>
    Private _PrecoProdutoTotal As Decimal
    Private _nomeProduto As String
    Private _PrecoProduto As Decimal
    Private _qtd As Decimal
    ''' <summary>
    ''' Dates are kept as the ToString text of the reader value, so their format follows the current
    ''' culture.
    ''' </summary>
    Private _dataPedido As String
    Private _qtdAdicionais As Integer
    Private _totalAdicionais As Decimal
    ''' <summary>
    ''' On insert, each entry is stamped with this item's order, sequence and SKU, and the insert
    ''' loop iterates it, so it must be a list, possibly empty. In listings it is replaced by the
    ''' list read from PedidoAdicionais.
    ''' </summary>
    Private _Adicionais As List(Of PedidoAdicionais)
    Private _descricaoAdicional As String
    ''' <summary>
    ''' Double, unlike the Decimal prices. In listaItensPedido it starts as Qtd × PrecoProduto
    ''' rounded to two places and then grows by each add-on's Qtd × Preco.
    ''' </summary>
    Private _subtotal As Double
    ''' <summary>
    ''' Listings fill it from the order's status_pedido, not from the item's own status column.
    ''' </summary>
    Private _status As Integer

    Private _NomeCliente As String
    Private _TelefoneCliente As String
    Private _EnderecoCliente As String
    Private _CepCliente As String
    Private _PontoReferenciaCliente As String
    Private _ObsCliente As String
    Private _EmailCliente As String
    Private _DataEntregaClienteAgendado As String
    Private _HoraEntregaAgendada As String
    ''' <summary>
    ''' The item's share of the order discount, proportional to its quantity.
    ''' </summary>
    Private _DescontoRateado As Double

    ''' <summary>
    ''' Filled only by the detailed (ungrouped) deleted-item listing.
    ''' </summary>
    Private _dataExcluido As String
    Private _dataRegistroLocalPedido As String
    ''' <summary>
    ''' Backs TaxaEntregaRateada: the item's share of the order's delivery fee, proportional to its
    ''' line value.
    ''' </summary>
    Private _taxaEntrega As Double
#End Region


#Region "CONSTRUTORES"
    Sub New()
    End Sub
    ''' <summary>
    ''' Copy constructor used by every listing. It copies scalars and strings, and it upper-cases
    ''' DescricaoAdicional, turning Nothing into "". Adicionais is a reference, so the copy and the
    ''' source share one list object.
    ''' </summary>
    Sub New(ped As pedidoItem)
        Me.Item = ped.Item
        Me.IdPedido = ped.IdPedido
        Me.IdSku = ped.IdSku
        Me.EanProduto = ped.EanProduto
        Me.NomeProduto = ped.NomeProduto
        Me.PrecoProdutoTotal = ped.PrecoProdutoTotal
        Me.PrecoProduto = ped.PrecoProduto
        Me.Qtd = ped.Qtd
        Me.DataPedido = ped.DataPedido
        Me.Adicionais = ped.Adicionais
        Me.QtdAdicionais = ped.QtdAdicionais
        Me.TotalAdicionais = ped.TotalAdicionais
        Me.SubTotal = ped.SubTotal
        Me.Status = ped.Status
        If ped.DescricaoAdicional IsNot Nothing Then
            Me.DescricaoAdicional = ped.DescricaoAdicional.ToUpper
        Else
            Me.DescricaoAdicional = ""
        End If
        Me.NomeCliente = ped.NomeCliente
        Me.TelefoneCliente = ped.TelefoneCliente
        Me.EnderecoCliente = ped.EnderecoCliente
        Me.CepCliente = ped.CepCliente
        Me.PontoReferenciaCliente = ped.PontoReferenciaCliente
        Me.ObsCliente = ped.ObsCliente
        Me.EmailCliente = ped.EmailCliente
        Me.DataEntregaClienteAgendado = ped.DataEntregaClienteAgendado
        Me.HoraEntregaAgendada = ped.HoraEntregaAgendada
        Me.DescontoRateado = ped.DescontoRateado
        Me.DataExcluido = ped.DataExcluido
        Me.DataRegistroPedidoLocal = ped.DataRegistroPedidoLocal
        Me.TaxaEntregaRateada = ped.TaxaEntregaRateada
    End Sub
#End Region

#Region "PROPRIEDADES"
    Public Property Item As Integer
        Get
            Return _item
        End Get
        Set(value As Integer)
            _item = value
        End Set
    End Property
    Public Property IdPedido As Integer
        Get
            Return _idPedido
        End Get
        Set(value As Integer)
            _idPedido = value
        End Set
    End Property
    Public Property IdSku As Integer
        Get
            Return _idSku
        End Get
        Set(value As Integer)
            _idSku = value
        End Set
    End Property
    Public Property EanProduto As String
        Get
            Return _EanProduto
        End Get
        Set(value As String)
            _EanProduto = value
        End Set
    End Property
    Public Property PrecoProdutoTotal As Decimal
        Get
            Return _PrecoProdutoTotal
        End Get
        Set(value As Decimal)
            _PrecoProdutoTotal = value
        End Set
    End Property
    ''' <summary>
    ''' In listaItensPedido this holds the product name followed by the add-on description in its
    ''' original case.
    ''' </summary>
    Public Property NomeProduto As String
        Get
            Return _nomeProduto
        End Get
        Set(value As String)
            _nomeProduto = value
        End Set
    End Property
    Public Property PrecoProduto As Decimal
        Get
            Return _PrecoProduto
        End Get
        Set(value As Decimal)
            _PrecoProduto = value
        End Set
    End Property
    Public Property Qtd As Decimal
        Get
            Return _qtd
        End Get
        Set(value As Decimal)
            _qtd = value
        End Set
    End Property
    Public Property DataPedido As String
        Get
            Return _dataPedido
        End Get
        Set(value As String)
            _dataPedido = value
        End Set
    End Property
    Public Property QtdAdicionais As Integer
        Get
            Return _qtdAdicionais
        End Get
        Set(value As Integer)
            _qtdAdicionais = value
        End Set
    End Property
    Public Property TotalAdicionais As Decimal
        Get
            Return _totalAdicionais
        End Get
        Set(value As Decimal)
            _totalAdicionais = value
        End Set
    End Property
    Public Property Adicionais As List(Of PedidoAdicionais)
        Get
            Return _Adicionais
        End Get
        Set(value As List(Of PedidoAdicionais))
            _Adicionais = value
        End Set
    End Property

    Public Property DescricaoAdicional As String
        Get
            Return _descricaoAdicional
        End Get
        Set(value As String)
            _descricaoAdicional = value
        End Set
    End Property
    ''' <summary>
    ''' After listaItensPedido this includes the add-ons, so it is not simply Qtd × PrecoProduto.
    ''' </summary>
    Public Property SubTotal As Double
        Get
            Return _subtotal
        End Get
        Set(value As Double)
            _subtotal = value
        End Set
    End Property
    Public Property [Status] As Integer
        Get
            Return _status
        End Get
        Set(value As Integer)
            _status = value
        End Set
    End Property

    Public Property NomeCliente As String
        Get
            Return _NomeCliente
        End Get
        Set(value As String)
            _NomeCliente = value
        End Set
    End Property
    Public Property TelefoneCliente As String
        Get
            Return _TelefoneCliente
        End Get
        Set(value As String)
            _TelefoneCliente = value
        End Set
    End Property
    ''' <summary>
    ''' Listings fill this with the street address and house number joined by one space.
    ''' </summary>
    Public Property EnderecoCliente As String
        Get
            Return _EnderecoCliente
        End Get
        Set(value As String)
            _EnderecoCliente = value
        End Set
    End Property
    Public Property CepCliente As String
        Get
            Return _CepCliente
        End Get
        Set(value As String)
            _CepCliente = value
        End Set
    End Property
    Public Property PontoReferenciaCliente As String
        Get
            Return _PontoReferenciaCliente
        End Get
        Set(value As String)
            _PontoReferenciaCliente = value
        End Set
    End Property
    Public Property ObsCliente As String
        Get
            Return _ObsCliente
        End Get
        Set(value As String)
            _ObsCliente = value
        End Set
    End Property

    Public Property EmailCliente As String
        Get
            Return _EmailCliente
        End Get
        Set(value As String)
            _EmailCliente = value
        End Set
    End Property

    Public Property DataEntregaClienteAgendado As String
        Get
            Return _DataEntregaClienteAgendado
        End Get
        Set(value As String)
            _DataEntregaClienteAgendado = value
        End Set
    End Property
    Public Property HoraEntregaAgendada As String
        Get
            Return _HoraEntregaAgendada
        End Get
        Set(value As String)
            _HoraEntregaAgendada = value
        End Set
    End Property

    ''' <summary>
    ''' Filled by listaItensPedido as the discount split by quantity; other listings leave it at 0.
    ''' </summary>
    Public Property DescontoRateado As Double
        Get
            Return _DescontoRateado
        End Get
        Set(value As Double)
            _DescontoRateado = value
        End Set
    End Property

    Public Property DataExcluido As String
        Get
            Return _dataExcluido
        End Get
        Set(value As String)
            _dataExcluido = value
        End Set
    End Property

    Public Property DataRegistroPedidoLocal As String
        Get
            Return _dataRegistroLocalPedido
        End Get
        Set(value As String)
            _dataRegistroLocalPedido = value
        End Set
    End Property

    ''' <summary>
    ''' Filled by listaItensPedido as the delivery fee split by line value, and stays 0 when the
    ''' order has no fee.
    ''' </summary>
    Public Property TaxaEntregaRateada As Double
        Get
            Return _taxaEntrega
        End Get
        Set(value As Double)
            _taxaEntrega = value
        End Set
    End Property

#End Region

#Region "METODOS"

    ''' <summary>
    ''' Inserts every item of itensPedidoAdd under the order idPedidoDeliveryGerado, then its
    ''' add-ons. Returns the result of the last statement run: 1 row affected normally, the last
    ''' add-on insert's result, or -1 if the last item insert failed. An empty list returns 0.
    ''' </summary>
    Public Function inserePedidoItens(itensPedidoAdd As List(Of pedidoItem), idPedidoDeliveryGerado As Integer, idOperador As Integer, idAberturaFechamento As Integer, idMovimento As Integer) As Integer
        Return inserePedidoItensPrivate(itensPedidoAdd, idPedidoDeliveryGerado, idOperador, idAberturaFechamento, idMovimento)
    End Function

    'INSERE O PEDIDO
    Private Function inserePedidoItensPrivate(itensPedidoAdd As List(Of pedidoItem), idPedidoDeliveryGerado As Integer, idOperador As Integer, idAberturaFechamento As Integer, idMovimento As Integer) As Integer
        Dim retorno As Integer
        For Each pedidoItemAdd As pedidoItem In itensPedidoAdd
            ' A fresh command per item keeps parameters from the previous item from carrying over.
            Dim cmd As SqlCommand = conn.CreateCommand
            cmd.Parameters.AddWithValue("@idPedido", idPedidoDeliveryGerado)
            cmd.Parameters.AddWithValue("@idSku", pedidoItemAdd.IdSku)
            cmd.Parameters.AddWithValue("@ean", pedidoItemAdd.EanProduto)
            cmd.Parameters.AddWithValue("@preco", pedidoItemAdd.PrecoProduto)
            cmd.Parameters.AddWithValue("@qtd", pedidoItemAdd.Qtd)
            cmd.Parameters.AddWithValue("@item", pedidoItemAdd.Item)
            cmd.Parameters.AddWithValue("@DescricaoAdicional", pedidoItemAdd.DescricaoAdicional)
            cmd.Parameters.AddWithValue("@idOperador", idOperador)
            cmd.Parameters.AddWithValue("@idAberturaFechamento", idAberturaFechamento)
            cmd.Parameters.AddWithValue("@idMovimento", idMovimento)

            ' status is written as the literal 1. The order id comes from the argument, not from
            ' the item's own IdPedido.
            Dim sql = "INSERT INTO delivery_pedidos_itens (id_pedido_delivery, id_sku, codigo_ean, preco, qtd, status, item, descricao_adicional, id_operador_caixa, id_abertura_fechamento_caixa, id_movimento) values("
            sql += "@idPedido, @idSku, @ean, @preco, @qtd, 1, @item, @DescricaoAdicional, @idOperador, @idAberturaFechamento, @idMovimento)"

            Try
                ' The connection is opened and closed per item. A failed insert is logged, and the
                ' loop still moves on to the next item.
                conn.Open()
                cmd.CommandText = sql
                retorno = cmd.ExecuteNonQuery
            Catch ex As Exception
                configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO INSERIR PRODUTOS NO PEDIDO DELIVERY: " & vbNewLine & ex.ToString)
                retorno = -1
            Finally
                conn.Close()
            End Try
            ' Add-ons are written only when the item row was inserted. Each add-on object is
            ' changed in place to point at its main item, so the caller's objects change too. The
            ' first add-on returning 0 or less stops that item's add-ons but not the remaining
            ' items.
            If retorno > 0 Then
                Dim pedidoAdicional As New PedidoAdicionais
                For Each adc In pedidoItemAdd.Adicionais
                    adc.IdPedido = idPedidoDeliveryGerado
                    adc.SequenciaItemPrincipal = pedidoItemAdd.Item
                    adc.SkuItemPrincipal = pedidoItemAdd.IdSku
                    retorno = pedidoAdicional.insereAdicionalPedido(adc, idMovimento, 0)
                    If retorno <= 0 Then
                        Exit For
                    End If
                Next
            End If
        Next
        Return retorno
    End Function
    ''' <summary>
    ''' Lists order items with customer, order and add-on data. Each filter applies only when set:
    ''' idPedido &gt; 0, non-empty date strings, idMovimento &gt; 0. top &gt; 0 keeps the most
    ''' recent top rows, and inicioRegistros/fimRegistros page the result.
    ''' </summary>
    Public Function listaItensPedido(idPedido As Integer, dataDe As String, dataAte As String, dataPagamentoDe As String, dataPagamentoAte As String,
                                     inicioRegistros As Integer, fimRegistros As Integer, statusIntegrado As Integer, idMovimento As Integer, top As Integer) As List(Of pedidoItem)
        Return listaItensPedidoPrivate(idPedido, dataDe, dataAte, dataPagamentoDe, dataPagamentoAte, inicioRegistros, fimRegistros, statusIntegrado, idMovimento, top)
    End Function
    'LISTA PEDIDO
    Private Function listaItensPedidoPrivate(idPedido As Integer, dataDe As String, dataAte As String, dataPagamentoDe As String, dataPagamentoAte As String,
                                    inicioRegistros As Integer, fimRegistros As Integer, statusIntegrado As Integer, idMovimento As Integer, top As Integer) As List(Of pedidoItem)
        ' The query sits inside a derived table so that RowNum, produced by ROW_NUMBER, can be
        ' filtered in the outer WHERE; a window function cannot be filtered at its own SELECT
        ' level.
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim dr As SqlDataReader
        Dim lista As New List(Of pedidoItem)
        Dim sql As String = "SELECT * "

        sql += "FROM(SELECT "
        ' TOP is concatenated rather than parameterized; top is an Integer, so only its digits
        ' reach the SQL.
        If top > 0 Then sql += "TOP (" & top & ") "
        sql += "tab1.id_pedido_delivery, " 'IDPEDIDODELIVERY 
        sql += "tab1.item, "
        sql += "tab1.id_sku, "
        sql += "tab1.codigo_ean, "
        sql += "tab1.preco, "
        sql += "tab1.qtd, "
        sql += "tab1.status, " 'STATUS DO ITEM
        sql += "tab1.descricao_adicional, "
        sql += "tab1.para_viagem, "
        sql += "tab1.status_integrado, "
        sql += "tab1.data_ultima_integracao, "

        sql += "tab2.data_pedido, "
        sql += "tab2.data_pagamento, "
        sql += "tab2.status_pedido, "

        sql += "tabCliente.nome, " 'cliente 
        sql += "tabCliente.telefone, " 'cliente
        sql += "tabCliente.endereco, " 'cliente
        sql += "tabCliente.cep, " 'cliente
        sql += "tabCliente.email, " 'cliente
        sql += "tabCliente.obs, " 'cliente
        sql += "tabCliente.numero, "
        sql += "tab2.ponto_referencia, " 'cliente
        sql += "tab2.data_entrega_programada, " 'cliente
        sql += "tab2.hora_entrega_programada, " 'cliente
        sql += "tab2.data_registro_pedido_bd, "


        ' These correlated subqueries repeat order-wide figures on every row: delivery fee, total
        ' quantity, total qty × price and the first discount found for the order. They feed the
        ' per-item splits below.
        sql += "(SELECT SUM(valor_taxa_entrega) FROM delivery_pedidos WHERE id_pedido_delivery =tab1.id_pedido_delivery) TAXADEENTREGA, "
        sql += "(SELECT SUM(qtd) FROM delivery_pedidos_itens WHERE id_pedido_delivery =tab1.id_pedido_delivery) SOMAQTDITENS, "
        sql += "(SELECT SUM(qtd*preco) FROM delivery_pedidos_itens WHERE id_pedido_delivery =tab1.id_pedido_delivery) TOTALPRECOQTD, "
        sql += "(SELECT TOP 1 valor_desconto FROM mister_pedidos_finalizadoras_pagamento WHERE id_pedido =tab1.id_pedido_delivery) DESCONTOPEDIDO, "
        ' Takes the first product with a matching SKU; when none matches the value is null and
        ' ToString gives an empty name.
        sql += "(SELECT TOP 1 nome_produto FROM mister_produtos WHERE sku =tab1.id_sku) AS NOMEITEM, "
        ' RowNum numbers the rows by item sequence, not by order or date, and the paging below
        ' filters on it.
        sql += "ROW_NUMBER() OVER (ORDER BY item) AS RowNum "

        sql += "FROM delivery_pedidos_itens tab1 "
        sql += "INNER JOIN delivery_pedidos tab2 ON tab1.id_pedido_delivery = tab2.id_pedido_delivery "
        sql += "INNER JOIN delivery_clientes tabCliente ON tab2.id_cliente = tabCliente.id_cliente_delivery "
        ' statusIntegrado > 0 is the integration mode. It keeps canceled orders (status 3) and,
        ' further down, keeps only items not yet marked integrated. Otherwise canceled orders are
        ' dropped and integration state is ignored.
        If statusIntegrado > 0 Then
            sql += "WHERE 1=1 "
        Else
            sql += "WHERE 1=1 AND tab2.status_pedido <>3 " 'NAO TRAZ O ITEM CANCELADO
        End If

        If idPedido > 0 Then
            cmd.Parameters.AddWithValue("@idPedido", idPedido)
            sql += "AND tab1.id_pedido_delivery =@idPedido "
        End If
        If dataDe <> "" Then
            cmd.Parameters.AddWithValue("@dataDe", dataDe)
            ' The date is read as dd/mm/yyyy (style 103), with its time of day.
            sql += "AND tab2.data_pedido >=CONVERT(datetime,@dataDe,103) "
        End If
        ' Bounds are inclusive. A dataAte given without a time converts to midnight, so orders
        ' later that day fall outside.
        If dataAte <> "" Then
            cmd.Parameters.AddWithValue("@dataAte", dataAte)
            sql += "AND tab2.data_pedido <=CONVERT(datetime,@dataAte,103) "
        End If

        If dataPagamentoDe <> "" Then
            cmd.Parameters.AddWithValue("@dataPagamentoDe", dataPagamentoDe)
            sql += "AND tab2.data_pagamento >=CONVERT(datetime,@dataPagamentoDe,103) "
        End If
        If dataPagamentoAte <> "" Then
            cmd.Parameters.AddWithValue("@dataPagamentoAte", dataPagamentoAte)
            sql += "AND tab2.data_pagamento <=CONVERT(datetime,@dataPagamentoAte,103) "
        End If

        If statusIntegrado > 0 Then
            sql += "AND (tab1.status_integrado =0 OR tab1.status_integrado IS NULL) "
        End If

        If idMovimento > 0 Then
            cmd.Parameters.AddWithValue("@idMovimento", idMovimento)
            sql += "AND tab1.id_movimento =@idMovimento "
        End If

        ' SQL Server accepts ORDER BY inside a derived table only together with TOP, which is why
        ' it is added only when top > 0.
        If top > 0 Then
            sql += "ORDER BY tab2.data_pedido DESC"
        End If

        sql += ") AS TBL_Pedidos "
        ' Paging needs both bounds above zero; for example 11 and 20 return rows 11 to 20
        ' inclusive.
        If inicioRegistros > 0 And fimRegistros > 0 Then
            cmd.Parameters.AddWithValue("@inicioRegistros", inicioRegistros)
            cmd.Parameters.AddWithValue("@fimRegistros", fimRegistros)
            sql += "WHERE RowNum BETWEEN @inicioRegistros AND @fimRegistros "
        End If



        Try
            conn.Open()
            cmd.CommandText = sql
            dr = cmd.ExecuteReader
            While dr.Read
                Dim ped As New pedidoItem
                ' String values are converted implicitly into Integer and Decimal properties. A
                ' text that does not convert raises an exception, and the Catch turns that into an
                ' empty list.
                ped.IdPedido = dr.Item("id_pedido_delivery").ToString
                ped.EanProduto = dr.Item("codigo_ean").ToString
                ' The displayed name is the product name plus a space and the add-on description,
                ' only when one exists.
                ped.NomeProduto = dr.Item("NOMEITEM").ToString & IIf(dr.Item("descricao_adicional").ToString <> "", " " & dr.Item("descricao_adicional").ToString, "")
                ' FormatNumber rounds the price to two decimal places as text, and that text is
                ' converted back to Decimal.
                ped.PrecoProduto = IIf(IsNumeric(dr.Item("preco").ToString), FormatNumber(dr.Item("preco").ToString, 2), 0)
                ped.Qtd = dr.Item("qtd").ToString
                ped.IdSku = dr.Item("id_sku").ToString
                ped.DataPedido = dr.Item("data_pedido").ToString
                ' A non-numeric item value becomes sequence 0.
                ped.Item = IIf(IsNumeric(dr.Item("item").ToString), dr.Item("item").ToString, 0)
                ped.DescricaoAdicional = dr.Item("descricao_adicional").ToString()
                ' Starts as quantity × price rounded to two places, e.g. 3 × 4.99 = 14.97. Add-ons
                ' are added further down.
                ped.SubTotal = FormatNumber(ped.Qtd * ped.PrecoProduto, 2)

                ' Uses the order's status. Going through FormatNumber and back to Integer keeps
                ' whole values, so 3 stays 3.
                ped.Status = IIf(IsNumeric(dr.Item("status_pedido").ToString), FormatNumber(dr.Item("status_pedido").ToString, 2), 0)

                ped.NomeCliente = dr.Item("nome").ToString
                ped.TelefoneCliente = dr.Item("telefone").ToString
                ' A missing house number leaves a trailing space.
                ped.EnderecoCliente = dr.Item("endereco").ToString & " " & dr.Item("numero").ToString
                ped.CepCliente = dr.Item("cep").ToString
                ped.PontoReferenciaCliente = dr.Item("ponto_referencia").ToString
                ped.ObsCliente = dr.Item("obs").ToString
                ped.EmailCliente = dr.Item("email").ToString
                ped.DataEntregaClienteAgendado = dr.Item("data_entrega_programada").ToString
                ped.HoraEntregaAgendada = dr.Item("hora_entrega_programada").ToString

                ' The discount is split by quantity: discount ÷ total order quantity × this item's
                ' quantity. With a discount of 10, a total quantity of 4 and Qtd 2, the share is
                ' 10 ÷ 4 × 2 = 5. A non-numeric discount counts as 0.
                ped.DescontoRateado = IIf(IsNumeric(dr.Item("DESCONTOPEDIDO").ToString), dr.Item("DESCONTOPEDIDO").ToString, 0) / IIf(IsNumeric(dr.Item("SOMAQTDITENS").ToString), dr.Item("SOMAQTDITENS").ToString, 0) * ped.Qtd

                ped.DataRegistroPedidoLocal = dr.Item("data_registro_pedido_bd").ToString

                'BUSCA TAXA DE ENTREGA
                Dim taxaEntrega As Double = IIf(IsNumeric(dr.Item("TAXADEENTREGA").ToString), dr.Item("TAXADEENTREGA").ToString, 0)
                ' The delivery fee is split by line value: fee ÷ order total × Qtd × PrecoProduto.
                ' A fee of 6 on an order totalling 30, for a line of 2 × 5, gives 6 ÷ 30 × 10 = 2.
                Dim totalPrecoQtd As Double = IIf(IsNumeric(dr.Item("TOTALPRECOQTD").ToString), dr.Item("TOTALPRECOQTD").ToString, 0)

                If taxaEntrega > 0 Then
                    ped.TaxaEntregaRateada = ((taxaEntrega / totalPrecoQtd) * ped.Qtd * ped.PrecoProduto)
                End If

                ' The list receives the copy, so DescricaoAdicional ends up upper-case while
                ' NomeProduto keeps the original case.
                lista.Add(New pedidoItem(ped))
            End While
        Catch ex As Exception
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO LISTAR ITENS DO DELIVERY: " & ex.ToString)
            ' A failure while reading returns an empty list rather than a partial one, and the
            ' add-on step below then has nothing to do.
            lista.Clear()
        Finally
            conn.Close()
        End Try

        'ADICIONAIS 
        Dim pedidoAdicionaoer As New PedidoAdicionais
        ' Add-ons are fetched per item, keyed by order, item sequence and SKU with the "DL" code.
        ' A quantity of 0 is written back as 1. Amounts are not multiplied by the item quantity:
        ' an item of 2 × 10 with add-ons 0 × 3 and 2 × 1.5 gets TotalAdicionais 6 and SubTotal 20
        ' + 6 = 26.
        For Each pedidoItem As pedidoItem In lista
            Dim listaAdc As New List(Of PedidoAdicionais)
            listaAdc = pedidoAdicionaoer.listaPedidosAdicionais(pedidoItem.IdPedido, "DL", "", 0, pedidoItem.Item, pedidoItem.IdSku, 0)
            pedidoItem.QtdAdicionais = listaAdc.Count
            For Each ad As PedidoAdicionais In listaAdc
                If ad.Qtd = 0 Then ad.Qtd = 1
                pedidoItem.TotalAdicionais += ad.Qtd * ad.Preco
                pedidoItem.SubTotal += ad.Qtd * ad.Preco
            Next
            pedidoItem.Adicionais = listaAdc
        Next

        Return lista
    End Function

    ''' <summary>
    ''' Lists sold items: one row per stored line or, with agrupo, one row per EAN, price and SKU
    ''' with the quantities summed.
    ''' </summary>
    Public Function listaVendaItensPedido(idPedido As Integer, dataDe As String, dataAte As String, agrupo As Boolean, statusIN As String, idMovimento As Integer) As List(Of pedidoItem)
        Return listaVendaItensPedidoPrivate(idPedido, dataDe, dataAte, agrupo, statusIN, idMovimento)
    End Function

    'LISTA PEDIDO
    Private Function listaVendaItensPedidoPrivate(idPedido As Integer, dataDe As String, dataAte As String, agrupo As Boolean, statusIN As String, idMovimento As Integer) As List(Of pedidoItem)
        ' Unlike listaItensPedido, there is no default status filter; canceled orders appear
        ' unless statusIN leaves them out.
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim dr As SqlDataReader
        Dim lista As New List(Of pedidoItem)
        Dim sql As String = "SELECT tab1.codigo_ean, tab1.preco, (SELECT TOP 1 nome_produto FROM mister_produtos WHERE tab1.id_sku = sku) AS nome_produto, "

        ' id_sku is in the GROUP BY so that the product-name subquery, which refers to it, stays
        ' valid in the aggregate query.
        If agrupo Then
            sql += "SUM(tab1.qtd) as totalitem "
        Else
            sql += "tab1.qtd as totalitem "
        End If

        sql += "FROM delivery_pedidos_itens tab1 "
        sql += "INNER JOIN delivery_pedidos tab3 ON tab1.id_pedido_delivery = tab3.id_pedido_delivery "
        sql += "WHERE 1=1 "

        If idPedido > 0 Then
            cmd.Parameters.AddWithValue("@idPedido", idPedido)
            sql += "AND tab1.id_pedido_delivery =@idPedido "
        End If
        If dataDe <> "" Then
            cmd.Parameters.AddWithValue("@dataDe", dataDe)
            sql += "AND tab3.data_pedido >= CONVERT(datetime, @dataDe, 103) "
        End If
        If dataAte <> "" Then
            cmd.Parameters.AddWithValue("@dataAte", dataAte)
            sql += "AND tab3.data_pedido <= CONVERT(datetime, @dataAte, 103) "
        End If

        If statusIN <> "" Then
            ' statusIN is a comma list turned into one parameter per value: "1, 2" becomes
            ' @status0 = "1" and @status1 = "2", with the clause IN(@status0, @status1). Values
            ' are trimmed and sent as text.
            Dim listaStatus() As String = statusIN.Split(",")
            Dim nomesStatus As New List(Of String)
            For indice As Integer = 0 To listaStatus.Length - 1
                cmd.Parameters.AddWithValue("@status" & indice, listaStatus(indice).Trim)
                nomesStatus.Add("@status" & indice)
            Next
            sql += "AND tab3.status_pedido IN(" & String.Join(", ", nomesStatus) & ") "
        End If

        If idMovimento > 0 Then
            cmd.Parameters.AddWithValue("@idMovimento", idMovimento)
            sql += "AND tab1.id_movimento =@idMovimento "
        End If

        If agrupo Then
            sql += "GROUP BY tab1.codigo_ean, tab1.preco, tab1.id_sku"
        End If

        Try
            conn.Open()
            cmd.CommandText = sql
            dr = cmd.ExecuteReader
            While dr.Read
                Dim ped As New pedidoItem
                ped.EanProduto = dr.Item("codigo_ean").ToString
                ped.NomeProduto = dr.Item("nome_produto").ToString
                ped.PrecoProduto = IIf(IsNumeric(dr.Item("preco").ToString), FormatNumber(dr.Item("preco").ToString, 2), 0)
                ' Qtd holds the summed or single quantity; no customer, order or add-on data is
                ' filled here.
                ped.Qtd = dr.Item("totalitem").ToString

                lista.Add(New pedidoItem(ped))
            End While
        Catch ex As Exception
            lista.Clear()
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO LISTAR ITENS VENDIDOS NO DELIVERY: " & ex.ToString)
        Finally
            conn.Close()
        End Try
        Return lista
    End Function

    ''' <summary>
    ''' Records deleted order items with the server's current time and the movement id. It stops at
    ''' the first failed insert and returns -1. Otherwise it returns the rows affected by the last
    ''' insert, or 0 for an empty list.
    ''' </summary>
    Public Function gravaItesnExcluidosDelivery(itensExcuidos As List(Of pedidoItem), idMovimento As Integer) As Integer
        Return gravaItesnExcluidosDeliveryPrivate(itensExcuidos, idMovimento)
    End Function

    'GRAVA ITENS EXCLUIDOS DO PEDIDO
    Private Function gravaItesnExcluidosDeliveryPrivate(itensExcuidos As List(Of pedidoItem), idMovimento As Integer) As Integer
        Dim retorno As Integer
        For Each item As pedidoItem In itensExcuidos
            Dim cmd As SqlCommand = conn.CreateCommand
            cmd.Parameters.AddWithValue("@idPedido", item.IdPedido)
            cmd.Parameters.AddWithValue("@item", item.Item)
            cmd.Parameters.AddWithValue("@sku", item.IdSku)
            cmd.Parameters.AddWithValue("@ean", item.EanProduto)
            cmd.Parameters.AddWithValue("@qtd", item.Qtd)
            cmd.Parameters.AddWithValue("@preco", item.PrecoProduto)
            cmd.Parameters.AddWithValue("@idMovimento", idMovimento)


            Dim sql = "INSERT INTO mister_delivery_itens_excluidos_pedido(id_pedido, item, sku, ean, qtd, preco, data_exclusao, id_movimento) values("
            sql += "@idPedido, @item, @sku, @ean, @qtd, @preco, GETDATE(), @idMovimento)"

            Try
                conn.Open()
                cmd.CommandText = sql
                retorno = cmd.ExecuteNonQuery
            Catch ex As Exception
                retorno = -1
                configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO EXCLUIR ITEM DO PEDIDO DE DELIVERY: " & vbNewLine & ex.ToString)
                ' Exit For inside Catch still runs Finally, so the connection is closed before the
                ' loop ends.
                Exit For
            Finally
                conn.Close()
            End Try
        Next
        Return retorno
    End Function

    ''' <summary>
    ''' Lists deleted items, either grouped by EAN, name and price or as one row per deletion.
    ''' listaItensNaoIntegradosWS must be exactly 1 to keep only rows not yet integrated.
    ''' </summary>
    Public Function listaItensExcluidosDelivery(dataDe As String, dataAte As String, agrupa As Boolean, listaItensNaoIntegradosWS As Integer, idMovimento As Integer) As List(Of pedidoItem)
        Return listaItensExcluidosDeliveryPrivate(dataDe, dataAte, agrupa, listaItensNaoIntegradosWS, idMovimento)
    End Function

    'LISTA ITENS EXCLUIDOS
    Private Function listaItensExcluidosDeliveryPrivate(dataDe As String, dataAte As String, agrupa As Boolean, listaItensNaoIntegradosWS As Integer, idMovimento As Integer) As List(Of pedidoItem)
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim dr As SqlDataReader
        Dim lista As New List(Of pedidoItem)
        Dim sql As String = "SELECT "
        If agrupa Then
            sql += "SUM(tab1.qtd) as totalitem, tab1.ean, tab2.nome_produto, tab1.preco "
        Else
            sql += "tab1.ean, tab2.nome_produto, tab1.preco, tab1.id_pedido, tab1.item, tab1.sku, tab1.data_exclusao, tab1.qtd as totalitem "
        End If
        ' The inner join drops deletions whose SKU has no product, and id_pedido <> 0 drops those
        ' without an order.
        sql += "FROM mister_delivery_itens_excluidos_pedido tab1 INNER JOIN mister_produtos tab2 ON tab1.sku = tab2.sku WHERE 1=1 AND id_pedido <>0 "

        If dataDe <> "" Then
            cmd.Parameters.AddWithValue("@dataDe", dataDe)
            sql += "AND tab1.data_exclusao >=CONVERT(datetime, @dataDe, 103) "
        End If
        If dataAte <> "" Then
            cmd.Parameters.AddWithValue("@dataAte", dataAte)
            sql += "AND tab1.data_exclusao <=CONVERT(datetime, @dataAte, 103) "
        End If

        If listaItensNaoIntegradosWS = 1 Then
            sql += "AND (status_integrado =0 OR status_integrado IS NULL) "
        End If

        If idMovimento > 0 Then
            cmd.Parameters.AddWithValue("@idMovimento", idMovimento)
            sql += "AND tab1.id_movimento =@idMovimento "
        End If

        If agrupa Then
            sql += "GROUP BY tab1.ean, tab2.nome_produto, tab1.preco"
        End If

        Try
            conn.Open()
            cmd.CommandText = sql
            dr = cmd.ExecuteReader
            While dr.Read
                Dim ped As New pedidoItem
                ' Grouped rows fill EAN, name, price and quantity. Detail rows fill order, item, SKU,
                ' quantity and deletion date. The remaining properties keep their defaults.
                If agrupa Then
                    ped.EanProduto = dr.Item("ean").ToString
                    ped.NomeProduto = dr.Item("nome_produto").ToString
                    ' The grouped price is assigned from text without the two-decimal rounding the
                    ' order listings apply.
                    ped.PrecoProduto = dr.Item("preco").ToString
                    ped.Qtd = dr.Item("totalitem").ToString
                Else
                    ped.IdPedido = dr.Item("id_pedido").ToString
                    ped.Item = dr.Item("item").ToString
                    ped.IdSku = dr.Item("sku").ToString
                    ped.Qtd = dr.Item("totalitem").ToString
                    ped.DataExcluido = dr.Item("data_exclusao").ToString
                End If
                lista.Add(New pedidoItem(ped))
            End While
        Catch ex As Exception
            lista.Clear()
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO LISTAR ITENS EXCLUIDO DO DELIVERY: " & ex.ToString)
        Finally
            conn.Close()
        End Try
        Return lista
    End Function

    ''' <summary>
    ''' Counts items waiting for integration (status_integrado 0 or null), the same rule
    ''' listaItensPedido applies in integration mode. Returns -1 on failure, without logging.
    ''' </summary>
    Public Function countRegistrosIntegrar() As Integer
        Return countRegistrosIntegrarPrivate()
    End Function

    Private Function countRegistrosIntegrarPrivate() As Integer
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim retorno As Integer = 0
        Dim sql As String = "SELECT COUNT(*) FROM delivery_pedidos_itens WHERE status_integrado =0 OR status_integrado IS NULL"

        Try
            conn.Open()
            cmd.CommandText = sql
            ' ExecuteScalar returns the count as an object, which is converted implicitly to
            ' Integer.
            retorno = cmd.ExecuteScalar
        Catch ex As Exception
            retorno = -1
        Finally
            conn.Close()
        End Try
        Return retorno
    End Function

    ''' <summary>
    ''' Marks order items as integrated and stamps data_ultima_integracao. pedidosSeta is a comma
    ''' list of order-item pairs, so "15-1,15-2" updates items 1 and 2 of order 15.
    ''' </summary>
    Public Function setaIntegracoes(pedidosSeta As String) As Integer
        Return setaIntegracoesPrivate(pedidosSeta)
    End Function

    Private Function setaIntegracoesPrivate(pedidosSeta As String) As Integer
        Dim retorno As Integer
        ' Each entry must contain a "-". The split that reads the second part runs before the Try,
        ' so a malformed entry throws to the caller, and the entries before it stay updated. The
        ' return value reflects only the last entry: rows affected, or -1.
        Dim listaArray() As String = pedidosSeta.Split(",")
        For Each attr As String In listaArray
            Dim cmd As SqlCommand = conn.CreateCommand
            cmd.Parameters.AddWithValue("@IdPedido", attr.ToString.Split("-")(0))
            cmd.Parameters.AddWithValue("@IdSequencia", attr.ToString.Split("-")(1))
            Dim sql As String = "UPDATE delivery_pedidos_itens SET status_integrado =1, data_ultima_integracao =GETDATE() "
            sql += "WHERE id_pedido_delivery =@IdPedido AND Item =@IdSequencia"

            Try
                conn.Open()
                cmd.CommandText = sql
                retorno = cmd.ExecuteNonQuery
            Catch ex As Exception
                retorno = -1
            Finally
                conn.Close()
            End Try
        Next
        Return retorno
    End Function

    ''' <summary>
    ''' Marks one deleted-item record as integrated when order, item sequence and SKU all match.
    ''' Returns the rows affected, 0 when nothing matched, or -1 on failure, without logging.
    ''' </summary>
    Public Function setaIntegracoesItemExcluido(idPedido As Integer, item As Integer, sku As Integer) As Integer
        Return setaIntegracoesItemExcluidoPrivate(idPedido, item, sku)
    End Function

    Private Function setaIntegracoesItemExcluidoPrivate(idPedido As Integer, item As Integer, sku As Integer) As Integer
        Dim retorno As Integer
        Dim cmd As SqlCommand = conn.CreateCommand
        cmd.Parameters.AddWithValue("@idPedido", idPedido)
        cmd.Parameters.AddWithValue("@item", item)
        cmd.Parameters.AddWithValue("@sku", sku)
        Dim sql As String = "UPDATE mister_delivery_itens_excluidos_pedido SET status_integrado =1, data_ultima_integracao =GETDATE() "
        sql += "WHERE id_pedido =@idPedido AND item =@item AND sku =@sku"

        Try
            conn.Open()
            cmd.CommandText = sql
            retorno = cmd.ExecuteNonQuery
        Catch ex As Exception
            retorno = -1
        Finally
            conn.Close()
        End Try
        Return retorno
    End Function

#End Region
End Class
