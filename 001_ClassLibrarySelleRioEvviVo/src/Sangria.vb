' Represents one cash withdrawal (operator, reason, amount, machine name, date and the
' opening/closing record it belongs to) and stores it in, or reads it from, the mister_sangrias
' table. All access goes through the connection conn inherited from acessaDadosBD. Each data
' method builds its command on conn, opens it, runs one statement and closes it in Finally, so a
' call made while conn is already open fails inside that method's Catch. Failures come back as
' values, not exceptions: insereSangria returns -1 and the readers return an empty list. Only
' listaSangriasIntegrar writes the error to the local log.
Imports System.Linq
Imports System.Data.SqlClient

Public Class Sangria
    Inherits acessaDadosBD

    Private _IdSangria As Int32
    Private _IdOperador As Int32
    Private _Motivo As String
    Private _Valor As Double
    ''' <summary>
    ''' insereSangria never sends this value. The row's date comes from the server clock through
    ''' GETDATE(), so Data is only filled when rows are read back.
    ''' </summary>
    Private _Data As DateTime
    Private _NomePC As String
    Private _idAberturaFechamento As Int32

    Public Sub New()

    End Sub
    ''' <summary>
    ''' Copies all seven values from another instance, field by field, without touching the
    ''' database.
    ''' </summary>
    Public Sub New(Sang As Sangria)
        Me.IdSangria = Sang.IdSangria
        Me.IdOperador = Sang.IdOperador
        Me.Motivo = Sang.Motivo
        Me.Valor = Sang.Valor
        Me.NomePC = Sang.NomePC
        Me.Data = Sang.Data
        Me.idAberturaFechamento = Sang.idAberturaFechamento
    End Sub
    Public Property IdSangria As Int32
        Get
            Return Me._IdSangria
        End Get

        Set(ByVal value As Int32)
            Me._IdSangria = value
        End Set

    End Property
    Public Property IdOperador As Int32
        Get
            Return Me._IdOperador
        End Get

        Set(ByVal value As Int32)
            Me._IdOperador = value
        End Set

    End Property
    Public Property Motivo As String
        Get
            Return Me._Motivo
        End Get

        Set(ByVal value As String)
            Me._Motivo = value
        End Set

    End Property
    Public Property Valor As Double
        Get
            Return Me._Valor
        End Get

        Set(ByVal value As Double)
            Me._Valor = value
        End Set

    End Property
    Public Property Data As Date
        Get
            Return Me._Data
        End Get

        Set(ByVal value As Date)
            Me._Data = value
        End Set

    End Property

    Public Property NomePC As String
        Get
            Return Me._NomePC
        End Get

        Set(ByVal value As String)
            Me._NomePC = value
        End Set

    End Property
    Public Property idAberturaFechamento As Int32
        Get
            Return Me._idAberturaFechamento
        End Get

        Set(ByVal value As Int32)
            Me._idAberturaFechamento = value
        End Set

    End Property


    ''' <summary>
    ''' Returns the rows affected by the single INSERT, normally 1. Returns -1 when opening the
    ''' connection or running the command throws.
    ''' </summary>
    Public Function insereSangria(sang As Sangria) As Integer

        Return insereSangriaPrivate(sang)

    End Function
    Private Function insereSangriaPrivate(sang As Sangria) As Integer


        Dim qtRegistrosAfetados As Integer
        Dim sqlcmd As SqlCommand = conn.CreateCommand

        sqlcmd.Parameters.AddWithValue("@IdOperador", sang.IdOperador)
        sqlcmd.Parameters.AddWithValue("@Motivo", sang.Motivo)
        sqlcmd.Parameters.AddWithValue("@Valor", sang.Valor)
        sqlcmd.Parameters.AddWithValue("@NomePC", sang.NomePC)
        sqlcmd.Parameters.AddWithValue("@idAberturaFechamento", sang.idAberturaFechamento)

        Dim strInsert As String
        ' IdSangria and Data are left out of the column list, so whatever sang holds in them is
        ' ignored.
        strInsert = "INSERT INTO mister_sangrias (IdOperador, Motivo, Valor, NomePC, Data, idAberturaFechamento) values("
        strInsert += "@IdOperador, @Motivo, @Valor, @NomePC, GETDATE(), @idAberturaFechamento)"

        Try
            conn.Open()
            sqlcmd.CommandText = strInsert
            qtRegistrosAfetados = sqlcmd.ExecuteNonQuery()
        Catch ex As Exception
            qtRegistrosAfetados = -1
        Finally

            ' Runs after both success and failure, so conn is closed again before the next data
            ' method opens it.
            conn.Close()

        End Try

        Return qtRegistrosAfetados

    End Function

    Public Function listaSangrias(idAberturaFechamento As Integer, dataDe As String, dataAte As String, idMovimento As Integer) As List(Of Sangria)

        Return listaSangriasPrivate(idAberturaFechamento, dataDe, dataAte, idMovimento)

    End Function
    Private Function listaSangriasPrivate(idAberturaFechamento As Integer, dataDe As String, dataAte As String, idMovimento As Integer) As List(Of Sangria)


        Dim sqlcmd As SqlCommand = conn.CreateCommand
        Dim sQuery As String

        Dim Sg As Sangria
        Dim ListaSangria As New List(Of Sangria)

        ' WHERE 1=1 lets every optional filter begin with AND, whichever filters come before it.
        ' With idAberturaFechamento 5 and both dates empty, the text ends "WHERE 1=1 AND
        ' idAberturaFechamento =@idAberturaFechamento". With 0 and both dates empty, every row is
        ' returned.
        sQuery = "SELECT * FROM mister_sangrias WHERE 1=1 "
        If idAberturaFechamento > 0 Then
            sqlcmd.Parameters.AddWithValue("@idAberturaFechamento", idAberturaFechamento)
            sQuery += "AND idAberturaFechamento =@idAberturaFechamento "
        End If
        If dataDe <> "" Then
            sqlcmd.Parameters.AddWithValue("@dataDe", dataDe)
            ' Style 103 makes SQL Server read the string as day/month/year. A string with no time
            ' part means the start of that day.
            sQuery += "AND Data >= CONVERT(datetime, @dataDe, 103) "
        End If
        If dataAte <> "" Then
            sqlcmd.Parameters.AddWithValue("@dataAte", dataAte)
            sQuery += "AND Data <= CONVERT(datetime, @dataAte, 103) "
        End If

        Try
            conn.Open()
            sqlcmd.CommandText = sQuery

            Dim dtrReader As SqlDataReader = sqlcmd.ExecuteReader

            While dtrReader.Read

                Sg = New Sangria
                ' Each column goes through ToString and then through VB's implicit conversion to
                ' the property's type (Integer, Double or Date), which uses the current culture. A
                ' value that does not convert throws and empties the list.
                Sg.IdSangria = dtrReader("IdSangria").ToString
                Sg.IdOperador = dtrReader("IdOperador").ToString
                Sg.Motivo = dtrReader("Motivo").ToString
                Sg.Valor = dtrReader("Valor").ToString
                Sg.NomePC = dtrReader("NomePC").ToString
                Sg.Data = dtrReader("Data").ToString
                Sg.idAberturaFechamento = dtrReader("idAberturaFechamento").ToString

                ListaSangria.Add(Sg)

            End While

        Catch ex As Exception
            ' Rows read before the error are discarded, so to the caller a failure looks the same
            ' as finding no matches.
            ListaSangria.Clear()
        Finally
            conn.Close()
        End Try

        Return ListaSangria

    End Function

    ''' <summary>The sangrias not yet sent to the web service; empty on error.</summary>
    Public Function listaSangriasIntegrar() As List(Of Sangria)
        Dim sqlcmd As SqlCommand = conn.CreateCommand
        Dim lista As New List(Of Sangria)
        Try
            conn.Open()
            ' A NULL status counts as not yet integrated, the same as 0.
            sqlcmd.CommandText = "SELECT * FROM mister_sangrias WHERE status_integrado =0 OR status_integrado IS NULL"
            Dim dr As SqlDataReader = sqlcmd.ExecuteReader
            While dr.Read
                Dim sg As New Sangria
                ' Values are assigned straight from the reader, without ToString. A NULL in any
                ' numeric or date column therefore throws, which empties the list and writes the
                ' log entry below.
                sg.IdSangria = dr("IdSangria")
                sg.IdOperador = dr("IdOperador")
                sg.Motivo = dr("Motivo").ToString
                sg.Valor = dr("Valor")
                sg.NomePC = dr("NomePC").ToString
                sg.Data = dr("Data")
                sg.idAberturaFechamento = dr("idAberturaFechamento")
                lista.Add(sg)
            End While
        Catch ex As Exception
            lista.Clear()
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO LISTAR SANGRIAS A INTEGRAR: " & ex.ToString)
        Finally
            conn.Close()
        End Try
        Return lista
    End Function

End Class
