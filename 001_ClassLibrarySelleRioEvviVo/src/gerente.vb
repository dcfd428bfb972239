''' <summary>
''' Represents one mister_gerentes user and handles password authorization, listing, insert or
''' update, password uniqueness checks and soft deletion over the inherited connection `conn`. Each
''' public method forwards to a private one that opens `conn`, runs one parameterized command and
''' closes `conn` in Finally. The profile strings "GERENTE", "EXCLUSOES" and "OPERADOR" decide which
''' actions a password may authorize. Active and deleted rows are marked with status 'True' and
''' 'False'. Failures are logged locally and returned as -1, an empty list or False.
''' </summary>
Public Class gerente
    Inherits acessaDadosBD

    Private _idGerente As Integer
    Private _nomeGerente As String
    Private _senha As String
    Private _perfil As String


    Public Sub New()

    End Sub

    ''' <summary>
    ''' Unlike listaGerentesPrivate, this copy leaves Senha unset, so the new instance carries no
    ''' password.
    ''' </summary>
    Public Sub New(ByVal gg As gerente)
        IdGerente = gg.IdGerente
        NomeGerente = gg.NomeGerente
        Perfil = gg.Perfil
    End Sub


    Public Property IdGerente As Integer
        Get
            Return _idGerente
        End Get
        Set(ByVal value As Integer)
            _idGerente = value
        End Set
    End Property

    Public Property NomeGerente As String
        Get
            Return _nomeGerente
        End Get
        Set(ByVal value As String)
            _nomeGerente = value
        End Set
    End Property

    Public Property Senha As String
        Get
            Return _senha
        End Get
        Set(ByVal value As String)
            _senha = value
        End Set
    End Property

    Public Property Perfil As String
        Get
            Return _perfil
        End Get
        Set(ByVal value As String)
            _perfil = value
        End Set
    End Property

    Public Function autenticaGerente(ByVal senha As String, ByVal tipoAcao As TipoAcaoGerente) As Integer
        Return autenticaGerentePrivate(senha, tipoAcao)
    End Function

    ''' <summary>
    ''' Returns the id of an active row whose password matches and whose profile allows tipoAcao, 0
    ''' when none does, and -1 on error. If several rows qualify, the last one read wins, because
    ''' each match overwrites idGerente.
    ''' </summary>
    Private Function autenticaGerentePrivate(ByVal senha As String, ByVal tipoAcao As TipoAcaoGerente) As Integer

        Dim sqlDados As SqlClient.SqlCommand = conn.CreateCommand
        Dim SQL As String
        Dim idGerente As Integer = 0
        sqlDados.Parameters.AddWithValue("@senha", senha)

        SQL = "SELECT * FROM mister_gerentes "
        SQL += "WHERE senha_gerente =@senha And status ='True' "

        Try

            conn.Open()
            sqlDados.CommandText = SQL
            Dim reader As SqlClient.SqlDataReader = sqlDados.ExecuteReader

            While reader.Read

                Dim perfilUser As String
                perfilUser = reader.Item("perfil").ToString

                'eh gerente
                If perfilUser = "GERENTE" Then
                    idGerente = CInt(reader.Item("id_gerente").ToString)
                Else


                    ' Example: a password on row 7 with profile "OPERADOR" gives 0 for
                    ' ExclusoesAlteracoes and 7 for OperadorCaixa. Any action type without a Case
                    ' here leaves 0.
                    Select Case tipoAcao
                        Case TipoAcaoGerente.ExclusoesAlteracoes
                            If tipoAcao = TipoAcaoGerente.ExclusoesAlteracoes Then
                                If perfilUser = "EXCLUSOES" Then
                                    idGerente = CInt(reader.Item("id_gerente").ToString)
                                End If

                            End If
                        Case TipoAcaoGerente.OperadorCaixa
                            If perfilUser = "OPERADOR" Then
                                idGerente = CInt(reader.Item("id_gerente").ToString)
                            End If
                        Case TipoAcaoGerente.TransferMesa
                            If perfilUser = "GERENTE" Or perfilUser = "EXCLUSOES" Or perfilUser = "OPERADOR" Then
                            End If
                            ' This assignment sits after End If, so for TransferMesa any active
                            ' row matching the password is accepted, whatever its profile.
                            idGerente = CInt(reader.Item("id_gerente").ToString)

                    End Select
                End If

            End While

        Catch ex As Exception
            ' -1 lets callers tell a database error apart from a password that is simply not
            ' authorized (0).
            idGerente = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO AUTENTICAR GERENTE: " & ex.ToString)

        Finally
            conn.Close()

        End Try

        Return idGerente

    End Function

    Public Function insereEditaGerente(ByVal ger As gerente) As Integer
        Return insereEditaGerentePrivate(ger)
    End Function

    ''' <summary>
    ''' IdGerente 0 inserts an active row and a positive value updates. A negative value leaves SQL
    ''' empty, the command throws, and the result is -1. The password is stored exactly as given.
    ''' </summary>
    Private Function insereEditaGerentePrivate(ByVal ger As gerente) As Integer

        Dim sqlDados As SqlClient.SqlCommand = conn.CreateCommand
        Dim SQL As String
        Dim linhasAfetadas As Integer

        SQL = ""
        'insert
        If ger.IdGerente = 0 Then

            sqlDados.Parameters.AddWithValue("@nome", ger.NomeGerente)
            sqlDados.Parameters.AddWithValue("@senha", ger.Senha)
            sqlDados.Parameters.AddWithValue("@perfil", ger.Perfil)

            SQL = "INSERT INTO mister_gerentes (nome, data_cadastro, status, senha_gerente, perfil) " &
                "values(@nome, GETDATE(), 'True', @senha, @perfil)"

        ElseIf ger.IdGerente > 0 Then

            sqlDados.Parameters.AddWithValue("@idGerente", ger.IdGerente)
            sqlDados.Parameters.AddWithValue("@nome", ger.NomeGerente)
            sqlDados.Parameters.AddWithValue("@senha", ger.Senha)
            sqlDados.Parameters.AddWithValue("@perfil", ger.Perfil)

            'update
            SQL = "UPDATE mister_gerentes SET nome =@nome, " &
                "data_alteracao =GETDATE(), senha_gerente =@senha, perfil =@perfil " &
                "WHERE id_gerente =@idGerente"

        End If

        Try
            conn.Open()
            sqlDados.CommandText = SQL
            linhasAfetadas = sqlDados.ExecuteNonQuery
        Catch ex As Exception
            linhasAfetadas = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(ex.ToString)

        Finally
            conn.Close()
        End Try

        Return linhasAfetadas

    End Function

    ''' <summary>
    ''' Declared without a return type, so it returns Object; the value is a List(Of gerente).
    ''' </summary>
    Public Function listaGerentes()
        Return listaGerentesPrivate()
    End Function

    Private Function listaGerentesPrivate()

        Dim sqlDados As SqlClient.SqlCommand = conn.CreateCommand
        Dim SQL As String
        Dim listaGerente As New List(Of gerente)
        Dim gg As gerente


        ' Only active rows are listed, so soft-deleted users disappear from the list.
        SQL = "SELECT * FROM mister_gerentes WHERE status ='True' "

        Try
            conn.Open()
            sqlDados.CommandText = SQL
            Dim reader As SqlClient.SqlDataReader = sqlDados.ExecuteReader

            While reader.Read

                gg = New gerente

                gg.IdGerente = CInt(reader.Item("id_gerente").ToString)
                gg.NomeGerente = reader.Item("nome").ToString
                gg.Senha = reader.Item("senha_gerente").ToString
                ' A NULL perfil already comes back from ToString as "", so an optional profile
                ' reads as an empty string.
                gg.Perfil = IIf(reader.Item("perfil").ToString Is Nothing, "", reader.Item("perfil").ToString) 'perfil pode ser vazio / opicional

                ' The instance is added directly, with Senha filled in, unlike copies made by the
                ' copy constructor.
                listaGerente.Add(gg)

            End While

        Catch ex As Exception
            listaGerente.Clear()
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO LISTAR GERENTES: " & ex.ToString)

        Finally

            conn.Close()
        End Try

        Return listaGerente

    End Function

    Public Function validaSenha(ByVal senha As String, ByVal idGerenteEdicao As Integer) As Boolean
        Return validaSenhaPrivate(senha, idGerenteEdicao)
    End Function

    ''' <summary>
    ''' True only when no other row uses this password. Passing an id above zero excludes that row,
    ''' so editing a user without changing the password still passes. Example: row 5 holds "x";
    ''' editing 5 counts 0 and gives True, while creating a new user (id 0) with "x" counts 1 and
    ''' gives False.
    ''' </summary>
    Private Function validaSenhaPrivate(ByVal senha As String, ByVal idGerenteEdicao As Integer) As Boolean


        Dim sqlDados As SqlClient.SqlCommand = conn.CreateCommand
        Dim SQL As String
        Dim ret As Integer = 0

        'valida se login ja existe
        sqlDados.Parameters.AddWithValue("@senha", senha)

        ' Rows of every status are counted, so a soft-deleted user's password stays taken.
        SQL = "SELECT COUNT(*) FROM mister_gerentes WHERE senha_gerente =@senha "

        If idGerenteEdicao > 0 Then
            sqlDados.Parameters.AddWithValue("@idGerenteEdicao", idGerenteEdicao)
            SQL += "AND id_gerente <>@idGerenteEdicao"
        End If

        Try
            conn.Open()
            sqlDados.CommandText = SQL
            ret = CInt(sqlDados.ExecuteScalar)

        Catch ex As Exception
            ' The error value -1 is not 0, so a failed check reports the password as unavailable.
            ret = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(ex.ToString)
        Finally
            conn.Close()

        End Try


        If ret = 0 Then
            Return True
        Else
            Return False
        End If



    End Function

    Public Function excluiGerente(ByVal idGerente As Integer) As Integer
        Return excluiGerentePrivate(idGerente)
    End Function

    Private Function excluiGerentePrivate(ByVal idGerente As Integer) As Integer

        Dim sqlDados As SqlClient.SqlCommand = conn.CreateCommand
        Dim SQL As String
        Dim linhasAfetadas As Integer = 0

        sqlDados.Parameters.AddWithValue("@idGerente", idGerente)

        ' Soft delete: autenticaGerente and listaGerentes skip the row from now on, but
        ' validaSenha still counts its password.
        SQL = "UPDATE mister_gerentes SET status ='False', data_exclusao =GETDATE() " &
            "WHERE id_gerente =@idGerente"

        Try
            conn.Open()
            sqlDados.CommandText = SQL
            ' Returns 0 when no row has this id.
            linhasAfetadas = sqlDados.ExecuteNonQuery

        Catch ex As Exception
            linhasAfetadas = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(ex.ToString)

        Finally
            conn.Close()

        End Try


        Return linhasAfetadas

    End Function


End Class
