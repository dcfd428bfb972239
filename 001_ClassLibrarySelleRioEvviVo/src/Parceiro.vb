' Holds a discount partner's id and name, and reads and writes the partner table through the
' connection conn inherited from acessaDadosBD. The listing returns only rows whose status is
' 'True', sorted by name. A single method both creates and renames partners, choosing between them
' by the id it is given. Each database call opens conn and closes it in Finally.
Imports System.Data.SqlClient

Public Class Parceiro
    Inherits acessaDadosBD

    Private _idParceiro As Integer
    Private _nome As String

    Public Sub New()

    End Sub

    Public Property IdParceiro() As Integer
        Get
            Return Me._idParceiro
        End Get
        Set(ByVal value As Integer)
            Me._idParceiro = value
        End Set
    End Property

    Public Property Nome() As String
        Get
            Return Me._nome
        End Get
        Set(ByVal value As String)
            Me._nome = value
        End Set
    End Property

    Public Function listaParceiros(ByVal IdParceiro As Integer) As List(Of Parceiro)
        Return Me.listaParceirosPrivate(IdParceiro)
    End Function

    Private Function listaParceirosPrivate(ByVal IdParceiro As Integer) As List(Of Parceiro)
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim dr As SqlDataReader
        Dim sqlCmd As String = ""
        Dim lista As New List(Of Parceiro)

        sqlCmd = "SELECT * FROM mister_parceiros_desconto WHERE status ='True' "
        ' An id of 0 or less lists every active partner. A positive id filters to that id and
        ' returns nothing if that partner is inactive.
        If IdParceiro > 0 Then
            cmd.Parameters.AddWithValue("@IdParceiro", IdParceiro)
            sqlCmd += "AND id_parceiro =@IdParceiro "
        End If
        sqlCmd += "ORDER BY nome_parceiro ASC"
        Try
            conn.Open()

            cmd.CommandText = sqlCmd
            dr = cmd.ExecuteReader

            While dr.Read
                Dim v As New Parceiro
                v.IdParceiro = dr("id_parceiro").ToString()
                v.Nome = dr("nome_parceiro").ToString()
                lista.Add(v)
            End While
        Catch ex As Exception
            ' A failure yields an empty list with no log entry, so an error looks the same as
            ' having no partners.
            lista.Clear()
        Finally
            conn.Close()
        End Try

        Return lista
    End Function

    Public Function cadastraEditaParceiro(ByVal p As Parceiro) As Integer
        Return cadastraEditaParceiroPrivate(p)
    End Function

    Private Function cadastraEditaParceiroPrivate(ByVal p As Parceiro) As Integer
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim res As Integer

        Dim sqlCmd As String = ""
        cmd.Parameters.AddWithValue("@nome", p.Nome)
        ' Upsert by id: a positive IdParceiro updates that row's name and alteration date without
        ' checking its status, while 0 inserts a new active partner. The result is the affected
        ' row count, or -1 on any exception.
        If p.IdParceiro > 0 Then
            sqlCmd = "UPDATE mister_parceiros_desconto SET "
            cmd.Parameters.AddWithValue("@id", p.IdParceiro)
            sqlCmd &= "nome_parceiro =@nome, "
            sqlCmd &= "ultima_data_alteracao =GETDATE() "
            sqlCmd &= "WHERE id_parceiro =@id "
        Else
            sqlCmd = "INSERT INTO mister_parceiros_desconto("
            sqlCmd &= "nome_parceiro, data_cadastro, status) VALUES("
            sqlCmd &= "@nome, GETDATE(), 'True')"
        End If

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
