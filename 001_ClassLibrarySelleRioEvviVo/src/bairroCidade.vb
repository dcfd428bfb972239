''' <summary>
''' Models a delivery neighborhood (city, name, delivery price) and runs its SQL Server reads and
''' writes through the inherited connection. Listing builds a query over active rows with optional
''' filters. Removal is a soft delete that flips Status. Saving picks UPDATE or INSERT depending on
''' whether the id is positive. Each operation opens and closes the shared connection itself, so
''' calls on one instance must not overlap.
''' </summary>
Public Class bairroCidade
    Inherits acessaDadosBD

    Private _codigoBairro As Integer
    Private _codigoCidade As Integer
    Private _nomeBairro As String
    Private _precoDelivery As Double

    Public Property CodigoBairro() As Integer
        Get
            Return _codigoBairro
        End Get
        Set(ByVal value As Integer)
            _codigoBairro = value
        End Set
    End Property

    Public Property CodigoCidade() As Integer
        Get
            Return _codigoCidade
        End Get
        Set(ByVal value As Integer)
            _codigoCidade = value
        End Set
    End Property

    Public Property NomeBairro() As String
        Get
            Return Me._nomeBairro
        End Get
        Set(ByVal value As String)
            _nomeBairro = value
        End Set
    End Property

    Public Property PrecoDelivery() As Double
        Get
            Return _precoDelivery
        End Get
        Set(ByVal value As Double)
            _precoDelivery = value
        End Set
    End Property

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copy constructor that copies all four values through the properties.
    ''' </summary>
    Public Sub New(bairro As bairroCidade)
        Me.CodigoBairro = bairro.CodigoBairro
        Me.CodigoCidade = bairro.CodigoCidade
        Me.NomeBairro = bairro.NomeBairro
        Me.PrecoDelivery = bairro.PrecoDelivery
    End Sub

    Public Function listaBairros(codigoCidade As Integer, codigoBairro As Integer, bairroIfood As String) As List(Of bairroCidade)
        Dim lista As New List(Of bairroCidade)
        Dim bairro As bairroCidade
        Dim dc As SqlClient.SqlCommand = conn.CreateCommand()
        Dim dr As SqlClient.SqlDataReader

        ' Only rows whose Status is 'True' are listed, so rows soft-deleted by removeBairro drop
        ' out here.
        Dim sql = "SELECT * FROM delivery_bairros WHERE Status ='True' "
        ' A zero or negative id skips its filter, so listaBairros(0, 0, "") returns every active
        ' neighborhood.
        If codigoCidade > 0 Then
            dc.Parameters.AddWithValue("@cidade", codigoCidade)
            sql += "AND IdCidade =@cidade "
        End If
        If codigoBairro > 0 Then
            dc.Parameters.AddWithValue("@bairro", codigoBairro)
            sql += "AND IdBairro =@bairro "
        End If
        ' In VB, Nothing compares equal to "", so a Nothing name also skips this filter.
        If bairroIfood <> "" Then
            dc.Parameters.AddWithValue("@bairroIfood", bairroIfood)
            sql += "AND NomeBairro =@bairroIfood "
        End If
        ' Each optional clause ends with a space, so ORDER BY always joins cleanly after any mix
        ' of filters.
        sql += "ORDER BY NomeBairro ASC"
        Try
            conn.Open()
            dc.CommandText = sql
            dr = dc.ExecuteReader()
            While dr.Read()
                bairro = New bairroCidade()
                bairro.CodigoBairro = CInt(dr("IdBairro").ToString())
                bairro.CodigoCidade = CInt(dr("IdCidade").ToString())
                bairro.NomeBairro = dr("NomeBairro").ToString().ToUpper()
                ' A null or non-numeric price becomes 0. A DBNull, for example, gives "" from
                ' ToString, so IsNumeric fails.
                bairro.PrecoDelivery = CDbl(IIf(IsNumeric(dr("PrecoDelivery").ToString()), dr("PrecoDelivery").ToString(), 0))
                lista.Add(bairro)
            End While
        Catch ex As Exception
            'salva o log do erro
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("AO LISTA BAIRROS" & ex.ToString() & ex.ToString())
            ' On any error the partly filled list is emptied, so the caller sees the same result
            ' as when no rows match.
            lista.Clear()
        Finally
            conn.Close()
        End Try
        Return lista
    End Function

    Public Function removeBairro(ByVal idBairro As Integer) As Integer
        Return removeBairroPrivate(idBairro)
    End Function

    Private Function removeBairroPrivate(ByVal idBairro As Integer) As Integer
        Dim dc As SqlClient.SqlCommand = conn.CreateCommand()

        dc.Parameters.AddWithValue("@IdBairro", idBairro)

        ' This is a soft delete: the row stays in the table, is hidden from listaBairros, and is
        ' stamped with the server's time.
        Dim sql = "UPDATE delivery_bairros SET Status ='False', DataExclusao =GETDATE() WHERE IdBairro =@IdBairro"
        Try
            conn.Open()
            dc.CommandText = sql
            ' Returns the affected-row count, which is 0 when the id does not exist. Errors return
            ' -1.
            Return dc.ExecuteNonQuery()
        Catch ex As Exception
            'salva o log do erro
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("AO EXCLUIR BAIRRO" & ex.ToString() & ex.ToString())
            Return -1
        Finally
            conn.Close()
        End Try
    End Function

    Public Function insereEditaBairro(ByVal bb As bairroCidade) As Integer
        Return insereEditaBairroPrivate(bb)
    End Function

    Private Function insereEditaBairroPrivate(ByVal bb As bairroCidade) As Integer
        Dim dc As SqlClient.SqlCommand = conn.CreateCommand()

        dc.Parameters.AddWithValue("@IdBairro", bb.CodigoBairro)
        dc.Parameters.AddWithValue("@IdCidade", bb.CodigoCidade)
        dc.Parameters.AddWithValue("@NomeBairro", bb.NomeBairro)
        dc.Parameters.AddWithValue("@PrecoDelivery", bb.PrecoDelivery)
        ' @id is filled only by the INSERT branch through SCOPE_IDENTITY. The method itself
        ' returns the row count, not this id.
        dc.Parameters.AddWithValue("@id", 0).Direction = ParameterDirection.Output

        Dim sql As String
        ' For example, CodigoBairro 7 rewrites row 7, while 0 inserts a new row marked active.
        If (bb.CodigoBairro > 0) Then
            sql = "UPDATE delivery_bairros SET IdCidade =@IdCidade, NomeBairro =@NomeBairro, PrecoDelivery =@PrecoDelivery, "
            sql += "DataUltimaAlteracao =GETDATE() "
            sql += "WHERE IdBairro =@IdBairro"
        Else
            sql = "INSERT INTO delivery_bairros(IdCidade,NomeBairro,PrecoDelivery, Status) values(@IdCidade,@NomeBairro,@PrecoDelivery, 'True') "
            sql += "SET @id = SCOPE_IDENTITY()"
        End If
        Try
            conn.Open()
            dc.CommandText = sql
            ' An UPDATE of a missing id returns 0, a successful insert returns 1, and exceptions
            ' return -1.
            Return dc.ExecuteNonQuery()
        Catch ex As Exception
            'salva o log do erro
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("AO EDITAR BAIRRO" & ex.ToString() & ex.ToString())
            Return -1
        Finally
            conn.Close()
        End Try
    End Function

End Class
