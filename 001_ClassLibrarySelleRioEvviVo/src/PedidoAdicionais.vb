' Represents one extra attached to an order item, and stores, reads, updates and deletes such rows
' in mister_pedidos_adicionais through the connection conn inherited from acessaDadosBD. Each
' public method only forwards to a private twin. That twin builds a parameterized SqlCommand,
' opens conn, runs one statement and closes conn in Finally, so conn is expected to be closed
' whenever a method starts. Write methods report the affected row count, or -1 after logging the
' exception with gravaLogLocal, while the list method returns an empty list on any failure. Rows
' are found by order id, order type and the sequence of the main item.
Imports System.Data.SqlClient
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Public Class PedidoAdicionais
    Inherits acessaDadosBD
    Private _idPedidoAdicional As Integer
    Private _idPedido As Integer
    ''' <summary>
    ''' Order type stored in tipo_pedido; the movement update and the delete below only touch rows
    ''' whose type is 'DL'.
    ''' </summary>
    Private _tipoPedido As String
    Private _idAdicional As Integer
    Private _qtd As Integer
    Private _preco As Decimal
    Private _ean As String
    Private _nomeAdicional As String
    Private _sku As Integer
    ''' <summary>
    ''' Sequence of the main order item this extra belongs to; together with IdPedido it selects the
    ''' extras removed by excluiAdicionaisItemDelivery.
    ''' </summary>
    Private _sequenciaItemPrincipal As Integer
    Private _skuItemPrincipal As Integer
    Private _obrigatorio As Integer

    Sub New()
    End Sub

    ''' <summary>
    ''' Shallow copy of all twelve properties from pa; shared String references are harmless because
    ''' String is immutable. listaPedidosAdicionaisPrivate adds such a copy for each row it reads.
    ''' </summary>
    Sub New(pa As PedidoAdicionais)
        Me.IdPedidoAdicional = pa.IdPedidoAdicional
        Me.IdPedido = pa.IdPedido
        Me.TipoPedido = pa.TipoPedido
        Me.IdAdicional = pa.IdAdicional
        Me.Qtd = pa.Qtd
        Me.Preco = pa.Preco
        Me.Ean = pa.Ean
        Me.NomeAdicional = pa.NomeAdicional
        Me.SKU = pa.SKU
        Me.SequenciaItemPrincipal = pa.SequenciaItemPrincipal
        Me.SkuItemPrincipal = pa.SkuItemPrincipal
        Me.Obrigatorio = pa.Obrigatorio
    End Sub

    Public Property IdPedidoAdicional() As Integer
        Get
            Return Me._idPedidoAdicional
        End Get
        Set(ByVal value As Integer)
            Me._idPedidoAdicional = value
        End Set
    End Property

    Public Property IdPedido() As Integer
        Get
            Return Me._idPedido
        End Get
        Set(ByVal value As Integer)
            Me._idPedido = value
        End Set
    End Property

    Public Property TipoPedido() As String
        Get
            Return Me._tipoPedido
        End Get
        Set(ByVal value As String)
            Me._tipoPedido = value
        End Set
    End Property

    Public Property IdAdicional() As Integer
        Get
            Return Me._idAdicional
        End Get
        Set(ByVal value As Integer)
            Me._idAdicional = value
        End Set
    End Property

    Public Property Qtd() As Integer
        Get
            Return Me._qtd
        End Get
        Set(ByVal value As Integer)
            Me._qtd = value
        End Set
    End Property

    Public Property Preco() As Decimal
        Get
            Return Me._preco
        End Get
        Set(ByVal value As Decimal)
            Me._preco = value
        End Set
    End Property

    Public Property Ean() As String
        Get
            Return Me._ean
        End Get
        Set(ByVal value As String)
            Me._ean = value
        End Set
    End Property

    Public Property NomeAdicional() As String
        Get
            Return Me._nomeAdicional
        End Get
        Set(ByVal value As String)
            Me._nomeAdicional = value
        End Set
    End Property

    Public Property SKU() As Integer
        Get
            Return Me._sku
        End Get
        Set(ByVal value As Integer)
            Me._sku = value
        End Set
    End Property

    Public Property SequenciaItemPrincipal() As Integer
        Get
            Return Me._sequenciaItemPrincipal
        End Get
        Set(ByVal value As Integer)
            Me._sequenciaItemPrincipal = value
        End Set
    End Property

    Public Property SkuItemPrincipal() As Integer
        Get
            Return Me._skuItemPrincipal
        End Get
        Set(ByVal value As Integer)
            Me._skuItemPrincipal = value
        End Set
    End Property

    Public Property Obrigatorio() As Integer
        Get
            Return Me._obrigatorio
        End Get
        Set(ByVal value As Integer)
            Me._obrigatorio = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the number of rows affected, not the new id_pedido_adicional, or -1 on failure.
    ''' </summary>
    Public Function insereAdicionalPedido(pedidoAdicional As PedidoAdicionais, idMovimento As Integer, idControleMC As Integer) As Integer
        Return insereEditaAdicionalPedidoPrivate(pedidoAdicional, idMovimento, idControleMC)
    End Function
    Private Function insereEditaAdicionalPedidoPrivate(pedidoAdicional As PedidoAdicionais, idMovimento As Integer, idControleMC As Integer) As Integer
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim i As Integer
        Dim sql As String = ""

        cmd.Parameters.AddWithValue("@idPedido", pedidoAdicional.IdPedido)
        cmd.Parameters.AddWithValue("@idAdicional", pedidoAdicional.IdAdicional)
        cmd.Parameters.AddWithValue("@tipo", pedidoAdicional.TipoPedido)
        cmd.Parameters.AddWithValue("@qtd", pedidoAdicional.Qtd)
        cmd.Parameters.AddWithValue("@preco", pedidoAdicional.Preco)
        cmd.Parameters.AddWithValue("@ean", pedidoAdicional.Ean)
        cmd.Parameters.AddWithValue("@sku", pedidoAdicional.SKU)
        cmd.Parameters.AddWithValue("@SequenciaItemPrincipal", pedidoAdicional.SequenciaItemPrincipal)
        cmd.Parameters.AddWithValue("@SkuItemPrincipal", pedidoAdicional.SkuItemPrincipal)
        cmd.Parameters.AddWithValue("@idMovimento", idMovimento)
        cmd.Parameters.AddWithValue("@idControleMC", idControleMC)

        If pedidoAdicional.IdPedidoAdicional = 0 Then
            ' New rows get status 1, the value listaPedidosAdicionaisPrivate filters on, so an
            ' inserted extra is listed at once; data_cadastro comes from the database server clock
            ' through GETDATE().
            sql = "INSERT INTO mister_pedidos_adicionais (id_pedido, tipo_pedido, id_adicional, qtd, preco_adicional, status, ean, sku, data_cadastro, sequencia_item_principal, sku_item_principal, id_movimento, controle_mc) values("
            sql &= "@idPedido, @tipo, @idAdicional, @qtd, @preco, 1, @ean, @sku, GETDATE(), @SequenciaItemPrincipal, @SkuItemPrincipal, @idMovimento, @idControleMC)"
        Else
            cmd.Parameters.AddWithValue("@id", pedidoAdicional.IdPedidoAdicional)
            sql = "UPDATE mister_pedidos_adicionais SET preco_adicional =@preco, qtd =@qtd WHERE id_pedido_adicional =@id"
        End If

        ' Close in Finally runs on success and failure alike; -1 lets callers tell an exception
        ' apart from an update that matched 0 rows.
        Try
            conn.Open()
            cmd.CommandText = sql
            i = cmd.ExecuteNonQuery
        Catch xe As Exception
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("AO INSERIR ADICIONAIS" + vbNewLine + xe.ToString)
            i = -1
        Finally
            conn.Close()
        End Try

        Return i
    End Function
    Public Function listaPedidosAdicionais(idPedido As Integer, tipoPedido As String, ean As String, sku As Integer, sequenciaItemPrincipal As Integer, skuItemPrincipal As Integer, idControleMC As Integer) As List(Of PedidoAdicionais)
        Return listaPedidosAdicionaisPrivate(idPedido, tipoPedido, ean, sku, sequenciaItemPrincipal, skuItemPrincipal, idControleMC)
    End Function
    Private Function listaPedidosAdicionaisPrivate(idPedido As Integer, tipoPedido As String, ean As String, sku As Integer, sequenciaItemPrincipal As Integer, skuItemPrincipal As Integer, idControleMC As Integer) As List(Of PedidoAdicionais)
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim lista As New List(Of PedidoAdicionais)
        Dim sql As String
        Dim dr As SqlDataReader

        sql = "SELECT * FROM mister_pedidos_adicionais a "
        sql &= "INNER JOIN mister_produtos b ON a.sku = b.sku "
        ' 1=1 lets every optional condition below be appended with a leading And, whether or not
        ' an earlier one was added.
        sql &= "WHERE 1=1 And a.status =1 "

        If idPedido > 0 Then
            cmd.Parameters.AddWithValue("@idPedido", idPedido)
            sql &= "And a.id_pedido =@idPedido "
        End If
        ' In Visual Basic a Nothing string compares equal to "", so Nothing also skips this filter
        ' and the ean filter below.
        If tipoPedido <> "" Then
            cmd.Parameters.AddWithValue("@tipoPedido", tipoPedido)
            sql &= "And a.tipo_pedido =@tipoPedido "
        End If
        If ean <> "" Then
            cmd.Parameters.AddWithValue("@ean", ean)
            sql &= "And a.ean =@ean "
        End If
        If sku > 0 Then
            cmd.Parameters.AddWithValue("@sku", sku)
            sql &= "And a.sku =@sku "
        End If
        If sequenciaItemPrincipal > 0 Then
            cmd.Parameters.AddWithValue("@sequenciaItemPrincipal", sequenciaItemPrincipal)
            sql &= "And a.sequencia_item_principal =@sequenciaItemPrincipal "
        End If
        If skuItemPrincipal > 0 Then
            cmd.Parameters.AddWithValue("@skuItemPrincipal", skuItemPrincipal)
            sql &= "And a.sku_item_principal =@skuItemPrincipal "
        End If
        If idControleMC > 0 Then
            cmd.Parameters.AddWithValue("@idControleMC", idControleMC)
            sql &= "And a.controle_mc =@idControleMC "
        End If

        sql &= "ORDER BY id_pedido_adicional ASC "

        Try
            conn.Open()
            cmd.CommandText = sql
            dr = cmd.ExecuteReader
            While dr.Read
                Dim pa As New PedidoAdicionais
                ' Values pass through ToString and are converted back to Integer implicitly; a
                ' NULL in id_pedido, id_pedido_adicional, sku or sku_item_principal becomes "",
                ' the conversion throws, and the Catch returns an empty list.
                pa.IdPedido = dr("id_pedido").ToString
                pa.IdPedidoAdicional = dr("id_pedido_adicional").ToString
                ' A NULL price gives "" from ToString, which is not numeric, so Preco becomes 0; a
                ' numeric price is formatted to 2 decimals and converted back to Decimal.
                pa.Preco = FormatNumber(IIf(IsNumeric(dr("preco_adicional").ToString), dr("preco_adicional").ToString, 0), 2)
                pa.Qtd = IIf(IsNumeric(dr("qtd").ToString), dr("qtd").ToString, 0)
                ' A quantity that is 0, NULL or non-numeric is read as 1, so every listed extra
                ' counts at least once.
                If pa.Qtd = 0 Then
                    pa.Qtd = 1
                End If
                pa.TipoPedido = dr("tipo_pedido").ToString
                pa.NomeAdicional = dr("nome_produto").ToString
                pa.SequenciaItemPrincipal = IIf(IsNumeric(dr("sequencia_item_principal").ToString), dr("sequencia_item_principal").ToString, 0)
                pa.Ean = dr("ean").ToString
                pa.SKU = dr("sku").ToString
                pa.SkuItemPrincipal = dr("sku_item_principal").ToString
                lista.Add(New PedidoAdicionais(pa))
            End While
        Catch xe As Exception
            ' Rows read before the failure are discarded and nothing is logged, so an error and a
            ' query with no matches both yield an empty list.
            lista.Clear()
        Finally
            conn.Close()
        End Try

        Return lista
    End Function
    Public Function atualizaMovimentoItensDelivery(idDelivery As Integer, idMovimento As Integer)
        Return atualizaMovimentoItensDeliveryPrivate(idDelivery, idMovimento)
    End Function
    ''' <summary>
    ''' Sets id_movimento on every 'DL' extra of delivery order idDelivery, whatever its item. No
    ''' return type is declared, so the row count, or -1 after logging, comes back as Object.
    ''' </summary>
    Private Function atualizaMovimentoItensDeliveryPrivate(idDelivery As Integer, idMovimento As Integer)
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim i As Integer
        Dim sql As String = ""

        cmd.Parameters.AddWithValue("@idDelivery", idDelivery)
        cmd.Parameters.AddWithValue("@idMovimento", idMovimento)

        sql = "UPDATE mister_pedidos_adicionais SET id_movimento =@idMovimento WHERE id_pedido =@idDelivery And tipo_pedido ='DL'"

        Try
            conn.Open()
            cmd.CommandText = sql
            i = cmd.ExecuteNonQuery
        Catch xe As Exception
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("AO ATUALIZAR MOVIMENTO NOS ADICIONAIS DOS ITENS DO DELIVERY" + vbNewLine + xe.ToString)
            i = -1
        Finally
            conn.Close()
        End Try

        Return i
    End Function
    Public Function excluiAdicionaisItemDelivery(idPedido As Integer, sequenciaItemPrincipal As Integer) As Integer
        Return excluiAdicionaisItemDeliveryPrivate(idPedido, sequenciaItemPrincipal)
    End Function
    ''' <summary>
    ''' Deletes the extras of one item of a delivery order, as pedidoDelivery.excluiItensPedido
    ''' deletes the item. Returns the rows deleted, or -1 after the error has been logged.
    ''' </summary>
    Private Function excluiAdicionaisItemDeliveryPrivate(idPedido As Integer, sequenciaItemPrincipal As Integer) As Integer
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim i As Integer
        cmd.Parameters.AddWithValue("@idPedido", idPedido)
        cmd.Parameters.AddWithValue("@sequencia", sequenciaItemPrincipal)
        Try
            conn.Open()
            ' Extras of other items of the same order, and rows of other order types, stay in
            ' place; 0 is a normal result for an item without extras.
            cmd.CommandText = "DELETE FROM mister_pedidos_adicionais WHERE id_pedido =@idPedido AND tipo_pedido ='DL' AND sequencia_item_principal =@sequencia"
            i = cmd.ExecuteNonQuery
        Catch xe As Exception
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("AO EXCLUIR ADICIONAIS DO ITEM DO DELIVERY" + vbNewLine + xe.ToString)
            i = -1
        Finally
            conn.Close()
        End Try
        Return i
    End Function
End Class
