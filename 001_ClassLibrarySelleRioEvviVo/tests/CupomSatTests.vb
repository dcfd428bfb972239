Imports System.Xml
Imports ClassLibrarySelleRioEvviVo
Imports ZXing

' Sales and cancellations sent through the library to the SAT device's stand-in (stubs/Sat,
' libsatstub.so beside the assemblies, reached through the library's dllmap).
Public Class CupomSatTests

    ''' <summary>This PDV's settings with a SAT of the given model, and its session counter.</summary>
    Friend Shared Sub configuraSat(modelo As String)
        ConfiguracaoTeste.preparaBanco()
        Dim cfg = ConfiguracaoTeste.padrao()
        cfg.NomeImpressoraFiscal = modelo
        cfg.SatFiscalEmitenteCNPJ = "11.222.333/0001-81"
        cfg.SatFiscalEmitenteIE = "111.111.111.111"
        cfg.SatFiscalEmitenteFantasia = "RESTAURANTE BOA MESA"
        cfg.SatFiscalCNPJSoftwareHouse = "16716114000172"
        cfg.SatFiscalSignACSoftwareHouse = "SGR-SAT SISTEMA DE GESTAO E RETAGUARDA DO SAT"
        cfg.SatFiscalNumeroSerieEquipamento = "900000001"
        cfg.SatFiscalCodigoAtivacao = "12345678"
        cfg.SatFiscalVersaoDadosEnt = "0.07"
        cfg.SatFiscalEmpresaOptantePeloSimples = 1
        ConfiguracaoTeste.grava(cfg)
        Dim sessao = AppDomain.CurrentDomain.BaseDirectory + "Ultima_Sessao_Sat.txt"
        If Not File.Exists(sessao) Then File.WriteAllText(sessao, "100000")
    End Sub

    ''' <summary>
    ''' A delivery order of two pizzas (their NCM has IBPT rates of 4,20 + 18 + 0 %) and a soft
    ''' drink, 68.00 plus a 5.00 delivery fee, paid with the given cash; its id and items.
    ''' </summary>
    Private Shared Function pedidoPago(dinheiro As Decimal, ByRef idPedido As Integer) As List(Of pedidoItem)
        Dim ncm = CStr(ConfiguracaoTeste.numeroUnico())
        ConfiguracaoTeste.executa("INSERT INTO TabelaIBPT (NCM, AliquotaFederal, AliquotaEstadual, AliquotaImportado, AliquotaMunicipal) VALUES (@p0, '4,20', '18', '6,5', '0')", ncm)
        Dim pizza = PedidoDeliveryTests.novoProduto("PIZZA MUSSARELA", 30D), refri = PedidoDeliveryTests.novoProduto("REFRIGERANTE", 8D)
        ConfiguracaoTeste.executa("UPDATE mister_produtos SET ncm =@p0 WHERE sku =@p1", ncm, pizza)
        Dim idCliente = PedidoDeliveryTests.novoCliente("(11) 5" & ConfiguracaoTeste.numeroUnico().ToString("D8"))
        idPedido = PedidoDeliveryTests.novoPedido(idCliente, "", 0)
        Dim itens = {PedidoDeliveryTests.item(1, pizza, 2D, 30D), PedidoDeliveryTests.item(2, refri, 1D, 8D)}.ToList()
        Assert.True(New pedidoItem().inserePedidoItens(itens, idPedido, 1, 1, 1) > 0)
        Dim pagamento As New finalizadorasPagamentoPedido With {.NomeFinalizadora = "DINHEIRO", .ValorPagoFinalizadora = dinheiro, .NomeBandeiraCartao = ""}
        Assert.True(New pedidoDelivery().registraPagamentoDelivery(idPedido, idCliente, 73D, 5D, {pagamento}.ToList(), dinheiro - 73D, 0, 1, 1, 0, 0, 0D, 1, 0, "") > 0)
        ' The items as the payment screen reads them back, with their names.
        Return New pedidoItem().listaItensPedido(idPedido, "", "", "", "", 0, 0, 0, 0, 0).OrderBy(Function(i) i.Item).ToList()
    End Function

    Private Shared Function cupomDoPedido(idPedido As Integer) As CFeSatFiscal
        Dim nCFe = ConfiguracaoTeste.executa("SELECT cupom_fiscal FROM mister_cupom_fiscais_emitidos WHERE id_pedido =@p0", idPedido)
        Return DirectCast(New CFeSatFiscal().listaCuponsIntegrarERPWEB(), List(Of CFeSatFiscal)).Single(Function(c) c.IdCupom = CInt(nCFe))
    End Function

    Private Shared Function le(jpg As String) As String
        Dim leitor As New BarcodeReader()
        leitor.Options.TryHarder = True
        ' The receipt's images hold the code alone: read as such, as ZXing's finder search misses
        ' about 1 in 100 of these QR codes.
        leitor.Options.PureBarcode = True
        Using imagem As New Drawing.Bitmap(jpg)
            Return leitor.Decode(imagem).Text
        End Using
    End Function

    ' The SAT authorises the sale: 2 x 30.00 + 8.00 + 5.00 fee = 73.00, change 7.00, approximate
    ' taxes 22.2 % of 60.00 = 13.32. The coupon is stored with its key, and its receipt's QR code
    ' and barcode hold its data.
    <Fact>
    Public Sub VendaAutorizadaGravadaEComQRCode()
        configuraSat("SAT-BEMATECH")
        Dim idPedido As Integer, itens = pedidoPago(80D, idPedido)

        Assert.Equal("OK", New CFeSatFiscal().enviaVendaSAT(Nothing, itens, idPedido, "DL", "529.982.247-25", 5, "", idPedido, 0, 0))

        Dim cupom = cupomDoPedido(idPedido)
        Assert.Matches("^CFe35\d{4}1122233300018159900000001\d{13}$", cupom.Chave)
        Assert.Equal("06000", cupom.Status)
        Assert.True(CInt(cupom.Sessao) > 100000)
        Assert.Equal(73D, CDec(cupom.ValorTotal))
        Assert.Equal("52998224725", cupom.CPFCNPJ)
        Dim xml As New XmlDocument
        xml.LoadXml(cupom.CupomDecriptografado)
        Assert.Equal(cupom.Chave, xml.SelectSingleNode("/CFe/infCFe/@Id").Value)
        Assert.Equal({"PIZZA MUSSARELA", "REFRIGERANTE"}, xml.SelectNodes("/CFe/infCFe/det/prod/xProd").Cast(Of XmlNode).Select(Function(x) x.InnerText))
        Assert.Equal({"73.00", "13.32", "7.00"}, {"total/vCFe", "total/vCFeLei12741", "pgto/vTroco"}.Select(Function(c) xml.SelectSingleNode("/CFe/infCFe/" & c).InnerText))

        Dim pasta = AppDomain.CurrentDomain.BaseDirectory + "BarCodes/" + cupom.Chave + "/CUPOM/" + cupom.Chave
        Assert.Equal(cupom.Chave & "|" & cupom.DataHoraTimeStamp & "|73.00|529.982.247-25|" & cupom.AssinaturaQRCodeCriptografado, le(pasta + "_QRCode.jpg"))
        Assert.Equal(Mid(cupom.Chave, 4), le(pasta + "_BARRA.jpg"))
    End Sub

    ' A coupon cancelled within its time: the SAT's cancellation is stored and the coupon marked
    ' cancelled; the SAT refuses to cancel it again.
    <Fact>
    Public Sub CupomCanceladoNoPrazo()
        configuraSat("SAT-DIMEP")
        Dim idPedido As Integer, itens = pedidoPago(73D, idPedido)
        Assert.Equal("OK", New CFeSatFiscal().enviaVendaSAT(Nothing, itens, idPedido, "DL", "", 5, "", idPedido, 0, 0))
        Dim cupom = cupomDoPedido(idPedido)

        Assert.Equal("1", New CFeSatFiscal().cancelaCupomFiscalSAT(cupom.IdCupom, cupom.Chave, 1, "", cupom.ValorTotal))
        Assert.Equal("07000", ConfiguracaoTeste.executa("SELECT CodigoSefaz FROM CuponsSatFiscalCancelamento WHERE Chave =@p0", cupom.Chave))
        Assert.Equal(1, CInt(ConfiguracaoTeste.executa("SELECT cupom_cancelado FROM mister_cupom_fiscais_emitidos WHERE id_pedido =@p0", idPedido)))
        Dim cancelamento As New XmlDocument
        cancelamento.LoadXml(Text.Encoding.UTF8.GetString(Convert.FromBase64String(ConfiguracaoTeste.executa("SELECT CancelamentoCriptografado FROM CuponsSatFiscalCancelamento WHERE Chave =@p0", cupom.Chave))))
        Assert.Equal(cupom.Chave, cancelamento.SelectSingleNode("/CFeCanc/infCFe/@chCanc").Value)
        Assert.Equal("73.00", cancelamento.SelectSingleNode("/CFeCanc/infCFe/total/vCFe").InnerText)

        Assert.Contains("|07007|", New CFeSatFiscal().cancelaCupomFiscalSAT(cupom.IdCupom, cupom.Chave, 1, "", cupom.ValorTotal))
    End Sub

    ' Payments below the total: the SAT's code and message come back and nothing is stored. A
    ' driver without its device answers with no "|": that text comes back as is.
    <Fact>
    Public Sub VendaRecusadaOuSemSATNaoGravada()
        configuraSat("SAT-ELGIN")
        Dim idPedido As Integer, itens = pedidoPago(50D, idPedido)
        Dim cupons = DirectCast(New CFeSatFiscal().listaCuponsIntegrarERPWEB(), List(Of CFeSatFiscal)).Count

        Assert.Equal("06010 - Erro de validação do conteúdo. Rejeição: valor dos meios de pagamento menor que o total do CF-e",
                     New CFeSatFiscal().enviaVendaSAT(Nothing, itens, idPedido, "DL", "", 5, "", idPedido, 0, 0))
        Dim desconectado = AppDomain.CurrentDomain.BaseDirectory + "satstub_desconectado"
        File.WriteAllText(desconectado, "")
        Try
            Assert.Equal("Erro na comunicação com o SAT: equipamento não encontrado", New CFeSatFiscal().enviaVendaSAT(Nothing, itens, idPedido, "DL", "", 5, "", idPedido, 0, 0))
        Finally
            File.Delete(desconectado)
        End Try

        Assert.Equal(cupons, DirectCast(New CFeSatFiscal().listaCuponsIntegrarERPWEB(), List(Of CFeSatFiscal)).Count)
        Assert.Null(ConfiguracaoTeste.executa("SELECT cupom_fiscal FROM mister_cupom_fiscais_emitidos WHERE id_pedido =@p0", idPedido))
    End Sub

    ' Every maker's driver name reaches the SAT: its status query answers, and it refuses to cancel
    ' a key it never issued.
    <Theory>
    <InlineData("SAT-BEMATECH")> <InlineData("SAT-ELGIN")> <InlineData("SAT-DIMEP")> <InlineData("SAT-KRYPTUS")>
    <InlineData("SAT-TANCA")> <InlineData("SAT-CONTROLID")> <InlineData("SAT-SWEDA")> <InlineData("SAT-NITERE")>
    <InlineData("SAT-EPSON")> <InlineData("SAT-URANO")> <InlineData("SAT-JETWAY")> <InlineData("SAT-GERTEC")>
    Public Sub CadaModeloChegaAoSAT(modelo As String)
        configuraSat(modelo)
        Assert.Equal("OK", New CFeSatFiscal().verificaComunicacaoSAT())
        Dim chave = "CFe35241211222333000181599000000010000001234560"
        Assert.Contains("|07007|1999|", New CFeSatFiscal().cancelaCupomFiscalSAT(1, chave, 1, "", "1.00"))
    End Sub

End Class
