' Holds one partner discount code, and stores, lists and retires such codes through the connection
' conn inherited from acessaDadosBD. Each public method forwards to a private twin. The twin adds
' parameters to a new SqlCommand, opens conn, runs the statement and closes conn in Finally. The
' write methods return the affected row count, or -1 when anything throws. Codes are never
' removed: each row carries the status string 'True' or 'False', and only 'True' rows are listed.
Imports System.Data.SqlClient

Public Class DescontoParceiro
    Inherits acessaDadosBD

    Private _idDesconto As Integer
    Private _idParceiro As Integer
    Private _valorDesconto As String
    Private _codigoDesconto As String
    Private _nomeParceiro As String
    Private _dataCadastro As String
    Private _dataValidadeDesconto As Date

    Public Sub New()

    End Sub

    Public Property IdDesconto() As Integer
        Get
            Return Me._idDesconto
        End Get
        Set(ByVal value As Integer)
            Me._idDesconto = value
        End Set
    End Property

    Public Property IdParceiro() As Integer
        Get
            Return Me._idParceiro
        End Get
        Set(ByVal value As Integer)
            Me._idParceiro = value
        End Set
    End Property

    Public Property ValorDesconto() As String
        Get
            Return Me._valorDesconto
        End Get
        Set(ByVal value As String)
            Me._valorDesconto = value
        End Set
    End Property

    Public Property CodigoDesconto() As String
        Get
            Return Me._codigoDesconto
        End Get
        Set(ByVal value As String)
            Me._codigoDesconto = value
        End Set
    End Property

    Public Property NomeParceiro() As String
        Get
            Return Me._nomeParceiro
        End Get
        Set(ByVal value As String)
            Me._nomeParceiro = value
        End Set
    End Property

    Public Property DataCadastro() As String
        Get
            Return Me._dataCadastro
        End Get
        Set(ByVal value As String)
            Me._dataCadastro = value
        End Set
    End Property

    Public Property DataValidadeDesconto() As Date
        Get
            Return Me._dataValidadeDesconto
        End Get
        Set(ByVal value As Date)
            Me._dataValidadeDesconto = value
        End Set
    End Property

    Public Function insereCodigoDesconto(ByVal desc As DescontoParceiro) As Integer
        Return insereCodigoDescontoPrivate(desc)
    End Function

    ''' <summary>
    ''' The record comes from the argument desc, not from Me; the instance this is called on only
    ''' supplies conn.
    ''' </summary>
    Private Function insereCodigoDescontoPrivate(ByVal desc As DescontoParceiro) As Integer
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim res As Integer

        Dim sqlCmd As String = ""
        cmd.Parameters.AddWithValue("@IdParceiro", desc.IdParceiro)
        cmd.Parameters.AddWithValue("@CodigoDesconto", desc.CodigoDesconto)
        cmd.Parameters.AddWithValue("@ValorDesconto", desc.ValorDesconto)
        cmd.Parameters.AddWithValue("@DataValidadeDesconto", desc.DataValidadeDesconto)
        sqlCmd = "INSERT INTO mister_parceiros_desconto_gerados("
        sqlCmd &= "id_parceiro, valor_desconto, codigo, data_validade, status, data_geracao)"
        sqlCmd &= "VALUES(@IdParceiro, @ValorDesconto, @CodigoDesconto, "
        ' Status starts as 'True', so the code appears in listaDescontoParceiro at once.
        ' data_geracao takes the database server's clock through GETDATE(), not the PC's clock.
        sqlCmd &= "@DataValidadeDesconto, 'True', GETDATE())"

        Try
            conn.Open()

            cmd.CommandText = sqlCmd
            res = cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' -1 separates a failed insert from the normal result of 1; the exception is dropped
            ' without being logged.
            res = -1
        Finally
            conn.Close()
        End Try

        Return res
    End Function

    Public Function listaDescontoParceiro(ByVal codigoDesconto As String) As List(Of DescontoParceiro)
        Return Me.listaDescontoParceiroPrivate(codigoDesconto)
    End Function

    Private Function listaDescontoParceiroPrivate(ByVal codigoDesconto As String) As List(Of DescontoParceiro)
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim dr As SqlDataReader
        Dim lista As New List(Of DescontoParceiro)

        ' Both joined tables carry id_parceiro. Because the join makes the two columns equal,
        ' reading it by name gives the same value whichever column the reader matches.
        Dim sqlCmd As String = "SELECT * FROM mister_parceiros_desconto_gerados tab1 "
        sqlCmd &= "INNER JOIN mister_parceiros_desconto tab2 ON tab1.id_parceiro = tab2.id_parceiro "
        sqlCmd &= "WHERE tab1.status ='True' "
        ' VB string comparison treats Nothing as "", so both an empty string and Nothing list
        ' every active code, newest first.
        If codigoDesconto <> "" Then
            cmd.Parameters.AddWithValue("@codigoDesconto", codigoDesconto)
            sqlCmd &= "AND tab1.codigo =@codigoDesconto "
        End If
        sqlCmd &= "ORDER BY data_geracao DESC"
        Try
            conn.Open()

            cmd.CommandText = sqlCmd

            dr = cmd.ExecuteReader

            While dr.Read
                Dim v As New DescontoParceiro
                ' The cell texts go back through VB's implicit conversions: "42" becomes 42 for
                ' the Integer properties, and data_validade is reparsed from its text as a Date. A
                ' value that fails to convert throws and lands in the Catch below.
                v.IdDesconto = dr("id_desconto").ToString()
                v.IdParceiro = dr("id_parceiro").ToString()
                v.ValorDesconto = dr("valor_desconto").ToString()
                v.DataValidadeDesconto = dr("data_validade").ToString()
                v.CodigoDesconto = dr("codigo").ToString()
                v.NomeParceiro = dr("nome_parceiro").ToString()
                v.DataCadastro = dr("data_geracao").ToString()

                lista.Add(v)
            End While
        Catch ex As Exception
            ' Rows read before a failure are discarded, so callers get either the full result or
            ' an empty list.
            lista.Clear()
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO LISTAR CÓDIGOS DE DESCONTO: " & ex.ToString)
        Finally
            conn.Close()
        End Try

        Return lista
    End Function

    Public Function excluiCodigoDesconto(ByVal idDesconto As Integer) As Integer
        Return excluiCodigoDescontoPrivate(idDesconto)
    End Function

    ''' <summary>
    ''' Soft delete: the row keeps its data but gets data_exclusao and status 'False', which hides
    ''' it from the listing. An unknown id returns 0.
    ''' </summary>
    Private Function excluiCodigoDescontoPrivate(ByVal idDesconto As Integer) As Integer
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim res As Integer

        Dim sqlCmd As String = ""
        cmd.Parameters.AddWithValue("@id", idDesconto)
        sqlCmd = "UPDATE mister_parceiros_desconto_gerados SET "
        sqlCmd &= "status ='False', data_exclusao =GETDATE() "
        sqlCmd &= "WHERE id_desconto =@id"

        Try
            conn.Open()

            cmd.CommandText = sqlCmd
            res = cmd.ExecuteNonQuery
        Catch ex As Exception
            res = -1
        Finally
            conn.Close()
        End Try

        Return res
    End Function
End Class
