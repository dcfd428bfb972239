Imports System.Reflection
Imports ClassLibrarySelleRioEvviVo

' The SAT device's replies as the library records them. The sale's sender is not in this code, so
' its recorder, gravaRetornoEnviaVenda, is called directly; so is the cancellation's recorder,
' which cancelaCupomFiscalSAT reaches only through a SAT device.
Public Class CupomSatTests

    Private Shared Function chamaPrivado(sat As CFeSatFiscal, metodo As String, ParamArray args() As Object) As Object
        Return GetType(CFeSatFiscal).GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(sat, args)
    End Function

    Private Shared Function base64(texto As String) As String
        Return Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(texto))
    End Function

    ' An authorised sale ("06000") is stored with its coupon and listed for the upload; a rejected
    ' one names columns whose parameters it never supplies, so it fails and is logged; the
    ' cancellation ("07000") is stored and marks the issued coupon cancelled.
    <Fact>
    Public Sub CupomAutorizadoRejeitadoECancelado()
        ConfiguracaoTeste.preparaBanco()
        Dim nCFe = ConfiguracaoTeste.numeroUnico() Mod 1000000
        Dim chave = "CFe35241211222333000181590000123450" & nCFe.ToString("000000") & "123"
        Dim xml = "<CFe><infCFe Id=""" & chave & """><ide><nCFe>" & nCFe.ToString("000000") & "</nCFe><dEmi>20241205</dEmi><hEmi>193000</hEmi></ide>" &
            "<dest><CPF>52998224725</CPF></dest><total><vCFe>40.00</vCFe></total></infCFe></CFe>"
        Dim sessao = CStr(ConfiguracaoTeste.numeroUnico())
        Dim retorno = sessao & "|06000|0000|Emitido com sucesso|||" & base64(xml) & "|20241205193000|" & chave & "|40.00||" & base64("assinatura")
        Dim sat As New CFeSatFiscal()

        Assert.Equal(1, chamaPrivado(sat, "gravaRetornoEnviaVenda", "DL", base64(xml), xml, retorno, 77, 0, 0))
        Dim cupom = DirectCast(sat.listaCuponsIntegrarERPWEB(), List(Of CFeSatFiscal)).Single(Function(c) c.Chave = chave)
        Assert.Equal(nCFe, cupom.IdCupom)
        Assert.Equal(sessao, cupom.Sessao)
        Assert.Equal("06000", cupom.Status)
        Assert.Equal(40D, CDec(cupom.ValorTotal))
        Assert.Equal("05/12/2024 19:30:00", cupom.DataCFeFormatada)
        Assert.Equal(40D, New cupomEmite().listaCupomEmite("", "").Single(Function(c) c.CupomFiscal = nCFe).TotalCupom)

        Dim log = AppDomain.CurrentDomain.BaseDirectory + "LOG_ERROS/LOG_ERROS_" + Date.Now.ToString("ddMMyyyy") + ".txt"
        Dim tamanhoLog = If(File.Exists(log), File.ReadAllText(log).Length, 0)
        Dim sessaoRejeitada = CStr(ConfiguracaoTeste.numeroUnico())
        Assert.Equal(-1, chamaPrivado(sat, "gravaRetornoEnviaVenda", "DL", "", "", sessaoRejeitada & "|06001|0000|Codigo de ativacao invalido||||||||", 0, 0, 0))
        Assert.DoesNotContain(DirectCast(sat.listaCuponsIntegrarERPWEB(), List(Of CFeSatFiscal)), Function(c) c.Sessao = sessaoRejeitada)
        Assert.Contains("Must declare the scalar variable", File.ReadAllText(log).Substring(tamanhoLog))

        Dim retornoCancelamento = sessao & "|07000|0000|Cupom cancelado com sucesso|||" & base64("<CFeCanc/>") & "|20241205194500|" & chave & "|40.00||" & base64("assinatura-cancelamento")
        Assert.Equal("1", chamaPrivado(sat, "gravaBDLocalInformacoesCancelamento", nCFe, chave, retornoCancelamento, 1))
        Assert.Equal("07000", ConfiguracaoTeste.executa("SELECT CodigoSefaz FROM CuponsSatFiscalCancelamento WHERE Chave =@p0", chave))
        Assert.Equal(1, CInt(ConfiguracaoTeste.executa("SELECT cupom_cancelado FROM mister_cupom_fiscais_emitidos WHERE cupom_fiscal =@p0", nCFe)))
    End Sub

End Class
