''' <summary>
''' Moves locally recorded sales to a remote SOAP service and records which rows the service
''' accepted. Each batch method reads pending rows through a local data class (pedidoMesasComandas,
''' pedidoItem, finalizadorasPagamentoPedido) and copies them into the nested transport classes. It
''' then serializes the list to JSON with Newtonsoft.Json and posts it through
''' ServiceReferenceSelleRio.mister_chefSoapClient, reading organization, branch and credentials
''' afresh from configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC on every call. A reply
''' starting with "OK" carries, after a '#', the text handed to the local class's setaIntegracoes so
''' those rows are marked; any other reply is logged with gravaLogLocal and turned into a short
''' status text. The two deletion methods instead make one service call per deleted row and mark
''' that row after an exact "OK". sincroniza runs every send step in turn, each in its own Try, then
''' the three imports, and folds the results into one status line.
''' </summary>
Public Class integracaoWS
    Inherits acessaDadosBD
    ''' <summary>
    ''' Passed to the listing calls of integraMC, integraDL and integraFinalizadoras; all three
    ''' share this one field, so changing it changes the batch argument of all three at once.
    ''' </summary>
    Private qtdRegistrosParaIntegrar As Integer = 300
    Private _idOrganizacao As Integer

    Public Sub New(pIdOrganizacao As Integer)
        IdOrganizacao = pIdOrganizacao
    End Sub

    Public Property IdOrganizacao() As Integer
        Get
            Return _idOrganizacao
        End Get
        Set(ByVal Value As Integer)
            _idOrganizacao = Value
        End Set
    End Property

#Region "NOVO"

    'Classes para transporte de itens para integrar 
    Public Class SelleRioMesaComandaItens
        ''' <summary>
        ''' Transport shape for one mesa/comanda order item. integraMC fills one per local row, and
        ''' Newtonsoft.Json writes each public property under its own name as a JSON key, so
        ''' renaming a property changes the payload the service receives.
        ''' </summary>
        Private _idPedido As Integer
        Private _idControle As Integer
        Private _nomeProduto As String
        Private _numeroMesaComanda As Integer
        Private _skuProduto As Integer
        Private _eanProduto As String
        Private _qtd As Decimal
        Private _precoProduto As Decimal
        Private _status As Integer
        Private _idGarcom As Integer
        ''' <summary>
        ''' Dates and times travel as strings here and in the other transport classes, so they reach
        ''' the JSON in whatever text format the local row supplied; nothing in this file parses or
        ''' reformats them.
        ''' </summary>
        Private _dataHoraPedido As String
        Private _garcomAtendimento As String
        ''' <summary>
        ''' An Integer flag rather than a Boolean, so the JSON carries a number for it.
        ''' </summary>
        Private _pagaTaxaServicoSIMNAO As Integer
        Private _taxaServico As Decimal
        Private _valorTaxaServico As Decimal
        ''' <summary>
        ''' The add-ons attached to this item, serialized as a nested array inside the item's JSON
        ''' object.
        ''' </summary>
        Private _adicionais As List(Of SelleRioPedidosItensAdicionais)
        Private _qtdAdicionais As Integer
        Private _valorTotalAdicionais As Decimal
        Private _enviaPedidoCozinha As Integer
        Private _tipoFechamentoTP As String
        Private _dataFechamento As String
        Private _dataPagamento As String
        Private _dataExclusao As String
        Private _dataUniaoMC As String
        Private _numeroMCAnteriorUniao As String
        Private _numeroControleAnteriorMC As String
        Private _item As Integer
        Private _descricaoAdicional As String
        Private _paraViagem As Integer
        ''' <summary>
        ''' SubTotal and DescontoRateado are Double while prices and quantities are Decimal, so the
        ''' JSON writes them with Double formatting and any arithmetic mixing them needs a
        ''' conversion.
        ''' </summary>
        Private _subtotal As Double
        Private _DescontoRateado As Double


        ''' <summary>
        ''' Leaves every field at its default: 0 for numbers, Nothing for strings and for
        ''' Adicionais. integraMC uses this constructor and then sets each property itself.
        ''' </summary>
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Copy constructor. Numbers and strings are copied by value, but Adicionais is a List
        ''' reference, so the copy and the source share one list and an add-on added to either shows
        ''' in both.
        ''' </summary>
        Public Sub New(mc As SelleRioMesaComandaItens)
            IdPedido = mc.IdPedido
            IdControle = mc.IdControle
            NumeroMesaComanda = mc.NumeroMesaComanda
            EanProduto = mc.EanProduto
            SkuProduto = mc.SkuProduto
            ' In VB a Nothing string compares equal to "", so a Nothing name takes the Else branch
            ' and becomes "" instead of failing on ToUpper; a name such as "pizza" becomes
            ' "PIZZA".
            If mc.NomeProduto <> "" Then
                NomeProduto = mc.NomeProduto.ToUpper
            Else
                NomeProduto = ""
            End If
            Qtd = mc.Qtd
            PrecoProduto = mc.PrecoProduto
            Status = mc.Status
            IdGarcom = mc.IdGarcom
            DataHoraPedido = mc.DataHoraPedido
            GarcomAtendimento = mc.GarcomAtendimento
            PagaTaxaServicoSIMNAO = mc.PagaTaxaServicoSIMNAO
            TaxaServico = mc.TaxaServico
            ValorTaxaServico = mc.ValorTaxaServico
            Adicionais = mc.Adicionais
            QtdAdicionais = mc.QtdAdicionais
            ValorTotalAdicionais = mc.ValorTotalAdicionais
            EnviaPedidoCozinha = mc.EnviaPedidoCozinha
            DataPagamento = mc.DataPagamento
            DataExclusao = mc.DataExclusao
            DataFechamento = mc.DataFechamento
            TipoFechamentoTP = mc.TipoFechamentoTP
            DataUniaoMC = mc.DataUniaoMC
            NumeroMCAnteriorUniao = mc.NumeroMCAnteriorUniao
            NumeroControleAnteriorMC = mc.NumeroControleAnteriorMC
            Item = mc.Item
            ParaViagem = mc.ParaViagem
            SubTotal = mc.SubTotal
            ' Here the test is IsNot Nothing, so an empty string still passes through ToUpper,
            ' giving "", and only Nothing is replaced explicitly.
            If mc.DescricaoAdicional IsNot Nothing Then
                DescricaoAdicional = mc.DescricaoAdicional.ToUpper
            Else
                DescricaoAdicional = ""
            End If
            DescontoRateado = mc.DescontoRateado
        End Sub

        Public Property IdPedido() As Integer
            Get
                Return Me._idPedido
            End Get
            Set(ByVal Value As Integer)
                Me._idPedido = Value
            End Set
        End Property
        Public Property IdControle() As Integer
            Get
                Return Me._idControle
            End Get
            Set(ByVal Value As Integer)
                Me._idControle = Value
            End Set
        End Property
        Public Property NomeProduto() As String
            Get
                Return Me._nomeProduto
            End Get
            Set(ByVal Value As String)
                Me._nomeProduto = Value
            End Set
        End Property
        Public Property NumeroMesaComanda() As Integer
            Get
                Return Me._numeroMesaComanda
            End Get
            Set(ByVal Value As Integer)
                Me._numeroMesaComanda = Value
            End Set
        End Property
        Public Property SkuProduto() As Integer
            Get
                Return Me._skuProduto
            End Get
            Set(ByVal Value As Integer)
                Me._skuProduto = Value
            End Set
        End Property
        Public Property EanProduto() As String
            Get
                Return Me._eanProduto
            End Get
            Set(ByVal Value As String)
                Me._eanProduto = Value
            End Set
        End Property
        Public Property Qtd() As Decimal
            Get
                Return Me._qtd
            End Get
            Set(ByVal Value As Decimal)
                Me._qtd = Value
            End Set
        End Property
        Public Property PrecoProduto() As Decimal
            Get
                Return Me._precoProduto
            End Get
            Set(ByVal Value As Decimal)
                Me._precoProduto = Value
            End Set
        End Property
        ''' <summary>
        ''' Integer status copied unchanged from the local row; its meaning is set by the code that
        ''' writes that row.
        ''' </summary>
        Public Property Status() As Integer
            Get
                Return Me._status
            End Get
            Set(ByVal Value As Integer)
                Me._status = Value
            End Set
        End Property

        Public Property IdGarcom() As Integer
            Get
                Return Me._idGarcom
            End Get
            Set(ByVal Value As Integer)
                Me._idGarcom = Value
            End Set
        End Property

        Public Property DataHoraPedido() As String
            Get
                Return Me._dataHoraPedido
            End Get
            Set(ByVal Value As String)
                Me._dataHoraPedido = Value
            End Set
        End Property

        Public Property GarcomAtendimento() As String
            Get
                Return Me._garcomAtendimento
            End Get
            Set(ByVal Value As String)
                Me._garcomAtendimento = Value
            End Set
        End Property

        Public Property PagaTaxaServicoSIMNAO() As Integer
            Get
                Return Me._pagaTaxaServicoSIMNAO
            End Get
            Set(ByVal Value As Integer)
                Me._pagaTaxaServicoSIMNAO = Value
            End Set
        End Property

        Public Property TaxaServico() As Decimal
            Get
                Return Me._taxaServico
            End Get
            Set(ByVal Value As Decimal)
                Me._taxaServico = Value
            End Set
        End Property

        Public Property ValorTaxaServico() As Decimal
            Get
                Return Me._valorTaxaServico
            End Get
            Set(ByVal Value As Decimal)
                Me._valorTaxaServico = Value
            End Set
        End Property

        ''' <summary>
        ''' The getter hands out the stored list itself, not a copy, so code that calls Add on it
        ''' changes this item's add-ons; integraMC relies on this when it fills the list right after
        ''' assigning it.
        ''' </summary>
        Public Property Adicionais() As List(Of SelleRioPedidosItensAdicionais)
            Get
                Return Me._adicionais
            End Get
            Set(ByVal Value As List(Of SelleRioPedidosItensAdicionais))
                Me._adicionais = Value
            End Set
        End Property

        Public Property QtdAdicionais() As Integer
            Get
                Return Me._qtdAdicionais
            End Get
            Set(ByVal Value As Integer)
                Me._qtdAdicionais = Value
            End Set
        End Property

        Public Property ValorTotalAdicionais() As Decimal
            Get
                Return Me._valorTotalAdicionais
            End Get
            Set(ByVal Value As Decimal)
                Me._valorTotalAdicionais = Value
            End Set
        End Property

        Public Property EnviaPedidoCozinha() As Integer
            Get
                Return Me._enviaPedidoCozinha
            End Get
            Set(ByVal Value As Integer)
                Me._enviaPedidoCozinha = Value
            End Set
        End Property

        Public Property TipoFechamentoTP() As String
            Get
                Return Me._tipoFechamentoTP
            End Get
            Set(ByVal Value As String)
                Me._tipoFechamentoTP = Value
            End Set
        End Property

        Public Property DataFechamento() As String
            Get
                Return Me._dataFechamento
            End Get
            Set(ByVal Value As String)
                Me._dataFechamento = Value
            End Set
        End Property

        Public Property DataPagamento() As String
            Get
                Return Me._dataPagamento
            End Get
            Set(ByVal Value As String)
                Me._dataPagamento = Value
            End Set
        End Property

        Public Property DataExclusao() As String
            Get
                Return Me._dataExclusao
            End Get
            Set(ByVal Value As String)
                Me._dataExclusao = Value
            End Set
        End Property

        Public Property DataUniaoMC() As String
            Get
                Return Me._dataUniaoMC
            End Get
            Set(ByVal Value As String)
                Me._dataUniaoMC = Value
            End Set
        End Property

        Public Property NumeroMCAnteriorUniao() As String
            Get
                Return Me._numeroMCAnteriorUniao
            End Get
            Set(ByVal Value As String)
                Me._numeroMCAnteriorUniao = Value
            End Set
        End Property


        Public Property NumeroControleAnteriorMC() As String
            Get
                Return Me._numeroControleAnteriorMC
            End Get
            Set(ByVal Value As String)
                Me._numeroControleAnteriorMC = Value
            End Set
        End Property

        Public Property Item() As Integer
            Get
                Return Me._item
            End Get
            Set(ByVal Value As Integer)
                Me._item = Value
            End Set
        End Property

        Public Property DescricaoAdicional() As String
            Get
                Return Me._descricaoAdicional
            End Get
            Set(ByVal Value As String)
                Me._descricaoAdicional = Value
            End Set
        End Property

        Public Property ParaViagem() As Integer
            Get
                Return Me._paraViagem
            End Get
            Set(ByVal Value As Integer)
                Me._paraViagem = Value
            End Set
        End Property

        ''' <summary>
        ''' Double, unlike the Decimal price fields; see the note on the fields above.
        ''' </summary>
        Public Property SubTotal() As Double
            Get
                Return Me._subtotal
            End Get
            Set(ByVal Value As Double)
                Me._subtotal = Value
            End Set
        End Property

        Public Property DescontoRateado() As Double
            Get
                Return Me._DescontoRateado
            End Get
            Set(ByVal Value As Double)
                Me._DescontoRateado = Value
            End Set
        End Property
    End Class
    Public Class SelleRioPedidosItensDelivery
        ''' <summary>
        ''' Transport shape for one delivery order item together with the customer's contact and
        ''' scheduling data. integraDL builds one per local row, so every item carries its own copy
        ''' of the customer fields in the JSON.
        ''' </summary>
        Private _item As Integer
        Private _idPedido As Integer
        Private _idSku As Integer
        Private _EanProduto As String
        Private _nomeProduto As String
        Private _PrecoProduto As Decimal
        Private _qtd As Decimal
        Private _dataPedido As String
        Private _qtdAdicionais As Integer
        Private _totalAdicionais As Decimal
        Private _Adicionais As List(Of SelleRioPedidosItensAdicionais)
        Private _descricaoAdicional As String
        Private _subtotal As Double
        Private _status As Integer
        Private _NomeCliente As String
        Private _TelefoneCliente As String
        Private _EnderecoCliente As String
        Private _CepCliente As String
        Private _PontoReferenciaCliente As String
        Private _ObsCliente As String
        Private _EmailCliente As String
        Private _DataEntregaClienteAgendado As String
        Private _HoraEntregaAgendada As String
        Private _DescontoRateado As Double
        ''' <summary>
        ''' Filled from pedidoItem.DataRegistroPedidoLocal in integraDL; the two names differ, so
        ''' searching for one will not find the other.
        ''' </summary>
        Private _DataPedidoRegistroBDLocal As String
        Private _TaxaEntregaRateada As Double

        Public Sub New()
        End Sub
        ''' <summary>
        ''' Same copying rules as the mesa/comanda copy: Adicionais is shared by reference and
        ''' DescricaoAdicional is upper-cased when not Nothing. NomeProduto, however, is copied here
        ''' without upper-casing.
        ''' </summary>
        Public Sub New(ped As SelleRioPedidosItensDelivery)
            Item = ped.Item
            IdPedido = ped.IdPedido
            IdSku = ped.IdSku
            EanProduto = ped.EanProduto
            NomeProduto = ped.NomeProduto
            PrecoProduto = ped.PrecoProduto
            Qtd = ped.Qtd
            DataPedido = ped.DataPedido
            Adicionais = ped.Adicionais
            QtdAdicionais = ped.QtdAdicionais
            TotalAdicionais = ped.TotalAdicionais
            SubTotal = ped.SubTotal
            Status = ped.Status
            If ped.DescricaoAdicional IsNot Nothing Then
                DescricaoAdicional = ped.DescricaoAdicional.ToUpper
            Else
                DescricaoAdicional = ""
            End If
            NomeCliente = ped.NomeCliente
            TelefoneCliente = ped.TelefoneCliente
            EnderecoCliente = ped.EnderecoCliente
            CepCliente = ped.CepCliente
            PontoReferenciaCliente = ped.PontoReferenciaCliente
            ObsCliente = ped.ObsCliente
            EmailCliente = ped.EmailCliente
            DataEntregaClienteAgendado = ped.DataEntregaClienteAgendado
            HoraEntregaAgendada = ped.HoraEntregaAgendada
            DescontoRateado = ped.DescontoRateado
            TaxaEntregaRateada = ped.TaxaEntregaRateada
        End Sub
        Public Property Item() As Integer
            Get
                Return Me._item
            End Get
            Set(ByVal Value As Integer)
                Me._item = Value
            End Set
        End Property
        Public Property IdPedido() As Integer
            Get
                Return Me._idPedido
            End Get
            Set(ByVal Value As Integer)
                Me._idPedido = Value
            End Set
        End Property
        Public Property IdSku() As Integer
            Get
                Return Me._idSku
            End Get
            Set(ByVal Value As Integer)
                Me._idSku = Value
            End Set
        End Property
        Public Property EanProduto() As String
            Get
                Return Me._EanProduto
            End Get
            Set(ByVal Value As String)
                Me._EanProduto = Value
            End Set
        End Property

        Public Property NomeProduto() As String
            Get
                Return Me._nomeProduto
            End Get
            Set(ByVal Value As String)
                Me._nomeProduto = Value
            End Set
        End Property
        Public Property PrecoProduto() As Decimal
            Get
                Return Me._PrecoProduto
            End Get
            Set(ByVal Value As Decimal)
                Me._PrecoProduto = Value
            End Set
        End Property
        Public Property Qtd() As Decimal
            Get
                Return Me._qtd
            End Get
            Set(ByVal Value As Decimal)
                Me._qtd = Value
            End Set
        End Property
        Public Property DataPedido() As String
            Get
                Return Me._dataPedido
            End Get
            Set(ByVal Value As String)
                Me._dataPedido = Value
            End Set

        End Property
        Public Property QtdAdicionais() As Integer
            Get
                Return Me._qtdAdicionais
            End Get
            Set(ByVal Value As Integer)
                Me._qtdAdicionais = Value
            End Set
        End Property
        Public Property TotalAdicionais() As Decimal
            Get
                Return Me._totalAdicionais
            End Get
            Set(ByVal Value As Decimal)
                Me._totalAdicionais = Value
            End Set
        End Property
        ''' <summary>
        ''' As in the mesa/comanda class, the stored list is returned directly, so integraDL adds
        ''' add-ons to it in place.
        ''' </summary>
        Public Property Adicionais() As List(Of SelleRioPedidosItensAdicionais)
            Get
                Return Me._Adicionais
            End Get
            Set(ByVal Value As List(Of SelleRioPedidosItensAdicionais))
                Me._Adicionais = Value
            End Set
        End Property

        Public Property DescricaoAdicional() As String
            Get
                Return Me._descricaoAdicional
            End Get
            Set(ByVal Value As String)
                Me._descricaoAdicional = Value
            End Set
        End Property
        Public Property SubTotal() As Double
            Get
                Return Me._subtotal
            End Get
            Set(ByVal Value As Double)
                Me._subtotal = Value
            End Set
        End Property
        ''' <summary>
        ''' The property is typed String while its field is Integer, so VB converts the value on
        ''' each set and get, and the JSON shows Status as quoted text.
        ''' </summary>
        Public Property Status() As String
            Get
                Return Me._status
            End Get
            Set(ByVal Value As String)
                Me._status = Value
            End Set
        End Property
        Public Property NomeCliente() As String
            Get
                Return Me._NomeCliente
            End Get
            Set(ByVal Value As String)
                Me._NomeCliente = Value
            End Set
        End Property
        Public Property TelefoneCliente() As String
            Get
                Return Me._TelefoneCliente
            End Get
            Set(ByVal Value As String)
                Me._TelefoneCliente = Value
            End Set
        End Property
        Public Property EnderecoCliente() As String
            Get
                Return Me._EnderecoCliente
            End Get
            Set(ByVal Value As String)
                Me._EnderecoCliente = Value
            End Set
        End Property
        Public Property CepCliente() As String
            Get
                Return Me._CepCliente
            End Get
            Set(ByVal Value As String)
                Me._CepCliente = Value
            End Set
        End Property
        Public Property PontoReferenciaCliente() As String
            Get
                Return Me._PontoReferenciaCliente
            End Get
            Set(ByVal Value As String)
                Me._PontoReferenciaCliente = Value
            End Set
        End Property
        Public Property ObsCliente() As String
            Get
                Return Me._ObsCliente
            End Get
            Set(ByVal Value As String)
                Me._ObsCliente = Value
            End Set
        End Property
        Public Property EmailCliente() As String
            Get
                Return Me._EmailCliente
            End Get
            Set(ByVal Value As String)
                Me._EmailCliente = Value
            End Set
        End Property
        Public Property DataEntregaClienteAgendado() As String
            Get
                Return Me._DataEntregaClienteAgendado
            End Get
            Set(ByVal Value As String)
                Me._DataEntregaClienteAgendado = Value

            End Set
        End Property
        Public Property HoraEntregaAgendada() As String
            Get
                Return Me._HoraEntregaAgendada
            End Get
            Set(ByVal Value As String)
                Me._HoraEntregaAgendada = Value
            End Set
        End Property
        Public Property DescontoRateado() As Double
            Get
                Return Me._DescontoRateado
            End Get
            Set(ByVal Value As Double)
                Me._DescontoRateado = Value
            End Set
        End Property
        Public Property DataPedidoRegistroBDLocal() As String
            Get
                Return Me._DataPedidoRegistroBDLocal
            End Get
            Set(ByVal Value As String)
                Me._DataPedidoRegistroBDLocal = Value
            End Set
        End Property
        Public Property TaxaEntregaRateada() As Double
            Get
                Return Me._TaxaEntregaRateada
            End Get
            Set(ByVal Value As Double)
                Me._TaxaEntregaRateada = Value
            End Set
        End Property
    End Class
    Public Class SelleRioPedidosItensAdicionais
        ''' <summary>
        ''' Transport shape for one add-on line. integraMC and integraDL both build these from the
        ''' local add-on objects and nest them in their item's Adicionais list, so the add-ons
        ''' appear in the JSON as an array inside each item.
        ''' </summary>
        Private _idPedidoAdicional As Integer
        Private _idPedido As Integer
        Private _tipoPedido As String   'DL ou MC    
        Private _idAdicional As Integer
        ''' <summary>
        ''' Add-on quantity is an Integer, unlike the Decimal quantity of the main items.
        ''' </summary>
        Private _qtd As Integer
        Private _preco As Decimal
        Private _ean As String
        Private _nomeAdicional As String
        ''' <summary>
        ''' SKU is a String while SkuItemPrincipal and the items' SkuProduto or IdSku are Integer,
        ''' so the JSON shows this one as quoted text and the others as numbers.
        ''' </summary>
        Private _sku As String
        Private _sequenciaItemPrincipal As Integer
        Private _skuItemPrincipal As Integer

        Public Sub New()
        End Sub
        ''' <summary>
        ''' Field-by-field copy; every field is a number or a String, so the copy shares no mutable
        ''' state with its source.
        ''' </summary>
        Public Sub New(pa As SelleRioPedidosItensAdicionais)
            IdPedidoAdicional = pa.IdPedidoAdicional
            IdPedido = pa.IdPedido
            TipoPedido = pa.TipoPedido
            IdAdicional = pa.IdAdicional
            Qtd = pa.Qtd
            Preco = pa.Preco
            Ean = pa.Ean
            NomeAdicional = pa.NomeAdicional
            SKU = pa.SKU
            SequenciaItemPrincipal = pa.SequenciaItemPrincipal
            SkuItemPrincipal = pa.SkuItemPrincipal
        End Sub

        Public Property IdPedidoAdicional() As Integer
            Get
                Return Me._idPedidoAdicional
            End Get
            Set(ByVal Value As Integer)
                Me._idPedidoAdicional = Value
            End Set
        End Property
        Public Property IdPedido() As Integer
            Get
                Return Me._idPedido
            End Get
            Set(ByVal Value As Integer)
                Me._idPedido = Value
            End Set
        End Property
        Public Property TipoPedido() As String
            Get
                Return Me._tipoPedido
            End Get
            Set(ByVal Value As String)
                Me._tipoPedido = Value
            End Set
        End Property

        Public Property IdAdicional() As Integer
            Get
                Return Me._idAdicional
            End Get
            Set(ByVal Value As Integer)
                Me._idAdicional = Value
            End Set
        End Property

        Public Property Qtd() As Integer
            Get
                Return Me._qtd
            End Get
            Set(ByVal Value As Integer)
                Me._qtd = Value
            End Set
        End Property
        Public Property Preco() As Decimal
            Get
                Return Me._preco
            End Get
            Set(ByVal Value As Decimal)
                Me._preco = Value
            End Set
        End Property
        Public Property Ean() As String
            Get
                Return Me._ean
            End Get
            Set(ByVal Value As String)
                Me._ean = Value
            End Set
        End Property

        Public Property NomeAdicional() As String
            Get
                Return Me._nomeAdicional
            End Get
            Set(ByVal Value As String)
                Me._nomeAdicional = Value
            End Set
        End Property

        Public Property SKU() As String
            Get
                Return Me._sku
            End Get
            Set(ByVal Value As String)
                Me._sku = Value
            End Set
        End Property

        Public Property SequenciaItemPrincipal() As Integer
            Get
                Return Me._sequenciaItemPrincipal
            End Get
            Set(ByVal Value As Integer)
                Me._sequenciaItemPrincipal = Value
            End Set
        End Property
        Public Property SkuItemPrincipal() As Integer
            Get
                Return Me._skuItemPrincipal
            End Get
            Set(ByVal Value As Integer)
                Me._skuItemPrincipal = Value
            End Set
        End Property
    End Class

    Public Class SelleRioFinalizadoras
        ''' <summary>
        ''' Transport shape for one payment line of an order. integraFinalizadoras fills one per
        ''' local payment row, and TipoPedido carries the order type that the method tests against
        ''' "MC" and "DL".
        ''' </summary>
        Private _IdFinalizador As Integer
        Private _IdFinalizadoraLocal As Integer
        Private _NumeroCaixa As Integer
        Private _IdOperador As Integer
        Private _FormaPagamento As String
        Private _ValorTotalPagoLiquido As Decimal
        Private _DataPagamento As String
        Private _TotalPagamento As Decimal
        Private _IdControle As Integer
        ''' <summary>
        ''' Carries the service charge for "MC" orders and the delivery fee for "DL" orders, as
        ''' integraFinalizadoras chooses; for any other order type it stays 0.
        ''' </summary>
        Private _TaxaServico As Decimal
        Private _ValorInformadoNaFinalizadora As Decimal
        Private _IdPedido As Integer
        Private _TipoPedido As String
        Private _IdClienteLocalFidelidade As Integer
        Private _ValorDesconto As Decimal
        Private _IdAberturaLocal As Integer
        Private _IdRegistro As Integer
        ''' <summary>
        ''' Change amount, held as a Double while the other money fields are Decimal.
        ''' </summary>
        Private _troco As Double
        Private _idBandeiraPagamento As Integer
        Private _nomeBandeiraPagamento As String
        ''' <summary>
        ''' A String; integraFinalizadoras sets it to the text "True", so the JSON carries a quoted
        ''' string rather than a Boolean.
        ''' </summary>
        Private _status As String

        Public Sub New()
        End Sub
        ''' <summary>
        ''' Every field here is a number or a String, so the copy shares no mutable state with its
        ''' source.
        ''' </summary>
        Public Sub New(fim As SelleRioFinalizadoras)
            IdFinalizadoraLocal = fim.IdFinalizadoraLocal
            NumeroCaixa = fim.NumeroCaixa
            IdOperador = fim.IdOperador
            FormaPagamento = fim.FormaPagamento
            ValorTotalPagoLiquido = fim.ValorTotalPagoLiquido
            DataPagamento = fim.DataPagamento
            TotalPagamento = fim.TotalPagamento
            IdControle = fim.IdControle
            TaxaServico = fim.TaxaServico
            ValorInformadoNaFinalizadora = fim.ValorInformadoNaFinalizadora
            IdPedido = fim.IdPedido
            TipoPedido = fim.TipoPedido
            IdClienteLocalFidelidade = fim.IdClienteLocalFidelidade
            ValorDesconto = fim.ValorDesconto
            IdAberturaLocal = fim.IdAberturaLocal
            IdRegistro = fim.IdRegistro
            Troco = fim.Troco
            IdBandeiraPagamento = fim.IdBandeiraPagamento
            NomeBandeiraPagamento = fim.NomeBandeiraPagamento

        End Sub
        Public Property IdFinalizador() As Integer
            Get
                Return Me._IdFinalizador
            End Get
            Set(ByVal Value As Integer)
                Me._IdFinalizador = Value
            End Set
        End Property
        Public Property IdFinalizadoraLocal() As Integer
            Get
                Return Me._IdFinalizadoraLocal
            End Get
            Set(ByVal Value As Integer)
                Me._IdFinalizadoraLocal = Value
            End Set
        End Property
        Public Property NumeroCaixa() As Integer
            Get
                Return Me._NumeroCaixa
            End Get
            Set(ByVal Value As Integer)
                Me._NumeroCaixa = Value
            End Set
        End Property
        Public Property IdOperador() As Integer
            Get
                Return Me._IdOperador
            End Get
            Set(ByVal Value As Integer)
                Me._IdOperador = Value
            End Set
        End Property
        Public Property FormaPagamento() As String
            Get
                Return Me._FormaPagamento
            End Get
            Set(ByVal Value As String)
                Me._FormaPagamento = Value
            End Set
        End Property
        Public Property ValorTotalPagoLiquido() As Decimal
            Get
                Return Me._ValorTotalPagoLiquido
            End Get
            Set(ByVal Value As Decimal)
                Me._ValorTotalPagoLiquido = Value
            End Set
        End Property
        Public Property DataPagamento() As String
            Get
                Return Me._DataPagamento
            End Get
            Set(ByVal Value As String)
                Me._DataPagamento = Value
            End Set
        End Property
        Public Property TotalPagamento() As Decimal
            Get
                Return Me._TotalPagamento
            End Get
            Set(ByVal Value As Decimal)
                Me._TotalPagamento = Value
            End Set
        End Property
        Public Property IdControle() As Integer
            Get
                Return Me._IdControle
            End Get
            Set(ByVal Value As Integer)
                Me._IdControle = Value
            End Set
        End Property
        Public Property TaxaServico() As Decimal
            Get
                Return Me._TaxaServico
            End Get
            Set(ByVal Value As Decimal)
                Me._TaxaServico = Value
            End Set
        End Property
        Public Property ValorInformadoNaFinalizadora() As Decimal
            Get
                Return Me._ValorInformadoNaFinalizadora
            End Get
            Set(ByVal Value As Decimal)
                Me._ValorInformadoNaFinalizadora = Value
            End Set
        End Property
        Public Property IdPedido() As Integer
            Get
                Return Me._IdPedido
            End Get
            Set(ByVal Value As Integer)
                Me._IdPedido = Value
            End Set
        End Property
        Public Property TipoPedido() As String
            Get
                Return Me._TipoPedido
            End Get
            Set(ByVal Value As String)
                Me._TipoPedido = Value
            End Set
        End Property
        Public Property IdClienteLocalFidelidade() As Integer
            Get
                Return Me._IdClienteLocalFidelidade
            End Get
            Set(ByVal Value As Integer)
                Me._IdClienteLocalFidelidade = Value
            End Set
        End Property
        Public Property ValorDesconto() As Decimal
            Get
                Return Me._ValorDesconto
            End Get
            Set(ByVal Value As Decimal)
                Me._ValorDesconto = Value
            End Set
        End Property
        Public Property IdAberturaLocal() As Integer
            Get
                Return Me._IdAberturaLocal
            End Get
            Set(ByVal Value As Integer)
                Me._IdAberturaLocal = Value
            End Set
        End Property
        Public Property IdRegistro() As Integer
            Get
                Return Me._IdRegistro
            End Get
            Set(ByVal Value As Integer)
                Me._IdRegistro = Value
            End Set
        End Property
        Public Property Troco() As Double
            Get
                Return Me._troco
            End Get
            Set(ByVal Value As Double)
                Me._troco = Value
            End Set
        End Property

        Public Property IdBandeiraPagamento() As Integer
            Get
                Return Me._idBandeiraPagamento
            End Get
            Set(ByVal Value As Integer)
                Me._idBandeiraPagamento = Value
            End Set
        End Property
        Public Property NomeBandeiraPagamento() As String
            Get
                Return Me._nomeBandeiraPagamento
            End Get
            Set(ByVal Value As String)
                Me._nomeBandeiraPagamento = Value
            End Set
        End Property
        Public Property Status() As String
            Get
                Return Me._status
            End Get
            Set(ByVal Value As String)
                Me._status = Value
            End Set
        End Property
    End Class


    'Métodos 

    'Integração de produtos 
    Public Function integraMC()
        ' Only forwards to the private method. With no As clause the function returns Object,
        ' which sincroniza turns into text with Convert.ToString.
        Return integraMCPrivate()
    End Function

    ''' <summary>
    ''' Sends pending mesa/comanda items. It counts pending rows, reads a batch, maps each row and
    ''' its add-ons into SelleRioMesaComandaItens, serializes the list, posts it to
    ''' integraVendaSelleRioMesaComanda, then passes the text after '#' in an "OK" reply to
    ''' setaIntegracoes. It returns a status text, or "" when nothing was sent or an exception came
    ''' before the reply.
    ''' </summary>
    Private Function integraMCPrivate()

        ' Starts empty; a path that never assigns it, such as a positive count whose listing
        ' returns no rows, returns "".
        Dim RetornoWS As String = ""

        ' Read outside the Try, so an exception while loading the configuration is not caught here
        ' and goes straight to the caller; sincroniza catches it for each step.
        Dim confWS = New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC

        Try

            Dim pedMC As New pedidoMesasComandas
            Dim qtdIntegrar As Integer
            Dim RetornoSetIntegracoes As Integer

            ' The Else branch below treats -1 as a lookup error and 0 as nothing pending; any
            ' other value that is not positive gives "ERRO NÃO DEFINIDO NA INTEGRAÇÃO". Only a
            ' positive count leads to a send.
            qtdIntegrar = pedMC.countRegistrosIntegrar

            If qtdIntegrar > 0 Then

                Dim objList As New List(Of SelleRioMesaComandaItens)
                Dim listaMC As List(Of pedidoMesasComandas)

                ' qtdRegistrosParaIntegrar is the only variable argument; the other fixed values
                ' are interpreted by listaItensMesaComanda.
                listaMC = pedMC.listaItensMesaComanda(0, 0, 0, "", "", 0, 0, 0, 0, "", "", 0, 0, qtdRegistrosParaIntegrar, 1, 0, 0, 0, 0, 0)

                ' Each local row becomes a new transport object, copied property by property
                ' because the source is a different class; the copy constructor does not apply.
                For Each pedido As pedidoMesasComandas In listaMC
                    Dim pedidoIntegrar As New SelleRioMesaComandaItens

                    pedidoIntegrar.DataExclusao = pedido.DataExclusao
                    pedidoIntegrar.DataFechamento = pedido.DataFechamento
                    pedidoIntegrar.DataHoraPedido = pedido.DataHoraPedido
                    pedidoIntegrar.DataPagamento = pedido.DataPagamento
                    pedidoIntegrar.DataUniaoMC = pedido.DataUniaoMC
                    ' Assigned exactly as read; the upper-casing done by the copy constructor does
                    ' not happen on this path.
                    pedidoIntegrar.DescricaoAdicional = pedido.DescricaoAdicional
                    pedidoIntegrar.EanProduto = pedido.EanProduto
                    pedidoIntegrar.EnviaPedidoCozinha = pedido.EnviaPedidoCozinha
                    pedidoIntegrar.GarcomAtendimento = pedido.GarcomAtendimento
                    pedidoIntegrar.IdControle = pedido.IdControle
                    pedidoIntegrar.IdGarcom = pedido.IdGarcom
                    pedidoIntegrar.IdPedido = pedido.IdPedido
                    pedidoIntegrar.Item = pedido.Item
                    pedidoIntegrar.NomeProduto = pedido.NomeProduto
                    pedidoIntegrar.NumeroControleAnteriorMC = pedido.NumeroControleAnteriorMC
                    pedidoIntegrar.NumeroMCAnteriorUniao = pedido.NumeroMCAnteriorUniao
                    pedidoIntegrar.NumeroMesaComanda = pedido.NumeroMesaComanda
                    pedidoIntegrar.PagaTaxaServicoSIMNAO = pedido.PagaTaxaServicoSIMNAO
                    pedidoIntegrar.ParaViagem = pedido.ParaViagem
                    pedidoIntegrar.PrecoProduto = pedido.PrecoProduto
                    pedidoIntegrar.QtdAdicionais = pedido.QtdAdicionais
                    pedidoIntegrar.SkuProduto = pedido.SkuProduto
                    pedidoIntegrar.Qtd = pedido.Qtd
                    pedidoIntegrar.Status = pedido.Status
                    pedidoIntegrar.SubTotal = pedido.SubTotal
                    pedidoIntegrar.TaxaServico = pedido.TaxaServico
                    pedidoIntegrar.TipoFechamentoTP = pedido.TipoFechamentoTP
                    pedidoIntegrar.ValorTaxaServico = pedido.ValorTaxaServico
                    pedidoIntegrar.ValorTotalAdicionais = pedido.ValorTotalAdicionais
                    pedidoIntegrar.DescontoRateado = pedido.DescontoRateado

                    'Inicializa lista de adicioanis do item e chama classe dos adicionais 
                    pedidoIntegrar.Adicionais = New List(Of SelleRioPedidosItensAdicionais)
                    Dim objadicionais As SelleRioPedidosItensAdicionais
                    ' A row with no add-ons skips this loop, and the item is still sent with an
                    ' empty Adicionais array.
                    For Each adicional In pedido.Adicionais
                        objadicionais = New SelleRioPedidosItensAdicionais

                        objadicionais.IdAdicional = adicional.IdAdicional
                        objadicionais.IdPedido = adicional.IdPedido
                        objadicionais.IdPedidoAdicional = adicional.IdPedidoAdicional
                        objadicionais.NomeAdicional = adicional.NomeAdicional
                        objadicionais.Preco = adicional.Preco
                        objadicionais.SequenciaItemPrincipal = adicional.SequenciaItemPrincipal
                        objadicionais.SKU = adicional.SKU
                        objadicionais.Qtd = adicional.Qtd
                        objadicionais.Ean = adicional.Ean
                        objadicionais.SkuItemPrincipal = adicional.SkuItemPrincipal
                        objadicionais.TipoPedido = adicional.TipoPedido

                        'Adiciona adiocional a lista do item principal 
                        pedidoIntegrar.Adicionais.Add(objadicionais)

                    Next
                    'Fim da classe dos adicionais 

                    'Adiciona o item principal(Mesa ou comanda)    
                    objList.Add(pedidoIntegrar)

                Next

                ' Can be false even when qtdIntegrar was positive, if the listing returned no
                ' rows; then no call is made and the method returns "".
                If objList.Count > 0 Then

                    ' The whole batch becomes one JSON array of items, each with its nested add-on
                    ' array. The same text is appended to the log on failure so the exact payload
                    ' can be inspected.
                    Dim strJsonProdutos As String = Newtonsoft.Json.JsonConvert.SerializeObject(objList)
                    ' Built with the generated client's default constructor, so the endpoint comes
                    ' from the application's service configuration.
                    Dim mc As New ServiceReferenceSelleRio.mister_chefSoapClient

                    ' VB's And evaluates both sides. Both ids must be positive; otherwise nothing
                    ' is sent and the caller gets "Organização e filial incorretas!".
                    If confWS.IdOrganizacao > 0 And confWS.IdFilial > 0 Then

                        ' The reply is plain text, judged below only by its first two characters
                        ' and the part after '#'.
                        RetornoWS = mc.integraVendaSelleRioMesaComanda(confWS.IdOrganizacao, confWS.IdFilial, confWS.UsuarioWS, confWS.SenhaWS, strJsonProdutos)
                        mc.Close()

                        ' Mid(RetornoWS, 1, 2) takes the first two characters, so "OK" and "OK#x"
                        ' both pass, while " OK" or "ok#x" do not.
                        If Mid(RetornoWS, 1, 2) = "OK" Then

                            'Exemplo de retorno idLocal#idOnline
                            If Mid(RetornoWS, 1, 2) = "OK" Then
                                ' Split("#")(1) is the text between the first and second '#'. For
                                ' "OK#" it is "", so setaIntegracoes is skipped,
                                ' RetornoSetIntegracoes stays 0 and the result is "Não foi setado
                                ' integração local". A reply with no '#' makes the index throw,
                                ' and the Catch below logs it.
                                If RetornoWS.Split("#")(1) <> "" Then
                                    ' The branches below read its return as positive for rows
                                    ' marked, negative for an error and 0 for nothing marked.
                                    RetornoSetIntegracoes = pedMC.setaIntegracoes(RetornoWS.Split("#")(1))
                                End If

                            End If

                            ' Once the rows are marked, the raw reply is replaced by the fixed
                            ' success text that sincroniza sees.
                            If Mid(RetornoWS, 1, 2) = "OK" And RetornoSetIntegracoes > 0 Then
                                RetornoWS = "Integração OK"
                            ElseIf (RetornoSetIntegracoes < 0 And Mid(RetornoWS, 1, 2) = "OK") Then
                                RetornoWS = "Erro para setar retorno da Integração"
                            ElseIf RetornoSetIntegracoes = 0 And Mid(RetornoWS, 1, 2) = "OK" Then
                                RetornoWS = "Não foi setado integração local"
                            Else
                                If strJsonProdutos.Trim <> "" Then
                                    RetornoWS += vbNewLine
                                    RetornoWS += strJsonProdutos
                                End If
                                ' The log receives the raw reply plus the JSON payload; the caller
                                ' only sees the short message on the next line.
                                configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO INTEGRAR WS " & RetornoWS)
                                RetornoWS = "ERRO NA INTEGRAÇÃO, VER LOG"
                            End If

                        Else

                            ' Reply not starting with "OK": it is logged with the payload, and the
                            ' caller gets the generic text, which begins with "ERRO" and so counts
                            ' as a failure in sincroniza.
                            If strJsonProdutos.Trim <> "" Then
                                RetornoWS += vbNewLine
                                RetornoWS += strJsonProdutos
                            End If
                            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO INTEGRAR WS " & RetornoWS)
                            RetornoWS = "ERRO NA INTEGRAÇÃO, VER LOG"
                        End If

                    Else
                        ' This text does not begin with "ERRO", so sincroniza does not count a bad
                        ' organization or branch as a failure.
                        RetornoWS = "Organização e filial incorretas!"
                    End If

                End If
            Else

                ' A count of -1 gives a message beginning with "Erro", which sincroniza counts as
                ' a failure.
                If qtdIntegrar = -1 Then
                    RetornoWS = "Erro ao buscar registros para integrar"

                ElseIf qtdIntegrar = 0 Then

                    ' Not a failure: the text does not begin with "ERRO", so sincroniza ignores
                    ' it.
                    RetornoWS = "Sem registros para integrar"
                Else
                    RetornoWS = "ERRO NÃO DEFINIDO NA INTEGRAÇÃO"

                End If

            End If

        Catch ex As Exception
            ' Exceptions are logged, not rethrown. RetornoWS keeps what it held when the exception
            ' hit: "" if before the service call, the raw reply if after it.
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO INTEGRAR VENDA ONLINE: " & ex.ToString)
        End Try

        ' RetornoWS is exactly "OK" only when the reply was "OK" with no '#', since the Split
        ' index then threw and left the raw reply in place; that case is reported as "Integração
        ' OK".
        If RetornoWS = "OK" Then
            Return "Integração OK"
        Else
            Return RetornoWS
        End If
    End Function

    'Integrar pedidos delivery
    Function integraDL()
        ' Forwards to the private method; with no As clause it returns Object.
        Return integraDLPrivate()
    End Function

    ''' <summary>
    ''' Same flow as integraMCPrivate, for delivery items. pedidoItem supplies the count, the rows
    ''' and the marking, and the JSON goes to integraVendaSelleRioItensDelivery.
    ''' </summary>
    Private Function integraDLPrivate()

        Dim RetornoWS As String = ""

        ' Loaded outside the Try, as in integraMCPrivate, so a configuration failure reaches the
        ' caller.
        Dim confWS = New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC


        Try
            ' This instance is used for the count and later for setaIntegracoes; the listing below
            ' runs on a separate new pedidoItem.
            Dim pedidoDl As New pedidoItem
            Dim qtdIntegrar As Integer
            Dim RetornoSetIntegracoes As Integer

            qtdIntegrar = pedidoDl.countRegistrosIntegrar

            If qtdIntegrar > 0 Then

                Dim listaDL As New List(Of SelleRioPedidosItensDelivery)
                Dim listaPedidos As List(Of pedidoItem)
                Dim pedidoIntegrar As SelleRioPedidosItensDelivery
                ' qtdRegistrosParaIntegrar is again the only variable argument; the fixed values
                ' are interpreted by listaItensPedido.
                listaPedidos = New pedidoItem().listaItensPedido(0, "", "", "", "", 0, 0, 1, 0, qtdRegistrosParaIntegrar)

                For Each pedido As pedidoItem In listaPedidos
                    pedidoIntegrar = New SelleRioPedidosItensDelivery
                    pedidoIntegrar.IdPedido = pedido.IdPedido
                    pedidoIntegrar.IdSku = pedido.IdSku
                    pedidoIntegrar.Item = pedido.Item
                    pedidoIntegrar.NomeProduto = pedido.NomeProduto
                    pedidoIntegrar.PrecoProduto = pedido.PrecoProduto
                    pedidoIntegrar.Qtd = pedido.Qtd
                    pedidoIntegrar.QtdAdicionais = pedido.QtdAdicionais
                    pedidoIntegrar.SubTotal = pedido.SubTotal
                    pedidoIntegrar.TotalAdicionais = pedido.TotalAdicionais
                    pedidoIntegrar.DataPedido = pedido.DataPedido
                    ' Copied as read; no upper-casing on this path.
                    pedidoIntegrar.DescricaoAdicional = pedido.DescricaoAdicional
                    pedidoIntegrar.EanProduto = pedido.EanProduto
                    ' Passes through the String-typed Status property, so VB converts it and the
                    ' JSON carries it as text.
                    pedidoIntegrar.Status = pedido.Status
                    pedidoIntegrar.NomeCliente = pedido.NomeCliente
                    pedidoIntegrar.TelefoneCliente = pedido.TelefoneCliente
                    pedidoIntegrar.EnderecoCliente = pedido.EnderecoCliente
                    pedidoIntegrar.CepCliente = pedido.CepCliente
                    pedidoIntegrar.PontoReferenciaCliente = pedido.PontoReferenciaCliente
                    pedidoIntegrar.ObsCliente = pedido.ObsCliente
                    pedidoIntegrar.EmailCliente = pedido.EmailCliente
                    pedidoIntegrar.DataEntregaClienteAgendado = pedido.DataEntregaClienteAgendado
                    pedidoIntegrar.HoraEntregaAgendada = pedido.HoraEntregaAgendada
                    pedidoIntegrar.DescontoRateado = pedido.DescontoRateado
                    pedidoIntegrar.DataPedidoRegistroBDLocal = pedido.DataRegistroPedidoLocal
                    pedidoIntegrar.TaxaEntregaRateada = pedido.TaxaEntregaRateada

                    'Inicializa lista de adicioanis do item e chama classe dos adicionais 
                    pedidoIntegrar.Adicionais = New List(Of SelleRioPedidosItensAdicionais)
                    Dim objadicionais As SelleRioPedidosItensAdicionais
                    ' A row with no add-ons leaves the item with an empty Adicionais array.
                    For Each adicional In pedido.Adicionais
                        objadicionais = New SelleRioPedidosItensAdicionais

                        objadicionais.IdAdicional = adicional.IdAdicional
                        objadicionais.IdPedido = adicional.IdPedido
                        objadicionais.IdPedidoAdicional = adicional.IdPedidoAdicional
                        objadicionais.NomeAdicional = adicional.NomeAdicional
                        objadicionais.Preco = adicional.Preco
                        objadicionais.SequenciaItemPrincipal = adicional.SequenciaItemPrincipal
                        objadicionais.SKU = adicional.SKU
                        objadicionais.Qtd = adicional.Qtd
                        objadicionais.Ean = adicional.Ean
                        objadicionais.SkuItemPrincipal = adicional.SkuItemPrincipal
                        objadicionais.TipoPedido = adicional.TipoPedido

                        'Adiciona adiocional a lista do item principal 
                        pedidoIntegrar.Adicionais.Add(objadicionais)

                    Next
                    'Fim da classe dos adicionais 


                    listaDL.Add(pedidoIntegrar)
                Next

                ' False when the listing returned no rows despite a positive count; nothing is
                ' sent and "" is returned.
                If listaDL.Count > 0 Then

                    ' One JSON array for the whole batch, also appended to the log on failure.
                    Dim strJsonProdutos As String = Newtonsoft.Json.JsonConvert.SerializeObject(listaDL)
                    Dim mc As New ServiceReferenceSelleRio.mister_chefSoapClient
                    ' Both ids from configuration must be positive before anything is sent.
                    If confWS.IdOrganizacao > 0 And confWS.IdFilial > 0 Then

                        RetornoWS = mc.integraVendaSelleRioItensDelivery(confWS.IdOrganizacao, confWS.IdFilial, confWS.UsuarioWS, confWS.SenhaWS, strJsonProdutos)
                        mc.Close()

                        ' Same two-character test as in integraMCPrivate.
                        If Mid(RetornoWS, 1, 2) = "OK" Then

                            If Mid(RetornoWS, 1, 2) = "OK" Then
                                ' Unlike integraMCPrivate, the text after '#' is passed on even
                                ' when empty: "OK#" sends "" to setaIntegracoes. A reply with no
                                ' '#' makes the index throw into the Catch.
                                RetornoSetIntegracoes = pedidoDl.setaIntegracoes(RetornoWS.Split("#")(1))
                            End If

                            ' Maps the marking result as in integraMCPrivate: positive gives
                            ' "Integração OK", negative and zero give the two marking messages.
                            If Mid(RetornoWS, 1, 2) = "OK" And RetornoSetIntegracoes > 0 Then
                                RetornoWS = "Integração OK"
                            ElseIf (RetornoSetIntegracoes < 0 And Mid(RetornoWS, 1, 2) = "OK") Then
                                RetornoWS = "Erro para setar retorno da Integração"
                            ElseIf RetornoSetIntegracoes = 0 And Mid(RetornoWS, 1, 2) = "OK" Then
                                RetornoWS = "Não foi setado integração local"
                            Else
                                If strJsonProdutos.Trim <> "" Then
                                    RetornoWS += vbNewLine
                                    RetornoWS += strJsonProdutos
                                End If
                                ' The raw reply and the payload go to the log; the caller sees
                                ' only the generic text.
                                configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO INTEGRAR WS " & RetornoWS)
                                RetornoWS = "ERRO NA INTEGRAÇÃO, VER LOG"
                            End If

                        Else

                            If strJsonProdutos.Trim <> "" Then
                                RetornoWS += vbNewLine
                                RetornoWS += strJsonProdutos
                            End If
                            ' Reply not starting with "OK": logged with the payload and reported
                            ' with the "ERRO" text that sincroniza counts.
                            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO INTEGRAR WS " & RetornoWS)
                            RetornoWS = "ERRO NA INTEGRAÇÃO, VER LOG"
                        End If

                    Else

                        ' Not counted as a failure by sincroniza, since it does not begin with
                        ' "ERRO".
                        RetornoWS = "Organização e filial incorretas!"

                    End If

                End If
            Else


                ' -1 from the count gives the "Erro" message; 0 gives "Sem registros para
                ' integrar".
                If qtdIntegrar = -1 Then
                    RetornoWS = "Erro ao buscar registros para integrar"

                ElseIf qtdIntegrar = 0 Then

                    RetornoWS = "Sem registros para integrar"
                Else
                    RetornoWS = "ERRO NÃO DEFINIDO NA INTEGRAÇÃO"

                End If
            End If

        Catch ex As Exception
            ' Logged, not rethrown; the return is "" or the raw reply, depending on where the
            ' exception occurred.
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO INTEGRAR VENDA ONLINE: " & ex.ToString)
        End Try

        ' Reached with exactly "OK" only when the reply had no '#' and the Split index threw.
        If RetornoWS = "OK" Then
            Return "Integração OK"
        Else
            Return RetornoWS
        End If
    End Function

    'Integra finalizadoras  ( pedido do delivery ) 
    Function integraFinalizadoras()
        ' Forwards to the private method; returns Object because no type is declared.
        Return integraFinalizadorasPrivatePrivate()
    End Function

    ''' <summary>
    ''' Sends payment lines. Unlike the item methods there is no count step: it lists directly, and
    ''' an empty list returns "" without calling the service. The JSON goes to
    ''' integraFinalizadorasCHEFItens, and failures are logged without the payload.
    ''' </summary>
    Private Function integraFinalizadorasPrivatePrivate()

        Dim RetornoWS As String = ""

        Dim confWS = New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC


        Try


            ' This instance is used for the listing and later for setaIntegracoes, which marks the
            ' rows the service reports.
            Dim finalizadora As New finalizadorasPagamentoPedido
            Dim listaFimalizadoras As List(Of finalizadorasPagamentoPedido)
            Dim RetornoSetIntegracoes As Integer

            ' qtdRegistrosParaIntegrar is the only variable argument; the fixed values are
            ' interpreted by listaFinalizadoras.
            listaFimalizadoras = finalizadora.listaFinalizadoras(0, "", "", "", 0, "", 0, 0, 0, 0, 0, 1, qtdRegistrosParaIntegrar, 0, 0)

            Dim listaFim As New List(Of SelleRioFinalizadoras)

            For Each fin As finalizadorasPagamentoPedido In listaFimalizadoras
                Dim objEnvio As New SelleRioFinalizadoras


                ' The local payment record id goes out as IdFinalizadoraLocal, while the row's
                ' IdRegistro is sent further down as a separate field.
                objEnvio.IdFinalizadoraLocal = fin.IdRegistroFinalizadoras
                objEnvio.IdOperador = fin.IdOperador
                ' The payment method travels by its name, NomeFinalizadora, under the
                ' FormaPagamento key.
                objEnvio.FormaPagamento = fin.NomeFinalizadora
                objEnvio.ValorTotalPagoLiquido = fin.ValorLiquidoTotalPagamento
                objEnvio.DataPagamento = fin.DataPagamento
                objEnvio.ValorInformadoNaFinalizadora = fin.ValorPagoFinalizadora

                'Incluido para conseguir fazer a baixa dos pedidos no frente de loja 
                objEnvio.IdControle = fin.IdControle

                ' TaxaServico depends on the order type: "MC" sends ValorTotalTaxaServico, "DL"
                ' sends TaxaEntrega, and any other Tipo leaves it at 0.
                If fin.Tipo = "MC" Then
                    objEnvio.TaxaServico = fin.ValorTotalTaxaServico
                ElseIf fin.Tipo = "DL" Then
                    objEnvio.TaxaServico = fin.TaxaEntrega
                End If

                objEnvio.IdPedido = fin.IdPedido
                objEnvio.TipoPedido = fin.Tipo

                objEnvio.IdClienteLocalFidelidade = fin.IdClienteFidelidade
                objEnvio.ValorDesconto = fin.Desconto
                objEnvio.IdRegistro = fin.IdRegistro
                objEnvio.Troco = fin.Troco
                objEnvio.IdBandeiraPagamento = fin.IdBandeiraCartao
                objEnvio.NomeBandeiraPagamento = fin.NomeBandeiraCartao


                ' Set to the text "True" for every line sent from here.
                objEnvio.Status = "True"
                listaFim.Add(objEnvio)

            Next

            ' An empty list means no call is made; RetornoWS stays "" and that is what the method
            ' returns.
            If listaFim.Count > 0 Then
                ' The whole list becomes one JSON array of payment objects.
                Dim strJson As String = Newtonsoft.Json.JsonConvert.SerializeObject(listaFim)
                Dim mc As New ServiceReferenceSelleRio.mister_chefSoapClient

                ' As in the item methods, organization and branch must both be positive.
                If confWS.IdOrganizacao > 0 And confWS.IdFilial > 0 Then

                    RetornoWS = mc.integraFinalizadorasCHEFItens(confWS.IdOrganizacao, confWS.IdFilial, confWS.UsuarioWS, confWS.SenhaWS, strJson)
                    mc.Close()

                    ' Only the first two characters are tested; the text after '#' is then handed
                    ' to setaIntegracoes.
                    If Mid(RetornoWS, 1, 2) = "OK" Then
                        If Mid(RetornoWS, 1, 2) = "OK" Then
                            ' "OK#" passes "" to setaIntegracoes; a reply with no '#' makes the
                            ' index throw into the Catch below.
                            RetornoSetIntegracoes = finalizadora.setaIntegracoes(RetornoWS.Split("#")(1))
                        End If

                        ' Positive means payment rows were marked; negative and zero give the two
                        ' marking messages.
                        If Mid(RetornoWS, 1, 2) = "OK" And RetornoSetIntegracoes > 0 Then
                            RetornoWS = "Integração OK"
                        ElseIf (RetornoSetIntegracoes < 0 And Mid(RetornoWS, 1, 2) = "OK") Then
                            RetornoWS = "Erro para setar retorno da Integração"
                        ElseIf RetornoSetIntegracoes = 0 And Mid(RetornoWS, 1, 2) = "OK" Then
                            RetornoWS = "Não foi setado integração local"
                        Else

                            ' Only the raw reply is logged here; unlike integraMC and integraDL,
                            ' the JSON payload is not appended.
                            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO INTEGRAR WS " & RetornoWS)
                            RetornoWS = "ERRO NA INTEGRAÇÃO, VER LOG"
                        End If

                    Else
                        ' A reply not starting with "OK" is logged without the payload and
                        ' reported with the generic "ERRO" text.
                        configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO INTEGRAR WS " & RetornoWS)
                        RetornoWS = "ERRO NA INTEGRAÇÃO, VER LOG"
                    End If
                Else
                    ' Does not begin with "ERRO", so sincroniza does not count it as a failure.
                    RetornoWS = "Organização e filial incorretas!"
                End If

            End If

        Catch ex As Exception
            ' Logged, not rethrown; the return is "" or the raw reply, depending on when the
            ' exception occurred.
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO INTEGRAR FINALIZADORA: " & ex.ToString)
        End Try
        ' Exactly "OK" survives only when the reply had no '#' and the Split index threw; it is
        ' then reported as "Integração OK".
        If RetornoWS = "OK" Then
            Return "Integração OK"
        Else
            Return RetornoWS
        End If
    End Function

    ''' <summary>
    ''' Declared As String, unlike the other forwarders, so it returns text directly.
    ''' </summary>
    Function integraFinalizadorasExcluidas() As String
        Return integraFinalizadorasExcluidasPrivate()
    End Function

    ''' <summary>
    ''' Sends deleted payments one at a time, calling excluiFinalizadora once per entry with the
    ''' order id. On an exact "OK" it marks that entry locally by its record id. There is no Try
    ''' here, so a parsing or service exception leaves the method and is caught by sincroniza.
    ''' </summary>
    Private Function integraFinalizadorasExcluidasPrivate() As String
        Dim retorno As String = ""

        ' Each entry is a string holding two ids separated by '#'. An empty list skips everything,
        ' and the method returns "".
        Dim listaIntegracoesExcluidas As List(Of String) = New finalizadorasPagamentoPedido().listaStrPagamentoExcluidoDeliveryParaIntegrar

        If listaIntegracoesExcluidas.Count > 0 Then
            ' The client is created only when there is something to send and is closed after the
            ' loop.
            Dim web = New ServiceReferenceSelleRio.mister_chefSoapClient
            Dim confWS = New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC

            For Each item In listaIntegracoesExcluidas
                ' The text before the first '#' is converted to Integer implicitly: "15#230" gives
                ' 15 here and "230", still a String, for idPedido. A non-numeric first part throws
                ' InvalidCastException.
                Dim idRegistroFinalizadoras As Integer = item.Split("#")(0)
                Dim idPedido = item.Split("#")(1)

                ' The reply must equal "OK" exactly; unlike the batch methods, "OK#..." counts as
                ' a failure here.
                Dim ret = web.excluiFinalizadora(confWS.IdOrganizacao, confWS.IdFilial, idPedido)

                If ret = "OK" Then
                    ' Marks only this entry, so each successful deletion is recorded even if a
                    ' later entry fails.
                    Dim ret2 = New finalizadorasPagamentoPedido().setaIntegracoesFinalizadoraExcluida(idRegistroFinalizadoras)

                    If ret2 > 0 Then
                        ' retorno is overwritten on every pass, so the returned text reflects only
                        ' the last entry; failures of earlier entries are visible only in the log.
                        retorno = "OK"
                    Else
                        retorno = "Erro ao setar retorno da integração de pagamentos excluídos"
                    End If

                Else
                    ' The service's reply is logged on its own line after the tag.
                    configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO INTEGRAR WS [EXCLUSÃO PAGAMENTOS EXCLUIDOS] " & vbNewLine & ret)
                    retorno = "ERRO NA INTEGRAÇÃO, VER LOG"
                End If
            Next
            ' Reached only if every call in the loop returned without throwing.
            web.Close()
        End If

        Return retorno
    End Function

    'Excluir produtos do delivery 
    Function integraItensExcluidosDelivery()
        ' Forwards to the private method; returns Object because no type is declared.
        Return integraItensExcluidosDeliveryPrivate()
    End Function

    ''' <summary>
    ''' Sends each deleted delivery item through excluiItemDelivery, identified by order id, item
    ''' sequence and SKU together with its deletion date. After an exact "OK" reply it marks that
    ''' item locally. Like the deleted-payment method it has no Try, so exceptions go to sincroniza.
    ''' </summary>
    Private Function integraItensExcluidosDeliveryPrivate()

        Dim RetornoWS As String = ""

        ' The fixed arguments are interpreted by listaItensExcluidosDelivery. An empty result
        ' skips the service entirely and returns "".
        Dim listaExc As List(Of pedidoItem) = New pedidoItem().listaItensExcluidosDelivery("", "", False, 1, 0)

        If listaExc.Count > 0 Then

            Dim mc As New ServiceReferenceSelleRio.mister_chefSoapClient
            Dim confWS = New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC
            For Each item In listaExc


                ' One service call per deleted item; the reply must be exactly "OK" to count as
                ' success.
                RetornoWS = mc.excluiItemDelivery(confWS.IdOrganizacao, confWS.IdFilial, item.IdPedido, item.Item, item.IdSku, item.DataExcluido)

                If RetornoWS = "OK" Then
                    ' The same three keys used in the service call identify the local row to mark.
                    Dim RetornoSetIntegracoes = New pedidoItem().setaIntegracoesItemExcluido(item.IdPedido, item.Item, item.IdSku)
                    If RetornoSetIntegracoes > 0 Then
                        ' RetornoWS is overwritten on each pass, so the method returns the outcome
                        ' of the last item only; earlier failures appear only in the log.
                        RetornoWS = "OK"
                    Else
                        RetornoWS = "Erro ao setar retorno da integração na exclusão de item do delivery"
                    End If
                Else
                    ' Logs the service's reply, then replaces it with the generic "ERRO" text that
                    ' sincroniza counts.
                    configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO INTEGRAR WS [EXCLUSÃO DE ITEM DO DELIVERY] " & vbNewLine & RetornoWS)
                    RetornoWS = "ERRO NA INTEGRAÇÃO, VER LOG"

                End If

            Next
            ' Closed once, after all items have been sent.
            mc.Close()

        End If

        Return RetornoWS
    End Function
#End Region

    ''' <summary>
    ''' One sync with the maker's server, as the program's timer runs it: the sales, payments,
    ''' deletions and the till go up, then the catalogue (products, operators, IBPT rates) comes
    ''' down. The text for the footer.
    ''' </summary>
    Public Function sincroniza() As String
        ' Collects one message per failing step, in run order; only the first is shown in the
        ' result.
        Dim erros As New List(Of String)
        ' Func(Of Object) fits because the forwarders with no As clause return Object, and
        ' integraFinalizadorasExcluidas's String widens to Object. The list order is the run
        ' order: mesa/comanda items, delivery items, payments, deleted payments, deleted items,
        ' then the till openings and closings.
        Dim envios As New List(Of Func(Of Object)) From {
            Function() integraMC(), Function() integraDL(), Function() integraFinalizadoras(), Function() integraFinalizadorasExcluidas(),
            Function() integraItensExcluidosDelivery(), Function() New OperadorCaixa().integraAberturasFechamentosWS()}
        ' Each step has its own Try, so an exception in one step is logged and recorded while the
        ' steps after it still run.
        For Each envio In envios
            Try
                ' Convert.ToString turns Nothing into "", so a step that returns nothing counts as
                ' a success.
                Dim retorno As String = Convert.ToString(envio())
                ' Only texts beginning with "ERRO", case ignored, count as failures. "ERRO NA
                ' INTEGRAÇÃO, VER LOG" and "Erro para setar retorno da Integração" count; "Não foi
                ' setado integração local", "Organização e filial incorretas!" and "Sem registros
                ' para integrar" do not.
                If retorno.StartsWith("ERRO", StringComparison.OrdinalIgnoreCase) Then erros.Add(retorno)
            Catch ex As Exception
                ' An exception's message is recorded whatever its wording, and the full exception
                ' goes to the local log.
                erros.Add(ex.Message)
                configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO NA SINCRONIZAÇÃO:" & vbNewLine & ex.ToString)
            End Try
        Next
        ' The three imports run outside any Try, so an exception from one of them leaves
        ' sincroniza to its caller. A negative return counts as a failure; zero or positive counts
        ' as success.
        If New produtoPDVTouchRestaurante().importaProdutosWS() < 0 Then erros.Add("ERRO AO IMPORTAR PRODUTOS")
        If New OperadorCaixa().importaOperadoresWS() < 0 Then erros.Add("ERRO AO IMPORTAR OPERADORES")
        If New TabelaIBPT().importaTabelaIBPTWS() < 0 Then erros.Add("ERRO AO IMPORTAR TABELA IBPT")
        ' "HH" is the 24-hour clock, so a run at 2:05 PM shows "SINCRONIZADO ÀS 14:05".
        If erros.Count = 0 Then Return "SINCRONIZADO ÀS " & Date.Now.ToString("HH:mm")
        ' Only erros(0), the first failure in run order, is shown. If integraDL and the product
        ' import both fail, the text carries just integraDL's message.
        Return "SINCRONIZAÇÃO COM ERROS ÀS " & Date.Now.ToString("HH:mm") & ": " & erros(0)
    End Function

End Class
