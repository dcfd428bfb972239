' Reconciles the value sold on MC orders against the net value paid for them, one control id at a
' time, over an optional date range and movement. listaMesasComandas totals the ordered items for
' each control and then adds that control's add-ons. listaFinalizadorasMC totals the net amount
' paid for each control. acuraMesasComandasPrivate compares the two lists and emits one
' AcuracidadesVendasFinalizadoras per mismatch. The nested AcuraVendas and AcuraFinalizadoras
' classes carry these totals between the steps, and each loader opens and closes the inherited
' conn itself.
Imports Newtonsoft.Json

Public Class AcuracidadesVendasFinalizadoras
    Inherits acessaDadosBD


    ''' <summary>
    ''' Set to "MC" for every entry built in this class.
    ''' </summary>
    Private _tipo As String
    Public Property Tipo() As String
        Get
            Return Me._tipo
        End Get
        Set(ByVal Value As String)
            Me._tipo = Value
        End Set
    End Property
    ''' <summary>
    ''' Control id the entry refers to, filled from ControleMC.
    ''' </summary>
    Private _controle As Integer
    Public Property Controle() As Integer
        Get
            Return Me._controle
        End Get
        Set(ByVal Value As Integer)
            Me._controle = Value
        End Set
    End Property


    ''' <summary>
    ''' Paid minus sold for the control. It is negative when less was paid than sold, and positive
    ''' when more was paid or when there was no sale at all.
    ''' </summary>
    Private _diferenca As Double
    Public Property Diferenca() As Double
        Get
            Return Me._diferenca
        End Get
        Set(ByVal Value As Double)
            Me._diferenca = Value
        End Set
    End Property

    ''' <summary>
    ''' Fixed Portuguese text naming which of the three checks produced the entry.
    ''' </summary>
    Private _analise As String
    Public Property Analise() As String
        Get
            Return Me._analise
        End Get
        Set(ByVal Value As String)
            Me._analise = Value
        End Set
    End Property

    ''' <summary>
    ''' Public entry point that forwards the same filters to acuraMesasComandasPrivate, which
    ''' applies them to both the sales loader and the payment loader.
    ''' </summary>
    Public Function acuraMesasComandas(dataDe As String, dataAte As String, idMovimento As Integer) As List(Of AcuracidadesVendasFinalizadoras)
        Return acuraMesasComandasPrivate(dataDe, dataAte, idMovimento)
    End Function

    ''' <summary>
    ''' Both lists hold one entry per id_controle. The loaders pass their errors on to the caller. Any
    ''' error during the comparison returns an empty list.
    ''' </summary>
    Private Function acuraMesasComandasPrivate(dataDe As String, dataAte As String, idMovimento As Integer) As List(Of AcuracidadesVendasFinalizadoras)
        Dim lista As New List(Of AcuracidadesVendasFinalizadoras)
        Dim listaVenda As List(Of AcuraVendas) = listaMesasComandas(dataDe, dataAte, idMovimento)
        Dim listaFinalizadoras As List(Of AcuraFinalizadoras) = listaFinalizadorasMC(dataDe, dataAte, idMovimento)
        Try
            ' First pass: sales with no payment for the same control. Neither loader fills Tipo,
            ' so both sides hold Nothing, which VB string comparison treats as equal; the match
            ' therefore rests on ControleMC alone.
            For Each m As AcuraVendas In listaVenda
                If listaFinalizadoras.FindAll(Function(i) i.ControleMC = m.ControleMC And i.Tipo = m.Tipo).Count = 0 Then
                    Dim a As New AcuracidadesVendasFinalizadoras
                    a.Tipo = "MC"
                    a.Controle = m.ControleMC.ToString
                    ' Nothing was paid for this control, so Diferenca is minus the sold amount.
                    a.Diferenca = -m.ValorProdutos
                    a.Analise = "Não foi encontrado pago nas finalizadoras"
                    lista.Add(a)
                End If
            Next
            ' Second pass: payments whose control has no sale. The payment loader groups by
            ' id_controle, so the FindAll sum below covers only f itself. For example, 30.00 paid
            ' with no sale gives +30.
            For Each f As AcuraFinalizadoras In listaFinalizadoras
                If listaVenda.FindAll(Function(i) i.ControleMC = f.ControleMC).Count = 0 Then
                    Dim a As New AcuracidadesVendasFinalizadoras
                    a.Tipo = "MC"
                    a.Controle = f.ControleMC.ToString
                    a.Diferenca = listaFinalizadoras.FindAll(Function(i) i.ControleMC = f.ControleMC And i.Tipo = f.Tipo).Sum(Function(i) i.ValorLiquidoPago)
                    a.Analise = "Não foi encontrado venda para essas finalizadora"
                    lista.Add(a)
                End If
            Next
            ' Third pass: controls present on both sides whose totals differ. For example, 50.00
            ' of items plus 5.00 of add-ons gives 55.00 sold; with 52.00 net paid, Diferenca is 52
            ' - 55 = -3.
            For Each v As AcuraVendas In listaVenda
                If listaFinalizadoras.FindAll(Function(i) i.ControleMC = v.ControleMC And i.Tipo = v.Tipo).Count > 0 Then
                    ' The comparison is exact on Double values, so any nonzero difference, however
                    ' small, produces an entry, and equal totals produce none.
                    If listaFinalizadoras.FindAll(Function(i) i.ControleMC = v.ControleMC And i.Tipo = v.Tipo).Sum(Function(i) i.ValorLiquidoPago) <> v.ValorProdutos Then
                        Dim somaPago As Double = listaFinalizadoras.FindAll(Function(i) i.ControleMC = v.ControleMC And i.Tipo = v.Tipo).Sum(Function(i) i.ValorLiquidoPago)
                        Dim resultado As Double = somaPago - v.ValorProdutos
                        Dim a As New AcuracidadesVendasFinalizadoras
                        a.Tipo = "MC"
                        a.Controle = v.ControleMC.ToString
                        a.Diferenca = resultado
                        a.Analise = "Diferença entre o que foi entregue (vendido) e o que foi recebido (pago)"
                        lista.Add(a)
                    End If
                End If
            Next
        Catch ex As Exception
            lista.Clear()
        End Try
        Return lista
    End Function
    ''' <summary>
    ''' Returns one AcuraVendas per id_controle, skipping status 3. Dates are read as dd/mm/yyyy
    ''' (style 103) in SQL, with their time of day. An empty date or an idMovimento of 0 or less
    ''' drops that filter.
    ''' </summary>
    Private Function listaMesasComandas(dataDe As String, dataAte As String, idMovimento As Integer)
        Dim comm As SqlClient.SqlCommand = conn.CreateCommand
        Dim SQL As String
        Dim dr As SqlClient.SqlDataReader
        Dim lista As New List(Of AcuraVendas)
        ' For each control this sums quantity times unit price of the ordered items.
        ' MAX(id_controle) just returns the group's own id, because rows are grouped by it.
        SQL = "SELECT SUM(qtd*preco_produto) AS VALORPRODUTOS, "
        SQL += "MAX(id_controle) AS IDCONTROLE "
        SQL += "FROM mister_pedidos_mesas_comandas WHERE status <>3 "
        If dataDe <> "" Then
            comm.Parameters.AddWithValue("@dataDe", dataDe)
            SQL += "AND data_pedido >=CONVERT(datetime,@dataDe,103) "
        End If
        If dataAte <> "" Then
            comm.Parameters.AddWithValue("@dataAte", dataAte)
            SQL += "AND data_pedido <=CONVERT(datetime,@dataAte,103) "
        End If
        If idMovimento > 0 Then
            comm.Parameters.AddWithValue("@idMovimento", idMovimento)
            SQL += "AND id_movimento =@idMovimento "
        End If
        ' Grouping by id_controle makes each control appear once, and the three comparison passes
        ' rely on that.
        SQL += "GROUP BY id_controle"
        Try
            conn.Open()
            comm.CommandText = SQL
            dr = comm.ExecuteReader
            Do While dr.Read
                Dim a As New AcuraVendas
                ' A NULL sum fails conversion and the error is passed on to the caller.
                a.ValorProdutos = dr("VALORPRODUTOS").ToString
                a.ControleMC = dr("IDCONTROLE").ToString
                lista.Add(a)
            Loop
        Finally
            ' The connection closes even when the query or a conversion fails. There is no Catch
            ' here, so the exception then continues to the caller.
            conn.Close()
        End Try

        ' Vericando adicionais
        For Each t As AcuraVendas In lista
            ' After the connection closes, this makes one add-on lookup per control with type "MC"
            ' and adds Qtd times Preco to the sold value. For example, 40.00 of items plus 2
            ' add-ons at 1.50 gives 43.00.
            t.ValorProdutos += New PedidoAdicionais().listaPedidosAdicionais(0, "MC", "", 0, 0, 0, t.ControleMC).Sum(Function(i) i.Qtd * i.Preco)
        Next

        Return lista
    End Function
    ''' <summary>
    ''' Loads the net amount paid for each control from payment rows of type 'MC'. It filters on the
    ''' payment date rather than the order date, but uses the same dd/mm/yyyy and idMovimento rules
    ''' as the sales loader. Net paid is the summed payment minus the change and the service fee.
    ''' </summary>
    Private Function listaFinalizadorasMC(dataDe As String, dataAte As String, idMovimento As Integer)
        Dim comm As SqlClient.SqlCommand = conn.CreateCommand
        Dim SQL As String
        Dim dr As SqlClient.SqlDataReader
        Dim lista As New List(Of AcuraFinalizadoras)
        SQL = "SELECT SUM(valor_pago_finalizadora) AS VALORPAGOFINALIZADORA, "
        ' Change, service fee and discount are read with MAX, so each counts once per control even
        ' when the control has several payment rows.
        SQL += "MAX(troco) AS TROCO, "
        SQL += "MAX(total_valor_taxa_servico) AS TAXASERVICO, "
        SQL += "MAX(id_controle) AS IDCONTROLE, "
        SQL += "MAX(valor_desconto) AS DESCONTO, "
        SQL += "MAX(total_valor_taxa_servico) AS TAXASERVICO "
        SQL += "FROM mister_pedidos_finalizadoras_pagamento WHERE tp_pedido ='MC' "
        If dataDe <> "" Then
            comm.Parameters.AddWithValue("@dataDe", dataDe)
            SQL += "AND data_pagamento >=CONVERT(datetime,@dataDe,103) "
        End If
        If dataAte <> "" Then
            comm.Parameters.AddWithValue("@dataAte", dataAte)
            SQL += "AND data_pagamento <=CONVERT(datetime,@dataAte,103) "
        End If
        If idMovimento > 0 Then
            comm.Parameters.AddWithValue("@idMovimento", idMovimento)
            SQL += "AND id_movimento =@idMovimento "
        End If
        SQL += "GROUP BY id_controle "
        Try
            conn.Open()
            comm.CommandText = SQL
            dr = comm.ExecuteReader
            Do While dr.Read
                Dim a As New AcuraFinalizadoras
                a.ValorLiquidoPago = Convert.ToDouble(dr("VALORPAGOFINALIZADORA").ToString)
                a.ValorLiquidoPago -= Convert.ToDouble(dr("TROCO").ToString) + Convert.ToDouble(dr("TAXASERVICO").ToString)
                a.ControleMC = dr("IDCONTROLE").ToString
                lista.Add(a)
            Loop
        Finally
            conn.Close()
        End Try
        Return lista
    End Function

    ''' <summary>
    ''' Sold total for one control, as built by listaMesasComandas; in this class only ControleMC
    ''' and ValorProdutos are filled.
    ''' </summary>
    Public Class AcuraVendas
        Private _tipo As String
        Public Property Tipo() As String
            Get
                Return Me._tipo
            End Get
            Set(ByVal Value As String)
                Me._tipo = Value
            End Set
        End Property


        Private _controleMC As Integer
        Public Property ControleMC() As Integer
            Get
                Return Me._controleMC
            End Get
            Set(ByVal Value As Integer)
                Me._controleMC = Value
            End Set
        End Property
        Private _pedidoDelivery As Integer
        Public Property PedidoDelivery() As Integer
            Get
                Return Me._pedidoDelivery
            End Get
            Set(ByVal Value As Integer)
                Me._pedidoDelivery = Value
            End Set
        End Property

        Private _ValorProdutos As Double
        Public Property ValorProdutos() As Double
            Get
                Return Me._ValorProdutos
            End Get
            Set(ByVal Value As Double)
                Me._ValorProdutos = Value
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Net paid total for one control, as built by listaFinalizadorasMC; in this class only
    ''' ControleMC and ValorLiquidoPago are filled.
    ''' </summary>
    Public Class AcuraFinalizadoras

        Private _tipo As String
        Public Property Tipo() As String
            Get
                Return Me._tipo
            End Get
            Set(ByVal Value As String)
                Me._tipo = Value
            End Set
        End Property

        Private _controleMC As Integer
        Public Property ControleMC() As Integer
            Get
                Return Me._controleMC
            End Get
            Set(ByVal Value As Integer)
                Me._controleMC = Value
            End Set
        End Property

        Private _pedidoDelivery As Integer
        Public Property PedidoDelivery() As Integer
            Get
                Return Me._pedidoDelivery
            End Get
            Set(ByVal Value As Integer)
                Me._pedidoDelivery = Value
            End Set
        End Property

        Private _valorLiquidoPago As Double
        Public Property ValorLiquidoPago() As Double
            Get
                Return Me._valorLiquidoPago
            End Get
            Set(ByVal Value As Double)
                Me._valorLiquidoPago = Value
            End Set
        End Property
    End Class
End Class
