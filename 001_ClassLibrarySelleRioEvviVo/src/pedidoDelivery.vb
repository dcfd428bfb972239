' Stores, lists, prints and moves delivery orders through their states on SQL Server, and the same
' class serves as both the order record and its data access object. Each public method hands off
' to a private twin. That twin builds parameterized SQL on the inherited conn, opens the
' connection and closes it in Finally. On an exception it logs through gravaLogLocal and returns
' -1 or an empty list instead of throwing. The methods write these states: insereEditaPedido
' creates an order with status_pedido 1 and 'ESPERA'; atualizaEntregadorDelivery sets SAIU,
' atualizaChegadaDelivery sets VOLTOU and estorna_SAIDA_CHEGADA_ENTREGADOR goes back to ESPERA;
' registraPagamentoDelivery sets 4, excluiPedido sets 3 and alteraStatusDeliveryEstorno goes back
' to 1. listaPedidos reads orders back with their totals and phones, and
' imprimeDeliverySaidaEntrega builds the ticket from one of them. Every method opens the same
' conn, so calls must run one after another and never while another holds it open.
Imports System.Data.SqlClient

''' <summary>
''' An instance either carries one order's fields, filled by listaPedidos or by the caller before
''' insereEditaPedido, or serves only as the object whose methods are called.
''' </summary>
Public Class pedidoDelivery
    Inherits acessaDadosBD
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Copies every property of ped one by one. All of them are value types or String, so the copy
    ''' shares nothing mutable with ped. listaPedidos adds such a copy of each row object to its
    ''' result.
    ''' </summary>
    Public Sub New(ByVal ped As pedidoDelivery)
        IdPedido = ped.IdPedido
        IdCliente = ped.IdCliente
        ValorTaxaEntrega = ped.ValorTaxaEntrega
        DataPedido = ped.DataPedido
        StatusPedido = ped.StatusPedido
        PontoReferencia = ped.PontoReferencia
        ValorTroco = ped.ValorTroco
        IdEntregador = ped.IdEntregador
        NomeCliente = ped.NomeCliente
        Telefone = ped.Telefone
        Balcao = ped.Balcao
        FormaPagamentoNomePadrao = ped.FormaPagamentoNomePadrao
        DataSaidaEntrega = ped.DataSaidaEntrega
        DataChegadaEntrega = ped.DataChegadaEntrega
        DataConcluido = ped.DataConcluido
        TimerEntrega = ped.TimerEntrega
        DataEntregaProgramada = ped.DataEntregaProgramada
        HoraEntregaProgramada = ped.HoraEntregaProgramada
        TotalPedido = ped.TotalPedido
        AgendadoPara = ped.AgendadoPara
        PagamentoFidelidadeIndependente = ped.PagamentoFidelidadeIndependente
        StatusEntrega = ped.StatusEntrega
        TotalProdutos = ped.TotalProdutos
        DescricaoHorariosEntrega = ped.DescricaoHorariosEntrega
        Desconto = ped.Desconto
        IdBandeiraCartaoPagamento = ped.IdBandeiraCartaoPagamento
        NomeBandeiraCartaoPagamento = ped.NomeBandeiraCartaoPagamento
        TotalAdicionais = ped.TotalAdicionais
        DataTimeEntrega = ped.DataTimeEntrega
        IdParceiroDesconto = ped.IdParceiroDesconto
        CodigoDescontoParceiro = ped.CodigoDescontoParceiro
        TelefoneImpressao = ped.TelefoneImpressao
        hub_delivery_numero = ped.hub_delivery_numero
        hub_delivery_order_id = ped.hub_delivery_order_id
        envia_pedido_confirmado = ped.envia_pedido_confirmado
        envia_pedido_deletado = ped.envia_pedido_deletado
        envia_pedido_concluido = ped.envia_pedido_concluido
        envia_pedido_status_final = ped.envia_pedido_status_final
        envia_pedido_referencia = ped.envia_pedido_referencia
        envia_pedido_origem = ped.envia_pedido_origem
        envia_pedido_literal = ped.envia_pedido_literal
        envia_data_pedido = ped.envia_data_pedido
        envia_pedido_confirmado = ped.envia_pedido_confirmado
        envia_pedido_deletado = ped.envia_pedido_deletado
        envia_pedido_concluido = ped.envia_pedido_concluido
        envia_pedido_status_final = ped.envia_pedido_status_final
        envia_pedido_referencia = ped.envia_pedido_referencia
        envia_pedido_origem = ped.envia_pedido_origem
        envia_pedido_literal = ped.envia_pedido_literal
        envia_data_pedido = ped.envia_data_pedido
    End Sub
    Property envia_data_pedido As DateTime
    Property envia_pedido_literal As String
    Property envia_pedido_origem As Integer
    Property envia_pedido_referencia As String
    ''' <summary>
    ''' listaPedidos stores the column value here and shortens NOVO_PEDIDO, CONFIRMADO_PEDIDO,
    ''' DELETADO_PEDIDO and CONCLUIDO_PEDIDO to NOVO, CONFIRMADO, CANCELADO and CONCLUIDO; any other
    ''' text is kept as read.
    ''' </summary>
    Property envia_pedido_status_final As String

    Property envia_pedido_concluido As Integer
    Property envia_pedido_deletado As Integer
    Property envia_pedido_confirmado As Integer

    Public Property IdPedido() As Integer
    Public Property IdCliente() As Integer
    Public Property ValorTaxaEntrega() As Decimal
    Public Property DataPedido() As Date
    Public Property StatusPedido() As Integer
    Public Property ValorTroco() As Decimal
    Public Property PontoReferencia() As String
    ''' <summary>
    ''' Held as text. listaPedidos stores "0" when the column is not numeric, and the ticket
    ''' printout compares this value numerically with 0, so it must stay numeric text.
    ''' </summary>
    Public Property IdEntregador() As String
    Public Property NomeCliente() As String
    Public Property Telefone() As String
    ''' <summary>
    ''' Holds the text of the column as read, and the printout tests it against "True" and "False".
    ''' An order reads as pickup only for "True", and the address block appears only for "False".
    ''' </summary>
    Public Property Balcao() As String
    Public Property FormaPagamentoNomePadrao() As String
    ''' <summary>
    ''' These times are the reader's text of the columns, empty for NULL. TimerEntrega parses them
    ''' with IsDate and CDate.
    ''' </summary>
    Public Property DataSaidaEntrega() As String
    Public Property DataChegadaEntrega() As String
    Public Property DataConcluido() As String
    Public Property TimerEntrega() As String
    ''' <summary>
    ''' A day and month as "dd/MM" text with no year. insereEditaPedido splits it on "/", and the
    ''' scheduled-orders filter in listaPedidos appends the year of data_pedido to it.
    ''' </summary>
    Public Property DataEntregaProgramada() As String
    Public Property HoraEntregaProgramada() As String
    Public Property TotalPedido() As Double
    Public Property AgendadoPara() As String
    Public Property PagamentoFidelidadeIndependente() As Integer
    Public Property StatusEntrega() As String
    Public Property TotalProdutos() As Double
    Public Property DescricaoHorariosEntrega() As String
    Public Property Desconto() As Double
    Public Property IdBandeiraCartaoPagamento() As Integer
    Public Property NomeBandeiraCartaoPagamento() As String
    Public Property TotalAdicionais() As Double
    Public Property DataTimeEntrega() As DateTime

    Public Property IdParceiroDesconto() As String
    Public Property CodigoDescontoParceiro() As String
    Public Property TelefoneImpressao() As String

    Public Property hub_delivery_numero() As String
    Public Property hub_delivery_order_id() As String

    ''' <summary>
    ''' Returns the new id for an insert, the same IdPedido for an update, or -1 on failure. The
    ''' operator, cash session, card brand, movement and partner discount come from the arguments
    ''' and not from ped.
    ''' </summary>
    Public Function insereEditaPedido(ByVal ped As pedidoDelivery, ByVal idOperador As Integer, ByVal idAberturaFechamento As Integer, ByVal idBandeiraPagamento As Integer, ByVal nomeBandeiraPagamento As String, ByVal idMovimento As Integer, ByVal envia_pedido_origem As Integer, ByVal idParceiroDesconto As Integer, ByVal codigoDescontoParceiro As String) As Integer
        Return insereEditaPedidoPrivate(ped, idOperador, idAberturaFechamento, idBandeiraPagamento, nomeBandeiraPagamento, idMovimento, envia_pedido_origem, idParceiroDesconto, codigoDescontoParceiro)
    End Function
    ''' <summary>
    ''' The order of steps is: bind every parameter, turn a scheduled "dd/MM" into a full timestamp,
    ''' choose INSERT or UPDATE from ped.IdPedido, then execute. Only the execution sits inside Try.
    ''' </summary>
    Private Function insereEditaPedidoPrivate(ByVal ped As pedidoDelivery, ByVal idOperador As Integer, ByVal idAberturaFechamento As Integer, ByVal idBandeiraPagamento As Integer, ByVal nomeBandeiraPagamento As String, ByVal idMovimento As Integer, ByVal envia_pedido_origem As Integer, ByVal idParceiroDesconto As Integer, ByVal codigoDescontoParceiro As String) As Integer
        Dim cmdGravaPedido As SqlClient.SqlCommand = conn.CreateCommand
        Dim sql As String = ""
        cmdGravaPedido.Parameters.AddWithValue("@idCliente", ped.IdCliente)
        cmdGravaPedido.Parameters.AddWithValue("@idPedido", ped.IdPedido)
        cmdGravaPedido.Parameters.AddWithValue("@taxaEntrega", ped.ValorTaxaEntrega)
        cmdGravaPedido.Parameters.AddWithValue("@pontoref", ped.PontoReferencia)
        cmdGravaPedido.Parameters.AddWithValue("@valorTroco", ped.ValorTroco)
        cmdGravaPedido.Parameters.AddWithValue("@entregador", ped.IdEntregador)
        cmdGravaPedido.Parameters.AddWithValue("@balcao", ped.Balcao)
        cmdGravaPedido.Parameters.AddWithValue("@FormaPagamentoNomePadrao", ped.FormaPagamentoNomePadrao)
        cmdGravaPedido.Parameters.AddWithValue("@dataEntregaProgramada", ped.DataEntregaProgramada)
        cmdGravaPedido.Parameters.AddWithValue("@horaEntregaProgramada", ped.HoraEntregaProgramada)
        cmdGravaPedido.Parameters.AddWithValue("@Desconto", ped.Desconto)
        cmdGravaPedido.Parameters.AddWithValue("@idOperador", idOperador)
        cmdGravaPedido.Parameters.AddWithValue("@idAberturaFechamento", idAberturaFechamento)
        cmdGravaPedido.Parameters.AddWithValue("@idBandeiraPagamento", idBandeiraPagamento)
        ' A null card-brand name is stored as an empty string.
        cmdGravaPedido.Parameters.AddWithValue("@nomeBandeiraPagamento", IIf(nomeBandeiraPagamento Is Nothing, "", nomeBandeiraPagamento))
        cmdGravaPedido.Parameters.AddWithValue("@idMovimento", idMovimento)
        cmdGravaPedido.Parameters.AddWithValue("@idParceiroDesconto", idParceiroDesconto)
        cmdGravaPedido.Parameters.AddWithValue("@codigoDescontoParceiro", codigoDescontoParceiro)
        cmdGravaPedido.Parameters.AddWithValue("@TelefoneImpressao", ped.TelefoneImpressao)
        ' Receives SCOPE_IDENTITY() from the INSERT batch. The UPDATE text does not assign it.
        cmdGravaPedido.Parameters.AddWithValue("@id", 0).Direction = ParameterDirection.Output

        Dim result As Integer

        Dim fieldDataPedido As String = ""
        ' The split below runs before the Try, so DataEntregaProgramada must hold at least "d/M".
        ' Text without a "/" throws to the caller instead of returning -1.
        If Not ped.DataEntregaProgramada = "" Then
            Dim dia As Integer = ped.DataEntregaProgramada.Split("/")(0)
            Dim mes As Integer = ped.DataEntregaProgramada.Split("/")(1)
            Dim ano As String = Date.Now.Year

            ' The year defaults to the current one. A later month takes the year of now plus the
            ' month gap, which stays the current year for any month up to 12. An earlier month
            ' takes the next year.
            If mes > Date.Now.Month Then
                Dim qtdM = mes - Date.Now.Month
                ano = Date.Now.AddMonths(qtdM).Year
            ElseIf mes < Date.Now.Month Then
                ano = Date.Now.AddYears(1).Year
            End If
            ' Builds year-month-day with no zero padding plus the current short time. For example,
            ' "05/03" at 19:30 in the current year gives "<year>-3-5 19:30". The value goes
            ' straight into the SQL text as a quoted literal, so the server has to read it in that
            ' form.
            fieldDataPedido = ano & "-" & mes & "-" & dia & " " & Date.Now.ToShortTimeString
        End If
        ' An IdPedido of 0 inserts and a positive one updates. A negative id leaves sql empty, so
        ' execution throws inside the Try and the method returns -1.
        If ped.IdPedido = 0 Then
            sql = "INSERT INTO delivery_pedidos(id_cliente, valor_taxa_entrega, data_pedido, status_pedido, "
            sql += "ponto_referencia, valor_troco_solicitado, id_entregador, balcao, forma_pagamento, "
            sql += "status_concluido, data_entrega_programada, hora_entrega_programada, "
            sql += "data_registro_pedido_bd, status_entrega, desconto, id_operador_caixa, id_abertura_fechamento_caixa, "
            sql += "id_bandeira_pagamento, nome_bandeira_pagamento, id_movimento, id_parceiro_desconto, codigo_parceiro_desconto, telefone_impressao) "
            sql += "values("
            ' A scheduled order takes the computed timestamp as data_pedido, and any other order
            ' takes the server clock.
            sql += "@idCliente, @taxaEntrega, " & IIf(Not fieldDataPedido = "", "'" & fieldDataPedido & "'", "GETDATE()") & ", 1, @pontoref, "
            sql += "@valorTroco, @entregador, @balcao, "
            sql += "@FormaPagamentoNomePadrao, 1, @dataEntregaProgramada, @horaEntregaProgramada, "
            ' A new order starts with status_pedido 1, status_concluido 1 and status_entrega
            ' 'ESPERA'. data_registro_pedido_bd always records the real insertion time, even when
            ' data_pedido is scheduled ahead.
            sql += "GETDATE(), 'ESPERA', @desconto, @idOperador, @idAberturaFechamento, @idBandeiraPagamento, @nomeBandeiraPagamento, @idMovimento, @idParceiroDesconto, @codigoDescontoParceiro, @TelefoneImpressao) SET @id = SCOPE_IDENTITY()"
        Else
            If ped.IdPedido > 0 Then
                ' The update rewrites the customer, fee, schedule, driver, payment and discount
                ' fields and stamps ultima_data_alteracao. Status fields, operator, cash session
                ' and movement are left as they are.
                sql = "UPDATE delivery_pedidos SET id_cliente =@idCliente, valor_taxa_entrega =@taxaEntrega, "
                sql += "ponto_referencia =@pontoref, valor_troco_solicitado =@valorTroco, "
                sql += "data_entrega_programada =@dataEntregaProgramada, hora_entrega_programada =@horaEntregaProgramada, "
                sql += "id_entregador =@entregador, ultima_data_alteracao =GETDATE(), balcao =@balcao, forma_pagamento =@FormaPagamentoNomePadrao, "
                sql += "desconto =@Desconto, id_bandeira_pagamento =@idBandeiraPagamento, nome_bandeira_pagamento =@nomeBandeiraPagamento, "
                sql += "id_parceiro_desconto =@idParceiroDesconto, codigo_parceiro_desconto =@codigoDescontoParceiro, telefone_impressao =@TelefoneImpressao "
                ' data_pedido moves only when a schedule is given. Clearing the schedule leaves
                ' the earlier data_pedido in place.
                If Not fieldDataPedido = "" Then
                    sql += ", data_pedido ='" & fieldDataPedido & "' "
                End If
                sql += "WHERE id_pedido_delivery =@idPedido"
            End If
        End If

        Try
            conn.Open()
            cmdGravaPedido.CommandText = sql
            ' The rows-affected count is kept only until the @id check below replaces it.
            result = cmdGravaPedido.ExecuteNonQuery

            ' After an INSERT this holds the new identity. When it comes back DBNull, as after the
            ' UPDATE, the caller gets the id it passed in.
            If Not IsDBNull(cmdGravaPedido.Parameters("@id").Value) Then
                result = cmdGravaPedido.Parameters("@id").Value
            Else
                result = ped.IdPedido
            End If

        Catch e As Exception
            ' Any error while opening or executing returns -1, including an empty command text
            ' from a negative IdPedido.
            result = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(e.ToString)
        Finally
            conn.Close()
        End Try

        Return result

    End Function
    ''' <summary>
    ''' Each filter argument is skipped when it is empty, "0" or 0, as each check below defines, so
    ''' passing all defaults lists every order joined with its customer.
    ''' </summary>
    Public Function listaPedidos(ByVal idPedido As Integer, ByVal statusIN As String, ByVal dataDeEmissao As String, ByVal dataAteEmissao As String, ByVal statusConcluido As Integer, ByVal dataPagamentoDe As String, ByVal dataPagamentoAte As String, ByVal idEntregador As Integer, ByVal diaMesEntregaFormato_IGUAL_ddMM As String, ByVal statusEntrega As String, ByVal dataAgendamento As String, ByVal listaPedidoAgendadosFuturos_e_do_DIA As String, ByVal dataSaidaEntregadorDe As String, ByVal dataSaidaEntregadorAte As String, ByVal idMovimento As Integer, ByVal origemEnviaPedido As Integer, ByVal referenciaEnviaPedido As String) As List(Of pedidoDelivery)
        Return listaPedidosPrivate(idPedido, statusIN, dataDeEmissao, dataAteEmissao, statusConcluido, dataPagamentoDe, dataPagamentoAte, idEntregador, diaMesEntregaFormato_IGUAL_ddMM, statusEntrega, dataAgendamento, listaPedidoAgendadosFuturos_e_do_DIA, dataSaidaEntregadorDe, dataSaidaEntregadorAte, idMovimento, origemEnviaPedido, referenciaEnviaPedido)
    End Function
    ''' <summary>
    ''' Builds one SELECT with "WHERE 1=1", so each active filter can add its own "AND ..." clause
    ''' with a bound parameter. It then reads every row into a new pedidoDelivery, newest
    ''' data_pedido first.
    ''' </summary>
    Private Function listaPedidosPrivate(ByVal idPedido As Integer, ByVal statusIN As String, ByVal dataDeEmissao As String, ByVal dataAteEmissao As String, ByVal statusConcluido As Integer, ByVal dataPagamentoDe As String, ByVal dataPagamentoAte As String, ByVal idEntregador As Integer, ByVal diaMesEntregaFormato_IGUAL_ddMM As String, ByVal statusEntrega As String, ByVal dataAgendamento As String, ByVal listaPedidoAgendadosFuturos_e_do_DIA As String, ByVal dataSaidaEntregadorDe As String, ByVal dataSaidaEntregadorAte As String, ByVal idMovimento As Integer, ByVal origemEnviaPedido As Integer, ByVal referenciaEnviaPedido As String) As List(Of pedidoDelivery)
        Dim retorno As List(Of pedidoDelivery)
        Dim cmdPedidos As SqlClient.SqlCommand = conn.CreateCommand
        Dim readerPedido As SqlClient.SqlDataReader
        Dim sql As String
        Dim lista As New List(Of pedidoDelivery)

        ' The three correlated subqueries add per-order values that listaPedidos uses below: the
        ' items total, the extras total and the number of unconfirmed FIDELIDADE payments.
        sql = "SELECT *, "
        sql += "(SELECT SUM(itens.qtd*itens.preco) FROM delivery_pedidos_itens itens WHERE itens.id_pedido_delivery =tab1.id_pedido_delivery) AS TOTALPRODUTOS, "
        ' An extra with qtd 0 counts once, so qtd 0 at price 3 adds 3 and qtd 2 at price 3 adds 6.
        ' The ticket printout applies the same rule.
        sql += "(SELECT SUM((CASE WHEN tabAdic.qtd =0 THEN 1 ELSE tabAdic.qtd END)*tabAdic.preco_adicional) FROM mister_pedidos_adicionais tabAdic WHERE tabAdic.id_pedido =tab1.id_pedido_delivery AND tipo_pedido ='DL') AS TOTALADICIONAIS, "
        ' An order counts here until confirmaPagamentoFidelidadeDelivery sets
        ' pagamento_fidelidade_confirmado to 1 on its FIDELIDADE row.
        sql += "(SELECT COUNT(*) FROM mister_pedidos_finalizadoras_pagamento WHERE id_pedido = tab1.id_pedido_delivery AND finalizadora_pagamento_nome ='FIDELIDADE' AND tp_pedido ='DL' AND (pagamento_fidelidade_confirmado =0 OR pagamento_fidelidade_confirmado IS NULL)) AS PAGAMENTOFIDELIDADEPENDENTE "
        ' The INNER JOIN drops orders whose id_cliente has no row in delivery_clientes.
        sql += "FROM delivery_pedidos tab1 INNER JOIN delivery_clientes tab2 ON tab1.id_cliente = tab2.id_cliente_delivery WHERE 1=1 "

        If idPedido > 0 Then
            cmdPedidos.Parameters.AddWithValue("@idPedido", idPedido)
            sql += "AND tab1.id_pedido_delivery =@idPedido "
        End If
        ' statusIN is a comma list, and "" or "0" means no status filter.
        If Not statusIN = "" And Not statusIN = "0" Then
            Dim listaParametrosStatus As New List(Of String)
            Dim contadorStatus As Integer = 0
            For Each status As String In statusIN.Split(","c)
                ' Each value is trimmed of spaces and single quotes and bound to its own numbered
                ' parameter. For example, "'1', '4'" becomes @statusIN0 = "1" and @statusIN1 =
                ' "4", giving IN(@statusIN0,@statusIN1).
                cmdPedidos.Parameters.AddWithValue("@statusIN" & contadorStatus, status.Trim.Trim("'"c))
                listaParametrosStatus.Add("@statusIN" & contadorStatus)
                contadorStatus += 1
            Next
            sql += "AND tab1.status_pedido IN(" & String.Join(",", listaParametrosStatus) & ") "
        End If
        If statusConcluido > 0 Then
            cmdPedidos.Parameters.AddWithValue("@statusConcluido", statusConcluido)
            sql += "AND status_concluido =@statusConcluido "
        End If
        ' Date bounds are parsed as dd/MM/yyyy (style 103), with their time of day.
        If Not dataDeEmissao = "" Then
            cmdPedidos.Parameters.AddWithValue("@dataDeEmissao", dataDeEmissao)
            sql += "AND tab1.data_pedido >= CONVERT(datetime, @dataDeEmissao, 103) "
        End If
        If Not dataAteEmissao = "" Then
            cmdPedidos.Parameters.AddWithValue("@dataAteEmissao", dataAteEmissao)
            sql += "AND tab1.data_pedido <= CONVERT(datetime, @dataAteEmissao, 103) "
        End If
        If Not dataPagamentoDe = "" Then
            cmdPedidos.Parameters.AddWithValue("@dataPagamentoDe", dataPagamentoDe)
            sql += "AND tab1.data_pagamento >= CONVERT(datetime, @dataPagamentoDe, 103) "
        End If
        If Not dataPagamentoAte = "" Then
            cmdPedidos.Parameters.AddWithValue("@dataPagamentoAte", dataPagamentoAte)
            sql += "AND tab1.data_pagamento <= CONVERT(datetime, @dataPagamentoAte, 103) "
        End If
        If idEntregador > 0 Then
            cmdPedidos.Parameters.AddWithValue("@idEntregador", idEntregador)
            sql += "AND tab1.id_entregador =@idEntregador "
        End If

        ' The argument must match the stored "dd/MM" text exactly, for example "05/03" and not
        ' "5/3".
        If Not diaMesEntregaFormato_IGUAL_ddMM = "" Then
            cmdPedidos.Parameters.AddWithValue("@diaMesEntrega", diaMesEntregaFormato_IGUAL_ddMM)
            sql += "AND tab1.data_entrega_programada =@diaMesEntrega "
        End If
        If listaPedidoAgendadosFuturos_e_do_DIA = "1" Then
            ' Adds the year of data_pedido to the "dd/MM" schedule and parses the result as
            ' dd/MM/yyyy. Rows that fail to parse get NULL from TRY_CONVERT and drop out, and the
            ' rest must fall on today or later.
            sql += "AND tab1.data_entrega_programada <>'' AND tab1.data_entrega_programada IS NOT NULL AND TRY_CONVERT(DATETIME,TRY_CONVERT(VARCHAR(11),(tab1.data_entrega_programada+'/'+TRY_CONVERT(VARCHAR,YEAR(tab1.data_pedido)))),103) >= CONVERT(DATE, GETDATE()) "
        End If

        If Not statusEntrega = "TODOS" And Not statusEntrega = "" Then
            cmdPedidos.Parameters.AddWithValue("@statusEntrega", statusEntrega)
            sql += "AND tab1.status_entrega =@statusEntrega "
        End If
        If Not dataAgendamento = "" Then
            cmdPedidos.Parameters.AddWithValue("@dataAgendamento", dataAgendamento)
            sql += "AND tab1.data_entrega_programada =@dataAgendamento "
        End If
        ' A dispatch bound matches on either the order date or the departure date.
        If Not dataSaidaEntregadorDe = "" Then
            cmdPedidos.Parameters.AddWithValue("@dataSaidaEntregadorDe", dataSaidaEntregadorDe)
            sql += "AND (tab1.data_pedido >= CONVERT(datetime, @dataSaidaEntregadorDe, 103) OR tab1.data_saida_entrega >= CONVERT(datetime, @dataSaidaEntregadorDe, 103)) "

        End If
        If Not dataSaidaEntregadorAte = "" Then
            cmdPedidos.Parameters.AddWithValue("@dataSaidaEntregadorAte", dataSaidaEntregadorAte)
            sql += "AND (tab1.data_pedido <= CONVERT(datetime, @dataSaidaEntregadorAte, 103) OR tab1.data_saida_entrega <= CONVERT(datetime, @dataSaidaEntregadorAte, 103)) "

        End If
        If idMovimento > 0 Then
            cmdPedidos.Parameters.AddWithValue("@idMovimento", idMovimento)
            sql += "AND tab1.id_movimento =@idMovimento "
        End If
        ' Any positive value filters on envia_pedido_origem = 1. A value of 2, for example, gives
        ' the same filter as 1.
        If origemEnviaPedido > 0 Then
            sql += "AND tab1.envia_pedido_origem = 1 "
        End If
        If Not referenciaEnviaPedido = "" Then
            cmdPedidos.Parameters.AddWithValue("@id_referencia_envia_pedido", referenciaEnviaPedido)
            sql += "AND tab1.id_referencia_envia_pedido =@id_referencia_envia_pedido "
        End If

        ' Sorting by data_pedido puts scheduled orders, whose data_pedido lies ahead, above
        ' today's orders.
        sql += "ORDER BY tab1.data_pedido DESC"

        Try
            conn.Open()
            cmdPedidos.CommandText = sql
            ' Any failure from here through the loop empties the list, so a caller sees an error
            ' the same way as no matches.
            readerPedido = cmdPedidos.ExecuteReader

            While readerPedido.Read

                Dim pedido As New pedidoDelivery

                ' Option Strict is off, so column text converts to each property's type as it is
                ' assigned. A non-numeric value in a numeric column throws and empties the whole
                ' result.
                pedido.IdPedido = readerPedido("id_pedido_delivery").ToString
                pedido.IdCliente = readerPedido("id_cliente").ToString
                pedido.ValorTaxaEntrega = readerPedido("valor_taxa_entrega").ToString
                Dim fieldDataPedido As String = IIf(Not IsNothing(readerPedido("data_pedido")), readerPedido("data_pedido").ToString, "")
                ' The reader returns DBNull for a SQL NULL and never Nothing, so this IIf and the
                ' ones like it always take ToString, which gives an empty string for NULL.
                pedido.DataPedido = IIf(Not IsNothing(readerPedido("data_pedido")), readerPedido("data_pedido").ToString, "")
                pedido.StatusPedido = readerPedido("status_pedido").ToString
                pedido.StatusEntrega = readerPedido("status_entrega").ToString
                pedido.PontoReferencia = readerPedido("ponto_referencia").ToString.ToUpper
                pedido.ValorTroco = readerPedido("valor_troco_solicitado").ToString
                ' A NULL or non-numeric discount becomes 0 so the total below can still be
                ' computed.
                pedido.Desconto = IIf(IsNumeric(readerPedido("desconto").ToString), readerPedido("desconto").ToString, 0)
                ' Stored as "0" when no driver is set, which keeps the numeric driver check in the
                ' printout valid.
                pedido.IdEntregador = IIf(IsNumeric(readerPedido("id_entregador").ToString), readerPedido("id_entregador").ToString, "0")
                pedido.NomeCliente = readerPedido("nome").ToString.ToUpper
                pedido.Balcao = readerPedido("balcao").ToString
                pedido.Telefone = readerPedido("telefone").ToString
                pedido.FormaPagamentoNomePadrao = readerPedido("forma_pagamento").ToString
                pedido.DataSaidaEntrega = IIf(Not IsNothing(readerPedido("data_saida_entrega")), readerPedido("data_saida_entrega").ToString, "")
                pedido.DataChegadaEntrega = IIf(Not IsNothing(readerPedido("data_chegada_entrega")), readerPedido("data_chegada_entrega").ToString, "")
                pedido.DataConcluido = IIf(Not IsNothing(readerPedido("data_concluido")), readerPedido("data_concluido").ToString, "")
                ' The order's times, as the delivery list shows them on a click on its driver, and the
                ' minutes from leaving with the driver to coming back (empty until it is back).
                pedido.DescricaoHorariosEntrega = "PEDIDO: " & pedido.DataPedido & vbNewLine & "SAÍDA: " & pedido.DataSaidaEntrega & vbNewLine & "CHEGADA: " & pedido.DataChegadaEntrega
                pedido.TimerEntrega = ""
                If IsDate(pedido.DataSaidaEntrega) And IsDate(pedido.DataChegadaEntrega) Then
                    ' For example, leaving at 19:05 and returning at 19:47 gives "42".
                    pedido.TimerEntrega = DateDiff(DateInterval.Minute, CDate(pedido.DataSaidaEntrega), CDate(pedido.DataChegadaEntrega))
                End If
                pedido.DataEntregaProgramada = IIf(Not IsNothing(readerPedido("data_entrega_programada")), readerPedido("data_entrega_programada").ToString, "")
                pedido.HoraEntregaProgramada = IIf(Not IsNothing(readerPedido("hora_entrega_programada")), readerPedido("hora_entrega_programada").ToString, "")
                pedido.CodigoDescontoParceiro = readerPedido("codigo_parceiro_desconto").ToString
                pedido.IdParceiroDesconto = readerPedido("id_parceiro_desconto").ToString
                ' The order's total, as its ticket gives it: items, their extras and the fee, less the
                ' discount.
                pedido.TotalProdutos = IIf(IsNumeric(readerPedido("TOTALPRODUTOS").ToString), readerPedido("TOTALPRODUTOS").ToString, 0)
                pedido.TotalAdicionais = IIf(IsNumeric(readerPedido("TOTALADICIONAIS").ToString), readerPedido("TOTALADICIONAIS").ToString, 0)
                ' For example, items 50, extras 6, fee 5 and discount 10 give 51. The subqueries
                ' return NULL for an order with no items or extras, and the checks above turn that
                ' into 0.
                pedido.TotalPedido = pedido.TotalProdutos + pedido.TotalAdicionais + pedido.ValorTaxaEntrega - pedido.Desconto
                ' COUNT(*) never returns NULL, so no numeric check is needed here.
                pedido.PagamentoFidelidadeIndependente = readerPedido("PAGAMENTOFIDELIDADEPENDENTE")
                pedido.IdBandeiraCartaoPagamento = IIf(IsNumeric(readerPedido("id_bandeira_pagamento").ToString), readerPedido("id_bandeira_pagamento").ToString, 0)
                pedido.NomeBandeiraCartaoPagamento = readerPedido("nome_bandeira_pagamento").ToString

                pedido.AgendadoPara = ""
                ' Uses the current year, not the year of data_pedido. For example, "05/03" and
                ' "19:30" become "05/03/<year> 19:30", which a day-first culture shows as "05/03
                ' 19:30". An empty schedule gives text that is not a date, so AgendadoPara stays
                ' empty.
                Dim dataAgendado As String = pedido.DataEntregaProgramada & "/" & Date.Today.Year & " " & pedido.HoraEntregaProgramada
                If IsDate(dataAgendado) Then
                    Dim dt = DateTime.Parse(dataAgendado)
                    pedido.AgendadoPara = dt.ToString("dd/MM HH:mm")
                End If

                pedido.hub_delivery_numero = readerPedido("hub_delivery_numero").ToString
                pedido.hub_delivery_order_id = readerPedido("hub_delivery_order_id").ToString
                pedido.envia_pedido_status_final = readerPedido("envia_pedido_status_final").ToString

                Select Case pedido.envia_pedido_status_final
                    Case "NOVO_PEDIDO"
                        pedido.envia_pedido_status_final = "NOVO"
                    Case "CONFIRMADO_PEDIDO"
                        pedido.envia_pedido_status_final = "CONFIRMADO"
                    Case "DELETADO_PEDIDO"
                        pedido.envia_pedido_status_final = "CANCELADO"
                    Case "CONCLUIDO_PEDIDO"
                        pedido.envia_pedido_status_final = "CONCLUIDO"
                End Select

                Dim listaPhones As New List(Of String)

                ' A phone column is kept only if ExtractNumbers finds something in it, so values
                ' made of separators or blanks are dropped.
                pedido.Telefone = IIf(Not configSistemaPDVSelleRioEvviVo.ExtractNumbers(readerPedido("telefone").ToString) = "", readerPedido("telefone").ToString, "")
                Dim telefone2 As String = IIf(Not configSistemaPDVSelleRioEvviVo.ExtractNumbers(readerPedido("telefone2").ToString) = "", readerPedido("telefone2").ToString, "")
                Dim telefone3 As String = IIf(Not configSistemaPDVSelleRioEvviVo.ExtractNumbers(readerPedido("telefone3").ToString) = "", readerPedido("telefone3").ToString, "")
                Dim telefone4 As String = IIf(Not configSistemaPDVSelleRioEvviVo.ExtractNumbers(readerPedido("telefone4").ToString) = "", readerPedido("telefone4").ToString, "")
                Dim telefone5 As String = IIf(Not configSistemaPDVSelleRioEvviVo.ExtractNumbers(readerPedido("telefone5").ToString) = "", readerPedido("telefone5").ToString, "")
                Dim telefone6 As String = IIf(Not configSistemaPDVSelleRioEvviVo.ExtractNumbers(readerPedido("telefone6").ToString) = "", readerPedido("telefone6").ToString, "")

                If Not pedido.Telefone = "" Then
                    listaPhones.Add(pedido.Telefone)
                End If

                If Not telefone2 = "" Then
                    listaPhones.Add(telefone2)
                End If

                If Not telefone3 = "" Then
                    listaPhones.Add(telefone3)
                End If

                If Not telefone4 = "" Then
                    listaPhones.Add(telefone4)
                End If

                If Not telefone5 = "" Then
                    listaPhones.Add(telefone5)
                End If

                If Not telefone6 = "" Then
                    listaPhones.Add(telefone6)
                End If

                ' A telefone_impressao with content from ExtractNumbers replaces every other phone
                ' on the order.
                If configSistemaPDVSelleRioEvviVo.ExtractNumbers(readerPedido("telefone_impressao").ToString) = "" Then
                    ' The list holds no empty entries, so every key is True. OrderBy is stable, so
                    ' the first kept phone wins in column order from telefone to telefone6. With
                    ' no phone kept, FirstOrDefault returns Nothing.
                    pedido.Telefone = listaPhones.OrderBy(Function(i) Not String.IsNullOrEmpty(i)).FirstOrDefault
                Else
                    pedido.Telefone = readerPedido("telefone_impressao").ToString
                End If

                ' Adds a copy built by the copy constructor rather than the row object itself.
                lista.Add(New pedidoDelivery(pedido))

            End While

            retorno = lista
        Catch e As Exception
            lista.Clear()
            retorno = lista
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(e.ToString)
        Finally
            conn.Close()
        End Try

        Return retorno
    End Function
    Public Function excluiPedido(ByVal idPedido As Integer, ByVal idMovimento As Integer) As Integer
        Return excluiPedidoPrivate(idPedido, idMovimento)
    End Function
    ''' <summary>
    ''' Marks the order deleted (status 3 plus a timestamp) rather than removing the row. It then
    ''' passes the order's items to gravaItesnExcluidosDelivery with the movement id.
    ''' </summary>
    Private Function excluiPedidoPrivate(ByVal idPedido As Integer, ByVal idMovimento As Integer) As Integer
        Dim itens As New pedidoItem
        ' The items are read before the update, on its own open and close of conn, so this list is
        ' still available for the deletion record below.
        Dim listaItens As List(Of pedidoItem) = itens.listaItensPedido(idPedido, "", "", "", "", 0, 0, 0, 0, 0)
        Dim cmdExcluiPedido As SqlClient.SqlCommand = conn.CreateCommand
        Dim sql As String

        sql = "UPDATE delivery_pedidos SET status_pedido =3, data_exclusao =GETDATE() "
        cmdExcluiPedido.Parameters.AddWithValue("@idPedido", idPedido)
        sql += "WHERE id_pedido_delivery =@idPedido"

        Dim result As Integer

        Try
            conn.Open()
            cmdExcluiPedido.CommandText = sql
            result = cmdExcluiPedido.ExecuteNonQuery
        Catch e As Exception
            result = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(e.ToString)
        Finally
            conn.Close()
        End Try

        ' The item record is written only when the order row was found and updated. The method
        ' then returns that call's result instead of the row count.
        If result > 0 Then
            If listaItens.Count > 0 Then
                result = itens.gravaItesnExcluidosDelivery(listaItens, idMovimento)
            End If
        End If

        Return result

    End Function
    Public Function concluiPedido(ByVal idPedido As Integer) As Integer
        Return concluiPedidoPrivate(idPedido)
    End Function
    ''' <summary>
    ''' Sets status_concluido to 2 and stamps data_concluido. Returns the rows affected: 1 for an
    ''' existing order, 0 for an unknown id, or -1 on error.
    ''' </summary>
    Private Function concluiPedidoPrivate(ByVal idPedido As Integer) As Integer
        Dim cmdExcluiPedido As SqlClient.SqlCommand = conn.CreateCommand
        cmdExcluiPedido.Parameters.AddWithValue("@idPedido", idPedido)
        Dim sql As String = "UPDATE delivery_pedidos SET status_concluido =2, data_concluido =GETDATE() WHERE id_pedido_delivery =@idPedido"
        Dim result As Integer
        Try
            conn.Open()
            cmdExcluiPedido.CommandText = sql
            result = cmdExcluiPedido.ExecuteNonQuery
        Catch e As Exception
            result = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(e.ToString)
        Finally
            conn.Close()
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Returns the number of stored item rows for the order, or -1 on error. The printout uses it
    ''' to check the list it was given.
    ''' </summary>
    Private Function listaQtdItensPedido(ByVal idPedido As Integer)
        Dim cmdListaItensPedido As SqlClient.SqlCommand = conn.CreateCommand
        cmdListaItensPedido.Parameters.AddWithValue("@idPedido", idPedido)
        Dim sql As String = "SELECT COUNT(*) FROM delivery_pedidos_itens "
        sql += "WHERE id_pedido_delivery =@idPedido"
        Dim result As Integer
        Try
            conn.Open()
            cmdListaItensPedido.CommandText = sql
            result = cmdListaItensPedido.ExecuteScalar
        Catch e As Exception
            result = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(e.ToString)
        Finally
            conn.Close()
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Prints the ticket on the printers set up for this machine, one pass per configured copy,
    ''' after checking that itens holds as many entries as the database.
    ''' </summary>
    Public Sub imprimeDeliverySaidaEntrega(ByVal pedido As pedidoDelivery, ByVal itens As List(Of pedidoItem))
        imprimeDeliverySaidaEntregaPrivate(pedido, itens)
    End Sub
    Private Sub imprimeDeliverySaidaEntregaPrivate(ByVal pedido As pedidoDelivery, ByVal itens As List(Of pedidoItem))
        ' A -1 from a failed count never equals a list size, so a database error also ends in the
        ' mismatch message below.
        Dim qtdItens As Integer = listaQtdItensPedido(pedido.IdPedido)
        Dim ultimaPosicao As Integer = itens.Count
        ' The configuration is read once per print and supplies the copy counts, store name and
        ' phone, the extras-quantity switch and the per-machine printer list.
        Dim sistema As configSistemaPDVSelleRioEvviVo = New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC
        Dim vias As Integer = 1
        ' FIDELIDADE orders use their own copy count, and every other payment uses the delivery
        ' count.
        If pedido.FormaPagamentoNomePadrao = "FIDELIDADE" Then
            vias = sistema.NumeroViasPagamentoFidelidade
        Else
            vias = sistema.NumeroViasPedidoDelivery
        End If
        If qtdItens = ultimaPosicao Then
            ' The whole ticket text is rebuilt for each copy so the "VIA i de n" line can carry
            ' the copy number.
            For i = 1 To vias

                ' Prefixes such as NOMEFANTASIATT-, TELEFONEDELIVERY- and NUMERODELIVERY- stay in
                ' the text that efetuaImpressaoTermica receives. Keep them when changing a line,
                ' because its format follows them.
                Dim itensImprimir As String = "NOMEFANTASIATT-" & sistema.NomeFantasia & vbNewLine
                If Not configSistemaPDVSelleRioEvviVo.ExtractNumbers(sistema.FoneDeliveryUM) = "" Then
                    itensImprimir &= "TELEFONEDELIVERY-" & sistema.FoneDeliveryUM & vbNewLine
                End If
                itensImprimir &= "NUMERODELIVERY-" & "Pedido: " & pedido.IdPedido & vbNewLine
                If Not pedido.DataEntregaProgramada = "" Then
                    itensImprimir &= "ENTREGAPROGRAMADA-" & "**ENTREGA AGENDADA**" & vbNewLine
                    ' Parses the "dd/MM" text with the current culture. The text carries no year,
                    ' so the current year is used.
                    itensImprimir &= "ENTREGAPROGRAMADA-" & Convert.ToDateTime(pedido.DataEntregaProgramada).ToString("dd/MM/yyyy")
                    If Not pedido.HoraEntregaProgramada = "" Then
                        itensImprimir &= "ENTREGAPROGRAMADA- ÀS " & pedido.HoraEntregaProgramada
                    End If
                    itensImprimir &= vbNewLine
                    itensImprimir &= "------------------------------------" & vbNewLine
                End If
                ' For example, the second of three copies prints "VIA: 2 de 3 - " followed by the
                ' order's short date and time.
                itensImprimir &= "VIA: " & i & " de " & vias & " - "
                itensImprimir &= FormatDateTime(pedido.DataPedido, DateFormat.ShortDate) & "  "
                itensImprimir &= FormatDateTime(pedido.DataPedido, DateFormat.ShortTime) & vbNewLine


                If pedido.Balcao = "True" Then
                    itensImprimir &= "TIPORRETIRA----" & "PEDIDO PARA RETIRAR----" & vbNewLine
                Else
                    itensImprimir &= "TIPORRETIRA----" & "PEDIDO PARA ENTREGA----" & vbNewLine
                End If

                'listagem de clientes
                Dim listaClientes As List(Of cliente)
                Dim daoCliente As New cliente
                ' The customer block is printed only when the lookup returns exactly one customer.
                ' Zero or several matches print no name, address or phone.
                listaClientes = daoCliente.listaClientes(pedido.IdCliente, "", "", "")
                If listaClientes.Count = 1 Then
                    itensImprimir &= configSistemaPDVSelleRioEvviVo.quebraLinhasFormata(listaClientes(0).Nome.ToUpper, "NOMECLIENTEDELIVERY-", 20, 0, 0) & vbNewLine
                    ' The address lines appear only for delivery orders. Empty fields are skipped,
                    ' and each line starts with a fixed-width label.
                    If pedido.Balcao = "False" Then
                        If Not listaClientes(0).Endereco = "" Then
                            itensImprimir &= "ENDEREÇO: " & vbNewLine
                            itensImprimir &= configSistemaPDVSelleRioEvviVo.quebraLinhasFormata(listaClientes(0).Endereco, "", 34, 0, 0)
                        End If
                        If Not listaClientes(0).Numero = "" Then
                            itensImprimir &= "NUMERO:   " & listaClientes(0).Numero & vbNewLine
                        End If
                        If Not listaClientes(0).Bairro = "" Then
                            ' A neighborhood or city name is printed only when its id is set, cut
                            ' to 30 characters.
                            If listaClientes(0).IdBairro > 0 Then
                                itensImprimir &= "BAIRRO:   " & Mid(listaClientes(0).Bairro, 1, 30) & vbNewLine
                            End If
                        End If
                        If Not listaClientes(0).CEP = "" Then
                            itensImprimir &= "CEP:      " & listaClientes(0).CEP & vbNewLine
                        End If
                        If Not listaClientes(0).Cidade = "" Then
                            If listaClientes(0).IdCidade > 0 Then
                                itensImprimir &= "CIDADE:   " & Mid(listaClientes(0).Cidade, 1, 30) & vbNewLine
                            End If
                        End If
                        If Not listaClientes(0).OBS = "" Then
                            itensImprimir &= vbNewLine & "OBS CLIENTE: " & vbNewLine
                            itensImprimir &= configSistemaPDVSelleRioEvviVo.quebraLinhasFormata(listaClientes(0).OBS, "", 34, 0, 0)
                        End If
                        If Not listaClientes(0).PontoReferencia = "" Then
                            itensImprimir &= vbNewLine & "PONTO DE REFERÊNCIA: " & vbNewLine
                            itensImprimir &= configSistemaPDVSelleRioEvviVo.quebraLinhasFormata(listaClientes(0).PontoReferencia, "", 34, 0, 0)
                        End If
                    End If
                    If Not listaClientes(0).Telefone = "" Then
                        itensImprimir &= "FONECLIENTEDELIVERY-" & listaClientes(0).Telefone & vbNewLine
                    End If
                End If

                'listagem dos itens
                itensImprimir &= "----------ITENS DO PEDIDO-----------" & vbNewLine
                Dim subtotalItens As Decimal = 0
                Dim contadorItens As Integer = 1
                Dim imprimeLegendaAsterisco As Boolean = False
                ' Items print in list order, numbered 001, 002 and so on, and their extras are
                ' read from the database one item at a time.
                For Each item As pedidoItem In itens
                    itensImprimir &= "ITEM " & contadorItens.ToString("000") & " CODIGO " & item.EanProduto & vbNewLine
                    Dim fieldItem As String = ""
                    fieldItem &= item.NomeProduto
                    Dim daoAdicionais As New PedidoAdicionais
                    ' Gets the extras stored for this order, item sequence and SKU under type
                    ' "DL".
                    Dim listaAdicionais As List(Of PedidoAdicionais) = daoAdicionais.listaPedidosAdicionais(pedido.IdPedido, "DL", "", 0, item.Item, item.IdSku, 0)
                    If listaAdicionais.Count > 0 Then
                        Dim contadorAdicionais = 0
                        fieldItem &= ", "
                        For Each adic As PedidoAdicionais In listaAdicionais
                            ' Extras go into the ticket subtotal here with the
                            ' quantity-0-counts-once rule. The item's own price is added after the
                            ' loop.
                            subtotalItens += IIf(adic.Qtd = 0, 1, adic.Qtd) * adic.Preco
                            ' The product name already ends in ", " before the first extra, so
                            ' separators are added only from the second extra on. For example:
                            ' "PIZZA, BACON, 2 OVO".
                            If contadorAdicionais = 1 Then
                                fieldItem &= ", "
                            End If
                            ' With the switch at 1, a positive quantity is printed in front of the
                            ' extra's name.
                            If sistema.ImprimeQtdAdicionais = 1 Then
                                If adic.Qtd > 0 Then
                                    fieldItem &= adic.Qtd & " "
                                End If
                            End If

                            fieldItem &= adic.NomeAdicional
                            contadorAdicionais = 1
                        Next
                    End If

                    itensImprimir &= configSistemaPDVSelleRioEvviVo.quebraLinhasFormata(fieldItem, "NOMEITEM-", 25, 0, 0) & vbNewLine
                    ' Fixed-width columns: quantity plus "x" (and "*" when the item has charged
                    ' extras), then the unit price, then the line total. For example, Qtd 2, price
                    ' 20 and TotalAdicionais 6 print "2x*", "20.00" and "46.00" as the current
                    ' culture formats them.
                    itensImprimir &= String.Format("{0,-8} {1,12} {2,12} ", item.Qtd & "x" & IIf(item.TotalAdicionais > 0, "*", ""), FormatNumber(item.PrecoProduto, 2), FormatNumber((item.Qtd * item.PrecoProduto) + item.TotalAdicionais, 2))
                    If item.TotalAdicionais > 0 Then
                        imprimeLegendaAsterisco = True
                    End If
                    ' subtotalItens is built from the extras read for this ticket plus quantity
                    ' times price, not from TotalAdicionais.
                    subtotalItens += item.Qtd * item.PrecoProduto

                    ' A divider goes between items but not after the last one.
                    If contadorItens < itens.Count Then
                        itensImprimir &= vbNewLine
                        itensImprimir &= "-------------------------------------"
                        itensImprimir &= vbNewLine
                    Else
                        itensImprimir &= vbNewLine
                    End If
                    contadorItens += 1

                Next

                'totalizadores
                itensImprimir &= "-----------TOTALIZADORES------------" & vbNewLine
                ' The footnote explaining "*" is printed once, when any item had charged extras.
                If imprimeLegendaAsterisco Then
                    itensImprimir &= "*ITEM COM COBRANÇA DE ADICIONAIS" & vbNewLine & vbNewLine
                End If

                itensImprimir &= "Total Itens:  R$ " & FormatNumber(subtotalItens, 2).ToString & vbNewLine
                itensImprimir &= "Taxa Entrega: R$ " & FormatNumber(pedido.ValorTaxaEntrega, 2).ToString & vbNewLine
                itensImprimir &= "Desconto:     R$ " & FormatNumber(pedido.Desconto, 2).ToString & vbNewLine
                ' For example, subtotal 56, discount 10 and fee 5 give a total of 51.
                itensImprimir &= "TOTALPEDIDO-" & "TOTAL:    R$ " & FormatNumber(subtotalItens - pedido.Desconto + pedido.ValorTaxaEntrega, 2).ToString & vbNewLine

                If Not pedido.Balcao = "True" Then
                    itensImprimir &= "PAGAMENTO POR: " & vbNewLine
                    If Not pedido.FormaPagamentoNomePadrao = "" Then
                        itensImprimir &= configSistemaPDVSelleRioEvviVo.quebraLinhasFormata(pedido.FormaPagamentoNomePadrao, "PAGTODELIVERY-", 25, 0, 0) & vbNewLine
                    End If
                    If pedido.FormaPagamentoNomePadrao = "DINHEIRO" Then
                        itensImprimir &= "--------------TROCO-----------------" & vbNewLine
                        itensImprimir &= "VALORRECEBER-" & "RECEBER:  R$ " & FormatNumber(pedido.ValorTroco, 2).ToString & vbNewLine
                        ' ValorTroco is the amount the customer will pay with. For example, 100
                        ' against a total of 51 prints change of 49, and a ValorTroco of 0 prints
                        ' change of 0.
                        itensImprimir &= "TROCORECEBER-" & "TROCO:    R$ " & FormatNumber(IIf(pedido.ValorTroco > 0, pedido.ValorTroco - (subtotalItens - pedido.Desconto + pedido.ValorTaxaEntrega), 0), 2).ToString & vbNewLine
                    End If
                End If


                ' IdEntregador is numeric text here, and "0" skips the driver line.
                If pedido.IdEntregador > 0 Then
                    Dim daoEntregador As New entregador
                    Dim listaEntregador As List(Of entregador) = daoEntregador.listaEntregador(pedido.IdEntregador)
                    If listaEntregador.Count = 1 Then
                        itensImprimir &= "------------------------------------" & vbNewLine
                        itensImprimir &= "ENTREGADOR: " & listaEntregador(0).IdEntregador & " - " & Mid(listaEntregador(0).NomeEntregador, 1, 15) & vbNewLine
                    End If
                End If
                ' FIDELIDADE tickets get blank space and a line for the recipient's name and
                ' signature.
                If pedido.FormaPagamentoNomePadrao = "FIDELIDADE" Then
                    itensImprimir &= vbNewLine
                    itensImprimir &= vbNewLine
                    itensImprimir &= vbNewLine
                    itensImprimir &= "____________________________________" & vbNewLine
                    itensImprimir &= "   NOME E ASSINATURA DO RECEBEDOR    " & vbNewLine
                    itensImprimir &= vbNewLine
                End If
                itensImprimir &= "-------------OBRIGADO!--------------" & vbNewLine
                itensImprimir &= vbNewLine
                itensImprimir &= "POWERBY-        SelleRio EvviVo Delivery" & vbNewLine
                itensImprimir &= "POWERBY-                  www.evvivo.example"



                Dim impressoraComanda As String = ""
                Dim impressoraComandaSegundaVia As String = ""
                Dim arrayImpressoras As List(Of ComputadorImpressao) = sistema.ComputadoreImpressao
                ' If several entries share this machine's name, the last one sets both printers.
                For Each itemImpressora As ComputadorImpressao In arrayImpressoras
                    If itemImpressora.NomeComputador = Environment.MachineName Then
                        impressoraComanda = itemImpressora.ImpressoraDelivery
                        impressoraComandaSegundaVia = itemImpressora.ImpressoraDeliverySegundaVia
                    End If
                Next

                If Not impressoraComanda = "" Then
                    Dim impressao As efetuaImpressao = New efetuaImpressao
                    impressao.efetuaImpressaoTermica(itensImprimir, impressoraComanda)
                End If

                ' The same text also goes to the second printer, so with 2 copies and both
                ' printers set, 4 tickets come out.
                If Not impressoraComandaSegundaVia = "" Then
                    Dim impressao As efetuaImpressao = New efetuaImpressao
                    impressao.efetuaImpressaoTermica(itensImprimir, impressoraComandaSegundaVia)
                End If
            Next
        Else
            ' With a count mismatch nothing is printed, and the user sees this critical message
            ' box instead.
            MsgBox("EXISTE DIFERENÇA NA QUANTIDADE DOS ITENS x O QUE ESTÁ INDO PARA IMPRESSÃO!", MsgBoxStyle.Critical, "")
        End If
    End Sub
    ''' <summary>
    ''' Sets the preparation flag and timestamp on every order whose ifood_pedido_referencia equals
    ''' referencia. Returns the rows affected: 0 when none match, -1 on error.
    ''' </summary>
    Public Function inserePreparacaoIfood(ByVal referencia As String) As Integer
        Dim cmdInserePreparacaoIfood As SqlClient.SqlCommand = conn.CreateCommand
        cmdInserePreparacaoIfood.Parameters.AddWithValue("@referencia", referencia)
        Dim sql As String = "UPDATE delivery_pedidos SET ifood_inico_preparacao =1, ifood_preparacao_data_registro_bd =GETDATE() WHERE ifood_pedido_referencia =@referencia"
        Dim result As Integer
        Try
            conn.Open()
            cmdInserePreparacaoIfood.CommandText = sql
            result = cmdInserePreparacaoIfood.ExecuteNonQuery
        Catch e As Exception
            result = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(e.ToString)
        Finally
            conn.Close()
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Sets the pick flag and timestamp for the order matched by the same reference column. The
    ''' return value works the same way as in the preparation call above.
    ''' </summary>
    Public Function inserePickIfood(ByVal referencia As String) As Integer
        Dim cmdInserePickIfood As SqlClient.SqlCommand = conn.CreateCommand
        cmdInserePickIfood.Parameters.AddWithValue("@referencia", referencia)
        Dim sql As String = "UPDATE delivery_pedidos SET ifood_pick_preparacao =1, ifood_pick_data_registro_bd =GETDATE() WHERE ifood_pedido_referencia =@referencia"
        Dim result As Integer
        Try
            conn.Open()
            cmdInserePickIfood.CommandText = sql
            result = cmdInserePickIfood.ExecuteNonQuery
        Catch e As Exception
            result = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(e.ToString)
        Finally
            conn.Close()
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Records a failed cancel request for the order with that reference. Returns the rows
    ''' affected, or -1 on error.
    ''' </summary>
    Public Function insereRequestCancelFalied(ByVal referencia As String) As Integer
        Dim cmdInserePickIfood As SqlClient.SqlCommand = conn.CreateCommand
        cmdInserePickIfood.Parameters.AddWithValue("@referencia", referencia)
        Dim sql As String = "UPDATE delivery_pedidos SET ifood_request_cancel_failed =1, ifood_request_cancel_failed_data_bd =GETDATE() WHERE ifood_pedido_referencia =@referencia"
        Dim result As Integer
        Try
            conn.Open()
            cmdInserePickIfood.CommandText = sql
            result = cmdInserePickIfood.ExecuteNonQuery
        Catch e As Exception
            result = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(e.ToString)
        Finally
            conn.Close()
        End Try
        Return result
    End Function
    ''' <summary>
    ''' A positive count means an order with this reference is already stored, 0 means none, and -1
    ''' means the query failed.
    ''' </summary>
    Public Function verificaExistenciaPedidoEnviaPedido(ByVal referenciaIfood As String) As Integer
        Dim cmdVerificaEnviaPedido As SqlClient.SqlCommand = conn.CreateCommand
        cmdVerificaEnviaPedido.Parameters.AddWithValue("@referencia", referenciaIfood)
        Dim sql As String = "SELECT COUNT(*) FROM delivery_pedidos "
        ' The argument is compared with id_referencia_envia_pedido.
        sql += "WHERE id_referencia_envia_pedido =@referencia"
        Dim result As Integer
        Try
            conn.Open()
            cmdVerificaEnviaPedido.CommandText = sql
            result = cmdVerificaEnviaPedido.ExecuteScalar
        Catch e As Exception
            result = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(e.ToString)
        Finally
            conn.Close()
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Writes the raw status text. listaPedidos maps the *_PEDIDO codes to short labels when it
    ''' reads them back.
    ''' </summary>
    Public Function insereStatusFinalEnviaPedido(ByVal referencia As String, ByVal statusFinal As String) As Integer
        Dim cmdInsereStatusFinalEnviaPedido As SqlClient.SqlCommand = conn.CreateCommand
        cmdInsereStatusFinalEnviaPedido.Parameters.AddWithValue("@referencia", referencia)
        cmdInsereStatusFinalEnviaPedido.Parameters.AddWithValue("@statusFinal", statusFinal)
        Dim sql As String = "UPDATE delivery_pedidos SET envia_pedido_status_final =@statusFinal WHERE id_referencia_envia_pedido =@referencia"
        Dim result As Integer
        Try
            conn.Open()
            cmdInsereStatusFinalEnviaPedido.CommandText = sql
            result = cmdInsereStatusFinalEnviaPedido.ExecuteNonQuery
        Catch e As Exception
            result = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(e.ToString)
        Finally
            conn.Close()
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Marks the orders with this reference as confirmed and stamps the time. Returns the rows
    ''' affected, or -1 on error.
    ''' </summary>
    Public Function insereConfirmacaoEnviaPedido(ByVal referencia As String) As Integer
        Dim cmdInsereConfirmacaoEnviaPedido As SqlClient.SqlCommand = conn.CreateCommand
        cmdInsereConfirmacaoEnviaPedido.Parameters.AddWithValue("@referencia", referencia)
        Dim sql As String = "UPDATE delivery_pedidos SET envia_pedido_confirmado =1, envia_pedido_confirmado_data =GETDATE() WHERE id_referencia_envia_pedido =@referencia"
        Dim result As Integer
        Try
            conn.Open()
            cmdInsereConfirmacaoEnviaPedido.CommandText = sql
            result = cmdInsereConfirmacaoEnviaPedido.ExecuteNonQuery
        Catch e As Exception
            result = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(e.ToString)
        Finally
            conn.Close()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Sets the deleted flag and time on the orders with this reference. It does not change
    ''' status_pedido the way excluiPedido does.
    ''' </summary>
    Public Function insereCanceladoEnviaPedido(ByVal referencia As String) As Integer
        Dim cmdInsereConfirmacaoEnviaPedido As SqlClient.SqlCommand = conn.CreateCommand
        cmdInsereConfirmacaoEnviaPedido.Parameters.AddWithValue("@referencia", referencia)
        Dim sql As String = "UPDATE delivery_pedidos SET envia_pedido_deletado =1, envia_pedido_deletado_data =GETDATE() WHERE id_referencia_envia_pedido =@referencia"
        Dim result As Integer
        Try
            conn.Open()
            cmdInsereConfirmacaoEnviaPedido.CommandText = sql
            result = cmdInsereConfirmacaoEnviaPedido.ExecuteNonQuery
        Catch e As Exception
            result = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(e.ToString)
        Finally
            conn.Close()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Sets the concluded flag and time on the orders with this reference. status_concluido is not
    ''' touched here, unlike in concluiPedido.
    ''' </summary>
    Public Function insereConcluidoEnviaPedido(ByVal referencia As String) As Integer
        Dim cmdInsereConcluidoEnviaPedido As SqlClient.SqlCommand = conn.CreateCommand
        cmdInsereConcluidoEnviaPedido.Parameters.AddWithValue("@referencia", referencia)
        Dim sql As String = "UPDATE delivery_pedidos SET envia_pedido_concluido =1, envia_pedido_concluido_data =GETDATE() WHERE id_referencia_envia_pedido =@referencia"
        Dim result As Integer
        Try
            conn.Open()
            cmdInsereConcluidoEnviaPedido.CommandText = sql
            result = cmdInsereConcluidoEnviaPedido.ExecuteNonQuery
        Catch e As Exception
            result = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(e.ToString)
        Finally
            conn.Close()
        End Try
        Return result
    End Function
    ''' <summary>
    ''' The same arguments are passed through unchanged to the private version.
    ''' </summary>
    Public Function registraPagamentoDelivery(ByVal idPedido As Integer, _
                                            ByVal idCliente As Integer, _
                                            ByVal totalPedidoLiquido As Decimal, _
                                            ByVal taxaEntrega As Decimal, _
                                            ByVal fim As List(Of finalizadorasPagamentoPedido), _
                                            ByVal troco As Decimal, _
                                            ByVal idClienteFidelidade As Integer, _
                                            ByVal idFechamentoAbertura As Integer, _
                                            ByVal codigoOperador As Integer, _
                                            ByVal pagamentoConfirmaFidelidade As Integer, _
                                            ByVal idRegistroPagamentoDeuOrigemPagamentoFidelidade As Integer, _
                                            ByVal desconto As Decimal, _
                                            ByVal idMovimento As Integer, _
                                            ByVal idParceiroDesconto As Integer, _
                                            ByVal codigoDescontoParceiro As String) As Integer

        Return registraPagamentoDeliveryPrivate(idPedido, _
                                                idCliente, _
                                                totalPedidoLiquido, _
                                                taxaEntrega, _
                                                fim, _
                                                troco, _
                                                idClienteFidelidade, _
                                                idFechamentoAbertura, _
                                                codigoOperador, _
                                                pagamentoConfirmaFidelidade, _
                                                idRegistroPagamentoDeuOrigemPagamentoFidelidade, _
                                                desconto, _
                                                idMovimento, _
                                                idParceiroDesconto, _
                                                codigoDescontoParceiro)
    End Function
    ''' <summary>
    ''' Inserts one payment row per finalizadora inside a transaction and commits only if every
    ''' insert returns an id. It then marks the order paid and the item rows, and confirms a
    ''' fidelity payment when asked. The return value is -1 when the inserts fail, 0 for an empty
    ''' list, and otherwise the result of the last step that ran.
    ''' </summary>
    Private Function registraPagamentoDeliveryPrivate(ByVal idPedido As Integer, _
                                            ByVal idCliente As Integer, _
                                            ByVal totalPedidoLiquido As Decimal, _
                                            ByVal taxaEntrega As Decimal, _
                                            ByVal fim As List(Of finalizadorasPagamentoPedido), _
                                            ByVal troco As Decimal, _
                                            ByVal idClienteFidelidade As Integer, _
                                            ByVal idFechamentoAbertura As Integer, _
                                            ByVal codigoOperador As Integer, _
                                            ByVal pagamentoConfirmaFidelidade As Integer, _
                                            ByVal idRegistroPagamentoDeuOrigemPagamentoFidelidade As Integer, _
                                            ByVal desconto As Decimal, _
                                            ByVal idMovimento As Integer, _
                                            ByVal idParceiroDesconto As Integer, _
                                            ByVal codigoDescontoParceiro As String) As Integer
        ' Result starts at 0, which is what an empty fim returns, since nothing is opened,
        ' committed or updated.
        Dim result As Integer
        Dim transacao As SqlClient.SqlTransaction = Nothing

        ' All finalizadoras are inserted in one transaction on one open connection, and every row
        ' repeats the same order totals (net total, fee, change, discount). Only
        ' valor_pago_finalizadora differs between rows.
        For Each finalizadora As finalizadorasPagamentoPedido In fim

            Dim cmdRegistraPagamentoDia As SqlClient.SqlCommand = conn.CreateCommand
            cmdRegistraPagamentoDia.Parameters.AddWithValue("@idPedido", idPedido)
            cmdRegistraPagamentoDia.Parameters.AddWithValue("@nome", finalizadora.NomeFinalizadora)
            cmdRegistraPagamentoDia.Parameters.AddWithValue("@valorPagoFinalizadora", finalizadora.ValorPagoFinalizadora)
            cmdRegistraPagamentoDia.Parameters.AddWithValue("@taxaEntrega", taxaEntrega)
            cmdRegistraPagamentoDia.Parameters.AddWithValue("@idCliente", idCliente)
            cmdRegistraPagamentoDia.Parameters.AddWithValue("@valorPagoLiquido", totalPedidoLiquido)
            cmdRegistraPagamentoDia.Parameters.AddWithValue("@troco", troco)
            ' The fidelity customer id is stored only on FIDELIDADE rows. Every other row gets 0.
            cmdRegistraPagamentoDia.Parameters.AddWithValue("@idClienteFidelidade", IIf(finalizadora.NomeFinalizadora = "FIDELIDADE", idClienteFidelidade, 0))
            cmdRegistraPagamentoDia.Parameters.AddWithValue("@idFechamentoAbertura", idFechamentoAbertura)
            cmdRegistraPagamentoDia.Parameters.AddWithValue("@codigoOperador", codigoOperador)
            cmdRegistraPagamentoDia.Parameters.AddWithValue("@pagamentoConfirmaFidelidade", pagamentoConfirmaFidelidade)
            cmdRegistraPagamentoDia.Parameters.AddWithValue("@idRegistroPagamentoDeuOrigemPagamentoFidelidade", idRegistroPagamentoDeuOrigemPagamentoFidelidade)

            cmdRegistraPagamentoDia.Parameters.AddWithValue("@valorDesconto", desconto)

            cmdRegistraPagamentoDia.Parameters.AddWithValue("@idBanderiaCartao", finalizadora.IdBandeiraCartao)
            cmdRegistraPagamentoDia.Parameters.AddWithValue("@nomeBandeira", finalizadora.NomeBandeiraCartao)
            cmdRegistraPagamentoDia.Parameters.AddWithValue("@idMovimento", idMovimento)
            cmdRegistraPagamentoDia.Parameters.AddWithValue("@idParceiroDesconto", idParceiroDesconto)
            cmdRegistraPagamentoDia.Parameters.AddWithValue("@codigoDescontoParceiro", codigoDescontoParceiro)
            ' Each row's identity comes back here, so after the loop result holds the id of the
            ' last row inserted.
            cmdRegistraPagamentoDia.Parameters.AddWithValue("@id", 0).Direction = ParameterDirection.Output


            Dim sql As String = "INSERT INTO mister_pedidos_finalizadoras_pagamento "
            sql += "(finalizadora_pagamento_nome, data_pagamento, taxa_entrega, id_pedido, id_cliente, valor_liquido_total_pago, troco, tp_pedido, valor_pago_finalizadora, id_cliente_fidelidade, id_abertura_operador, codigo_operador, pagamento_origem_fidelidade, id_registro_pagamento_finalidade_originou_este_pagamento, valor_desconto, status_integrado, id_bandeira, nome_bandeira, id_movimento, id_parceiro_desconto, codigo_parceiro_desconto) "
            sql += "values(@nome, GETDATE(), @taxaEntrega, @idPedido, @idCliente, @valorPagoLiquido, @troco, 'DL', @valorPagoFinalizadora, @idClienteFidelidade, @idFechamentoAbertura, @codigoOperador, @pagamentoConfirmaFidelidade, @idRegistroPagamentoDeuOrigemPagamentoFidelidade, @valorDesconto, 0, @idBanderiaCartao, @nomeBandeira, @idMovimento, @idParceiroDesconto, @codigoDescontoParceiro) SET @id = SCOPE_IDENTITY()"
            Try
                ' The connection and transaction are opened lazily on the first row, and every
                ' later row joins the same transaction.
                If transacao Is Nothing Then
                    conn.Open()
                    transacao = conn.BeginTransaction()
                End If
                cmdRegistraPagamentoDia.Transaction = transacao
                cmdRegistraPagamentoDia.CommandText = sql
                result = cmdRegistraPagamentoDia.ExecuteNonQuery
                ' When no identity comes back, result keeps the affected-row count from
                ' ExecuteNonQuery.
                If Not IsDBNull(cmdRegistraPagamentoDia.Parameters("@id").Value) Then
                    result = cmdRegistraPagamentoDia.Parameters("@id").Value
                End If
            Catch e As Exception
                result = -1
                configSistemaPDVSelleRioEvviVo.gravaLogLocal(e.ToString)
                ' The loop stops at the first failed insert and returns -1. Rows inserted before
                ' the failure are rolled back with it.
                If transacao IsNot Nothing Then
                    Try
                        transacao.Rollback()
                    Catch ex As Exception
                        configSistemaPDVSelleRioEvviVo.gravaLogLocal(ex.ToString)
                    End Try
                End If
                Exit For
            End Try
        Next
        ' A committed batch needs a positive result from the last insert. A failed commit turns
        ' the result into -1 and skips the order update.
        If transacao IsNot Nothing AndAlso result > 0 Then
            Try
                transacao.Commit()
            Catch e As Exception
                result = -1
                configSistemaPDVSelleRioEvviVo.gravaLogLocal(e.ToString)
            End Try
        End If
        ' Runs whether or not anything was opened. Closing a SqlConnection that is already closed
        ' is allowed.
        conn.Close()

        If result > 0 Then
            ' The last payment id is kept here because result gets overwritten by the order
            ' update, and the fidelity confirmation needs this id.
            Dim idRegistroPagamentoFinalizadora As Integer = result
            'alterar aqui o status do pedido para evitar duplicidade de pagamento
            Dim cmdUpdateStatusPagamento As SqlClient.SqlCommand = conn.CreateCommand
            cmdUpdateStatusPagamento.Parameters.AddWithValue("@idPedido", idPedido)
            cmdUpdateStatusPagamento.Parameters.AddWithValue("@idMovimento", idMovimento)
            cmdUpdateStatusPagamento.Parameters.AddWithValue("@idParceiroDesconto", idParceiroDesconto)
            cmdUpdateStatusPagamento.Parameters.AddWithValue("@codigoDescontoParceiro", codigoDescontoParceiro)
            ' This update and the item update run after the commit, outside the transaction, so
            ' the payment rows stay stored even if either of them fails.
            Dim sql As String = "UPDATE delivery_pedidos SET status_pedido =4, data_pagamento =GETDATE(), id_movimento =@idMovimento, "
            ' A scheduled order gets the payment time as data_pedido, which moves it in the
            ' data_pedido sort and in the issue-date filters of listaPedidos.
            sql += "data_pedido = CASE WHEN data_entrega_programada <>'' THEN GETDATE() ELSE data_pedido END, "
            sql += "id_parceiro_desconto =@idParceiroDesconto, codigo_parceiro_desconto =@codigoDescontoParceiro "
            sql += "WHERE id_pedido_delivery =@idPedido"
            Try
                conn.Open()
                cmdUpdateStatusPagamento.CommandText = sql
                result = cmdUpdateStatusPagamento.ExecuteNonQuery
            Catch e As Exception
                result = -1
                configSistemaPDVSelleRioEvviVo.gravaLogLocal(e.ToString)
            Finally
                conn.Close()
            End Try

            ' Runs whatever the order update returned, and its result is not used.
            updateStatusPagoDelivery(idPedido)


            '=========================================================
            '= SE HOUVE PAGAMENTO VIA FIDELIDADE MARCAR COMO PAGO ====
            '=========================================================
            If pagamentoConfirmaFidelidade = 1 Then
                ' On this path the method returns the number of payment rows confirmed, replacing
                ' the order update's count.
                result = confirmaPagamentoFidelidadeDelivery(idPedido, idRegistroPagamentoDeuOrigemPagamentoFidelidade, codigoOperador, idRegistroPagamentoFinalizadora)
            End If

        End If

        Return result

    End Function

    ''' <summary>
    ''' Sets status_integrado to 0 on all item rows of the order. Returns the rows affected, or -1
    ''' on error.
    ''' </summary>
    Private Function updateStatusPagoDelivery(ByVal idPedido As Integer)
        '=========================================================
        '= UPDA ALTERA O STATUS DOS ITENS PARA INTEGRADO =========
        '=========================================================

        Dim cmdSetStatusPago As SqlClient.SqlCommand = conn.CreateCommand
        cmdSetStatusPago.Parameters.AddWithValue("@idPedido", idPedido)
        Dim sql As String = "UPDATE delivery_pedidos_itens SET status_integrado =0"
        sql += "WHERE id_pedido_delivery =@idPedido"
        Dim result As Integer

        Try
            conn.Open()
            cmdSetStatusPago.CommandText = sql
            result = cmdSetStatusPago.ExecuteNonQuery
        Catch e As Exception
            result = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(e.ToString)
        Finally
            conn.Close()
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Returns 1 when the driver is recorded, 0 when the order is unknown or already out, or -1 on
    ''' error.
    ''' </summary>
    Public Function atualizaEntregadorDelivery(ByVal idPedido As Integer, ByVal idEntregador As Integer) As Integer
        Return atualizaEntregadorDeliveryPrivate(idPedido, idEntregador)
    End Function
    Private Function atualizaEntregadorDeliveryPrivate(ByVal idPedido As Integer, ByVal idEntregador As Integer) As Integer

        'ATUALIZA O ENTREGADOR EM CASO DE MUDAR A ENTREGA
        'MODICAR A INFORMACAO DO ENTREGADOR ANTES DE MARCAR
        'COMO SAIU => status_entrega ='SAIU'
        Dim cmdAtualizaEntrega As SqlClient.SqlCommand = conn.CreateCommand
        cmdAtualizaEntrega.Parameters.AddWithValue("@id", idPedido)
        cmdAtualizaEntrega.Parameters.AddWithValue("@idE", idEntregador)
        ' The status guard means a second call after SAIU changes nothing and keeps the first
        ' driver and departure time. To change either, estorna_SAIDA_CHEGADA_ENTREGADOR must reset
        ' the order first.
        Dim sql As String = "UPDATE delivery_pedidos SET data_saida_entrega =GETDATE(), id_entregador =@idE, status_entrega ='SAIU' WHERE id_pedido_delivery =@id AND (status_entrega ='ESPERA' OR status_entrega IS NULL)"
        Dim result As Integer
        Try
            conn.Open()
            cmdAtualizaEntrega.CommandText = sql
            result = cmdAtualizaEntrega.ExecuteNonQuery
        Catch e As Exception
            result = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO NO REGISTRO DE SAIDA DO ENTREGADOR" & vbNewLine & e.ToString)
        Finally
            conn.Close()
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Undoes a dispatch and records which manager did it and when.
    ''' </summary>
    Public Function estorna_SAIDA_CHEGADA_ENTREGADOR(ByVal idPedido As Integer, ByVal idGerente As Integer) As Integer
        Return estorna_SAIDA_CHEGADA_ENTREGADOR_Private(idPedido, idGerente)
    End Function
    Private Function estorna_SAIDA_CHEGADA_ENTREGADOR_Private(ByVal idPedido As Integer, ByVal idGerente As Integer) As Integer

        Dim cmdAtualizaEntrega As SqlClient.SqlCommand = conn.CreateCommand
        cmdAtualizaEntrega.Parameters.AddWithValue("@idPedido", idPedido)
        cmdAtualizaEntrega.Parameters.AddWithValue("@idGerente", idGerente)

        ' The driver is set to 0, both times are cleared and the status goes back to ESPERA, which
        ' makes the order eligible again for atualizaEntregadorDelivery and empties its
        ' TimerEntrega in listaPedidos.
        Dim sql As String = "UPDATE delivery_pedidos SET id_entregador =0, data_saida_entrega =NULL, data_chegada_entrega =NULL, status_entrega ='ESPERA', data_estorno_entrega_delivery =GETDATE(), id_gerente_estorno_entrega_delivery =@idGerente WHERE id_pedido_delivery =@idPedido"
        Dim result As Integer
        Try
            conn.Open()
            cmdAtualizaEntrega.CommandText = sql
            result = cmdAtualizaEntrega.ExecuteNonQuery
        Catch e As Exception
            result = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO ESTORNAR ENTREGA" & vbNewLine & e.ToString)
        Finally
            conn.Close()
        End Try

        Return result
    End Function


    ''' <summary>
    ''' Records the driver's return for the order. Returns the rows affected, or -1 on error.
    ''' </summary>
    Public Function atualizaChegadaDelivery(ByVal idPedido As Integer) As Integer
        Return atualizaChegadaDeliveryPrivate(idPedido)
    End Function
    Private Function atualizaChegadaDeliveryPrivate(ByVal idPedido As Integer) As Integer
        'altera o status do delivery
        Dim cmdChegadaEntrega As SqlClient.SqlCommand = conn.CreateCommand
        cmdChegadaEntrega.Parameters.AddWithValue("@id", idPedido)
        ' No status check is made here, so a repeated call moves the arrival time forward and
        ' lengthens the TimerEntrega shown by listaPedidos.
        Dim sql As String = "UPDATE delivery_pedidos SET data_chegada_entrega =GETDATE(), status_entrega ='VOLTOU' WHERE id_pedido_delivery =@id"
        Dim result As Integer
        Try
            conn.Open()
            cmdChegadaEntrega.CommandText = sql
            result = cmdChegadaEntrega.ExecuteNonQuery
        Catch e As Exception
            result = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(e.ToString)
        Finally
            conn.Close()
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Reverses a payment on the order side only, recording the manager and time.
    ''' </summary>
    Public Function alteraStatusDeliveryEstorno(ByVal idDelivery As Integer, ByVal idGerente As Integer) As Integer
        Return alteraStatusDeliveryEstornoPrivate(idDelivery, idGerente)
    End Function
    Private Function alteraStatusDeliveryEstornoPrivate(ByVal idDelivery As Integer, ByVal idGerente As Integer) As Integer
        Dim cmdEstorno As SqlClient.SqlCommand = conn.CreateCommand
        cmdEstorno.Parameters.AddWithValue("@idDelivery", idDelivery)
        cmdEstorno.Parameters.AddWithValue("@idGerente", idGerente)
        ' status_pedido goes back to 1 and status_concluido to 1, the values a new order starts
        ' with. Rows in mister_pedidos_finalizadoras_pagamento are not touched.
        Dim sql As String = "UPDATE delivery_pedidos SET status_pedido =1, status_concluido =1, data_alteracao_status_estorno_pagamento =GETDATE(), id_gerente_estorno =@idGerente WHERE id_pedido_delivery =@idDelivery"
        Dim result As Integer

        Try
            conn.Open()
            cmdEstorno.CommandText = sql
            result = cmdEstorno.ExecuteNonQuery
        Catch e As Exception
            result = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(e.ToString)
        Finally
            conn.Close()
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Returns the number of item rows deleted, or -1 on error.
    ''' </summary>
    Public Function excluiItensPedido(ByVal idPedido As Integer, ByVal itemSequencia As Integer, ByVal sku As Integer) As Integer
        Return excluiItensPedidoPrivate(idPedido, itemSequencia, sku)
    End Function
    Private Function excluiItensPedidoPrivate(ByVal idPedido As Integer, ByVal itemSequencia As Integer, ByVal sku As Integer) As Integer
        Dim cmdExcluiItensPedido As SqlClient.SqlCommand = conn.CreateCommand
        cmdExcluiItensPedido.Parameters.AddWithValue("@id", idPedido)
        ' With no other filter this deletes every item of the order. For example, (10, 0, 0)
        ' removes all of order 10's items, and (10, 2, 0) removes only sequence 2.
        Dim sql As String = "DELETE FROM delivery_pedidos_itens WHERE id_pedido_delivery =@id "

        ' A sequence or SKU of 0 or below adds no condition, so it widens the delete.
        If itemSequencia > 0 Then
            cmdExcluiItensPedido.Parameters.AddWithValue("@sequencia", itemSequencia)
            sql += "AND item =@sequencia "
        End If
        If sku > 0 Then
            cmdExcluiItensPedido.Parameters.AddWithValue("@sku", sku)
            sql += "AND id_sku =@sku "
        End If

        Dim result As Integer

        Try
            conn.Open()
            cmdExcluiItensPedido.CommandText = sql
            result = cmdExcluiItensPedido.ExecuteNonQuery
        Catch e As Exception
            result = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("AO EXCLUIR ITENS DO PEDIDO" & vbNewLine & e.ToString)
        Finally
            conn.Close()
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Marks the original FIDELIDADE payment as confirmed and links it to the new payment that
    ''' settled it.
    ''' </summary>
    Public Function confirmaPagamentoFidelidadeDelivery(ByVal idPedidoDL As Integer, ByVal idRegistroPagamentoDeuOrigemPagamentoFidelidade As Integer, ByVal idOperador As Integer, ByVal idRegistroNovoPagamento As Integer) As Integer
        Return confirmaPagamentoFidelidadeDeliveryPrivate(idPedidoDL, idRegistroPagamentoDeuOrigemPagamentoFidelidade, idOperador, idRegistroNovoPagamento)
    End Function
    Private Function confirmaPagamentoFidelidadeDeliveryPrivate(ByVal idPedidoDL As Integer, ByVal idRegistroPagamentoDeuOrigemPagamentoFidelidade As Integer, ByVal idOperador As Integer, ByVal idRegistroNovoPagamento As Integer) As Integer
        Dim cmdConfirmaPagamentoFidelidade As SqlClient.SqlCommand = conn.CreateCommand
        cmdConfirmaPagamentoFidelidade.Parameters.AddWithValue("@idPedidoDL", idPedidoDL)
        cmdConfirmaPagamentoFidelidade.Parameters.AddWithValue("@idRegistroPagamentoDeuOrigemPagamentoFidelidade", idRegistroPagamentoDeuOrigemPagamentoFidelidade)
        cmdConfirmaPagamentoFidelidade.Parameters.AddWithValue("@idOperador", idOperador)
        cmdConfirmaPagamentoFidelidade.Parameters.AddWithValue("@idRegistroNovoPagamento", idRegistroNovoPagamento)
        ' The row must match both the payment id and the order. A FIDELIDADE row confirmed here
        ' drops out of the PAGAMENTOFIDELIDADEPENDENTE count in listaPedidos, and a mismatch
        ' updates 0 rows.
        Dim sql As String = "UPDATE mister_pedidos_finalizadoras_pagamento SET pagamento_fidelidade_confirmado =1, data_pagamento_fidelidade_confirmado =GETDATE(), id_registro_pagamento_fidelidade =@idRegistroNovoPagamento "
        sql += "WHERE id_pagamento_finalizado =@idRegistroPagamentoDeuOrigemPagamentoFidelidade AND id_pedido =@idPedidoDL"
        Dim result As Integer
        Try
            conn.Open()
            cmdConfirmaPagamentoFidelidade.CommandText = sql
            result = cmdConfirmaPagamentoFidelidade.ExecuteNonQuery
        Catch e As Exception
            result = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(e.ToString)
        Finally
            conn.Close()
        End Try
        Return result
    End Function

End Class
