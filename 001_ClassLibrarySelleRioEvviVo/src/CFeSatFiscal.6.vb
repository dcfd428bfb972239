' Builds a tagged print extract for a cancelled SAT fiscal coupon from its cancellation XML, then
' sends it to the payment-statement printer set up for this machine. The private routine reads
' issuer, address, consumer document, total and issue time from fixed paths under /CFeCanc/infCFe.
' Each output line is prefixed with a layout tag such as CABECALHO, RETANGULOCENTRALNEGRITO,
' TEXTONEGRITO, IMGBARRAS or IMGQRCODE. Barcode and QR images come from geraBarraChave and
' geraQRCode with the CANCELAMENTO destination. verificaComunicacaoSAT simply exposes the private
' communication check.
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports System.ServiceModel
Imports System.Xml
Imports ClassLibrarySelleRioEvviVo.localhostSAT
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography

Partial Public Class CFeSatFiscal
    Inherits acessaDadosBD


    ''' <summary>
    ''' idCupom is only printed as the extract number. Every XPath below must exist in
    ''' xmlCancelamento, because a missing node makes SelectSingleNode return Nothing and the
    ''' following member access throws.
    ''' </summary>
    Private Sub imprimeExtratoCancelamentoPrivate(idCupom As String, xmlCancelamento As String, assinturaQRCODECancelamento As String)
        Dim imprimeTagEmail As String = ""
        Dim XMLDOC As New XmlDocument
        Dim configSistema As New configSistemaPDVSelleRioEvviVo
        ' The loaded configuration replaces the freshly constructed instance and is used only at
        ' the end to find this machine's printer.
        configSistema = configSistema.listaConfiguracoesMC

        XMLDOC.LoadXml(xmlCancelamento)

        Dim numeroCupomCancelado As Integer
        ' The InnerText is converted implicitly to Integer, so a non-numeric nCFe throws here.
        numeroCupomCancelado = XMLDOC.SelectSingleNode("/CFeCanc/infCFe/ide/nCFe").InnerText()

        Dim IDCupomCancelado As String
        ' Later code drops the first three characters of this Id with Mid(..., 4) to reach the
        ' access key.
        IDCupomCancelado = XMLDOC.SelectSingleNode("/CFeCanc/infCFe").Attributes("Id").InnerText

        Dim bodyEmitente As XmlElement
        bodyEmitente = XMLDOC.SelectSingleNode("/CFeCanc/infCFe/emit")

        Dim emitenteRazaoSocial As String
        emitenteRazaoSocial = bodyEmitente("xNome").InnerText

        Dim emitenteCNPJ As Int64
        ' Parsing to Int64 lets the format string restore the digit layout: 1234567000189 becomes
        ' 01.234.567/0001-89.
        emitenteCNPJ = bodyEmitente("CNPJ").InnerText

        Dim emitenteCNPJFormatado As String
        emitenteCNPJFormatado = String.Format("{0:00\.000\.000\/0000\-00}", emitenteCNPJ)

        Dim emitenteIEFormatado As String = ""
        ' An empty IE leaves nothing after the " | " separator on the CNPJIE line.
        If Not bodyEmitente("IE").InnerText = "" Then
            Dim emitenteIE As Int64 = bodyEmitente("IE").InnerText
            emitenteIEFormatado = String.Format("{0:000\.000\.000\.000}", emitenteIE)
        End If

        Dim emitenteFantasia As String
        emitenteFantasia = SatFiscalEmitenteFantasia

        Dim enderecoEmitente As XmlElement
        enderecoEmitente = XMLDOC.SelectSingleNode("/CFeCanc/infCFe/emit/enderEmit")

        Dim xLgr As String
        xLgr = enderecoEmitente("xLgr").InnerText

        Dim xNumero As String
        xNumero = enderecoEmitente("nro").InnerText

        Dim xBairro As String
        xBairro = enderecoEmitente("xBairro").InnerText

        Dim xMun As String
        xMun = enderecoEmitente("xMun").InnerText

        Dim xCep As String
        xCep = enderecoEmitente("CEP").InnerText

        imprimeTagEmail = imprimeTagEmail & "CABECALHO1-" & emitenteFantasia & vbNewLine
        imprimeTagEmail = imprimeTagEmail & "CABECALHO2-" & emitenteRazaoSocial & vbNewLine
        ' Street is cut to 30 characters and house number to 11.
        imprimeTagEmail = imprimeTagEmail & "CABECALHO3-" & Mid(xLgr, 1, 30) & ", " & Mid(xNumero, 1, 11) & vbNewLine
        ' Only the first three characters of the neighbourhood are printed.
        imprimeTagEmail = imprimeTagEmail & "CABECALHO4-" & Mid(xBairro, 1, 3) & " " & xCep & vbNewLine
        imprimeTagEmail = imprimeTagEmail & "CABECALHO5-" & xMun & vbNewLine
        imprimeTagEmail = imprimeTagEmail & "CNPJIE-" & emitenteCNPJFormatado & " | " & emitenteIEFormatado & vbNewLine
        imprimeTagEmail = imprimeTagEmail & "---------------------------------------------" & vbNewLine

        imprimeTagEmail = imprimeTagEmail & "RETANGULOCENTRALNEGRITO-Extrato No. " & idCupom.ToString() & vbNewLine
        imprimeTagEmail = imprimeTagEmail & "RETANGULOCENTRALNEGRITO-CUPOM FISCAL ELETRÔNICO - SAT" & vbNewLine
        imprimeTagEmail = imprimeTagEmail & "RETANGULOCENTRALNEGRITO-CANCELAMENTO" & vbNewLine
        imprimeTagEmail = imprimeTagEmail & "---------------------------------------------" & vbNewLine
        imprimeTagEmail = imprimeTagEmail & "TEXTONEGRITO-DADOS DO CUPOM FISCAL ELETRÔNICO CANCELADO" & vbNewLine

        Dim bodyDestinatario As XmlElement
        bodyDestinatario = XMLDOC.SelectSingleNode("/CFeCanc/infCFe/dest")
        Dim DOCDestinatario As String
        DOCDestinatario = ""
        ' CPF wins when present, and CNPJ is only checked when no CPF element exists. A
        ' non-numeric value leaves DOCDestinatario empty. CPF 12345678901 prints as
        ' 123.456.789-01.
        If bodyDestinatario.GetElementsByTagName("CPF").Count = 1 Then
            If IsNumeric(bodyDestinatario.GetElementsByTagName("CPF")(0).InnerText) Then
                DOCDestinatario = String.Format("{0:000\.000\.000\-00}", Convert.ToInt64(configSistemaPDVSelleRioEvviVo.ExtractNumbers(bodyDestinatario.GetElementsByTagName("CPF")(0).InnerText)))
            End If
        ElseIf bodyDestinatario.GetElementsByTagName("CNPJ").Count = 1 Then
            If IsNumeric(bodyDestinatario.GetElementsByTagName("CNPJ")(0).InnerText) Then
                DOCDestinatario = String.Format("{0:00\.000\.000\/0000\-00}", Convert.ToInt64(configSistemaPDVSelleRioEvviVo.ExtractNumbers(bodyDestinatario.GetElementsByTagName("CNPJ")(0).InnerText)))
            End If
        End If

        ' An empty document means no consumer line is printed. The empty string is also what
        ' geraQRCode receives in that case.
        Select Case DOCDestinatario
            Case Is = ""
            Case Else
                imprimeTagEmail = imprimeTagEmail & "CPF/CNPJ do Consumidor: " & DOCDestinatario & vbNewLine
        End Select

        Dim valorTotalCupom As String
        ' The total is printed in pt-BR decimal form with two places, while the QR code below
        ' receives the raw XML text.
        valorTotalCupom = configSistemaPDVSelleRioEvviVo.formataDoubleToDecimalPTBR(XMLDOC.SelectSingleNode("/CFeCanc/infCFe/total/vCFe").InnerText, 2)
        imprimeTagEmail = imprimeTagEmail & "TEXTONEGRITO-TOTAL R$ " & valorTotalCupom & vbNewLine & vbNewLine

        Dim emissaoCupom As String
        emissaoCupom = XMLDOC.SelectSingleNode("/CFeCanc/infCFe/ide/dEmi").InnerText
        Dim emissaoHora As String
        emissaoHora = XMLDOC.SelectSingleNode("/CFeCanc/infCFe/ide/hEmi").InnerText
        Dim emissaoCupomFormatada As String
        ' dEmi is read as year(4) month(2) day(2) and reordered to day/month/year.
        emissaoCupomFormatada = Mid(emissaoCupom, 7, 2) & "/" & Mid(emissaoCupom, 5, 2) & "/" & Mid(emissaoCupom, 1, 4)
        Dim emissaoHoraFormatada As String
        ' hEmi is read as six digits, hhmmss, and printed as hh:mm:ss.
        emissaoHoraFormatada = Mid(emissaoHora, 1, 2) & ":" & Mid(emissaoHora, 3, 2) & ":" & Mid(emissaoHora, 5, 2)

        imprimeTagEmail = imprimeTagEmail & "RETANGULOCENTRALNEGRITO-SAT No. " & SatFiscalNumeroSerieEquipamento & vbNewLine
        imprimeTagEmail = imprimeTagEmail & "RETANGULOCENTRALSEMNEGRITO-" & emissaoCupomFormatada & " - " & emissaoHoraFormatada & vbNewLine & vbNewLine
        'montagem do ncfe e baterota

        Dim identificadorCupom() As Char = Mid(IDCupomCancelado, 4).ToCharArray
        ' The loop writes the key in groups of four characters separated by spaces. After the
        ' sixth group it starts a new tagged line, so a 44-character key prints six groups and
        ' then five.
        Dim contadorChar As Integer = 0
        Dim identificadorCupomFormatado As String = ""
        Dim contadorChar5 As Integer = 1
        For Each chr As Char In identificadorCupom
            identificadorCupomFormatado = identificadorCupomFormatado & chr
            contadorChar = contadorChar + 1
            If contadorChar = 4 Then
                identificadorCupomFormatado = identificadorCupomFormatado & " "
                contadorChar = 0
                If contadorChar5 = 6 Then
                    identificadorCupomFormatado = identificadorCupomFormatado & vbNewLine & "RETANGULOCENTRALNEGRITO-"
                End If
                contadorChar5 = contadorChar5 + 1
            End If
        Next

        imprimeTagEmail = imprimeTagEmail & "RETANGULOCENTRALNEGRITO-" & identificadorCupomFormatado & vbNewLine

        ' The 44 characters after the prefix form the barcode content, and the full Id is also
        ' passed in.
        imprimeTagEmail = imprimeTagEmail & "IMGBARRAS-" & geraBarraChave(Mid(IDCupomCancelado, 4, 44), IDCupomCancelado, DestinoGeracaoIMAGESQRCODEEBAR.CANCELAMENTO) & vbNewLine & vbNewLine
        Dim valorCupom As String

        valorCupom = XMLDOC.SelectSingleNode("/CFeCanc/infCFe/total/vCFe").InnerText
        ' Date and time are passed unformatted and concatenated, as in the XML.
        imprimeTagEmail = imprimeTagEmail & "IMGQRCODE-" & geraQRCode(IDCupomCancelado, emissaoCupom & emissaoHora, valorCupom, DOCDestinatario, assinturaQRCODECancelamento, DestinoGeracaoIMAGESQRCODEEBAR.CANCELAMENTO) & vbNewLine

        Dim impressoraDemonstrativoPagamento As String
        impressoraDemonstrativoPagamento = ""

        ' The loop does not stop at a match, so if several entries name this machine, the last one
        ' decides the printer.
        For Each ImpressoraMind As ComputadorImpressao In configSistema.ComputadoreImpressao
            If ImpressoraMind.NomeComputador = System.Environment.MachineName Then
                impressoraDemonstrativoPagamento = ImpressoraMind.ImpressoraImpressaoDemonstrativoPagamentos
            End If
        Next

        ' Without a configured printer for this machine, the extract is built but nothing is
        ' printed and no error is raised.
        If Not impressoraDemonstrativoPagamento = "" Then
            ImprimeExtratoCupomSat(imprimeTagEmail, impressoraDemonstrativoPagamento, "CANCELAMENTO CUPOM FISCAL " & numeroCupomCancelado)
        End If
    End Sub

    ''' <summary>
    ''' Returns the private check's result unchanged.
    ''' </summary>
    Public Function verificaComunicacaoSAT() As Object
        Return verificaComunicacaoSATPrivate()
    End Function

End Class
