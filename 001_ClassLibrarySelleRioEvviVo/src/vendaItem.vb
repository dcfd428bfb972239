' Models one sales-report line (EAN, name, unit price, quantity) and gathers such lines in two
' ways. listaVenda collects them from the pedidoMesasComandas and pedidoItem list methods.
' listaVendaGeral runs one SQL query over delivery and table orders and sums quantities per
' product and price. imprimeVendaTermica turns a list into fixed-width text for this machine's
' thermal report printer. The query opens the conn inherited from acessaDadosBD and closes it on
' every path, and an already open connection makes Open throw, which ends in an empty list.
Imports System.Data.SqlClient

Public Class vendaItem
    Inherits acessaDadosBD

    Private _CodigoEan As String
    Private _nomeProduto As String
    Private _preco As Decimal
    Private _qtd As Decimal

    Public Property CodigoEan() As String
        Get
            Return Me._CodigoEan
        End Get
        Set(ByVal Value As String)
            Me._CodigoEan = Value
        End Set
    End Property

    Public Property NomeProduto() As String
        Get
            Return Me._nomeProduto
        End Get
        Set(ByVal Value As String)
            Me._nomeProduto = Value
        End Set
    End Property

    Public Property Preco() As Decimal
        Get
            Return Me._preco
        End Get
        Set(ByVal Value As Decimal)
            Me._preco = Value
        End Set
    End Property

    Public Property Qtd() As Decimal
        Get
            Return Me._qtd
        End Get
        Set(ByVal Value As Decimal)
            Me._qtd = Value
        End Set
    End Property

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies the four values into a fresh instance, and every list method here adds such a copy
    ''' rather than the row it built.
    ''' </summary>
    Public Sub New(v As vendaItem)
        Me.CodigoEan = v.CodigoEan
        Me.NomeProduto = v.NomeProduto
        Me.Qtd = v.Qtd
        Me.Preco = v.Preco
    End Sub

    ''' <summary>
    ''' Appends table/comanda rows first, then delivery rows, and never merges across sources, so a
    ''' product sold in both appears twice. agrupa is only forwarded, and with both flags False the
    ''' result is empty.
    ''' </summary>
    Public Function listaVenda(dataDe As String, dataAte As String, listaMC As Boolean, listaDelivery As Boolean, agrupa As Boolean, statusIN As String, idMovimento As Integer) As List(Of vendaItem)

        Dim vendaListaItem As New List(Of vendaItem)

        If listaMC = True Then
            Dim pedidoMC As New pedidoMesasComandas
            Dim listapedidoMC As New List(Of pedidoMesasComandas)

            listapedidoMC = pedidoMC.listaVendasMC(dataDe, dataAte, agrupa, statusIN, idMovimento)


            For Each i In listapedidoMC
                Dim vendaItem As New vendaItem
                vendaItem.CodigoEan = i.EanProduto
                vendaItem.NomeProduto = i.NomeProduto
                vendaItem.Preco = i.PrecoProduto
                vendaItem.Qtd = i.qtd

                vendaListaItem.Add(New vendaItem(vendaItem))

            Next
        End If

        If listaDelivery = True Then

            Dim pedidoItemDelivery As New pedidoItem
            Dim listapedidoItemDelivery As New List(Of pedidoItem)


            ' Only the exact string "3" switches to excluded items, so "3,4" or "'3'" takes the
            ' normal listing.
            If statusIN = "3" Then
                listapedidoItemDelivery = pedidoItemDelivery.listaItensExcluidosDelivery(dataDe, dataAte, agrupa, 0, idMovimento)
            Else
                listapedidoItemDelivery = pedidoItemDelivery.listaVendaItensPedido(0, dataDe, dataAte, agrupa, statusIN, idMovimento)
            End If


            For Each i In listapedidoItemDelivery

                Dim vendaItem As New vendaItem
                vendaItem.CodigoEan = i.EanProduto
                vendaItem.NomeProduto = i.NomeProduto
                vendaItem.Preco = i.PrecoProduto
                vendaItem.Qtd = i.qtd

                vendaListaItem.Add(New vendaItem(vendaItem))

            Next
        End If

        Return vendaListaItem
    End Function

    Public Function listaVendaGeral(dataDe As String, dataAte As String, statusIN As String, idMovimento As Integer) As List(Of vendaItem)
        Return listaVendaGeralPrivate(dataDe, dataAte, statusIN, idMovimento)
    End Function

    Private Function listaVendaGeralPrivate(dataDe As String, dataAte As String, statusIN As String, idMovimento As Integer) As List(Of vendaItem)
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim readerLeitura As SqlDataReader
        Dim sql As String
        Dim listaVendaGeral As New List(Of vendaItem)

        ' @idMovimento is added and used in both halves of the query under the same test, which
        ' keeps the SQL text and the parameters in step. A value of 0 or less means no movement
        ' filter.
        If idMovimento > 0 Then
            cmd.Parameters.AddWithValue("@idMovimento", idMovimento)
        End If

        Dim parametrosStatus As New List(Of String)
        ' Each comma-separated status becomes its own parameter with spaces and single quotes
        ' trimmed. For example, "'1', '4'" gives @status0='1' and @status1='4', read as
        ' IN(@status0,@status1). A null or empty statusIN yields IN(), the query fails, and the
        ' Catch returns an empty list.
        For Each status In If(statusIN, "").Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
            Dim nomeParametro As String = "@status" & parametrosStatus.Count
            cmd.Parameters.AddWithValue(nomeParametro, status.Trim().Trim("'"c))
            parametrosStatus.Add(nomeParametro)
        Next
        Dim statusParametros As String = String.Join(",", parametrosStatus)

        ' The outer query sums QTD per EAN, PRECO and NOMEPRODUTO. For example, 2 delivery units
        ' and 3 table units at 5.00 give one row with QTD 5, while a unit sold at 6.00 adds a
        ' separate row.
        sql = "SELECT  EAN, SUM(QTD) AS QTD, PRECO, NOMEPRODUTO FROM "
        sql += "(SELECT "
        ' Takes the first mister_produtos name whose sku matches, and with no match the name reads
        ' back as an empty string.
        sql += "tab1.codigo_ean AS EAN, tab1.qtd AS QTD, tab1.preco AS PRECO, (SELECT TOP 1 nome_produto FROM mister_produtos WHERE tab1.id_sku =sku) AS NOMEPRODUTO "
        sql += "FROM "
        sql += "delivery_pedidos_itens tab1 "
        sql += "INNER JOIN delivery_pedidos deliverypedido "
        sql += "ON tab1.id_pedido_delivery = deliverypedido.id_pedido_delivery WHERE deliverypedido.status_pedido IN(" + statusParametros + ") "
        ' These parameters serve both halves of the union. dataDe is read as SQL style 103
        ' (dd/mm/yyyy), with its time of day.
        If dataDe <> "" Then
            cmd.Parameters.AddWithValue("@dataDe", dataDe)
            sql += "AND deliverypedido.data_pedido >=CONVERT(datetime, @dataDe, 103) "
        End If
        ' A date without a time converts to midnight, so orders later on the dataAte day are
        ' excluded unless the caller includes a time.
        If dataAte <> "" Then
            cmd.Parameters.AddWithValue("@dataAte", dataAte)
            sql += "AND deliverypedido.data_pedido <=CONVERT(datetime, @dataAte, 103) "
        End If
        If idMovimento > 0 Then
            sql += "AND deliverypedido.id_movimento =@idMovimento "
        End If
        ' UNION ALL keeps identical rows from both sources so SUM counts every unit, whereas plain
        ' UNION would drop duplicates first.
        sql += "UNION ALL "
        sql += "SELECT "
        sql += "tab2.ean_produto AS EAN, tab2.qtd AS QTD, tab2.preco_produto AS PRECO, (SELECT TOP 1 nome_produto FROM mister_produtos WHERE tab2.sku_produto =sku) AS NOMEPRODUTO "
        sql += "FROM "
        sql += "mister_pedidos_mesas_comandas tab2 "
        sql += "WHERE tab2.status IN(" + statusParametros + ") "
        If dataDe <> "" Then
            sql += "AND tab2.data_pedido >= CONVERT(datetime, @dataDe, 103) "
        End If
        If dataAte <> "" Then
            sql += "AND tab2.data_pedido <=CONVERT(datetime, @dataAte, 103) "
        End If
        If idMovimento > 0 Then
            sql += "AND tab2.id_movimento =@idMovimento "
        End If
        sql += ") "
        sql += "AS ITENS "
        sql += "GROUP BY EAN, PRECO, NOMEPRODUTO "

        Try

            conn.Open()
            cmd.CommandText = sql
            readerLeitura = cmd.ExecuteReader()

            While readerLeitura.Read() = True
                Dim vendaItem As New vendaItem
                vendaItem.CodigoEan = readerLeitura.Item("EAN").ToString
                vendaItem.NomeProduto = readerLeitura.Item("NOMEPRODUTO").ToString
                ' Values round-trip through text in the current culture. A NULL value gives an
                ' empty string, CDec throws, and the Catch drops the whole list.
                vendaItem.Preco = CDec(readerLeitura.Item("PRECO").ToString)
                vendaItem.Qtd = CDec(readerLeitura.Item("QTD").ToString)

                listaVendaGeral.Add(New vendaItem(vendaItem))
            End While


        Catch ex As Exception
            ' Any failure, even after some rows were read, returns an empty list instead of
            ' raising an exception, so an empty result can also mean an error recorded in the
            ' local log.
            listaVendaGeral.Clear()
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO LISTAR VENDA MESA COMANDA E DELIVERY (VENDA GERAL): " & ex.ToString)
        Finally
            conn.Close()
        End Try


        Return listaVendaGeral
    End Function

    Public Sub imprimeVendaTermica(titulo As String, venda As List(Of vendaItem), totalDesconto As Double)
        imprimeVendaTermicaPrivate(titulo, venda, totalDesconto)
    End Sub

    Private Sub imprimeVendaTermicaPrivate(titulo As String, venda As List(Of vendaItem), totalDesconto As Double)
        Dim config As New configSistemaPDVSelleRioEvviVo
        config = config.listaConfiguracoesMC

        Dim strImpressao As String = "NOMEFANTASIATT-" & config.NomeFantasia & vbNewLine
        ' titulo is appended without a line break, so callers must end it with one.
        strImpressao += titulo
        strImpressao += "------------------------------------" & vbNewLine
        ' Each item takes two lines: code and name in left-aligned columns of 14 and 30
        ' characters, then quantity, price and subtotal in columns of 10. Longer values push the
        ' columns instead of being cut.
        strImpressao += String.Format("{0,-14} {1,-30}", "CÓDIGO", "DESCRIÇÃO") & vbNewLine
        strImpressao += String.Format("{0,-10} {1,-10} {2,-10}", "QTDx ", "PREÇO", "SUBTOTAL") & vbNewLine
        strImpressao += "------------------------------------" & vbNewLine

        Dim TotalVenda As Decimal = 0

        For Each i In venda
            Dim subTotal As Decimal = i.Qtd * i.Preco

            strImpressao += String.Format("{0,-14} {1,-30}", i.CodigoEan, i.NomeProduto) & vbNewLine
            strImpressao += String.Format("{0,-10} {1,-10} {2,-10}", i.Qtd.ToString + "x", FormatNumber(i.Preco, 2), FormatNumber(i.Qtd * i.Preco), 2) & vbNewLine
            ' For example, items of 2 x 3.50 and 1 x 10.00 total 17.00, and a totalDesconto of 2
            ' then prints VENDA LIQUIDA 15.00.
            TotalVenda += i.Qtd * i.Preco
        Next

        strImpressao += "------------------------------------" & vbNewLine

        strImpressao += "TOTALRELVENDAS-TOTAL VENDA:" & vbNewLine & FormatNumber(TotalVenda, 2) & vbNewLine
        strImpressao += "TOTALRELVENDAS-TOTAL DE DESCONTO:" & vbNewLine & FormatNumber(totalDesconto, 2) & vbNewLine
        strImpressao += "TOTALRELVENDAS-VENDA LIQUIDA:" & vbNewLine & FormatNumber(TotalVenda - totalDesconto, 2)


        Dim impressoraTermicaRelatorios As String = ""

        ' Picks the entry whose NomeComputador exactly matches this machine's name, case included,
        ' and if several entries match, the last one wins.
        For Each c In config.ComputadoreImpressao

            If c.NomeComputador = Environment.MachineName Then
                impressoraTermicaRelatorios = c.ImpressoraRelatoriosTermicos
            End If

        Next

        ' With no matching entry or an empty printer name, the text is built but nothing prints
        ' and no error is raised.
        If impressoraTermicaRelatorios <> "" Then
            Dim imp As New efetuaImpressao
            imp.efetuaImpressaoTermica(strImpressao, impressoraTermicaRelatorios)
        End If

    End Sub

End Class
