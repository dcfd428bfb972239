''' <summary>
''' Holds an entregador record made of an id, a name and a telefone, and stores it in the
''' mister_entregadores table through the conn connection inherited from acessaDadosBD. Each public
''' method delegates to a private one that builds a parameterized command, opens conn, runs the
''' command and closes conn in Finally. Deleting sets status to 0, and listing returns only rows
''' with status 1.
''' </summary>
Public Class entregador

    Inherits acessaDadosBD
    Private _idEntregador As Integer
    Private _nomeEntregador As String
    Private _telefone As String

    Public Sub New()


    End Sub
    ''' <summary>
    ''' Copies all three fields, giving the list built in listaEntregadorPrivate a separate copy of
    ''' each row read.
    ''' </summary>
    Sub New(ee As entregador)

        Me.IdEntregador = ee.IdEntregador
        Me.NomeEntregador = ee.NomeEntregador
        Me.Telefone = ee.Telefone
    End Sub

    Public Property IdEntregador As Integer
        Get
            Return _idEntregador
        End Get
        Set(value As Integer)
            _idEntregador = value
        End Set
    End Property


    Public Property NomeEntregador As String
        Get
            Return _nomeEntregador
        End Get
        Set(value As String)
            _nomeEntregador = value
        End Set
    End Property


    Public Property Telefone As String
        Get
            Return _telefone
        End Get
        Set(value As String)
            _telefone = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the affected row count, or -1 on any error, including Open failing because conn is
    ''' already open.
    ''' </summary>
    Public Function insereEditaEntregador(et As entregador)
        Return insereEditaEntregadorPrivate(et)
    End Function
    Private Function insereEditaEntregadorPrivate(et As entregador)

        Dim sql As String
        Dim resultado As Integer

        Dim cmd As SqlClient.SqlCommand = conn.CreateCommand
        cmd.Parameters.AddWithValue("@entregador", et.NomeEntregador)
        cmd.Parameters.AddWithValue("@telefone", et.Telefone)
        ' An id of 0 inserts a new row with status 1 and the server date. Any other id updates the
        ' name and telefone of that row, returning 0 when no row has that id, even if the row's
        ' status is 0.
        If et.IdEntregador = 0 Then

            sql = "INSERT INTO mister_entregadores (entregador, data_cadastro, status, telefone) values(@entregador, GETDATE(), 1, @telefone)"
        Else
            cmd.Parameters.AddWithValue("@id", et.IdEntregador)

            sql = "UPDATE mister_entregadores SET entregador = @entregador, telefone =@telefone WHERE id_entregador =@id"

        End If
        Try

            conn.Open()

            cmd.CommandText = sql
            resultado = cmd.ExecuteNonQuery

        Catch ex As Exception
            resultado = -1
        Finally
            conn.Close()
        End Try


        Return resultado


    End Function

    Public Function listaEntregador(idEntregador As Integer) As List(Of entregador)
        Return listaEntregadorPrivate(idEntregador)
    End Function
    Private Function listaEntregadorPrivate(idEntregador As Integer) As List(Of entregador)
        Dim cmd As SqlClient.SqlCommand = conn.CreateCommand
        Dim sql As String
        Dim dr As SqlClient.SqlDataReader

        Dim lista As New List(Of entregador)
        ' The trailing space is needed so the optional AND clause is not joined to the 1.
        sql = "SELECT * FROM mister_entregadores WHERE status =1 "

        ' An id of 0 or less lists every row whose status is 1.
        If idEntregador > 0 Then
            cmd.Parameters.AddWithValue("@id", idEntregador)
            sql &= "AND id_entregador =@id"

        End If
        Try
            conn.Open()
            cmd.CommandText = sql
            dr = cmd.ExecuteReader

            While dr.Read
                Dim ee As New entregador
                ' The text is converted implicitly to Integer; a non-numeric value throws and is
                ' handled by the Catch below.
                ee.IdEntregador = dr("id_entregador").ToString
                ee.NomeEntregador = dr("entregador").ToString.ToUpper
                ee.Telefone = dr("telefone").ToString


                lista.Add(New entregador(ee))
            End While


        Catch ex As Exception
            ' On failure the partly filled list is cleared, so callers receive an empty list, the
            ' same result as when no rows match.
            lista.Clear()
        Finally
            conn.Close()
        End Try

        Return lista

    End Function
    Public Function excluirEntregador(idEntregador As Integer) As Integer
        Return excluirEntregadorPrivate(idEntregador)
    End Function
    Private Function excluirEntregadorPrivate(idEntregador As Integer) As Integer
        Dim sql As String
        Dim resultado As Integer
        Dim cmd As SqlClient.SqlCommand = conn.CreateCommand


        cmd.Parameters.AddWithValue("@id", idEntregador)
        ' The row is kept and only hidden from listings. This returns 1 again for a row already
        ' set to 0, 0 for an unknown id and -1 on error.
        sql = "UPDATE mister_entregadores SET status =0 WHERE id_entregador =@id"
        Try
            conn.Open()

            cmd.CommandText = sql
            resultado = cmd.ExecuteNonQuery


        Catch ex As Exception
            resultado = -1
        Finally
            conn.Close()
        End Try
        Return resultado
    End Function
End Class
