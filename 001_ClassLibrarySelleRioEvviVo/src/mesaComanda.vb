Imports System.Data.SqlClient

''' <summary>
''' One opening (control) of a table or tab, a row of mister_mesas_comandas; its items carry its
''' IdControle. Status: 1 open, 2 closed (bill printed), 3 cancelled, 4 paid.
''' </summary>
Public Class mesaComanda
    Inherits acessaDadosBD

    Public Property IdControle As Integer
    Public Property NumeroMesaComanda As Integer
    Public Property Status As Integer
    Public Property LiteralStatus As String
    ''' <summary>
    ''' Holds data_abertura converted with ToString, so the text format depends on the culture the
    ''' process runs under.
    ''' </summary>
    Public Property DataHoraAberturaMesa As String
    Public Property NomeCliente As String
    ''' <summary>
    ''' Only listaMesasComandasPrivate fills this, as the total of the items plus the total of their
    ''' add-ons. It is not a column of the table.
    ''' </summary>
    Public Property TotalMesaComandaAberta As Decimal

    ''' <summary>
    ''' Any code outside 1 to 4 gives an empty string. For example, 5 or 0 both return "".
    ''' </summary>
    Public Shared Function literalDoStatus(status As Integer) As String
        Select Case status
            Case 1 : Return "ABERTA"
            Case 2 : Return "FECHADA"
            Case 3 : Return "CANCELADA"
            Case 4 : Return "PAGA"
        End Select
        Return ""
    End Function

    Public Function listaMesasComandas(numeroMesaComanda As Integer, statusIN As String, dataDe As String, dataAte As String, idControle As Integer, idMovimento As Integer, ordem As String, nomeCliente As String) As List(Of mesaComanda)
        Return listaMesasComandasPrivate(numeroMesaComanda, statusIN, dataDe, dataAte, idControle, idMovimento, ordem, nomeCliente)
    End Function

    ''' <summary>
    ''' The controls of tables and tabs, each filter applied only when given (statusIN "1, 2";
    ''' dates "dd/MM/yyyy HH:mm" on the opening), by opening in the order asked ("ASC"/"DESC"),
    ''' each with the total of its items not deleted. Empty list on error.
    ''' </summary>
    Private Function listaMesasComandasPrivate(numeroMesaComanda As Integer, statusIN As String, dataDe As String, dataAte As String, idControle As Integer, idMovimento As Integer, ordem As String, nomeCliente As String) As List(Of mesaComanda)
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim lista As New List(Of mesaComanda)
        ' TOTALITENS adds qtd times price over the items whose status is not 3, so deleted items
        ' drop out of the total. When there is no such item, SUM gives NULL, which is turned into
        ' 0 when the row is read.
        Dim sql As String = "SELECT m.*, (SELECT SUM(p.qtd*p.preco_produto) FROM mister_pedidos_mesas_comandas p WHERE p.id_controle =m.id_controle AND p.status <>3) AS TOTALITENS, "
        ' An add-on with qtd 0 counts once. For example, price 2.50 with qtd 0 gives 2.50, and
        ' with qtd 3 gives 7.50. The join to the items lets the add-ons of deleted items be left
        ' out too.
        sql += "(SELECT SUM(a.preco_adicional * (CASE WHEN a.qtd =0 THEN 1 ELSE a.qtd END)) FROM mister_pedidos_adicionais a INNER JOIN mister_pedidos_mesas_comandas p ON a.id_pedido =p.id_pedido "
        sql += "WHERE a.tipo_pedido ='MC' AND a.status =1 AND p.id_controle =m.id_controle AND p.status <>3) AS TOTALADICIONAIS "
        ' The always-true condition lets every optional filter below start with AND.
        sql += "FROM mister_mesas_comandas m WHERE 1=1 "
        If numeroMesaComanda > 0 Then
            cmd.Parameters.AddWithValue("@numero", numeroMesaComanda)
            sql += "AND m.numero_mesa_comanda =@numero "
        End If
        If statusIN <> "" Then
            ' Each comma-separated status becomes its own parameter, passed as trimmed text. For
            ' example, "1, 2" gives @status0 = "1" and @status1 = "2", and then IN(@status0,
            ' @status1).
            Dim listaStatus() As String = statusIN.Split(",")
            Dim nomesStatus As New List(Of String)
            For indice As Integer = 0 To listaStatus.Length - 1
                cmd.Parameters.AddWithValue("@status" & indice, listaStatus(indice).Trim)
                nomesStatus.Add("@status" & indice)
            Next
            sql += "AND m.status IN(" & String.Join(", ", nomesStatus) & ") "
        End If
        If dataDe <> "" Then
            cmd.Parameters.AddWithValue("@dataDe", dataDe)
            ' Style 103 reads the text as day/month/year. A value that does not convert makes the
            ' query fail, and the method then returns an empty list.
            sql += "AND m.data_abertura >=CONVERT(datetime,@dataDe,103) "
        End If
        If dataAte <> "" Then
            cmd.Parameters.AddWithValue("@dataAte", dataAte)
            sql += "AND m.data_abertura <=CONVERT(datetime,@dataAte,103) "
        End If
        If idControle > 0 Then
            cmd.Parameters.AddWithValue("@idControle", idControle)
            sql += "AND m.id_controle =@idControle "
        End If
        If idMovimento > 0 Then
            cmd.Parameters.AddWithValue("@idMovimento", idMovimento)
            sql += "AND m.id_movimento =@idMovimento "
        End If
        If nomeCliente <> "" Then
            cmd.Parameters.AddWithValue("@nomeCliente", nomeCliente)
            ' The name given is matched anywhere inside nome_cliente, not only at its start.
            sql += "AND m.nome_cliente LIKE '%' + @nomeCliente + '%' "
        End If
        ' Only one of two fixed words ever reaches the SQL. Exactly "DESC" sorts descending, and
        ' anything else, including "desc" or an empty string, sorts ascending.
        sql += "ORDER BY m.id_controle " & IIf(ordem = "DESC", "DESC", "ASC")

        Try
            conn.Open()
            cmd.CommandText = sql
            Dim dr As SqlDataReader = cmd.ExecuteReader
            While dr.Read
                Dim mc As New mesaComanda
                mc.IdControle = dr("id_controle")
                mc.NumeroMesaComanda = dr("numero_mesa_comanda")
                mc.Status = dr("status")
                mc.LiteralStatus = literalDoStatus(mc.Status)
                mc.DataHoraAberturaMesa = dr("data_abertura").ToString
                mc.NomeCliente = dr("nome_cliente").ToString
                ' Each subtotal that came back NULL counts as 0. For example, items of 30.00 and
                ' no add-ons give 30.00.
                mc.TotalMesaComandaAberta = IIf(IsDBNull(dr("TOTALITENS")), 0, dr("TOTALITENS")) + IIf(IsDBNull(dr("TOTALADICIONAIS")), 0, dr("TOTALADICIONAIS"))
                lista.Add(mc)
            End While
        Catch ex As Exception
            ' A failure partway through the reader returns no rows instead of a partial list.
            lista.Clear()
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO LISTAR MESAS/COMANDAS: " & ex.ToString)
        Finally
            ' The connection belongs to the instance. It must be closed here, because
            ' controleAbertoPrivate calls this method and then opens the same connection again.
            conn.Close()
        End Try
        Return lista
    End Function

    Public Function controleAberto(numeroMesaComanda As Integer, idMovimento As Integer) As Integer
        Return controleAbertoPrivate(numeroMesaComanda, idMovimento)
    End Function

    ''' <summary>
    ''' The control of the table or tab that is open (status 1 or 2), opened now when there is
    ''' none; -1 on error.
    ''' </summary>
    Private Function controleAbertoPrivate(numeroMesaComanda As Integer, idMovimento As Integer) As Integer
        ' The search covers statuses 1 and 2, so a table whose bill was already printed still
        ' takes new items in the same control. DESC makes aberto(0) the newest control when more
        ' than one matches.
        Dim aberto = listaMesasComandasPrivate(numeroMesaComanda, "1, 2", "", "", 0, 0, "DESC", "")
        If aberto.Count > 0 Then Return aberto(0).IdControle
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim retorno As Integer
        cmd.Parameters.AddWithValue("@numero", numeroMesaComanda)
        cmd.Parameters.AddWithValue("@idMovimento", idMovimento)
        ' The output parameter receives SCOPE_IDENTITY from the same batch, which is the
        ' id_controle of the row just inserted.
        cmd.Parameters.Add("@id", SqlDbType.Int).Direction = ParameterDirection.Output
        Try
            conn.Open()
            ' Every new control starts with status 1, the server's current time and no client
            ' name.
            cmd.CommandText = "INSERT INTO mister_mesas_comandas (numero_mesa_comanda, status, data_abertura, id_movimento) VALUES (@numero, 1, GETDATE(), @idMovimento) SET @id = SCOPE_IDENTITY()"
            cmd.ExecuteNonQuery()
            retorno = cmd.Parameters("@id").Value
        Catch ex As Exception
            retorno = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO ABRIR MESA/COMANDA: " & ex.ToString)
        Finally
            conn.Close()
        End Try
        Return retorno
    End Function

    Public Function alteraStatus(idControle As Integer, status As Integer) As Integer
        Return alteraStatusPrivate(idControle, status)
    End Function

    ''' <summary>
    ''' Sets a control's status (2 closed, 3 cancelled, 4 paid, or 1 to open it again) and the date
    ''' that goes with it. The rows changed, or -1 on error.
    ''' </summary>
    Private Function alteraStatusPrivate(idControle As Integer, status As Integer) As Integer
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim retorno As Integer
        cmd.Parameters.AddWithValue("@idControle", idControle)
        cmd.Parameters.AddWithValue("@status", status)
        Dim sql As String = "UPDATE mister_mesas_comandas SET status =@status"
        ' Only 2 and 4 stamp a date. Statuses 1 and 3 change only the status and leave any earlier
        ' dates as they were.
        Select Case status
            Case 2 : sql += ", data_fechamento =GETDATE()"
            Case 4 : sql += ", data_pagamento =GETDATE()"
        End Select
        sql += " WHERE id_controle =@idControle"
        Try
            conn.Open()
            cmd.CommandText = sql
            ' A control id that does not exist gives 0 here, which is distinct from the -1
            ' returned on error.
            retorno = cmd.ExecuteNonQuery
        Catch ex As Exception
            retorno = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO ALTERAR STATUS DA MESA/COMANDA: " & ex.ToString)
        Finally
            conn.Close()
        End Try
        Return retorno
    End Function

End Class
