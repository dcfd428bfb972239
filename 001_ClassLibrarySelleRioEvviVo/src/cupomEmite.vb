' Records fiscal coupons issued for sales and reads them back through the connection conn
' inherited from acessaDadosBD. An issued coupon is inserted as not cancelled, and cancelling
' later flags every row with that coupon number. The SAT coupon lookup skips flagged rows, while
' the date-range listing does not. Every method opens conn and closes it in Finally. Writes return
' the affected row count or -1; reads return an empty list or Nothing on error and log it locally.
Imports System.Data.SqlClient

Public Class cupomEmite
    Inherits acessaDadosBD

    Private _idPedido As Integer
    Private _idControle As Integer
    Private _cupomFiscal As Integer
    Private _dataEmissao As String
    Private _cnpjCpf As String
    Private _totalCupom As Decimal

    Public Property IdPedido() As Integer
        Get
            Return Me._idPedido
        End Get
        Set(ByVal value As Integer)
            Me._idPedido = value
        End Set
    End Property

    Public Property IdControle() As Integer
        Get
            Return Me._idControle
        End Get
        Set(ByVal value As Integer)
            Me._idControle = value
        End Set
    End Property

    Public Property CupomFiscal() As Integer
        Get
            Return Me._cupomFiscal
        End Get
        Set(ByVal value As Integer)
            Me._cupomFiscal = value
        End Set
    End Property

    Public Property DataEmissao() As String
        Get
            Return Me._dataEmissao
        End Get
        Set(ByVal value As String)
            Me._dataEmissao = value
        End Set
    End Property

    Public Property CNPJCPF() As String
        Get
            Return Me._cnpjCpf
        End Get
        Set(ByVal value As String)
            Me._cnpjCpf = value
        End Set
    End Property

    Public Property TotalCupom() As Decimal
        Get
            Return Me._totalCupom
        End Get
        Set(ByVal value As Decimal)
            Me._totalCupom = value
        End Set
    End Property

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies the six data properties from ce; listaCupomEmitePrivate uses it to add a fresh object
    ''' to its list.
    ''' </summary>
    Public Sub New(ByVal ce As cupomEmite)
        Me.IdPedido = ce.IdPedido
        Me.CupomFiscal = ce.CupomFiscal
        Me.DataEmissao = ce.DataEmissao
        Me.CNPJCPF = ce.CNPJCPF
        Me.IdControle = ce.IdControle
        Me.TotalCupom = ce.TotalCupom
    End Sub

    Public Function insereEmissaoCupom(ByVal ce As cupomEmite, ByVal totalCupom As Double, ByVal tipoVenda As String, ByVal idGerente As Integer) As Integer
        Return Me.insereEmissaoCupomPrivate(ce, totalCupom, tipoVenda, idGerente)
    End Function

    Private Function insereEmissaoCupomPrivate(ByVal ce As cupomEmite, ByVal totalCupom As Double, ByVal tipoVenda As String, ByVal idGerente As Integer) As Integer
        Dim cmd As SqlCommand = conn.CreateCommand
        cmd.Parameters.AddWithValue("@idPedido", ce.IdPedido)
        cmd.Parameters.AddWithValue("@doc", ce.CNPJCPF)
        cmd.Parameters.AddWithValue("@idControle", ce.IdControle)
        cmd.Parameters.AddWithValue("@cupom", ce.CupomFiscal)
        cmd.Parameters.AddWithValue("@totalCupom", totalCupom)
        cmd.Parameters.AddWithValue("@tipoVenda", tipoVenda)
        cmd.Parameters.AddWithValue("@idGerente", idGerente)

        ' The server's GETDATE() fills data_emissao, so ce.DataEmissao is not stored. total_cupom
        ' is bound from the Double argument rather than ce.TotalCupom. cupom_cancelado starts at
        ' 0, and cancelaCupom later sets it to 1.
        Dim sqlCmd As String = "INSERT INTO mister_cupom_fiscais_emitidos(id_pedido, cupom_fiscal, cnpj_cpf, data_emissao, id_controle, total_cupom, tipo_cupom, cupom_cancelado) values("
        sqlCmd += "@idPedido, @cupom, @doc, GETDATE(), @idControle, @totalCupom, @tipoVenda, 0)"

        Dim res As Integer
        Try
            conn.Open()

            cmd.CommandText = sqlCmd
            res = cmd.ExecuteNonQuery()
        Catch ex As Exception
            Dim msgErro As String = ""
            ' The key values are packed into one pipe-separated line so the log shows which coupon
            ' failed to be saved.
            msgErro = "PEDIDO:" & ce.IdPedido.ToString & "|" &
                      "CNPJCPF:" & ce.CNPJCPF & "|" &
                      "IDCONTROLE:" & ce.IdControle.ToString & "|" &
                      "CUPOMFISCAL:" & ce.CupomFiscal.ToString & "|" &
                      "TOTALCUPOM:" & totalCupom.ToString & "|" &
                      "TIPOVENDA:" & tipoVenda.ToString

            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO INSERIR CUPOM FISCAL NO BD " & vbCrLf & msgErro & vbCrLf & ex.ToString)

            res = -1
        Finally
            conn.Close()
        End Try

        Return res
    End Function

    Public Function listaCupomEmite(ByVal dataDe As String, ByVal dataAte As String) As List(Of cupomEmite)
        Return Me.listaCupomEmitePrivate(dataDe, dataAte)
    End Function

    Private Function listaCupomEmitePrivate(ByVal dataDe As String, ByVal dataAte As String) As List(Of cupomEmite)
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim dr As SqlDataReader

        Dim lista As New List(Of cupomEmite)

        Dim sqlCmd As String = "SELECT * FROM mister_cupom_fiscais_emitidos WHERE 1=1 "
        ' Each empty bound is skipped. With both bounds empty, WHERE 1=1 keeps the statement valid
        ' and every coupon is returned, in no guaranteed order since there is no ORDER BY.
        If dataDe <> "" Then
            cmd.Parameters.AddWithValue("@dataDe", dataDe)
            ' Style 103 makes SQL Server parse the text as dd/mm/yyyy. A date-only dataAte
            ' converts to midnight, so coupons issued later on that last day fall outside the
            ' range.
            sqlCmd &= "AND data_emissao >= CONVERT(datetime, @dataDe, 103) "
        End If
        If dataAte <> "" Then
            cmd.Parameters.AddWithValue("@dataAte", dataAte)
            sqlCmd &= "AND data_emissao <= CONVERT(datetime, @dataAte, 103) "
        End If

        Try
            conn.Open()

            cmd.CommandText = sqlCmd

            dr = cmd.ExecuteReader

            While dr.Read
                Dim ce As New cupomEmite
                ' Only the date, coupon number and total are filled; IdPedido, IdControle and
                ' CNPJCPF stay at their defaults.
                ce.DataEmissao = dr("data_emissao").ToString()
                ce.CupomFiscal = dr("cupom_fiscal").ToString()
                ' A NULL total becomes "" through ToString and a non-numeric text fails IsNumeric,
                ' so both store 0 instead of throwing.
                ce.TotalCupom = IIf(IsNumeric(dr("total_cupom").ToString), dr("total_cupom").ToString, 0)
                lista.Add(New cupomEmite(ce))
            End While
        Catch ex As Exception
            ' Any failure, even one in the middle of reading, yields an empty list, and the error
            ' goes to the local log.
            lista.Clear()
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO LISTAR CUPONS FISCAIS EMITIDOS: " & ex.ToString)
        Finally
            conn.Close()
        End Try

        Return lista
    End Function

    ''' <summary>
    ''' idCupom is compared with cupom_fiscal, the coupon number, not a row id, so every row with
    ''' that number is flagged. The return is the number of rows changed: 0 when the number is
    ''' unknown, or -1 on an error, which is not logged.
    ''' </summary>
    Private Function cancelaCupomPrivate(ByVal idCupom As Integer) As Integer
        Dim cmd As SqlCommand = conn.CreateCommand
        cmd.Parameters.AddWithValue("@cupom", idCupom)

        Dim sqlCmd As String = "UPDATE mister_cupom_fiscais_emitidos SET "
        sqlCmd &= "cupom_cancelado =1, "
        sqlCmd &= "data_cancelado =GETDATE() "
        sqlCmd &= "WHERE cupom_fiscal =@cupom"

        Dim res As Integer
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

    Public Function cancelaCupom(ByVal idCupom As Integer) As Integer
        Return Me.cancelaCupomPrivate(idCupom)
    End Function

    Public Function listaCupomSatVenda(idRelacionamento As Integer, tipoVenda As String) As CFeSatFiscal
        Return listaCupomSatVendaPrivate(idRelacionamento, tipoVenda)
    End Function

    ''' <summary>
    ''' The SAT coupon of a sale (tipoVenda "MC": a table's control; "DL": a delivery order) still kept
    ''' on this PC and not cancelled, with its authorised XML and QR code signature to reprint it;
    ''' Nothing when there is none (never issued, or sent to the server and deleted here) or on error.
    ''' </summary>
    Private Function listaCupomSatVendaPrivate(idRelacionamento As Integer, tipoVenda As String) As CFeSatFiscal
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim cupom As CFeSatFiscal = Nothing
        cmd.Parameters.AddWithValue("@id", idRelacionamento)
        Dim sql As String = "SELECT TOP 1 s.Cupom, s.CupomDecriptografado, s.QRCodeCriptografado FROM CuponsSatFiscal s INNER JOIN mister_cupom_fiscais_emitidos c ON c.cupom_fiscal =s.Cupom "
        ' Only the column name is concatenated, and it is one of two fixed literals: "DL" filters
        ' on id_pedido and any other tipoVenda on id_controle, while the id itself stays a
        ' parameter. TOP 1 with IdRegistro DESC picks the latest registered coupon when several
        ' match.
        sql += "WHERE s.Status ='06000' AND c.cupom_cancelado =0 AND " & IIf(tipoVenda = "DL", "c.id_pedido", "c.id_controle") & " =@id ORDER BY s.IdRegistro DESC"
        Try
            conn.Open()
            cmd.CommandText = sql
            Dim dr As SqlDataReader = cmd.ExecuteReader
            If dr.Read Then
                cupom = New CFeSatFiscal
                cupom.IdCupom = dr("Cupom")
                cupom.CupomDecriptografado = dr("CupomDecriptografado").ToString
                cupom.AssinaturaQRCodeCriptografado = dr("QRCodeCriptografado").ToString
            End If
        Catch ex As Exception
            cupom = Nothing
            ' The log line names tipoVenda and the id so the sale whose lookup failed can be
            ' traced.
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO BUSCAR CUPOM SAT DA VENDA " & tipoVenda & " " & idRelacionamento & ": " & ex.ToString)
        Finally
            conn.Close()
        End Try
        Return cupom
    End Function

End Class
