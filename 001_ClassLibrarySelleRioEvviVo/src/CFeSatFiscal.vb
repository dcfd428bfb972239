' Builds the XML sale data for a CF-e SAT coupon from table/tab or delivery orders, and carries
' the coupon's record fields. The parameterless constructor chooses, per machine, either the
' second SAT configuration set or the default one, and stores the emitter, software-house and
' tax-regime settings in private fields. geraXml forwards to geraXmlPrivate, which reads those
' fields; the copy constructor leaves them unset. geraXmlPrivate gathers items from both order
' lists into parallel lists, loads the sale's payment rows, then writes ide, emit, dest, one det
' per valid item, total, pgto and infAdic in that order. Each failure path logs and returns an
' empty string.
Imports System.Xml
Imports BarcodeLib.Barcode
Imports System.IO
Imports System.Xml.XPath
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Drawing

<Serializable>
Partial Public Class CFeSatFiscal
    Inherits acessaDadosBD


    'Controle Impressões
    Private streamToPrint As System.IO.StreamReader
    Private printFont As System.Drawing.Font
    ''' <summary>
    ''' Holds "SAT2" when this machine is assigned to the second SAT, otherwise ""; only the
    ''' parameterless constructor sets it.
    ''' </summary>
    Private SATCaminho As String

    'Config PAF
    Private NomeImpressoraFiscal As String
    ''' <summary>
    ''' Copied at construction from either the "2"-suffixed or the plain configuration properties.
    ''' geraXmlPrivate reads the CNPJs, IE, signAC and data version from these fields, so they must
    ''' be loaded before it runs.
    ''' </summary>
    Private SatFiscalEmitenteCNPJ As String
    Private SatFiscalEmitenteIE As String
    Private SatFiscalEmitenteFantasia As String
    Private SatFiscalCNPJSoftwareHouse As String
    Private SatFiscalNumeroSerieEquipamento As String
    Private SatFiscalVersaoDadosEnt As String
    Private SatFiscalCodigoAtivacao As String
    Private SatFiscalSignACSoftwareHouse As String

    ''' <summary>
    ''' Both are compared with the string "1" in geraXmlPrivate. The first selects PISSN/COFINSSN
    ''' with CST 49, and the second selects ICMSSN102 instead of ICMS40; any other value, Nothing
    ''' included, means off.
    ''' </summary>
    Private AtivaPIS_COFINS_SimplesNacional As String
    Private SatFiscalEmpresaOptantePeloSimples As String

    ''' <summary>
    ''' The second SAT set is used only when exactly one fixed-configuration entry matches
    ''' Environment.MachineName and its SATCaminho is "SAT2". No entry, duplicate entries, a Nothing
    ''' SATCaminho or any other value fall back to carregaSATPadrao. For example, two entries with
    ''' the same machine name give Count 2, so the default set is loaded.
    ''' </summary>
    Sub New()

        Dim config As New configSistemaPDVSelleRioEvviVo()
        Dim configSis As configSistemaPDVSelleRioEvviVo = config.listaConfiguracoesMC()

        Dim CompFix As New List(Of ComputadorConfiguracoesFixas)

        CompFix = New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC().ComputadorConfiguracoesFixas.Where(Function(i) i.NomeCumputador = Environment.MachineName).ToList

        If CompFix.Count = 1 Then

            If CompFix(0).SATCaminho IsNot Nothing Then

                If CompFix(0).SATCaminho = "SAT2" Then
                    Me.SATCaminho = CompFix(0).SATCaminho

                    Me.NomeImpressoraFiscal = configSis.NomeImpressoraFiscal2

                    'Config PAF
                    Me.SatFiscalEmitenteCNPJ = configSis.SatFiscalEmitenteCNPJ2
                    Me.SatFiscalEmitenteIE = configSis.SatFiscalEmitenteIE2
                    Me.SatFiscalEmitenteFantasia = configSis.SatFiscalEmitenteFantasia2
                    Me.SatFiscalCNPJSoftwareHouse = configSis.SatFiscalCNPJSoftwareHouse2
                    Me.SatFiscalNumeroSerieEquipamento = configSis.SatFiscalNumeroSerieEquipamento2
                    Me.SatFiscalVersaoDadosEnt = configSis.SatFiscalVersaoDadosEnt2
                    Me.SatFiscalCodigoAtivacao = configSis.SatFiscalCodigoAtivacao2
                    Me.SatFiscalSignACSoftwareHouse = configSis.SatFiscalSignACSoftwareHouse2

                    Me.AtivaPIS_COFINS_SimplesNacional = configSis.AtivaPIS_COFINS_SimplesNacional2
                    Me.SatFiscalEmpresaOptantePeloSimples = CStr(configSis.SatFiscalEmpresaOptantePeloSimples2)
                Else

                    carregaSATPadrao(configSis)
                    Me.SATCaminho = ""

                End If
            Else

                carregaSATPadrao(configSis)
                Me.SATCaminho = ""

            End If
        Else

            ' Each fallback branch loads the plain set first and then clears SATCaminho, so it
            ' reads "" whenever the default set is in use.
            carregaSATPadrao(configSis)
            Me.SATCaminho = ""

        End If

    End Sub


    ''' <summary>
    ''' Fills the same fields as the SAT2 branch of the constructor, but from the unsuffixed
    ''' properties; SATCaminho is left for the caller to set.
    ''' </summary>
    Private Sub carregaSATPadrao(config As configSistemaPDVSelleRioEvviVo)
        Me.NomeImpressoraFiscal = config.NomeImpressoraFiscal


        'Config PAF
        Me.SatFiscalEmitenteCNPJ = config.SatFiscalEmitenteCNPJ
        Me.SatFiscalEmitenteIE = config.SatFiscalEmitenteIE
        Me.SatFiscalEmitenteFantasia = config.SatFiscalEmitenteFantasia
        Me.SatFiscalCNPJSoftwareHouse = config.SatFiscalCNPJSoftwareHouse
        Me.SatFiscalNumeroSerieEquipamento = config.SatFiscalNumeroSerieEquipamento
        Me.SatFiscalVersaoDadosEnt = config.SatFiscalVersaoDadosEnt
        Me.SatFiscalCodigoAtivacao = config.SatFiscalCodigoAtivacao
        Me.SatFiscalSignACSoftwareHouse = config.SatFiscalSignACSoftwareHouse

        Me.AtivaPIS_COFINS_SimplesNacional = config.AtivaPIS_COFINS_SimplesNacional
        Me.SatFiscalEmpresaOptantePeloSimples = CStr(config.SatFiscalEmpresaOptantePeloSimples)
    End Sub

    ''' <summary>
    ''' Copies the coupon record fields from cf, including the protected RetornoCompletoEnviaVenda.
    ''' The cancellation properties and the SAT configuration fields are not assigned here, so in
    ''' the copy they keep their default Nothing.
    ''' </summary>
    Sub New(ByVal cf As CFeSatFiscal)
        Me.IdRegistroLocal = cf.IdRegistroLocal
        Me.IdOrganizacao = cf.IdOrganizacao
        Me.IdFilial = cf.IdFilial
        Me.IdCupom = cf.IdCupom
        Me.CPFCNPJ = cf.CPFCNPJ
        Me.Chave = cf.Chave
        Me.CupomCriptografado = cf.CupomCriptografado
        Me.CupomDecriptografado = cf.CupomDecriptografado
        Me.DataCFeFormatada = cf.DataCFeFormatada
        Me.DataHoraEnvioWebService = cf.DataHoraEnvioWebService
        Me.DataHoraTimeStamp = cf.DataHoraTimeStamp
        Me.DataRegistroBDLocal = cf.DataRegistroBDLocal
        Me.Equipamento = cf.Equipamento
        Me.LiteralStatus = cf.LiteralStatus
        Me.NumeroSerieEquipamentoSat = cf.NumeroSerieEquipamentoSat
        Me.AssinaturaQRCodeCriptografado = cf.AssinaturaQRCodeCriptografado
        Me.Sessao = cf.Sessao
        Me.Status = cf.Status
        Me.ValorTotal = cf.ValorTotal
        Me.DataCupom = cf.DataCupom
        Me.NumeroCaixa = cf.NumeroCaixa
        Me.RetornoCompletoEnviaVenda = cf.RetornoCompletoEnviaVenda
        Me.StatusFinalCupom = cf.StatusFinalCupom
    End Sub

#Region "cf-e  - propriedades"
    Private _IdRegistroLocal As Integer
    Public Property IdRegistroLocal() As Integer
        Get
            Return _IdRegistroLocal
        End Get
        Set(ByVal value As Integer)
            _IdRegistroLocal = value
        End Set
    End Property

    Private _IdOrganizacao As Integer
    Public Property IdOrganizacao() As Integer
        Get
            Return _IdOrganizacao
        End Get
        Set(ByVal value As Integer)
            _IdOrganizacao = value
        End Set
    End Property

    Private _IdFilial As Integer
    Public Property IdFilial() As Integer
        Get
            Return _IdFilial
        End Get
        Set(ByVal value As Integer)
            _IdFilial = value
        End Set
    End Property

    Private _IdCupom As Integer
    Public Property IdCupom() As Integer
        Get
            Return _IdCupom
        End Get
        Set(ByVal value As Integer)
            _IdCupom = value
        End Set
    End Property

    Private _Sessao As String
    Public Property Sessao() As String
        Get
            Return _Sessao
        End Get
        Set(ByVal value As String)
            _Sessao = value
        End Set
    End Property

    Private _Status As String
    Public Property Status() As String
        Get
            Return _Status
        End Get
        Set(ByVal value As String)
            _Status = value
        End Set
    End Property

    Private _LiteralStatus As String
    Public Property LiteralStatus() As String
        Get
            Return _LiteralStatus
        End Get
        Set(ByVal value As String)
            _LiteralStatus = value
        End Set
    End Property


    Private _CupomCriptografado As String
    Public Property CupomCriptografado() As String
        Get
            Return _CupomCriptografado
        End Get
        Set(ByVal value As String)
            _CupomCriptografado = value
        End Set
    End Property

    Private _Chave As String
    Public Property Chave() As String
        Get
            Return _Chave
        End Get
        Set(ByVal value As String)
            _Chave = value
        End Set
    End Property

    Private _CPFCNPJ As String
    Public Property CPFCNPJ() As String
        Get
            Return _CPFCNPJ
        End Get
        Set(ByVal value As String)
            _CPFCNPJ = value
        End Set
    End Property

    Private _ValorTotal As String
    Public Property ValorTotal() As String
        Get
            Return _ValorTotal
        End Get
        Set(ByVal value As String)
            _ValorTotal = value
        End Set
    End Property

    Private _Equipamento As String
    Public Property Equipamento() As String
        Get
            Return _Equipamento
        End Get
        Set(ByVal value As String)
            _Equipamento = value
        End Set
    End Property


    Private _NumeroSerieEquipamentoSat As String
    Public Property NumeroSerieEquipamentoSat() As String
        Get
            Return _NumeroSerieEquipamentoSat
        End Get
        Set(ByVal value As String)
            _NumeroSerieEquipamentoSat = value
        End Set
    End Property


    Private _DataHoraTimeStamp As String
    Public Property DataHoraTimeStamp() As String
        Get
            Return _DataHoraTimeStamp
        End Get
        Set(ByVal value As String)
            _DataHoraTimeStamp = value
        End Set
    End Property

    Private _CupomDecriptografado As String
    Public Property CupomDecriptografado() As String
        Get
            Return _CupomDecriptografado
        End Get
        Set(ByVal value As String)
            _CupomDecriptografado = value
        End Set
    End Property

    Private _DataRegistroBDLocal As String
    Public Property DataRegistroBDLocal() As String
        Get
            Return _DataRegistroBDLocal
        End Get
        Set(ByVal value As String)
            _DataRegistroBDLocal = value
        End Set
    End Property

    Private _DataCFeFormatada As String
    Public Property DataCFeFormatada() As String
        Get
            Return _DataCFeFormatada
        End Get
        Set(ByVal value As String)
            _DataCFeFormatada = value
        End Set
    End Property

    Private _AssinaturaQRCodeCriptografado As String
    Public Property AssinaturaQRCodeCriptografado() As String
        Get
            Return _AssinaturaQRCodeCriptografado
        End Get
        Set(ByVal value As String)
            _AssinaturaQRCodeCriptografado = value
        End Set
    End Property

    ''' <summary>
    ''' Backing field of DataHoraEnvioWebService despite its name; it does not store
    ''' RetornoCompletoEnviaVenda, which has its own field.
    ''' </summary>
    Private _RetornoEnviaVenda As String
    Public Property DataHoraEnvioWebService() As String
        Get
            Return _RetornoEnviaVenda
        End Get
        Set(ByVal value As String)
            _RetornoEnviaVenda = value
        End Set
    End Property

    Private _dataCupom As String

    Public Property DataCupom() As String
        Get
            Return _dataCupom
        End Get
        Set(ByVal value As String)
            _dataCupom = value
        End Set
    End Property

    ''' <summary>
    ''' Unsigned. geraXmlPrivate treats 0 as not set and then uses the register number from
    ''' configuration instead.
    ''' </summary>
    Private _NumeroCaixa As UInteger

    Public Property NumeroCaixa() As UInteger
        Get
            Return _NumeroCaixa
        End Get
        Set(ByVal value As UInteger)
            _NumeroCaixa = value
        End Set
    End Property

    Private _retornoCompletoEnviaVenda As String
    ''' <summary>
    ''' Protected, so only this class and derived classes can read or set it; the copy constructor
    ''' carries it over.
    ''' </summary>
    Protected Property RetornoCompletoEnviaVenda() As String
        Get
            Return Me._retornoCompletoEnviaVenda
        End Get
        Set(ByVal value As String)
            Me._retornoCompletoEnviaVenda = value
        End Set
    End Property

    Private _CancelamentoDecriptografado As String
    Public Property CancelamentoDecriptografado() As String
        Get
            Return _CancelamentoDecriptografado
        End Get
        Set(ByVal value As String)
            _CancelamentoDecriptografado = value
        End Set
    End Property

    Private _CancelamentoStatus As String
    Public Property CancelamentoStatus() As String
        Get
            Return _CancelamentoStatus
        End Get
        Set(ByVal value As String)
            _CancelamentoStatus = value
        End Set
    End Property

    Private _CancelamentoAssinaturaQRCode As String
    Public Property CancelamentoAssinaturaQRCode() As String
        Get
            Return _CancelamentoAssinaturaQRCode
        End Get
        Set(ByVal value As String)
            _CancelamentoAssinaturaQRCode = value
        End Set
    End Property

    Private _statusFinalCupom As String

    Public Property StatusFinalCupom As String
        Get
            Return _statusFinalCupom
        End Get
        Set(value As String)
            _statusFinalCupom = value
        End Set
    End Property

#End Region

    'monta xml - enviar venda
    Public Function geraXml(itensMC As List(Of pedidoMesasComandas), itensDelivery As List(Of pedidoItem), idRegistroRelacionamentoFinalizadoras_IdControle_OU_IdPedido As Integer, tipoVenda As String, cpfCnpjVenda As String, GTINInvalido As Boolean, totalTaxaServico As Double, infoAdicionais As String) As Object
        Return geraXmlPrivate(itensMC, itensDelivery, idRegistroRelacionamentoFinalizadoras_IdControle_OU_IdPedido, tipoVenda, cpfCnpjVenda, GTINInvalido, totalTaxaServico, infoAdicionais)
    End Function

    ''' <summary>
    ''' Builds the CF-e SAT sale data (dados de venda, sent to EnviarDadosVenda) for a table/tab
    ''' (tipoVenda "MC", payments by id_controle) or a delivery (tipoVenda "DL", payments by
    ''' id_pedido). Charged add-ons are folded into the unit price of their main item. Numbers use
    ''' "." as decimal separator whatever the current culture. Items whose product's NCM has IBPT
    ''' rates carry their approximate taxes (vItem12741), the total their sum (vCFeLei12741).
    ''' Returns the XML as a String, or "" after logging when there is no item, no payment or an
    ''' error.
    ''' </summary>
    Private Function geraXmlPrivate(itensMC As List(Of pedidoMesasComandas), itensDelivery As List(Of pedidoItem), idRegistroRelacionamentoFinalizadoras_IdControle_OU_IdPedido As Integer, tipoVenda As String, cpfCnpjVenda As String, GTINInvalido As Boolean, totalTaxaServico As Double, infoAdicionais As String) As Object
        ' Used both to write Qtd and Preco into ItensCupom strings and to parse them back in the
        ' det loop. This round trip therefore keeps the decimal part even under a culture with a
        ' comma separator.
        Dim inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
        ' Appending "" turns a Nothing tipoVenda into an empty string before Trim and UCase; " dl
        ' " becomes "DL".
        Dim tipo As String = UCase(Trim(tipoVenda & ""))
        Dim idRelacionamento As Integer = idRegistroRelacionamentoFinalizadoras_IdControle_OU_IdPedido

        Try
            ' Without a valid type and id the payment listing below would have no filter at all.
            If (tipo <> "MC" And tipo <> "DL") Or idRelacionamento <= 0 Then
                configSistemaPDVSelleRioEvviVo.gravaLogLocal("SAT - GERA XML VENDA: TIPO DE VENDA/ID INVALIDO (" & tipo & "/" & idRelacionamento & ")")
                Return ""
            End If

            'ITENS - as duas origens viram ItensCupom (o nome fica na lista paralela nomesItens)
            Dim itens As New List(Of ItensCupom)
            Dim nomesItens As New List(Of String)
            ' Normalises one line from either source into ItensCupom. Qtd and Preco are stored as
            ' invariant strings and TotalAdicionais as a number, and the name is added at the same
            ' index so that position i links a name to its item.
            Dim adicionaItem = Sub(ean As String, sku As Integer, qtd As Decimal, preco As Decimal, totalAdicionais As Decimal, adicionais As List(Of PedidoAdicionais), nome As String)
                                   ' When the total is not filled in, it is taken from the add-ons
                                   ' themselves (quantity 0 counts as 1, as in the listings).
                                   If totalAdicionais <= 0 AndAlso adicionais IsNot Nothing Then totalAdicionais = adicionais.Sum(Function(a) a.Preco * If(a.Qtd = 0, 1, a.Qtd))
                                   Dim ic As New ItensCupom
                                   ' A missing EAN becomes "", which the det loop treats as having
                                   ' no barcode.
                                   ic.Codigo = Trim(ean & "")
                                   ic.SKU = sku
                                   ic.Qtd = qtd.ToString(inv)
                                   ic.Preco = preco.ToString(inv)
                                   ic.TotalAdicionais = totalAdicionais
                                   itens.Add(ic)
                                   nomesItens.Add(Trim(nome & ""))
                               End Sub
            ' Status 3 is a deleted table item, or a cancelled delivery order.
            If itensMC IsNot Nothing Then
                For Each it As pedidoMesasComandas In itensMC.Where(Function(i) i.Status <> 3)
                    adicionaItem(it.EanProduto, it.SkuProduto, it.Qtd, it.PrecoProduto, it.ValorTotalAdicionais, it.Adicionais, it.NomeProduto)
                Next
            End If
            ' Table items are added before delivery items, so when both lists are given, nItem
            ' numbers follow the table lines first.
            If itensDelivery IsNot Nothing Then
                For Each it As pedidoItem In itensDelivery.Where(Function(i) i.Status <> 3)
                    adicionaItem(it.EanProduto, it.IdSku, it.Qtd, it.PrecoProduto, it.TotalAdicionais, it.Adicionais, it.NomeProduto)
                Next
            End If

            'PAGAMENTOS - MC por id_controle, DL por id_pedido; só as linhas do próprio tipo
            Dim todosPagamentos As List(Of finalizadorasPagamentoPedido) = New finalizadorasPagamentoPedido().listaFinalizadoras(0, "", "", "", 0, "", 0,
                                                                                 If(tipo = "MC", idRelacionamento, 0), If(tipo = "DL", idRelacionamento, 0), 0, 0, 0, 0, 0, 0)
            ' Rows with an empty Tipo are kept together with those of the sale's own type; Tipo is
            ' upper-cased, so "mc" matches "MC".
            todosPagamentos = todosPagamentos.Where(Function(f) f.Tipo = "" OrElse UCase(f.Tipo) = tipo).ToList
            Dim pagamentos As List(Of finalizadorasPagamentoPedido) = todosPagamentos.Where(Function(f) f.ValorPagoFinalizadora > 0).ToList
            If pagamentos.Count = 0 Then
                configSistemaPDVSelleRioEvviVo.gravaLogLocal("SAT - GERA XML VENDA: NENHUM PAGAMENTO ENCONTRADO (" & tipo & "/" & idRelacionamento & ")")
                Return ""
            End If
            ' Every payment row of a sale repeats the same order discount, so it is taken once.
            Dim desconto As Decimal = todosPagamentos.Max(Function(f) f.Desconto)

            ' The property is only filled by the copy constructor; otherwise the configured register
            ' is used, the same number gravaRetornoEnviaVenda stores with the coupon.
            Dim numeroCaixaVenda As Integer = If(Me.NumeroCaixa > 0, CInt(Me.NumeroCaixa), New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC().NumeroCaixa)
            Dim optanteSimples As Boolean = (Me.SatFiscalEmpresaOptantePeloSimples = "1")
            Dim pisCofinsSimples As Boolean = (Me.AtivaPIS_COFINS_SimplesNacional = "1")

            Dim xmlDoc As New XmlDocument
            ' Creates an element under pai and returns it, so calls can nest to build paths such
            ' as imposto/PIS/PISNT/CST in one expression. A Nothing valor leaves the element empty
            ' for use as a container.
            Dim addTag = Function(pai As XmlNode, nome As String, valor As String) As XmlElement
                             Dim el As XmlElement = xmlDoc.CreateElement(nome)
                             If valor IsNot Nothing Then el.InnerText = valor
                             pai.AppendChild(el)
                             Return el
                         End Function

            ' Calling addTag on the document makes CFe the root; infCFe is its only child and the
            ' parent of every section written below.
            Dim infCFe As XmlElement = addTag(addTag(xmlDoc, "CFe", Nothing), "infCFe", Nothing)
            ' Uses "0.07" when no data version is configured or the value is blank.
            infCFe.SetAttribute("versaoDadosEnt", If(Trim(Me.SatFiscalVersaoDadosEnt & "") <> "", Trim(Me.SatFiscalVersaoDadosEnt), "0.07"))

            Dim ide As XmlElement = addTag(infCFe, "ide", Nothing)
            addTag(ide, "CNPJ", configSistemaPDVSelleRioEvviVo.ExtractNumbers(Me.SatFiscalCNPJSoftwareHouse & ""))
            addTag(ide, "signAC", Trim(Me.SatFiscalSignACSoftwareHouse & ""))
            ' The "000" format pads to three digits, so register 7 becomes "007"; numbers above
            ' 999 print all their digits.
            addTag(ide, "numeroCaixa", numeroCaixaVenda.ToString("000"))

            Dim emit As XmlElement = addTag(infCFe, "emit", Nothing)
            addTag(emit, "CNPJ", configSistemaPDVSelleRioEvviVo.ExtractNumbers(Me.SatFiscalEmitenteCNPJ & ""))
            addTag(emit, "IE", configSistemaPDVSelleRioEvviVo.ExtractNumbers(Me.SatFiscalEmitenteIE & ""))
            addTag(emit, "indRatISSQN", "N")

            ' 11 digits is a CPF, 14 a CNPJ; anything else leaves dest empty.
            Dim dest As XmlElement = addTag(infCFe, "dest", Nothing)
            ' The dest element is written in every case, even when the document matches neither
            ' length and dest has no child.
            Dim docDestino As String = configSistemaPDVSelleRioEvviVo.ExtractNumbers(cpfCnpjVenda & "")
            If docDestino.Length = 11 Then
                addTag(dest, "CPF", docDestino)
            ElseIf docDestino.Length = 14 Then
                addTag(dest, "CNPJ", docDestino)
            End If

            ' Lei 12.741/2012: each product's approximate tax rate (federal + state + municipal
            ' IBPT rates, in percent, of its NCM); 0 when it has no NCM or no rate.
            Dim aliquotasIBPT As New Dictionary(Of Integer, Decimal)
            ' Cached per SKU, so a SKU repeated in the same sale triggers the product and IBPT
            ' lookups only once. A SKU of 0 or below skips the product lookup and caches 0.
            Dim aliquotaIBPT = Function(sku As Integer) As Decimal
                                   If aliquotasIBPT.ContainsKey(sku) Then Return aliquotasIBPT(sku)
                                   Dim aliquota As Decimal = 0
                                   Dim produto = If(sku > 0, New produtoPDVTouchRestaurante().listaProdutos("", "", sku, 0, 0, 0, 0, 0, -1).FirstOrDefault(), Nothing)
                                   If produto IsNot Nothing AndAlso Trim(produto.Ncm & "") <> "" Then
                                       ' Only the first IBPT row for the NCM is used, and a rate
                                       ' that is not numeric counts as 0. Example: 13.45 + 18 + 0
                                       ' gives a rate of 31.45.
                                       For Each t As TabelaIBPT In New TabelaIBPT().listaNCM(Trim(produto.Ncm)).Take(1)
                                           aliquota = {t.AliquotaFederal, t.AliquotaEstadual, t.AliquotaMunicipal}.Sum(Function(a) If(IsNumeric(a), CDec(a), 0D))
                                       Next
                                   End If
                                   aliquotasIBPT(sku) = aliquota
                                   Return aliquota
                               End Function
            Dim totalLei12741 As Decimal = 0

            'DET - um por item; adicionais cobrados somados ao valor unitário
            Dim nItem As Integer = 0
            For i As Integer = 0 To itens.Count - 1
                ' Qtd was written with the invariant culture in adicionaItem, so this parse reads
                ' back the same value.
                Dim qtd As Decimal = Decimal.Parse(itens(i).Qtd, inv)
                ' Zero quantity or zero value lines (free items) are not fiscal items.
                If qtd <= 0 Then Continue For
                ' The add-on total is spread over the quantity and the result is rounded to three
                ' decimals. Example: price 10.00, add-ons 5.00 and quantity 3 give 10 + 1.6667 =
                ' 11.667.
                Dim valorUnitario As Decimal = Math.Round(Decimal.Parse(itens(i).Preco, inv) + CDec(itens(i).TotalAdicionais) / qtd, 3, MidpointRounding.AwayFromZero)
                If valorUnitario <= 0 Then Continue For
                ' Incremented only for lines that are written, so skipped lines leave no gaps in
                ' the nItem attributes.
                nItem += 1

                Dim det As XmlElement = addTag(infCFe, "det", Nothing)
                det.SetAttribute("nItem", nItem.ToString)
                Dim prod As XmlElement = addTag(det, "prod", Nothing)
                Dim ean As String = itens(i).Codigo
                ' The SKU is used when positive, otherwise the EAN, and otherwise the item's own
                ' sequence number.
                addTag(prod, "cProd", If(itens(i).SKU > 0, itens(i).SKU.ToString, If(ean <> "", ean, nItem.ToString)))
                ' cEAN only for a GTIN-8/12/13/14 made of digits, and never when GTINInvalido.
                If Not GTINInvalido AndAlso ean <> "" AndAlso configSistemaPDVSelleRioEvviVo.ExtractNumbers(ean) = ean AndAlso {8, 12, 13, 14}.Contains(ean.Length) Then
                    addTag(prod, "cEAN", ean)
                End If
                ' Capped at 120 characters; an empty name becomes "PRODUTO " followed by the SKU,
                ' for example "PRODUTO 0" when the SKU is also missing.
                addTag(prod, "xProd", Left(If(nomesItens(i) <> "", nomesItens(i), "PRODUTO " & itens(i).SKU), 120))
                addTag(prod, "CFOP", "5102")
                addTag(prod, "uCom", "UN")
                addTag(prod, "qCom", qtd.ToString("0.0000", inv))
                ' The "0.00#" format keeps the third decimal from the rounding above only when it
                ' is needed: 11.667 prints as "11.667" and 12.5 as "12.50".
                addTag(prod, "vUnCom", valorUnitario.ToString("0.00#", inv))
                addTag(prod, "indRegra", "A")

                ' Simples Nacional: ICMSSN102 (CSOSN 102); otherwise ICMS40 (CST 40), which needs
                ' no rate. PIS/COFINS: PISSN/COFINSSN CST 49 when activated, else PISNT/COFINSNT 07.
                Dim imposto As XmlElement = addTag(det, "imposto", Nothing)
                ' The item value is rounded to cents before the rate is applied, using the default
                ' to-even mode; the tax is then rounded away from zero. Example: 2 × 11.667 =
                ' 23.334, which becomes 23.33, and at 31.45% gives 7.337285, which becomes 7.34.
                Dim valorLei12741 As Decimal = Math.Round(Math.Round(qtd * valorUnitario, 2) * aliquotaIBPT(itens(i).SKU) / 100, 2, MidpointRounding.AwayFromZero)
                ' With a zero rate or no NCM, vItem12741 is left out for that item.
                If valorLei12741 > 0 Then
                    addTag(imposto, "vItem12741", valorLei12741.ToString("0.00", inv))
                    totalLei12741 += valorLei12741
                End If
                Dim icms As XmlElement = addTag(addTag(imposto, "ICMS", Nothing), If(optanteSimples, "ICMSSN102", "ICMS40"), Nothing)
                addTag(icms, "Orig", "0")
                addTag(icms, If(optanteSimples, "CSOSN", "CST"), If(optanteSimples, "102", "40"))
                addTag(addTag(addTag(imposto, "PIS", Nothing), If(pisCofinsSimples, "PISSN", "PISNT"), Nothing), "CST", If(pisCofinsSimples, "49", "07"))
                addTag(addTag(addTag(imposto, "COFINS", Nothing), If(pisCofinsSimples, "COFINSSN", "COFINSNT"), Nothing), "CST", If(pisCofinsSimples, "49", "07"))
            Next
            ' Checked after the loop because lines can still be dropped for zero quantity or value
            ' when the input lists had entries.
            If nItem = 0 Then
                configSistemaPDVSelleRioEvviVo.gravaLogLocal("SAT - GERA XML VENDA: NENHUM ITEM VALIDO (" & tipo & "/" & idRelacionamento & ")")
                Return ""
            End If

            'TOTAL - DescAcrEntr holds either vAcresSubtot or vDescSubtot, so the service fee and
            ' the discount are netted into one value.
            Dim total As XmlElement = addTag(infCFe, "total", Nothing)
            ' Example: a fee of 5.00 and a discount of 8.00 give -3.00, written as vDescSubtot
            ' 3.00. When the fee equals the discount, no DescAcrEntr element is written.
            Dim acrescimoLiquido As Decimal = Math.Round(CDec(totalTaxaServico) - desconto, 2, MidpointRounding.AwayFromZero)
            If acrescimoLiquido <> 0 Then
                Dim descAcr As XmlElement = addTag(total, "DescAcrEntr", Nothing)
                addTag(descAcr, If(acrescimoLiquido > 0, "vAcresSubtot", "vDescSubtot"), Math.Abs(acrescimoLiquido).ToString("0.00", inv))
            End If
            ' The sum of the already rounded per-item values, so it always equals the total of the
            ' vItem12741 tags.
            If totalLei12741 > 0 Then addTag(total, "vCFeLei12741", totalLei12741.ToString("0.00", inv))

            'PGTO - a SAT calcula o troco (vTroco) quando os pagamentos passam do total
            Dim pgto As XmlElement = addTag(infCFe, "pgto", Nothing)
            ' The payment-method table is read once, outside the loop over payments.
            Dim formas As List(Of formasPagamento) = New formasPagamento().listaFormasPagamento()
            For Each pag As finalizadorasPagamentoPedido In pagamentos
                ' A display name ("CARTÃO DE CRÉDITO") is turned into its system name first.
                Dim nomeForma As String = UCase(Trim(pag.NomeFinalizadora & ""))
                ' nomeForma is upper-cased, so a display name matches only if it is stored in
                ' upper case. With no match, the upper-cased payment name itself goes into the
                ' Select.
                Dim forma As formasPagamento = formas.FirstOrDefault(Function(f) f.NomeExibicaoFormaPagamento = nomeForma)
                If forma IsNot Nothing Then nomeForma = forma.NomePadraoSistemaFormaPagamento
                Dim cMP As String
                Select Case nomeForma
                    Case "DINHEIRO" : cMP = "01"
                    Case "CHEQUE" : cMP = "02"
                    Case "CARTAO_CREDITO" : cMP = "03"
                    Case "CARTAO_DEBITO" : cMP = "04"
                    Case "FIDELIDADE" : cMP = "05" 'conta do cliente = crédito loja
                    Case "TICKET" : cMP = "11" 'vale refeição
                    Case Else : cMP = "99" 'CORTESIA, ONLINE1, PIX e outros
                End Select
                Dim mp As XmlElement = addTag(pgto, "MP", Nothing)
                addTag(mp, "cMP", cMP)
                addTag(mp, "vMP", pag.ValorPagoFinalizadora.ToString("0.00", inv))
            Next

            If Trim(infoAdicionais & "") <> "" Then
                ' Trimmed first, then cut to 5000 characters.
                addTag(addTag(infCFe, "infAdic", Nothing), "infCpl", Left(Trim(infoAdicionais), 5000))
            End If

            ' OuterXml carries no XML declaration, since no declaration node was added to the
            ' document.
            Return xmlDoc.OuterXml

        Catch ex As Exception
            ' Any exception, including parse errors or failed lookups, is logged with its full
            ' text and becomes "", the same result as a sale with no items.
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO GERAR XML DE VENDA SAT: " & ex.ToString)
            Return ""
        End Try
    End Function

End Class
