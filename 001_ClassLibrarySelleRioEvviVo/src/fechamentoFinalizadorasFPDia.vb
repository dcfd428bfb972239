' Holds one day's totals per finalizadora and computes each total from
' mister_pedidos_finalizadoras_pagamento. somaFinalizadora is the public entry point. It sums
' valor_pago_finalizadora for the named finalizadora through somaFinalizadoraPrivate. Only for
' "DINHEIRO" does it subtract the troco summed by somaFinalizadoraTrocoPrivate, and it rounds the
' result to two decimals. Both private queries build the same WHERE clause from the same optional
' filters, and each opens conn before its single scalar query and closes it afterwards.
Imports System.Data.SqlClient

Public Class fechamentoFinalizadorasFPDia
    Inherits acessaDadosBD


    ''' <summary>
    ''' Dia is kept as plain text and is never parsed or used by the queries in this class.
    ''' </summary>
    Private _dia As String
    Private _FPemDinheiro As Decimal
    Private _FPemCartaoCredito As Decimal
    Private _FPemCartaoDebito As Decimal
    Private _FPemTicket As Decimal
    Private _FPemCortesia As Decimal
    Private _FPemCheque As Decimal
    ''' <summary>
    ''' FPemFidelidade, FPemPIX and FPemONLINE1 are String, unlike the Decimal amounts above, so
    ''' callers must assign text to them rather than numbers.
    ''' </summary>
    Private _FPemFidelidade As String
    Private _FPemPIX As String
    Private _FPemONLINE1 As String
    Private _totalDia As Decimal

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies every value from fi through the property setters, producing an independent object
    ''' with the same day and totals.
    ''' </summary>
    Public Sub New(fi As fechamentoFinalizadorasFPDia)
        Dia = fi.Dia
        FPemDinheiro = fi.FPemDinheiro
        FPemCartaoCredito = fi.FPemCartaoCredito
        FPemCartaoDebito = fi.FPemCartaoDebito
        FPemTicket = fi.FPemTicket
        FPemCortesia = fi.FPemCortesia
        FPemCheque = fi.FPemCheque
        FPemFidelidade = fi.FPemFidelidade
        FPemPIX = fi.FPemPIX
        FPemONLINE1 = fi.FPemONLINE1
        TotalDia = fi.TotalDia
    End Sub

    Property Dia() As String
        Get
            Return _dia
        End Get
        Set(ByVal Value As String)
            _dia = Value
        End Set
    End Property

    Property FPemDinheiro() As Decimal
        Get
            Return _FPemDinheiro
        End Get
        Set(ByVal Value As Decimal)
            _FPemDinheiro = Value
        End Set
    End Property

    Property FPemCartaoCredito() As Decimal
        Get
            Return _FPemCartaoCredito
        End Get
        Set(ByVal Value As Decimal)
            _FPemCartaoCredito = Value
        End Set
    End Property

    Property FPemCartaoDebito() As Decimal
        Get
            Return _FPemCartaoDebito
        End Get
        Set(ByVal Value As Decimal)
            _FPemCartaoDebito = Value
        End Set
    End Property

    Property FPemTicket() As Decimal
        Get
            Return _FPemTicket
        End Get
        Set(ByVal Value As Decimal)
            _FPemTicket = Value
        End Set
    End Property

    Property FPemCortesia() As Decimal
        Get
            Return _FPemCortesia
        End Get
        Set(ByVal Value As Decimal)
            _FPemCortesia = Value
        End Set
    End Property

    Property FPemCheque() As Decimal
        Get
            Return _FPemCheque
        End Get
        Set(ByVal Value As Decimal)
            _FPemCheque = Value
        End Set
    End Property

    Property FPemFidelidade() As String
        Get
            Return _FPemFidelidade
        End Get
        Set(ByVal Value As String)
            _FPemFidelidade = Value
        End Set
    End Property

    Property FPemPIX() As String
        Get
            Return _FPemPIX
        End Get
        Set(ByVal Value As String)
            _FPemPIX = Value
        End Set
    End Property

    Property FPemONLINE1() As String
        Get
            Return _FPemONLINE1
        End Get
        Set(ByVal Value As String)
            _FPemONLINE1 = Value
        End Set
    End Property

    Property TotalDia() As Decimal
        Get
            Return _totalDia
        End Get
        Set(ByVal Value As Decimal)
            _totalDia = Value
        End Set
    End Property

    ''' <summary>
    ''' The result is the paid sum minus, for DINHEIRO only, the change given, over the same date
    ''' range, movement and operator opening.
    ''' </summary>
    Public Function somaFinalizadora(dataDe As String, dataAte As String, nomeFinalizadora As String, idAberturaFechamento As Integer, idMovimento As Integer) As Decimal
        Dim valor As Double = CDbl(somaFinalizadoraPrivate(dataDe, dataAte, nomeFinalizadora, idAberturaFechamento, idMovimento))

        Dim valorTroco As Double = 0
        ' The name must equal "DINHEIRO" exactly; any other name leaves valorTroco at 0, so only
        ' the paid sum is returned.
        If (nomeFinalizadora = "DINHEIRO") Then
            valorTroco = CDbl(somaFinalizadoraTrocoPrivate(dataDe, dataAte, nomeFinalizadora, idAberturaFechamento, idMovimento))
        End If

        ' FormatNumber rounds to two places and returns a string that is converted back to Double.
        ' For example, valor 150.00 and troco 20.456 give 129.544, which becomes 129.54. That
        ' value is then converted to the Decimal return type.
        Dim total As Double = FormatNumber(valor - valorTroco, 2)
        Return total
    End Function

    ''' <summary>
    ''' Sums valor_pago_finalizadora for one payment method. No matching rows returns 0; a failed
    ''' query throws.
    ''' </summary>
    Private Function somaFinalizadoraPrivate(ByVal dataDe As String, ByVal dataAte As String, ByVal nomeFinalizadora As String, idAberturaFechamento As Integer, idMovimento As Integer) As Decimal
        Dim cmd = conn.CreateCommand
        Dim total As Decimal = 0
        Dim strSQL As String

        '31/10/2018d

        strSQL = "SELECT SUM(valor_pago_finalizadora) AS Total "
        strSQL = strSQL & "FROM mister_pedidos_finalizadoras_pagamento "

        ' Each parameter is added next to the clause that uses it, so the placeholder names in the
        ' SQL text must match the names given here.
        cmd.Parameters.AddWithValue("@nomeFinalizadora", nomeFinalizadora)
        strSQL = strSQL & "WHERE finalizadora_pagamento_nome =@nomeFinalizadora "


        '18/10/2018
        If dataDe <> "" And dataAte <> "" Then
            cmd.Parameters.AddWithValue("@dataDe", dataDe)
            strSQL = strSQL & "AND data_pagamento >= CONVERT(datetime, @dataDe, 103) "
            cmd.Parameters.AddWithValue("@dataAte", dataAte)
            strSQL = strSQL & "AND data_pagamento <= CONVERT(datetime, @dataAte, 103) "
        End If

        ' A zero or negative id adds no clause, so rows from every movement are summed.
        If idMovimento > 0 Then
            cmd.Parameters.AddWithValue("@idMovimento", idMovimento)
            strSQL = strSQL & "AND id_movimento =@idMovimento "
        End If

        If idAberturaFechamento > 0 Then
            cmd.Parameters.AddWithValue("@idAberturaFechamento", idAberturaFechamento)
            ' This clause is appended last and nothing follows it, so it needs no trailing space.
            strSQL = strSQL & "AND id_abertura_operador =@idAberturaFechamento"
        End If

        Try
            conn.Open()

            cmd.CommandText = strSQL
            ' With no matching rows, SUM returns NULL, which is kept as 0.
            Dim resultado = cmd.ExecuteScalar()
            If resultado IsNot Nothing AndAlso Not IsDBNull(resultado) Then total = Convert.ToDecimal(resultado)


        Finally
            ' Finally closes the connection even when the query throws, and the exception still
            ' reaches the caller.
            conn.Close()
        End Try

        If IsNumeric(total) Then
            total = Convert.ToDecimal(total)
        End If

        Return total
    End Function

    ''' <summary>
    ''' Applies the same filters as somaFinalizadoraPrivate but sums troco. The two WHERE clauses
    ''' must stay identical so that somaFinalizadora subtracts change from exactly the rows it
    ''' summed.
    ''' </summary>
    Private Function somaFinalizadoraTrocoPrivate(ByVal dataDe As String, ByVal dataAte As String, ByVal nomeFinalizadora As String, idAberturaFechamento As Integer, idMovimento As Integer) As Decimal
        Dim cmd = conn.CreateCommand
        Dim total As Decimal = 0
        Dim strSQL As String


        ' A row with a NULL troco adds nothing to SUM, and if every matching troco is NULL, the
        ' result is treated as 0.
        strSQL = "SELECT SUM(troco) AS Total "
        strSQL = strSQL & "FROM mister_pedidos_finalizadoras_pagamento "

        cmd.Parameters.AddWithValue("@nomeFinalizadora", nomeFinalizadora)
        strSQL = strSQL & "WHERE finalizadora_pagamento_nome =@nomeFinalizadora "


        '18/10/2018
        If dataDe <> "" And dataAte <> "" Then
            cmd.Parameters.AddWithValue("@dataDe", dataDe)
            strSQL = strSQL & "AND data_pagamento >= CONVERT(datetime, @dataDe, 103) "
            cmd.Parameters.AddWithValue("@dataAte", dataAte)
            strSQL = strSQL & "AND data_pagamento <= CONVERT(datetime, @dataAte, 103) "
        End If

        If idMovimento > 0 Then
            cmd.Parameters.AddWithValue("@idMovimento", idMovimento)
            strSQL = strSQL & "AND id_movimento =@idMovimento "
        End If

        If idAberturaFechamento > 0 Then
            cmd.Parameters.AddWithValue("@idAberturaFechamento", idAberturaFechamento)
            strSQL = strSQL & "AND id_abertura_operador =@idAberturaFechamento"
        End If

        Try
            conn.Open()

            cmd.CommandText = strSQL
            ' An empty result yields 0 here as well; a failed query throws.
            Dim resultado = cmd.ExecuteScalar()
            If resultado IsNot Nothing AndAlso Not IsDBNull(resultado) Then total = Convert.ToDecimal(resultado)
        Finally
            conn.Close()
        End Try

        If IsNumeric(total) Then
            total = Convert.ToDecimal(total)
        End If

        Return total
    End Function

End Class
