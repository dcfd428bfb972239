Imports Newtonsoft.Json
Imports System.Data.SqlClient

''' <summary>
''' A till operator (rows of mister_operadores, which the catalogue sync fills) and the openings
''' and closings of the till on each computer (mister_abertura_fechamento_operador: status 1 open,
''' 2 closed). The cash left in the till at a closing (transporte) is carried to the next opening
''' on that computer.
''' </summary>
Public Class OperadorCaixa
    Inherits acessaDadosBD

    ''' <summary>
    ''' Filled from the reader by listaOperadoresCaixa, and by JSON deserialisation of the web
    ''' service's answer in importaOperadoresWS.
    ''' </summary>
    Public Property CodigoOperador As Integer
    Public Property NomeOperador As String
    ''' <summary>
    ''' Only importaOperadoresWS fills this; listaOperadoresCaixa leaves it Nothing, so the
    ''' operators it returns never carry a password.
    ''' </summary>
    Public Property SenhaOperador As String

    ''' <summary>One opening of the till, closed or not.</summary>
    Public Class aberturaFechamentoOperador
        ''' <summary>
        ''' One row of mister_abertura_fechamento_operador, with the operator's name joined in. It
        ''' is also the shape serialised to JSON for the web service in
        ''' integraAberturasFechamentosWS.
        ''' </summary>
        Public Property IdAberturaFechamento As Integer
        Public Property CodigoOperador As Integer
        Public Property NomeOperador As String
        ''' <summary>
        ''' The database value turned to text with ToString, so its format follows the current
        ''' culture. imprimeFinalizadoras parses it back with IsDate and CDate.
        ''' </summary>
        Public Property DataAbertura As String
        ''' <summary>
        ''' An empty string while the till is still open, because the column is null and
        ''' DBNull.ToString gives "".
        ''' </summary>
        Public Property DataFechamento As String
        Public Property SuprimentoInicial As Decimal
        ''' <summary>
        ''' Zero when the column is null. Otherwise it holds the cash left at the closing, which
        ''' buscaUltimoTransporte offers to the next opening.
        ''' </summary>
        Public Property Transporte As Decimal
        Public Property Status As Integer
        ''' <summary>
        ''' "ABERTO" for status 1; any other status reads "FECHADO".
        ''' </summary>
        Public Property DescricacaoStatusAbertura As String
        Public Property Computador As String
        Public Property Mac As String
    End Class

    Public Function listaOperadoresCaixa(codigoOperador As Integer, senha As String) As List(Of OperadorCaixa)
        Return listaOperadoresCaixaPrivate(codigoOperador, senha)
    End Function

    ''' <summary>The active operators; with a code and a password, only the one they match.</summary>
    Private Function listaOperadoresCaixaPrivate(codigoOperador As Integer, senha As String) As List(Of OperadorCaixa)
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim lista As New List(Of OperadorCaixa)
        Dim sql As String = "SELECT * FROM mister_operadores WHERE status =1 "
        ' A code of zero or below means no code filter, so every active operator comes back.
        If codigoOperador > 0 Then
            cmd.Parameters.AddWithValue("@codigo", codigoOperador)
            sql += "AND codigo_operador =@codigo "
        End If
        ' A Nothing password also skips this filter, because VB compares Nothing as equal to "".
        ' With a code and a password, the list holds the matching operator or is empty, which is
        ' how a login check can read it.
        If senha <> "" Then
            cmd.Parameters.AddWithValue("@senha", senha)
            sql += "AND senha_operador =@senha "
        End If
        Try
            conn.Open()
            cmd.CommandText = sql
            Dim dr As SqlDataReader = cmd.ExecuteReader
            While dr.Read
                Dim op As New OperadorCaixa
                op.CodigoOperador = dr("codigo_operador")
                op.NomeOperador = dr("nome_operador").ToString
                lista.Add(op)
            End While
        Catch ex As Exception
            ' On any error the caller gets an empty list rather than the rows read before the
            ' failure. Empty therefore means both "no match" and "error".
            lista.Clear()
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO LISTAR OPERADORES: " & ex.ToString)
        Finally
            conn.Close()
        End Try
        Return lista
    End Function

    Public Function buscaUltimoTransporte(maquina As String) As String
        Return buscaUltimoTransportePrivate(maquina)
    End Function

    ''' <summary>The cash carried from this computer's last closing, as text; "0" when none.</summary>
    Private Function buscaUltimoTransportePrivate(maquina As String) As String
        Dim cmd As SqlCommand = conn.CreateCommand
        ' This "0" is returned when the computer has no closed till yet. An error returns ""
        ' instead, so callers parsing the text must handle both.
        Dim retorno As String = "0"
        cmd.Parameters.AddWithValue("@maquina", maquina)
        Try
            conn.Open()
            ' Only closings (status 2) count, and the highest id wins, so an opening still in
            ' progress on this computer is ignored.
            cmd.CommandText = "SELECT TOP 1 transporte FROM mister_abertura_fechamento_operador WHERE computador =@maquina AND status =2 ORDER BY id_abertura_fechamento DESC"
            Dim valor = cmd.ExecuteScalar
            If valor IsNot Nothing AndAlso Not IsDBNull(valor) Then retorno = valor.ToString
        Catch ex As Exception
            retorno = ""
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO BUSCAR TRANSPORTE: " & ex.ToString)
        Finally
            conn.Close()
        End Try
        Return retorno
    End Function

    Public Function insereAberturaFechamento_ABERTURA(codigoOperador As Integer, suprimento As Decimal, maquina As String, mac As String) As Integer
        Return insereAberturaFechamento_ABERTURAPrivate(codigoOperador, suprimento, maquina, mac)
    End Function

    ''' <summary>Opens the till on this computer; the new opening's id, or -1 on error.</summary>
    Private Function insereAberturaFechamento_ABERTURAPrivate(codigoOperador As Integer, suprimento As Decimal, maquina As String, mac As String) As Integer
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim retorno As Integer
        cmd.Parameters.AddWithValue("@codigo", codigoOperador)
        cmd.Parameters.AddWithValue("@suprimento", suprimento)
        cmd.Parameters.AddWithValue("@maquina", maquina)
        cmd.Parameters.AddWithValue("@mac", mac)
        cmd.Parameters.Add("@id", SqlDbType.Int).Direction = ParameterDirection.Output
        Try
            conn.Open()
            ' A new opening starts with transporte 0 and status 1. status_integrado 0 puts it in
            ' the queue of integraAberturasFechamentosWS.
            cmd.CommandText = "INSERT INTO mister_abertura_fechamento_operador (codigo_operador, data_abertura, suprimento_inicial, transporte, status, computador, mac, status_integrado) " &
                              "VALUES (@codigo, GETDATE(), @suprimento, 0, 1, @maquina, @mac, 0) SET @id = SCOPE_IDENTITY()"
            cmd.ExecuteNonQuery()
            ' SCOPE_IDENTITY in the same batch returns this insert's id through the output
            ' parameter.
            retorno = cmd.Parameters("@id").Value
        Catch ex As Exception
            retorno = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO ABRIR CAIXA: " & ex.ToString)
        Finally
            conn.Close()
        End Try
        Return retorno
    End Function

    Public Function listaUltimaAberturaAtiva(maquina As String) As aberturaFechamentoOperador
        ' Filters on status 1 and this computer only. The list is ordered by ascending id, so
        ' LastOrDefault gives the newest open till, or Nothing when none is open.
        Dim lista = listaAbertuasFechamentosAtivaPrivate(0, 0, 1, "", "", maquina)
        Return lista.LastOrDefault
    End Function

    Public Function listaAbertuasFechamentosAtiva(idAberturaFechamento As Integer, codigoOperador As Integer, status As Integer, dataDe As String, dataAte As String) As List(Of aberturaFechamentoOperador)
        Return listaAbertuasFechamentosAtivaPrivate(idAberturaFechamento, codigoOperador, status, dataDe, dataAte, "")
    End Function

    ''' <summary>
    ''' The openings in order, each filter applied only when given; dataDe and dataAte
    ''' ("dd/MM/yyyy HH:mm") bound the opening's date.
    ''' </summary>
    Private Function listaAbertuasFechamentosAtivaPrivate(idAberturaFechamento As Integer, codigoOperador As Integer, status As Integer, dataDe As String, dataAte As String, maquina As String) As List(Of aberturaFechamentoOperador)
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim lista As New List(Of aberturaFechamentoOperador)
        ' The correlated subquery takes the operator's name. With no matching operator it is null,
        ' and NomeOperador becomes "".
        Dim sql As String = "SELECT a.*, (SELECT TOP 1 nome_operador FROM mister_operadores WHERE codigo_operador =a.codigo_operador) AS NOMEOPERADOR "
        sql += "FROM mister_abertura_fechamento_operador a WHERE 1=1 "
        ' Each filter below is applied only when it is given: an id, code or status above zero, or
        ' a non-empty string. With everything empty, every opening is listed.
        If idAberturaFechamento > 0 Then
            cmd.Parameters.AddWithValue("@id", idAberturaFechamento)
            sql += "AND a.id_abertura_fechamento =@id "
        End If
        If codigoOperador > 0 Then
            cmd.Parameters.AddWithValue("@codigo", codigoOperador)
            sql += "AND a.codigo_operador =@codigo "
        End If
        If status > 0 Then
            cmd.Parameters.AddWithValue("@status", status)
            sql += "AND a.status =@status "
        End If
        If dataDe <> "" Then
            cmd.Parameters.AddWithValue("@dataDe", dataDe)
            ' Style 103 reads the text day first, so "05/03/2024" means 5 March whatever the
            ' server's language is.
            sql += "AND a.data_abertura >=CONVERT(datetime,@dataDe,103) "
        End If
        If dataAte <> "" Then
            cmd.Parameters.AddWithValue("@dataAte", dataAte)
            sql += "AND a.data_abertura <=CONVERT(datetime,@dataAte,103) "
        End If
        If maquina <> "" Then
            cmd.Parameters.AddWithValue("@maquina", maquina)
            sql += "AND a.computador =@maquina "
        End If
        ' Ascending id order is what listaUltimaAberturaAtiva relies on when it takes the last
        ' element as the newest.
        sql += "ORDER BY a.id_abertura_fechamento"
        Try
            conn.Open()
            cmd.CommandText = sql
            Dim dr As SqlDataReader = cmd.ExecuteReader
            While dr.Read
                Dim ab As New aberturaFechamentoOperador
                ab.IdAberturaFechamento = dr("id_abertura_fechamento")
                ab.CodigoOperador = dr("codigo_operador")
                ab.NomeOperador = dr("NOMEOPERADOR").ToString
                ab.DataAbertura = dr("data_abertura").ToString
                ab.DataFechamento = dr("data_fechamento").ToString
                ab.SuprimentoInicial = dr("suprimento_inicial")
                ab.Transporte = IIf(IsDBNull(dr("transporte")), 0, dr("transporte"))
                ab.Status = dr("status")
                ab.DescricacaoStatusAbertura = IIf(ab.Status = 1, "ABERTO", "FECHADO")
                ab.Computador = dr("computador").ToString
                ab.Mac = dr("mac").ToString
                lista.Add(ab)
            End While
        Catch ex As Exception
            ' As in listaOperadoresCaixa, an error yields an empty list, which callers cannot tell
            ' apart from no match.
            lista.Clear()
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO LISTAR ABERTURAS DE CAIXA: " & ex.ToString)
        Finally
            conn.Close()
        End Try
        Return lista
    End Function

    Public Function imprimeFinalizadoras(idAberturaFechamento As Integer) As String
        Return imprimeFinalizadorasPrivate(idAberturaFechamento)
    End Function

    ''' <summary>
    ''' The till's summary as tagged lines for efetuaImpressao.efetuaImpressaoTermica: the float,
    ''' what each payment method took (cash net of change), the sangrias and the cash carried on.
    ''' </summary>
    Private Function imprimeFinalizadorasPrivate(idAberturaFechamento As Integer) As String
        ' An unknown id gives "" and nothing is printed.
        Dim abertura = listaAbertuasFechamentosAtivaPrivate(idAberturaFechamento, 0, 0, "", "", "").FirstOrDefault
        If abertura Is Nothing Then Return ""
        ' The configuration is read again on each call, so a changed trade name shows on the next
        ' print.
        Dim cfg = New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC()
        Dim texto As String = "NOMEFANTASIATT-" & cfg.NomeFantasia & vbNewLine
        texto &= "TITULOFECHAMENTODIATERMICA-FECHAMENTO DE CAIXA" & vbNewLine
        ' The boxed tags hold one line of about 25 characters at 13 pt (day, month and time only),
        ' and a blank line after each keeps their taller text off the next line.
        Dim dataHora = Function(d As String) If(IsDate(d), Format(CDate(d), "dd/MM HH:mm"), "")
        ' The dataHora helper returns "" for a value that is not a date. A till that is still open
        ' therefore prints as "05/03 08:00 - ".
        texto &= "DATADIAFECH-" & dataHora(abertura.DataAbertura) & " - " & dataHora(abertura.DataFechamento) & vbNewLine & vbNewLine
        ' This plain line carries no tag, so it prints in the normal font.
        texto &= "Operador: " & abertura.CodigoOperador & " " & abertura.NomeOperador & " - " & abertura.Computador & vbNewLine
        ' Left-aligned in 26 columns, a space, then the value right-aligned in 12: 39 characters.
        ' For example, SUPRIMENTO with 100 prints as "SUPRIMENTO" padded to 26, a space, then
        ' "100.00" (or "100,00", following the culture) right-aligned in 12.
        texto &= String.Format("{0,-26} {1,12}", "SUPRIMENTO", FormatNumber(abertura.SuprimentoInicial, 2)) & vbNewLine
        Dim total As Decimal = 0
        Dim somas As New fechamentoFinalizadorasFPDia
        ' Each configured payment method is summed for this opening through somaFinalizadora.
        ' Methods that took nothing are left off the slip.
        For Each fp In New formasPagamento().listaFormasPagamento()
            Dim valor As Decimal = somas.somaFinalizadora("", "", fp.NomePadraoSistemaFormaPagamento, idAberturaFechamento, 0)
            If valor <> 0 Then
                ' 26 characters of the tag's 13-pt Courier fill the roll's 283/100 inch: the longest
                ' method's name (17) and the value right beside it.
                texto &= "TEXTOVALORFECHAMENTODIA-" & String.Format("{0,-17}{1,9}", fp.NomeExibicaoFormaPagamento, FormatNumber(valor, 2)) & vbNewLine
                ' total adds only what the payment methods took. Sangrias and the float are not
                ' part of it, so TOTAL RECEIVED is gross of withdrawals.
                total += valor
            End If
        Next
        ' The sum of Valor over this opening's sangrias. An empty list sums to 0 and prints
        ' "-0.00".
        Dim totalSangrias As Decimal = New Sangria().listaSangrias(idAberturaFechamento, "", "", 0).Sum(Function(sg) CDec(sg.Valor))
        ' The minus sign is prefixed to the formatted text and is not part of the number. The
        ' column widths match the SUPRIMENTO line.
        texto &= String.Format("{0,-26} {1,12}", "SANGRIAS", "-" & FormatNumber(totalSangrias, 2)) & vbNewLine
        ' The two line breaks leave the blank line that the taller tagged text needs, as with
        ' DATADIAFECH above.
        texto &= "TOTALDIAFECHAMENTOFIN-TOTAL RECEBIDO " & FormatNumber(total, 2) & vbNewLine & vbNewLine
        ' For a till that is still open, this prints 0, since transporte is only set at closing.
        texto &= String.Format("{0,-26} {1,12}", "TRANSPORTE", FormatNumber(abertura.Transporte, 2)) & vbNewLine
        Return texto
    End Function

    Public Function insereAberturaFechamento_FECHAMENTO(idAberturaFechamento As Integer, transporte As Decimal) As Integer
        Return insereAberturaFechamento_FECHAMENTOPrivate(idAberturaFechamento, transporte)
    End Function

    ''' <summary>
    ''' Closes an open till, keeping the cash left in it for the next opening: 1 closed, 0 it was
    ''' not open, -1 on error. The closing goes up with the next sync.
    ''' </summary>
    Private Function insereAberturaFechamento_FECHAMENTOPrivate(idAberturaFechamento As Integer, transporte As Decimal) As Integer
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim retorno As Integer
        cmd.Parameters.AddWithValue("@id", idAberturaFechamento)
        cmd.Parameters.AddWithValue("@transporte", transporte)
        Try
            conn.Open()
            ' The status =1 guard makes a second close affect no rows and return 0, leaving the
            ' first closing's time and transporte intact. Resetting status_integrado to 0 queues
            ' the row to be sent again with its closing data.
            cmd.CommandText = "UPDATE mister_abertura_fechamento_operador SET data_fechamento =GETDATE(), transporte =@transporte, status =2, status_integrado =0 WHERE id_abertura_fechamento =@id AND status =1"
            retorno = cmd.ExecuteNonQuery
        Catch ex As Exception
            retorno = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO FECHAR CAIXA: " & ex.ToString)
        Finally
            conn.Close()
        End Try
        Return retorno
    End Function

    Public Function importaOperadoresWS() As Integer
        Return importaOperadoresWSPrivate()
    End Function

    ''' <summary>
    ''' The operators from the web service (listaOperadores) into mister_operadores, added or
    ''' updated. The operators received, or -1 on error.
    ''' </summary>
    Private Function importaOperadoresWSPrivate() As Integer
        Dim cfg = New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC()
        ' Without an organisation and a branch, nothing is fetched and 0 is returned. This is kept
        ' apart from the -1 of an error.
        If Not (cfg.IdOrganizacao > 0 And cfg.IdFilial > 0) Then Return 0
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim operadores As List(Of OperadorCaixa)
        Try
            Dim ws As New ServiceReferenceOperadores.operadoresSoapClient
            ' The service's answer is parsed as a JSON array whose property names match
            ' OperadorCaixa's.
            operadores = JsonConvert.DeserializeObject(Of List(Of OperadorCaixa))(ws.listaOperadores(cfg.IdOrganizacao, cfg.IdFilial, cfg.UsuarioWS, cfg.SenhaWS).ToString)
            ws.Close()
            conn.Open()
            For Each op In operadores
                ' The parameters are cleared for each operator, because the same command is reused
                ' and adding @codigo twice would fail.
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@codigo", op.CodigoOperador)
                cmd.Parameters.AddWithValue("@nome", If(op.NomeOperador, ""))
                cmd.Parameters.AddWithValue("@senha", If(op.SenhaOperador, ""))
                cmd.CommandText = "UPDATE mister_operadores SET nome_operador =@nome, senha_operador =@senha, status =1 WHERE codigo_operador =@codigo"
                ' The update runs first. Zero rows affected means the code is new, so it is
                ' inserted. Local operators that the service no longer sends are left as they are.
                If cmd.ExecuteNonQuery = 0 Then
                    cmd.CommandText = "INSERT INTO mister_operadores (codigo_operador, nome_operador, senha_operador, status) VALUES (@codigo, @nome, @senha, 1)"
                    cmd.ExecuteNonQuery()
                End If
            Next
        Catch ex As Exception
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO IMPORTAR OPERADORES: " & ex.ToString)
            ' Returning from the Catch still runs the Finally, so the connection is closed. Rows
            ' written before the failure stay written, since there is no transaction.
            Return -1
        Finally
            conn.Close()
        End Try
        Return operadores.Count
    End Function

    Public Function integraAberturasFechamentosWS() As String
        Return integraAberturasFechamentosWSPrivate()
    End Function

    ''' <summary>
    ''' The till's openings and closings and the sangrias not yet sent go to the web service, one
    ''' call each; those it accepts (an answer above 0) are marked integrated.
    ''' </summary>
    Private Function integraAberturasFechamentosWSPrivate() As String
        ' Organisation, branch and box number come from the local configuration. Without an
        ' organisation and a branch, the message is returned and nothing is sent.
        Dim cfg = New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC()
        If Not (cfg.IdOrganizacao > 0 And cfg.IdFilial > 0) Then Return "Organização e filial incorretas!"
        Dim ws As New ServiceReferenceOperadores.operadoresSoapClient
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim pendentes As New List(Of Integer)
        Dim enviados As Integer = 0
        Try
            conn.Open()
            ' Rows with a null status_integrado count as pending too. An error in this read has no
            ' Catch here, so it reaches the caller.
            cmd.CommandText = "SELECT id_abertura_fechamento FROM mister_abertura_fechamento_operador WHERE status_integrado =0 OR status_integrado IS NULL"
            Dim dr As SqlDataReader = cmd.ExecuteReader
            While dr.Read
                pendentes.Add(dr("id_abertura_fechamento"))
            End While
        Finally
            conn.Close()
        End Try
        For Each id In pendentes
            ' The opening is sent as a JSON array of zero or one element, the list itself, not a
            ' single object.
            Dim abertura = listaAbertuasFechamentosAtivaPrivate(id, 0, 0, "", "", "")
            If ws.integraAberturaFechamentoOperador(JsonConvert.SerializeObject(abertura), cfg.IdOrganizacao, cfg.IdFilial) > 0 Then
                ' enviados adds the rows marked, so a row the service accepted but could not be
                ' marked locally is not counted, and it is sent again next time.
                enviados += marcaIntegrado("UPDATE mister_abertura_fechamento_operador SET status_integrado =1 WHERE id_abertura_fechamento =@id", id)
            End If
        Next
        For Each sg In New Sangria().listaSangriasIntegrar()
            ' The sangria's opening supplies the MAC address sent with it. When the opening is not
            ' found, an empty string goes instead.
            Dim abertura = listaAbertuasFechamentosAtivaPrivate(sg.idAberturaFechamento, 0, 0, "", "", "").FirstOrDefault
            ' The sangria's date goes as text, day first with seconds; other values are passed as
            ' shown.
            If ws.insereSangria(sg.IdSangria, sg.idAberturaFechamento, sg.IdOperador, CDec(sg.Valor), sg.Motivo, sg.Data.ToString("dd/MM/yyyy HH:mm:ss"), cfg.IdFilial, cfg.IdOrganizacao, 0, cfg.NumeroCaixa, sg.NomePC, "", If(abertura IsNot Nothing, abertura.Mac, "")) > 0 Then
                enviados += marcaIntegrado("UPDATE mister_sangrias SET status_integrado =1 WHERE IdSangria =@id", sg.IdSangria)
            End If
        Next
        ws.Close()
        ' The answer is "OK#" followed by the number of rows marked as integrated, openings and
        ' sangrias together.
        Return "OK#" & enviados
    End Function

    Private Function marcaIntegrado(sql As String, id As Integer) As Integer
        Dim cmd As SqlCommand = conn.CreateCommand
        cmd.Parameters.AddWithValue("@id", id)
        Try
            conn.Open()
            cmd.CommandText = sql
            Return cmd.ExecuteNonQuery
        Catch ex As Exception
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO MARCAR INTEGRAÇÃO: " & ex.ToString)
            Return 0
        Finally
            conn.Close()
        End Try
    End Function

End Class
