Imports ClassLibrarySelleRioEvviVo

Public Class InicioTests

    ' The program starts on this PC (PDV01): the footer tells the till number, the version and
    ' database, that this PC has the till and the fiscal printer, and that the web service answers;
    ' the open tables show on the right.
    <Fact>
    Public Sub InicioMostraTelaPrincipalComRodape()
        Tela.configura(Sub(c) c.AtivaMovimento = "0")
        Dim mc As New mesaComanda
        Dim idControle = mc.controleAberto(7, 0)
        Dim frm = Tela.principal()
        Try
            Assert.Equal("V 30.10.329 BD REDE", Tela.controle(Of Label)(frm, "lblVersaoSistema").Text)
            Assert.Equal("CxPdv 1 C/Cx C/Fiscal", Tela.controle(Of Label)(frm, "lblInfoImpressoraFiscal").Text)
            Assert.Equal("INTEGRAÇÃO WS ONLINE", Tela.controle(Of Label)(frm, "lblMsgUsuarioRodape").Text)
            Assert.Contains(Tela.controle(Of Panel)(frm, "panelMesasComandasAbertasProdutos").Controls.Cast(Of Control), Function(b) b.Name = "mesaComanda#7")
            Assert.True(Tela.controle(Of Button)(frm, "btFuncoes").Enabled)
        Finally
            Tela.fechaPrincipal()
            mc.alteraStatus(idControle, 3)
        End Try
    End Sub

    ' The per-PC settings are picked by the machine's name: on a PC the configuration doesn't
    ' list, there is no till, no fiscal printer and no administrative menu.
    <Fact>
    Public Sub ConfiguracaoPorComputadorPeloNome()
        Tela.configura(Sub(c)
                           c.AtivaMovimento = "0"
                           c.ComputadoresCaixa(0) = "PDV02"
                           c.ComputadoresFuncaoLiberada(0) = "PDV02"
                           c.ComputadorConfiguracoesFixas(0).NomeCumputador = "PDV02"
                       End Sub)
        Dim frm = Tela.principal()
        Try
            Assert.Equal("CxPdv 1 S/Cx S/Fiscal", Tela.controle(Of Label)(frm, "lblInfoImpressoraFiscal").Text)
            Assert.False(Tela.controle(Of Button)(frm, "btFuncoes").Enabled)
            Assert.False(Tela.controle(Of Button)(frm, "btAberturaFechamentoOperador").Enabled)
        Finally
            Tela.fechaPrincipal()
        End Try
    End Sub

    ' Closing asks first; No keeps the program open, Yes closes it.
    <Fact>
    Public Sub FecharPerguntaAntes()
        Tela.configura(Sub(c) c.AtivaMovimento = "0")
        Dim frm = Tela.principal()
        Tela.responde("frm_confirm_padrao_geral_mc", "btNao")
        frm.Close()
        Assert.True(frm.Visible)
        Tela.responde("frm_confirm_padrao_geral_mc", "btSim")
        frm.Close()
        Assert.True(frm.IsDisposed)
        Assert.Contains("Deseja realmente fechar o sistema?", Tela.mensagens.Last)
        Tela.fechaPrincipal()
    End Sub

End Class
