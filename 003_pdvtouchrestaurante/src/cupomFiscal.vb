''' <summary>
''' Holds one issued fiscal receipt and reads and writes the mister_cupom_fiscais_emitidos table
''' through the conn inherited from the base class. The insert adds one row stamped with the
''' server's current time. The listing query returns receipts filtered by an optional date range and
''' a cancellation flag. Each public method forwards to a private one that opens conn, runs its
''' command and closes conn in a Finally block. Errors are written to the local log and reported as
''' -1 or as an empty list.
''' </summary>
Public Class cupomFiscal
    Inherits ClassLibrarySelleRioEvviVo.acessaDadosBD

    Private _idPedido As Integer
    Private _idControle As Integer
    Private _totalCupom As Decimal
    Private _cupomFiscal As Integer
    Private _dataEmissao As String
    Private _cnpjCpf As String
    Private _statusCancelamento As String

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Copies every property from ce; the listing adds such a fresh copy of each row it reads.
    ''' </summary>
    Public Sub New(ByVal ce As cupomFiscal)

        Me.IdPedido = ce.IdPedido
        Me.CupomFiscal = ce.CupomFiscal
        Me.DataEmissao = ce.DataEmissao
        Me.CNPJCPF = ce.CNPJCPF
        Me.IdControle = ce.IdControle
        Me.TotalCupom = ce.TotalCupom
        Me.StatusCancelamento = ce.StatusCancelamento

    End Sub

    Public Property IdPedido() As Integer
        Get
            Return _idPedido
        End Get
        Set(ByVal value As Integer)
            _idPedido = value
        End Set
    End Property

    Public Property IdControle() As Integer
        Get
            Return _idControle
        End Get
        Set(ByVal value As Integer)
            _idControle = value
        End Set
    End Property

    Public Property TotalCupom() As Decimal
        Get
            Return _totalCupom
        End Get
        Set(ByVal value As Decimal)
            _totalCupom = value
        End Set
    End Property

    Public Property CupomFiscal() As Integer
        Get
            Return _cupomFiscal
        End Get
        Set(ByVal value As Integer)
            _cupomFiscal = value
        End Set
    End Property

    Public Property DataEmissao() As String
        Get
            Return _dataEmissao
        End Get
        Set(ByVal value As String)
            _dataEmissao = value
        End Set
    End Property

    Public Property CNPJCPF() As String
        Get
            Return _cnpjCpf
        End Get
        Set(ByVal value As String)
            _cnpjCpf = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the affected row count from the insert, or -1 if an exception was logged.
    ''' </summary>
    Function insereEmissaoCupom(ByVal ce As cupomFiscal, ByVal totalCupom As Decimal, ByVal tipoVenda As String) As Integer
        Return insereEmissaoCupomPrivate(ce, totalCupom, tipoVenda)
    End Function

    Public Property StatusCancelamento() As String
        Get
            Return _statusCancelamento
        End Get
        Set(ByVal value As String)
            _statusCancelamento = value
        End Set
    End Property


    Private Function insereEmissaoCupomPrivate(ByVal ce As cupomFiscal, ByVal totalCupom As Decimal, ByVal tipoVenda As String) As Integer
        Dim cmdInsert As System.Data.SqlClient.SqlCommand = conn.CreateCommand()

        ' The separate totalCupom argument is stored rather than ce.TotalCupom, and ce.DataEmissao
        ' and ce.StatusCancelamento are not written.
        cmdInsert.Parameters.AddWithValue("@idPedido", ce.IdPedido)
        cmdInsert.Parameters.AddWithValue("@doc", ce.CNPJCPF)
        cmdInsert.Parameters.AddWithValue("@idControle", ce.IdControle)
        cmdInsert.Parameters.AddWithValue("@cupom", ce.CupomFiscal)
        cmdInsert.Parameters.AddWithValue("@totalCupom", totalCupom)
        cmdInsert.Parameters.AddWithValue("@tipoVenda", tipoVenda)

        Dim strSQLInsert As String

        ' data_emissao is filled by the server's GETDATE(), and tipoVenda goes into the tipo_cupom
        ' column.
        strSQLInsert = "INSERT INTO mister_cupom_fiscais_emitidos(id_pedido, cupom_fiscal, cnpj_cpf, data_emissao, id_controle, total_cupom, tipo_cupom) values("
        strSQLInsert = strSQLInsert + "@idPedido, @cupom, @doc, GETDATE(), @idControle, @totalCupom, @tipoVenda)"

        Dim retornoInsert As Integer = 0

        Try
            conn.Open()
            cmdInsert.CommandText = strSQLInsert
            retornoInsert = cmdInsert.ExecuteNonQuery()
        Catch ex As Exception
            ' -1 keeps a failure distinct from a statement that affected 0 rows.
            retornoInsert = -1
            ClassLibrarySelleRioEvviVo.configSistemaPDVSelleRioEvviVo.gravaLogLocal(ex.ToString)
        Finally
            conn.Close()
        End Try

        Return retornoInsert

    End Function

    ''' <summary>
    ''' The date filter applies only when both dates are non-empty. statusExcluidos "0" keeps only
    ''' uncancelled receipts, "1" keeps only cancelled ones, and any other value keeps both.
    ''' </summary>
    Function listaCupomEmite(ByVal dataDe As String, ByVal dataAte As String, ByVal statusExcluidos As String) As List(Of cupomFiscal)
        Return listaCupomEmitePrivate(dataDe, dataAte, statusExcluidos)
    End Function

    Private Function listaCupomEmitePrivate(ByVal dataDe As String, ByVal dataAte As String, ByVal statusExcluidos As String) As List(Of cupomFiscal)

        Dim cmdSelect As System.Data.SqlClient.SqlCommand = conn.CreateCommand()
        Dim ListaCupom As New List(Of cupomFiscal)

        Dim strSQLSelect, filtroDataHora As String

        ' WHERE 1=1 lets each optional filter below be appended starting with AND.
        strSQLSelect = "SELECT " _
                & " cupom_fiscal," _
                & " cnpj_cpf," _
                & " total_cupom," _
                & " CAST(data_emissao AS DATE) AS data_emissao," _
                & " cupom_cancelado " _
                & "FROM mister_cupom_fiscais_emitidos " _
                & "WHERE 1=1 "

        ' If only one date is given, no date filter is applied at all. A dataAte with no time part
        ' converts to midnight, so receipts issued later that day are left out.
        If dataDe <> "" And dataAte <> "" Then
            filtroDataHora = "AND data_emissao >= CONVERT(datetime, @dataDe, 103) "
            ' Dates are read as dd/mm/yyyy (style 103), with their time of day.
            filtroDataHora = filtroDataHora & "AND data_emissao <= CONVERT(datetime, @dataAte, 103) "
            cmdSelect.Parameters.AddWithValue("@dataDe", dataDe)
            cmdSelect.Parameters.AddWithValue("@dataAte", dataAte)
            strSQLSelect = strSQLSelect & filtroDataHora
        End If

        Select Case statusExcluidos
            Case "0"
                strSQLSelect = strSQLSelect & "AND cupom_cancelado =0 "
            Case "1"
                strSQLSelect = strSQLSelect & "AND cupom_cancelado =1 "
        End Select

        ' Grouping on every selected column, with the date cut to a day, merges duplicates. Two
        ' rows with the same number, document, total and cancel flag on one day come back as one
        ' entry.
        strSQLSelect = strSQLSelect & "GROUP BY cupom_fiscal, cnpj_cpf, total_cupom, CAST(data_emissao AS DATE), cupom_cancelado"


        Dim reader As System.Data.SqlClient.SqlDataReader

        Try
            conn.Open()

            cmdSelect.CommandText = strSQLSelect
            reader = cmdSelect.ExecuteReader()

            Do While reader.Read()
                Dim c = New cupomFiscal()

                ' The text is converted implicitly to the Integer property. A value that fails to
                ' convert raises an exception, which empties the list in the Catch.
                c.CupomFiscal = reader("cupom_fiscal").ToString
                c.DataEmissao = reader("data_emissao").ToString
                c.CNPJCPF = reader("cnpj_cpf").ToString
                c.StatusCancelamento = reader("cupom_cancelado").ToString
                ' A null total reads as an empty string, which is not numeric, so it becomes 0.
                ' IIf evaluates both branches before choosing one.
                c.TotalCupom = IIf(IsNumeric(reader("total_cupom").ToString), reader("total_cupom").ToString, 0)

                ListaCupom.Add(New cupomFiscal(c))
            Loop

        Catch ex As Exception
            ' Clearing means the caller gets an empty list instead of the rows read before the
            ' failure.
            ListaCupom.Clear()
            ClassLibrarySelleRioEvviVo.configSistemaPDVSelleRioEvviVo.gravaLogLocal(ex.ToString)
        Finally
            conn.Close()
        End Try

        Return ListaCupom

    End Function

End Class
