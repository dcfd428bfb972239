Imports System.Data.SqlClient

''' <summary>
''' The business day (movimento), a row of mister_movimentos: opened and closed by a manager; the
''' sales made while it is open carry its id. Status 1 open, 2 closed.
''' </summary>
Public Class Movimento
    Inherits acessaDadosBD

    Public Function listaMovimentoAtivo() As Integer
        Return listaMovimentoAtivoPrivate()
    End Function

    ''' <summary>The id of the open business day, 0 when none is open, -1 on error.</summary>
    Private Function listaMovimentoAtivoPrivate() As Integer
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim retorno As Integer = 0
        Try
            conn.Open()
            cmd.CommandText = "SELECT TOP 1 id_movimento FROM mister_movimentos WHERE status =1 ORDER BY id_movimento DESC"
            Dim id = cmd.ExecuteScalar
            If id IsNot Nothing AndAlso Not IsDBNull(id) Then retorno = id
        Catch ex As Exception
            retorno = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO LISTAR MOVIMENTO ATIVO: " & ex.ToString)
        Finally
            conn.Close()
        End Try
        Return retorno
    End Function

    Public Function insereAberturaMovimento(idGerente As Integer) As Integer
        Return insereAberturaMovimentoPrivate(idGerente)
    End Function

    ''' <summary>Opens a business day; its new id, or -1 on error.</summary>
    Private Function insereAberturaMovimentoPrivate(idGerente As Integer) As Integer
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim retorno As Integer
        cmd.Parameters.AddWithValue("@idGerente", idGerente)
        cmd.Parameters.Add("@id", SqlDbType.Int).Direction = ParameterDirection.Output
        Try
            conn.Open()
            cmd.CommandText = "INSERT INTO mister_movimentos (data_abertura, id_gerente_abertura, status) VALUES (GETDATE(), @idGerente, 1) SET @id = SCOPE_IDENTITY()"
            cmd.ExecuteNonQuery()
            retorno = cmd.Parameters("@id").Value
        Catch ex As Exception
            retorno = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO ABRIR MOVIMENTO: " & ex.ToString)
        Finally
            conn.Close()
        End Try
        Return retorno
    End Function

    Public Function insereFechamentoMovimento(idGerente As Integer, idMovimento As Integer) As Integer
        Return insereFechamentoMovimentoPrivate(idGerente, idMovimento)
    End Function

    ''' <summary>Closes the business day: 1 closed, 0 it was not open, -1 on error.</summary>
    Private Function insereFechamentoMovimentoPrivate(idGerente As Integer, idMovimento As Integer) As Integer
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim retorno As Integer
        cmd.Parameters.AddWithValue("@idGerente", idGerente)
        cmd.Parameters.AddWithValue("@idMovimento", idMovimento)
        Try
            conn.Open()
            cmd.CommandText = "UPDATE mister_movimentos SET data_fechamento =GETDATE(), id_gerente_fechamento =@idGerente, status =2 WHERE id_movimento =@idMovimento AND status =1"
            retorno = cmd.ExecuteNonQuery
        Catch ex As Exception
            retorno = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO FECHAR MOVIMENTO: " & ex.ToString)
        Finally
            conn.Close()
        End Try
        Return retorno
    End Function

End Class
