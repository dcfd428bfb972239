''' <summary>
''' Represents one waiter row of mister_garcons and handles listing, insert or update, and soft
''' deletion through the connection `conn` inherited from acessaDadosBD. Each public method forwards
''' to a private one that builds a parameterized command, opens `conn`, runs the command and closes
''' `conn` in Finally, so the connection is closed again after every call. Errors are reported as an
''' empty list or -1 rather than thrown, and only listing and saving write them to the local log.
''' Mobile activation is kept as a string, and only the exact value "True" counts as active when
''' saving.
''' </summary>
Public Class garcom
    Inherits acessaDadosBD

    Private _codigoGarcom As Integer
    Private _nomeGarcom As String
    Private _ativoMobile As String
    Private _senhaMobile As String

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies all four properties, including SenhaMobile, into a new instance; listaGarconsPrivate
    ''' uses it to add each row.
    ''' </summary>
    Public Sub New(ByVal gg As garcom)
        CodigoGarcom = gg.CodigoGarcom
        NomeGarcom = gg.NomeGarcom
        AtivoMobile = gg.AtivoMobile
        SenhaMobile = gg.SenhaMobile
    End Sub

    Public Property CodigoGarcom As Integer
        Get
            Return _codigoGarcom
        End Get
        Set(ByVal value As Integer)
            _codigoGarcom = value
        End Set
    End Property

    Public Property NomeGarcom As String
        Get
            Return _nomeGarcom
        End Get
        Set(ByVal value As String)
            _nomeGarcom = value
        End Set
    End Property

    Public Property AtivoMobile As String
        Get
            Return _ativoMobile
        End Get
        Set(ByVal value As String)
            _ativoMobile = value
        End Set
    End Property

    Public Property SenhaMobile As String
        Get
            Return _senhaMobile
        End Get
        Set(ByVal value As String)
            _senhaMobile = value
        End Set
    End Property

    Public Function listaGarcons(ByVal idGarcom As Integer) As List(Of garcom)
        Return listaGarconsPrivate(idGarcom)
    End Function

    Private Function listaGarconsPrivate(ByVal idGarcom As Integer) As List(Of garcom)

        Dim sqlDados As SqlClient.SqlCommand = conn.CreateCommand
        Dim SQL As String
        Dim gg As garcom
        Dim listaGarcom As New List(Of garcom)

        ' "1=1" lets the optional filter be appended with a leading AND; idGarcom of zero or less
        ' returns every row with status 1, a positive one returns at most that waiter.
        SQL = "SELECT * FROM mister_garcons WHERE 1=1 AND status =1 "
        If idGarcom > 0 Then
            sqlDados.Parameters.AddWithValue("@idGarcom", idGarcom)

            SQL += "AND codigo_garcom =@idGarcom "

        End If

        Try
            conn.Open()
            sqlDados.CommandText = SQL
            Dim reader As SqlClient.SqlDataReader = sqlDados.ExecuteReader()

            While reader.Read
                gg = New garcom
                ' A NULL code turns into "" and CInt throws, which sends control to Catch and
                ' empties the whole list.
                gg.CodigoGarcom = CInt(reader.Item("codigo_garcom").ToString)
                ' Names are upper-cased on read, matching the upper-casing done when saving.
                gg.NomeGarcom = reader.Item("nome_garcom").ToString.ToUpper
                ' An empty or NULL mobile_ativo reads as "False", so AtivoMobile is never empty
                ' for a listed row.
                gg.AtivoMobile = IIf(reader.Item("mobile_ativo").ToString <> "", reader.Item("mobile_ativo").ToString, "False")
                gg.SenhaMobile = reader.Item("mobile_senha").ToString


                listaGarcom.Add(New garcom(gg))

            End While

        Catch ex As Exception
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("LISTA GARÇONS " & vbNewLine & ex.ToString)
            ' Rows read before the failure are discarded, so the caller sees the same empty list
            ' as for no matches.
            listaGarcom.Clear()

        Finally
            conn.Close()
        End Try

        Return listaGarcom

    End Function

    Public Function insereEditaGarcom(ByVal garcom As garcom) As Integer
        Return insereEditaGarcomPrivate(garcom)
    End Function

    ''' <summary>
    ''' CodigoGarcom 0 inserts and a positive value updates. A negative value leaves SQL empty,
    ''' ExecuteNonQuery then throws, and the result is -1.
    ''' </summary>
    Private Function insereEditaGarcomPrivate(ByVal garcom As garcom) As Integer

        Dim sqlDados As SqlClient.SqlCommand = conn.CreateCommand
        Dim SQL As String
        Dim linhasAfetadas As Integer

        SQL = ""

        sqlDados.Parameters.AddWithValue("@idG", garcom.CodigoGarcom)
        sqlDados.Parameters.AddWithValue("@nomeGargom", garcom.NomeGarcom.ToUpper)
        sqlDados.Parameters.AddWithValue("@AtivoMobile", garcom.AtivoMobile)
        sqlDados.Parameters.AddWithValue("@SenhaMobile", garcom.SenhaMobile)

        'insert
        If garcom.CodigoGarcom = 0 Then

            SQL = "INSERT INTO mister_garcons(nome_garcom, status, data_cadastro, mobile_ativo,mobile_senha,mobile_data_ativo"
            SQL += ") values(@nomeGargom,1, GETDATE(),@AtivoMobile, @SenhaMobile"
            ' Only the exact, case-sensitive "True" stamps mobile_data_ativo with the server time;
            ' "true" or "False" stores NULL.
            If garcom.AtivoMobile = "True" Then
                SQL += ", GETDATE()"
            Else
                SQL += ", NULL"
            End If

            SQL += ")"

        ElseIf garcom.CodigoGarcom > 0 Then
            'update
            SQL = "UPDATE mister_garcons SET nome_garcom =@nomeGargom, "
            SQL += "mobile_ativo =@AtivoMobile, mobile_senha =@SenhaMobile "
            ' On update the activation date is reset to the current time on every save while
            ' active, and cleared when inactive.
            If garcom.AtivoMobile = "True" Then
                SQL += ", mobile_data_ativo =GETDATE() "
            Else
                SQL += ", mobile_data_ativo =NULL "
            End If

            SQL += "WHERE codigo_garcom =@idG"

        End If

        Try

            conn.Open()
            sqlDados.CommandText = SQL
            ' Normally 1; an update for a code that does not exist returns 0.
            linhasAfetadas = sqlDados.ExecuteNonQuery
        Catch ex As Exception
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("INSERE EDITA GARÇOM " & vbNewLine & ex.ToString)
            linhasAfetadas = -1
        Finally
            conn.Close()
        End Try

        Return linhasAfetadas

    End Function

    Public Function excluiGarcon(ByVal idGarcon As Integer) As Integer
        Return excluiGarconPrivate(idGarcon)
    End Function

    Private Function excluiGarconPrivate(ByVal idGarcon As Integer) As Integer
        Dim sqlDados As SqlClient.SqlCommand = conn.CreateCommand
        Dim SQL As String
        Dim linhasAfetadas As Integer

        SQL = ""

        sqlDados.Parameters.AddWithValue("@idG", idGarcon)

        ' Soft delete: the row stays with status 0 and a deletion time, so listaGarcons no longer
        ' returns it.
        SQL = "UPDATE mister_garcons SET status =0, data_exclusao =GETDATE() WHERE codigo_garcom =@idG"

        Try

            conn.Open()
            sqlDados.CommandText = SQL
            linhasAfetadas = sqlDados.ExecuteNonQuery
        Catch ex As Exception
            ' Unlike the other methods, this failure is not logged; the caller only gets -1.
            linhasAfetadas = -1
        Finally
            conn.Close()
        End Try

        Return linhasAfetadas

    End Function

End Class
