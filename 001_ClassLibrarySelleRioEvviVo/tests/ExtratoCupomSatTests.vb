Imports ClassLibrarySelleRioEvviVo
Imports ZXing

Public Class ExtratoCupomSatTests

    Private Const chave As String = "CFe35241211222333000181590000123450000012345678"

    ' The receipt of an authorised coupon draws its QR code and its key's barcode as JPEG files;
    ' both decode back to the coupon's data.
    <Fact>
    Public Sub ExtratoDesenhaQRCodeEBarrasLegiveis()
        Dim xml As String = "<CFe><infCFe Id=""" & chave & """><ide><nCFe>000123</nCFe><dEmi>20241205</dEmi><hEmi>193000</hEmi></ide>" &
            "<emit><CNPJ>11222333000181</CNPJ><xNome>Cantina Teste</xNome><xFant>Cantina</xFant><enderEmit><xLgr>Rua A</xLgr><nro>10</nro><xBairro>Centro</xBairro><xMun>Sao Paulo</xMun><CEP>01001000</CEP></enderEmit><IE>111111111111</IE></emit>" &
            "<dest><CPF>52998224725</CPF></dest>" &
            "<det nItem=""1""><prod><cProd>10</cProd><xProd>PIZZA</xProd><qCom>1.0000</qCom><uCom>UN</uCom><vUnCom>40.00</vUnCom></prod><imposto><vItem12741>5.00</vItem12741></imposto></det>" &
            "<total><vCFe>40.00</vCFe><vCFeLei12741>5.00</vCFeLei12741></total>" &
            "<pgto><MP><cMP>01</cMP><vMP>50.00</vMP></MP><vTroco>10.00</vTroco></pgto><infAdic><obsFisco>ok</obsFisco></infAdic></infCFe></CFe>"
        Dim assinatura As String = Convert.ToBase64String(Text.Encoding.ASCII.GetBytes("assinatura-qrcode"))

        Dim pasta As String = AppDomain.CurrentDomain.BaseDirectory + "BarCodes/" + chave + "/CUPOM/"
        If Directory.Exists(pasta) Then Directory.Delete(pasta, True)
        ConfiguracaoTeste.grava(New configSistemaPDVSelleRioEvviVo With {.IdOrganizacao = 1, .IdFilial = 1})

        Call New CFeSatFiscal().imprimeExtratoVenda(xml, assinatura)

        Dim leitor As New BarcodeReader()
        leitor.Options.TryHarder = True
        Using qr As New Drawing.Bitmap(pasta + chave + "_QRCode.jpg")
            Assert.Equal(chave & "|20241205193000|40.00|529.982.247-25|" & assinatura, leitor.Decode(qr).Text)
        End Using
        Using barra As New Drawing.Bitmap(pasta + chave + "_BARRA.jpg")
            Assert.Equal(Mid(chave, 4, 44), leitor.Decode(barra).Text)
        End Using
    End Sub

End Class
