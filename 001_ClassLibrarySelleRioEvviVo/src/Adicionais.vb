' Supplies add-on items and add-on sales figures. listaAdicionais turns the products returned by
' produtoPDVTouchRestaurante.listaProdutos for a group into Adicionais objects, copying fields one
' by one and storing a copy of each. listaVendaAdicionais queries sold add-ons joined to their
' product names and groups them by sku, name and price, returning one VendaAdicionais per group.
' The sales query logs a failure and returns an empty list instead of raising it.
Imports System.Data.SqlClient

Public Class Adicionais
    Inherits acessaDadosBD

    Sub New()
        'use o construtor vazio quando quiser instanciar somente.
    End Sub

    ''' <summary>
    ''' Copy constructor that copies each of the eight properties into the new object.
    ''' CorAdicionalPainel is assigned as the same object reference, not a deep copy.
    ''' </summary>
    Sub New(aa As Adicionais)

        'será carregado todos os dados passados para o novo objeto
        'que é o espelho do objeto passado.

        Sku = aa.Sku
        NomeAdicional = aa.NomeAdicional
        PrecoAdicional = aa.PrecoAdicional
        EAN = aa.EAN
        PermiteQtdAdicional = aa.PermiteQtdAdicional
        AdicionalObrigatorio = aa.AdicionalObrigatorio
        IdsDepartamentoItemAdicionalSelleRio = aa.IdsDepartamentoItemAdicionalSelleRio
        CorAdicionalPainel = aa.CorAdicionalPainel

    End Sub

    Private _sku As Integer
    Public Property Sku() As Integer
        Get
            Return Me._sku
        End Get
        Set(ByVal Value As Integer)
            Me._sku = Value
        End Set
    End Property

    Private _NomeAdicional As String
    Public Property NomeAdicional() As String
        Get
            Return Me._NomeAdicional
        End Get
        Set(ByVal Value As String)
            Me._NomeAdicional = Value
        End Set
    End Property
    Private _precoAdicional As Decimal
    Public Property PrecoAdicional() As Decimal
        Get
            Return Me._precoAdicional
        End Get
        Set(ByVal Value As Decimal)
            Me._precoAdicional = Value
        End Set
    End Property


    Private _ean As String
    Public Property EAN() As String
        Get
            Return Me._ean
        End Get
        Set(ByVal Value As String)
            Me._ean = Value
        End Set
    End Property

    Private _permiteQtdAdicional As Integer
    Public Property PermiteQtdAdicional() As Integer
        Get
            Return Me._permiteQtdAdicional
        End Get
        Set(ByVal Value As Integer)
            Me._permiteQtdAdicional = Value
        End Set
    End Property

    Private _AdicionalObrigatorio As Integer
    Public Property AdicionalObrigatorio() As Integer
        Get
            Return Me._AdicionalObrigatorio
        End Get
        Set(ByVal Value As Integer)
            Me._AdicionalObrigatorio = Value
        End Set
    End Property

    Private _IdsDepartamentoItemAdicionalSelleRio As String
    Public Property IdsDepartamentoItemAdicionalSelleRio() As String
        Get
            Return Me._IdsDepartamentoItemAdicionalSelleRio
        End Get
        Set(ByVal Value As String)
            Me._IdsDepartamentoItemAdicionalSelleRio = Value
        End Set
    End Property

    ''' <summary>
    ''' Declared without a type, so it holds Object, matching the property below.
    ''' </summary>
    Private _CorAdicionalPainel

    Public Property CorAdicionalPainel() As Object
        Get
            Return Me._CorAdicionalPainel
        End Get
        Set(value As Object)
            Me._CorAdicionalPainel = value
        End Set
    End Property

    ''' <summary>
    ''' Public entry point. grupo and listaSomenteDisponiveis are passed straight through to the
    ''' product listing.
    ''' </summary>
    Public Function listaAdicionais(idAdicional As Integer, grupo As Integer, listaSomenteDisponiveis As Integer) As List(Of Adicionais)
        Return listaAdicionaisPrivate(idAdicional, grupo, listaSomenteDisponiveis)
    End Function


    Private Function listaAdicionaisPrivate(idAdicional As Integer, grupo As Integer, listaSomenteDisponiveis As Integer) As List(Of Adicionais)

        Dim listaProdutosAdiconais As New List(Of produtoPDVTouchRestaurante)
        ' Only grupo and listaSomenteDisponiveis vary with the caller; every other argument to
        ' listaProdutos is fixed here.
        listaProdutosAdiconais = (New produtoPDVTouchRestaurante).listaProdutos("", "", 0, 1, grupo, 0, 0, listaSomenteDisponiveis, -1, 0, 0, 0)


        Dim lista As New List(Of Adicionais)
        For Each ltpa As produtoPDVTouchRestaurante In listaProdutosAdiconais
            Dim ad As New Adicionais
            ad.Sku = ltpa.CodigoProdutoRetaguarda
            ad.EAN = ltpa.CodigoBarras
            ad.NomeAdicional = ltpa.NomeProduto
            ' The product price is converted with CDec because PrecoAdicional is Decimal.
            ad.PrecoAdicional = CDec(ltpa.PrecoProduto)
            ad.PermiteQtdAdicional = ltpa.PermiteQtdAdicional
            ad.AdicionalObrigatorio = ltpa.AdicionalObrigatorio
            ad.IdsDepartamentoItemAdicionalSelleRio = ltpa.IdsDepartamentoItemAdicionalSelleRio
            ' A second Adicionais is built from ad through the copy constructor, so the list holds
            ' copies. CorAdicionalPainel is not set in this loop and stays Nothing in each copy.
            lista.Add(New Adicionais(ad))
        Next

        Return lista

    End Function

    ''' <summary>
    ''' Declared without a return type, so callers receive an Object that holds a List(Of
    ''' VendaAdicionais).
    ''' </summary>
    Public Function listaVendaAdicionais(dataDe As String, dataAte As String, statusIN As String, tipo As String, idMovimento As Integer)
        Return listaVendaAdicionaisPrivate(dataDe, dataAte, statusIN, tipo, idMovimento)
    End Function
    Private Function listaVendaAdicionaisPrivate(dataDe As String, dataAte As String, statusIN As String, tipo As String, idMovimento As Integer)

        Dim comm As SqlClient.SqlCommand = conn.CreateCommand
        Dim SQL As String
        Dim dr As SqlClient.SqlDataReader
        Dim lista As New List(Of VendaAdicionais)


        ' A quantity of 0 counts as 1 before summing. For example, rows with qtd 0, 0 and 3 for
        ' the same sku and price give 1 + 1 + 3 = 5.
        SQL = "SELECT tab1.sku, tab2.nome_produto, tab1.preco_adicional, SUM((CASE tab1.qtd WHEN 0 THEN 1 ELSE tab1.qtd END)) AS qtd FROM mister_pedidos_adicionais tab1 "
        SQL += "INNER JOIN mister_produtos tab2 ON tab1.sku =tab2.sku "
        ' The filters below are appended to the join's ON clause with AND. For an INNER JOIN this
        ' limits rows just as a WHERE clause would.
        If dataDe <> "" Then
            comm.Parameters.AddWithValue("@dataDe", dataDe)
            SQL += "AND tab1.data_cadastro >=CONVERT(datetime, @dataDe, 103) "
        End If
        If dataAte <> "" Then
            comm.Parameters.AddWithValue("@dataAte", dataAte)
            SQL += "AND tab1.data_cadastro <=CONVERT(datetime, @dataAte, 103) "
        End If
        If tipo <> "" Then
            comm.Parameters.AddWithValue("@tipo", tipo)
            SQL += "AND tab1.tipo_pedido =@tipo "
        End If
        If statusIN <> "" Then
            Dim nomesStatus As New List(Of String)
            ' Each comma-separated status gets its own parameter after spaces and single quotes
            ' are trimmed. For example, "'1', '2'" binds @status0 = 1 and @status1 = 2 and adds
            ' IN(@status0,@status1).
            Dim itensStatus() As String = statusIN.Split(","c)
            For n As Integer = 0 To itensStatus.Length - 1
                comm.Parameters.AddWithValue("@status" & n, itensStatus(n).Trim.Trim("'"c))
                nomesStatus.Add("@status" & n)
            Next
            SQL += "AND tab1.status IN(" & String.Join(",", nomesStatus) & ") "
        End If
        If idMovimento > 0 Then
            comm.Parameters.AddWithValue("@idMovimento", idMovimento)
            SQL += "AND id_movimento =@idMovimento "
        End If
        ' Grouping by price as well as sku means one sku sold at two prices yields two entries.
        SQL += "GROUP BY tab1.sku, tab2.nome_produto, tab1.preco_adicional "

        Try
            conn.Open()
            comm.CommandText = SQL
            dr = comm.ExecuteReader

            Do While dr.Read

                Dim obj As New VendaAdicionais
                obj.NomeItem = dr("nome_produto").ToString
                ' IIf evaluates both branches and falls back to 0 when the text is not numeric.
                ' For example, a NULL price reads as an empty string and becomes 0.
                obj.Preco = IIf(IsNumeric(dr("preco_adicional").ToString), dr("preco_adicional").ToString, 0)
                obj.Qtd = IIf(IsNumeric(dr("qtd").ToString), dr("qtd").ToString, 0)
                ' A non-numeric qtd also arrives here as 0 from the line above and is likewise
                ' raised to 1.
                If obj.Qtd = 0 Then
                    obj.Qtd = 1 ' Quando clientes criam seus adicionais não permitindo acesumar eles criam adicionais de 1 dolar cada eo sistema de Pos digita a quantidade.
                    ' Neste caso não somar 0 ou 1 vai ser sempre 1 devido o cliente linkar o que é rela quantidade no fisico
                End If
                obj.Sku = dr("sku").ToString


                lista.Add(obj)

            Loop

        Catch ex As Exception
            ' The error is logged locally with the full exception text and not raised. The caller
            ' gets an empty list, even if some rows were read before the failure.
            ClassLibrarySelleRioEvviVo.configSistemaPDVSelleRioEvviVo.gravaLogLocal(ex.ToString)
            lista.Clear()
        Finally
            conn.Close()
        End Try

        Return lista

    End Function


End Class
