''' <summary>
''' A payment-card brand accepted at the till, read from mister_bandeiras_cartao_pagamento.
''' </summary>
Public Class BandeirasCartao
    Inherits acessaDadosBD

    Private _idBandeira As Integer
    Private _nomeBandeira As String


    Public Property IdBandeira() As Integer
        Get
            Return Me._idBandeira
        End Get
        Set(ByVal value As Integer)
            Me._idBandeira = value
        End Set
    End Property

    Public Property NomeBandeira() As String
        Get
            Return Me._nomeBandeira
        End Get
        Set(ByVal value As String)
            Me._nomeBandeira = value
        End Set
    End Property

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies only the id and the name from another brand, so a null argument throws.
    ''' </summary>
    Public Sub New(bd As BandeirasCartao)
        Me.IdBandeira = bd.IdBandeira
        Me.NomeBandeira = bd.NomeBandeira
    End Sub

    ''' <summary>
    ''' Public entry point that hands off to the private reader, which builds a new list on every
    ''' call.
    ''' </summary>
    Public Function listaBandeiras(idBandeira As Integer) As List(Of BandeirasCartao)
        Return listaBandeirasPrivate(idBandeira)
    End Function

    Private Function listaBandeirasPrivate(idBandeira As Integer) As List(Of BandeirasCartao)
        ' The command comes from the inherited conn, which is opened below. If conn is already
        ' open, Open throws, and the caller gets an empty list.
        Dim dc As SqlClient.SqlCommand = conn.CreateCommand()
        Dim sql As String
        Dim dr As SqlClient.SqlDataReader
        Dim bandeira As BandeirasCartao
        Dim listaBandeira As New List(Of BandeirasCartao)

        ' Only active brands are listed.
        sql = "SELECT * FROM mister_bandeiras_cartao_pagamento WHERE Status ='True'"

        Try
            conn.Open()
            dc.CommandText = sql
            dr = dc.ExecuteReader()
            While dr.Read()
                ' Each row gets its own object, so the list entries share no state. Rows come in
                ' whatever order the database returns them, since the query has no ORDER BY.
                bandeira = New BandeirasCartao
                bandeira.NomeBandeira = dr("nome_bandeira").ToString()
                ' A non-integer id makes CInt throw, which ends the read.
                bandeira.IdBandeira = CInt(dr("id_bandeira").ToString())
                listaBandeira.Add(bandeira)
            End While
        Catch ex As Exception
            ' Any failure gives an empty list, and no exception reaches the caller.
            listaBandeira.Clear()
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO LISTAR BANDEIRAS: " & ex.ToString)
        Finally
            ' Closing here, on both success and failure, leaves conn ready to be opened again by
            ' the next call.
            conn.Close()
        End Try
        Return listaBandeira
    End Function

End Class
