Imports ClassLibrarySelleRioEvviVo
Imports ZXing

' The SAT coupon of a paid table, and the fiscal functions (the coupons from the server,
' cancelled within 30 minutes), against the SAT device's stand-in (libsatstub.so beside the tests).
Public Class SatFiscalTests

    ' Table 43 is paid with the coupon asked for and the customer's CPF: the SAT's coupon is
    ' kept for the control, with the fee and the change, and its receipt printed; the receipt's QR
    ' code holds the coupon's data.
    <Fact>
    Public Sub MesaPagaComCupomFiscal()
        Dim abertura = abreTela("SAT-ELGIN")
        Try
            Dim a = Roteiro.item(43, 2, 25, 5)
            Dim inicio = Date.Now
            Roteiro.clica("frm_confirm_padrao_geral_mc", "btSim")
            Roteiro.quando("frm_pergunta_cpf_cnpj", Sub(f)
                                                      Tela.controle(Of TextBox)(f, "textCPFouCNPJ").Text = "529.982.247-25"
                                                      Roteiro.aperta(f, "btSim")
                                                  End Sub)
            Roteiro.clica("frm_success", "btFechar")
            Using frm As New frm_finalizadoras_pagamento(43, a.IdControle)
                frm.Show()
                Tela.controle(Of TextBox)(frm, "textValor").Text = "60"
                Tela.controle(Of Button)(frm, "btFormaDINHEIRO").PerformClick()
                Tela.controle(Of Button)(frm, "btConfirmar").PerformClick()
                Roteiro.confere()
            End Using

            Dim cupom = New cupomEmite().listaCupomSatVenda(a.IdControle, "MC")
            Dim xml As New Xml.XmlDocument
            xml.LoadXml(cupom.CupomDecriptografado)
            Dim chave = xml.SelectSingleNode("/CFe/infCFe/@Id").Value, ide = "/CFe/infCFe/ide/"
            Assert.Equal({"55.00", "5.00", "52998224725"}, {"total/vCFe", "pgto/vTroco", "dest/CPF"}.Select(Function(c) xml.SelectSingleNode("/CFe/infCFe/" & c).InnerText))
            Assert.Equal(chave & "|" & xml.SelectSingleNode(ide & "dEmi").InnerText & xml.SelectSingleNode(ide & "hEmi").InnerText & "|55.00|529.982.247-25|" & cupom.AssinaturaQRCodeCriptografado,
                         le(AppDomain.CurrentDomain.BaseDirectory & "BarCodes/" & chave & "/CUPOM/" & chave & "_QRCode.jpg"))
            Assert.NotEqual("", Impressao.impresso(inicio, "CUPOM FISCAL ELETRÔNICO - SAT", "Extrato No. " & cupom.IdCupom))
        Finally
            fechaTela(abertura)
        End Try
    End Sub

    ' For a delivery, the order paid with the coupon asked for, no CPF, gets the SAT's coupon,
    ' with its fee.
    <Fact>
    Public Sub DeliveryPagoComCupomFiscal()
        Dim abertura = abreTela("SAT-EPSON")
        Try
            Dim cli As New cliente With {.Nome = "CLIENTE SAT", .Telefone = "(11)9" & (Date.Now.Ticks Mod 10000000).ToString("D7"), .Endereco = "RUA B", .Numero = "1", .CEP = "",
                .PontoReferencia = "", .Email = "", .OBS = "", .CPF = ""}
            Dim ped As New pedidoDelivery With {.IdCliente = New cliente().insereEditaCliente(cli), .ValorTaxaEntrega = 5D, .PontoReferencia = "", .IdEntregador = 0, .Balcao = False, .FormaPagamentoNomePadrao = "DINHEIRO",
                .DataEntregaProgramada = "", .HoraEntregaProgramada = "", .TelefoneImpressao = ""}
            Dim id = ped.insereEditaPedido(ped, 1, 1, 1, "", 0, 0, 0, "")
            Dim pizza As New pedidoItem With {.Item = 1, .IdSku = 1, .EanProduto = "7890001", .Qtd = 2, .PrecoProduto = 20, .DescricaoAdicional = "", .Adicionais = New List(Of PedidoAdicionais)}
            Assert.True(New pedidoItem().inserePedidoItens({pizza}.ToList, id, 1, 1, 0) > 0)
            Roteiro.clica("frm_confirm_padrao_geral_mc", "btSim")
            Roteiro.clica("frm_pergunta_cpf_cnpj", "btNao")
            Roteiro.clica("frm_success", "btFechar")
            Using frm As New frm_pagamento_delivery(id, 0, 0)
                frm.Show()
                Tela.controle(Of Button)(frm, "btConfirmar").PerformClick()
                Roteiro.confere()
            End Using
            Dim xml As New Xml.XmlDocument
            xml.LoadXml(New cupomEmite().listaCupomSatVenda(id, "DL").CupomDecriptografado)
            Assert.Equal({"45.00", "5.00"}, {"total/vCFe", "total/DescAcrEntr/vAcresSubtot"}.Select(Function(c) xml.SelectSingleNode("/CFe/infCFe/" & c).InnerText))
        Finally
            fechaTela(abertura)
        End Try
    End Sub

    ' A manager opens the fiscal functions and the coupons the server received: the one of
    ' today is cancelled there (the SAT's cancellation kept, the coupon marked, its receipt
    ' printed); one issued over 30 minutes ago is refused.
    <Fact>
    Public Sub CupomDoServidorCanceladoNoPrazoAntigoRecusado()
        Dim abertura = abreTela("SAT-EPSON", Sub(c) c.SolicitarSenhaFinalizadorasFuncoesExtras = "1")
        Try
            Dim senha = CStr(Date.Now.Ticks Mod 100000000)
            Call New gerente().insereEditaGerente(New gerente With {.NomeGerente = "GERENTE " & senha, .Senha = senha, .Perfil = "GERENTE"})
            Dim novo = cupomPago(41, abertura), antigo = cupomPago(42, abertura)
            Dim emissaoAntiga = Date.Now.AddMinutes(-31)
            Call New Banco().executa("UPDATE CuponsSatFiscal SET DataCFeFormatada =@p0 WHERE Chave =@p1", emissaoAntiga.ToString("dd/MM/yyyy HH:mm:ss"), antigo.Chave)
            Assert.Equal(1, enviaAoServidor())
            Dim inicio = Date.Now

            Roteiro.quando("frm_pede_senha_gerente", Sub(f)
                                                         Tela.controle(Of TextBox)(f, "textSenhaGerente").Text = senha
                                                         Roteiro.aperta(f, "btOk")
                                                     End Sub)
            Roteiro.clica("frm_funcoes_impressora_fiscal", "btCuponsSat")
            Roteiro.quando("frm_lista_cupom_sat_fiscal", Sub(f) cancela(f, emissaoAntiga, antigo.Chave))
            Roteiro.clica("frm_confirm_padrao_geral_mc", "btSim")
            Roteiro.clica("frm_alert_exclamation", "btFechar")
            Roteiro.quando("frm_lista_cupom_sat_fiscal", Sub(f) cancela(f, Date.Now, novo.Chave))
            Roteiro.clica("frm_confirm_padrao_geral_mc", "btSim")
            Roteiro.clica("frm_success", "btFechar")
            Roteiro.clica("frm_lista_cupom_sat_fiscal", "btFechar")
            Roteiro.clica("frm_funcoes_impressora_fiscal", "btFechar")
            Tela.controle(Of Button)(Roteiro.principal, "btImpressorFiscal").PerformClick()
            Roteiro.confere()

            Assert.Contains(Tela.mensagens, Function(m) m.Contains("emitido a mais de 30 minutos!"))
            Dim cancelamento = "SELECT COUNT(*) FROM CuponsSatFiscalCancelamento WHERE CodigoSefaz ='07000' AND Chave =@p0"
            Assert.Equal({1, 0}, {novo.Chave, antigo.Chave}.Select(Function(c) CInt(New Banco().executa(cancelamento, c))))
            Assert.Equal({1, 0}, {novo.IdCupom, antigo.IdCupom}.Select(Function(c) CInt(New Banco().executa("SELECT cupom_cancelado FROM mister_cupom_fiscais_emitidos WHERE cupom_fiscal =@p0", c))))
            Assert.NotEqual("", Impressao.impresso(inicio, "CANCELAMENTO", "Extrato No. " & novo.IdCupom))
        Finally
            fechaTela(abertura)
        End Try
    End Sub

    ''' <summary>In the coupons' list: the coupons of that day, and the cancel button of the one with that key.</summary>
    Private Sub cancela(f As Form, dia As Date, chave As String)
        Tela.controle(Of MonthCalendar)(f, "dataSelecao").SetDate(dia)
        Tela.controle(Of Button)(f, "btBuscar").PerformClick()
        Dim grade = Tela.controle(Of DataGridView)(f, "gdvCupons")
        Tela.mostraValoresInteiros(grade)
        Dim linha = Passos.escolheLinha(grade, "Chave", chave)
        f.BeginInvoke(New MethodInvoker(Sub() Passos.dispara(grade, "CellClick", New DataGridViewCellEventArgs(6, linha))))
    End Sub

    ''' <summary>A table paid in cash and its SAT coupon: its number (IdCupom) and key.</summary>
    Private Function cupomPago(mesa As Integer, abertura As Integer) As CFeSatFiscal
        Dim a = Roteiro.item(mesa, 1, 30, 0)
        Dim dinheiro As New finalizadorasPagamentoPedido With {.NomeFinalizadora = "DINHEIRO", .ValorPagoFinalizadora = 30, .NomeBandeiraCartao = ""}
        Assert.True(New finalizadorasPagamentoPedido().registraPagamentoMesaComanda(a.IdControle, mesa, CStr(a.IdPedido), 30, 0, {dinheiro}.ToList, 0, 0, abertura, 1, 0) > 0)
        Assert.Equal("OK", New CFeSatFiscal().enviaVendaSAT({a}.ToList, Nothing, a.IdControle, "MC", "", 0, "", 0, a.IdControle, 0))
        Dim cupom = New cupomEmite().listaCupomSatVenda(a.IdControle, "MC")
        Dim xml As New Xml.XmlDocument
        xml.LoadXml(cupom.CupomDecriptografado)
        cupom.Chave = xml.SelectSingleNode("/CFe/infCFe/@Id").Value
        Return cupom
    End Function

    Private Shared Function le(jpg As String) As String
        Dim leitor As New BarcodeReader()
        ' As a pure barcode: ZXing's finder misses a few of these large symbols.
        leitor.Options.PureBarcode = True
        Using imagem As New Drawing.Bitmap(jpg)
            Return leitor.Decode(imagem).Text
        End Using
    End Function

    ''' <summary>This PC's SAT of that model (the shipped SAT settings), no sync with the server (TimerSAT), the till open, the main screen shown; the till's id.</summary>
    Private Function abreTela(modelo As String, Optional ajuste As Action(Of configSistemaPDVSelleRioEvviVo) = Nothing) As Integer
        Tela.configura(Sub(c)
                           c.AtivaMovimento = "0"
                           c.IntegraWS = 0
                           c.NomeImpressoraFiscal = modelo
                           If ajuste IsNot Nothing Then ajuste(c)
                       End Sub)
        Dim sessao = AppDomain.CurrentDomain.BaseDirectory & "Ultima_Sessao_Sat.txt"
        If Not File.Exists(sessao) Then File.WriteAllText(sessao, "100000")
        Dim abertura As Integer = New OperadorCaixa().insereAberturaFechamento_ABERTURA(1, 100, "PDV01", "")
        Roteiro.principal()
        Return abertura
    End Function

    ''' <summary>The main screen and the till closed; the coupons and cancellations left go to the server, so that no later test's main screen sends them.</summary>
    Private Sub fechaTela(abertura As Integer)
        Roteiro.fechaPrincipal()
        Call New OperadorCaixa().insereAberturaFechamento_FECHAMENTO(abertura, 0)
        enviaAoServidor()
    End Sub

    ''' <summary>The coupons and cancellations sent as TimerSAT's worker sends them, off the screen's thread; the coupons' result.</summary>
    Private Function enviaAoServidor() As Integer
        Dim enviados As Integer, envio As New Threading.Thread(Sub()
                                                                   enviados = New CFeSatFiscal().enviaCuponsServidor()
                                                                   Call New CFeSatFiscal().enviaWSCancelamentoCupomSat()
                                                               End Sub)
        envio.Start()
        envio.Join()
        Return enviados
    End Function

    ''' <summary>A statement on the program's database, as the library runs its own.</summary>
    Private Class Banco
        Inherits acessaDadosBD
        Public Function executa(sql As String, ParamArray valores() As Object) As Object
            Dim cmd = conn.CreateCommand()
            For i = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            cmd.CommandText = sql
            conn.Open()
            Try
                Return cmd.ExecuteScalar()
            Finally
                conn.Close()
            End Try
        End Function
    End Class

End Class
