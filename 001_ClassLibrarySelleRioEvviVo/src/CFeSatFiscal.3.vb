' Turns an authorized SAT CF-e XML into a receipt text and prints it. imprimeExtratoVendaPrivate
' reads the XML and builds the text line by line. Some lines start with layout markers such as
' CABECALHO1-, RETANGULOCENTRALNEGRITO-, TEXTONEGRITO-, IMGBARRAS- and IMGQRCODE-; the image
' markers are followed by paths of JPEG files that geraBarraChave and geraQRCode write under
' BarCodes in the application folder. Those files must exist before printing, so both are called
' while the text is built. The finished text goes to ImprimeExtratoCupomSat, which sends it to the
' printer configured for this machine through the shared streamToPrint reader and the pd_PrintPage
' handler.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Net.Sockets
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Text

Partial Public Class CFeSatFiscal
    Inherits acessaDadosBD


    ''' <summary>
    ''' The XPath queries are absolute and unprefixed, so they match only elements without a
    ''' namespace. SelectSingleNode returns Nothing for a missing node, so a missing nCFe, emit,
    ''' dest, vCFe, vTroco, obsFisco, vCFeLei12741, dEmi or hEmi makes the .InnerText calls throw;
    ''' only cEAN, vItem12741, vOutro, vDescSubtot and infCpl are checked before use.
    ''' </summary>
    Private Sub imprimeExtratoVendaPrivate(ByVal xmlCFEAutorizado As String, ByVal assinturaQRCODE As String)
        Dim TextoImpressao As String = ""

        Dim docXMLCFE As New Xml.XmlDocument
        Dim configSistema As New configSistemaPDVSelleRioEvviVo
        ' The configuration is loaded once here but is only used at the end, to pick the printer
        ' for this computer.
        Dim ListaConfiguracoes As configSistemaPDVSelleRioEvviVo = configSistema.listaConfiguracoesMC()

        'CRIANDO A IMPRESSÃO
        Dim impressora As String = ""


        docXMLCFE.LoadXml(xmlCFEAutorizado)
        'pegando o numero do CFe
        Dim rootXML As Xml.XmlElement
        Dim XMLNomeSubRoot As Xml.XmlElement

        Dim val As Double

        Dim nItem As Integer
        Dim produto As String
        Dim EAN As String
        Dim cEAN As String
        Dim quantidadeVendida As String
        Dim uVendido As String
        Dim vndUnit As String
        Dim ValorTotalItem As String


        Dim itemsXMLcaixa As Xml.XmlNodeList


        'USAR o recurso do xml, sempre que estiver disponível ou possível por ser mais prático
        Dim nCFeInt As Integer
        Dim chaveAcesso As String
        Dim cnpjCPF As String
        Dim inscEstadual As String
        Dim razaoSocial As String
        Dim nomeEmitenteAT As String

        ' nCFe text is converted to Integer implicitly, so non-numeric text throws here.
        nCFeInt = docXMLCFE.SelectSingleNode("/CFe/infCFe/ide/nCFe").InnerText
        ' The Id attribute is kept whole for the QR code and file names; the printed key and the
        ' barcode use Mid(chaveAcesso, 4), which drops its first three characters.
        chaveAcesso = docXMLCFE.SelectSingleNode("/CFe/infCFe").Attributes("Id").InnerText

        rootXML = docXMLCFE.SelectSingleNode("/CFe/infCFe/emit")
        ' The company name is cut to 43 characters to fit the header width.
        razaoSocial = Mid(rootXML("xNome").InnerText, 1, 43)

        ' The CNPJ is converted to Long and masked with 14 digit places, so leading zeros come
        ' back: 1234567000195 prints as 01.234.567/0001-95.
        Dim cnpjNumerico As Long = rootXML("CNPJ").InnerText
        cnpjCPF = String.Format("{0:00\.000\.000\/0000\-00}", cnpjNumerico)

        If rootXML("IE").InnerText <> "" Then
            Dim ieNumerico As Long = rootXML("IE").InnerText
            inscEstadual = String.Format("{0:000\.000\.000\.000}", ieNumerico)
        Else
            inscEstadual = ""
        End If

        'pegar CNPJ da Empresa, CPF OU CNPJ do Consumidor, Razao Social, Nome fantasia da empresa emitente com aTSD
        nomeEmitenteAT = SatFiscalEmitenteFantasia

        XMLNomeSubRoot = docXMLCFE.SelectSingleNode("/CFe/infCFe/emit/enderEmit")
        Dim logradrouro As String = XMLNomeSubRoot("xLgr").InnerText
        Dim numero As String = XMLNomeSubRoot("nro").InnerText
        Dim bairro As String = XMLNomeSubRoot("xBairro").InnerText
        Dim munic As String = XMLNomeSubRoot("xMun").InnerText
        Dim cep As String = XMLNomeSubRoot("CEP").InnerText

        TextoImpressao &= "CABECALHO1-" & nomeEmitenteAT & vbNewLine
        TextoImpressao &= "CABECALHO2-" & razaoSocial & vbNewLine
        ' The street is cut to 30 characters and the number to 11; on the next line only the first
        ' 3 characters of the district are printed.
        TextoImpressao &= "CABECALHO3-" & Mid(logradrouro, 1, 30) & ", " & Mid(numero, 1, 11) & vbNewLine
        TextoImpressao &= "CABECALHO4-" & Mid(bairro, 1, 3) & " " & cep & vbNewLine
        TextoImpressao &= "CABECALHO5-" & munic & vbNewLine
        TextoImpressao &= "CNPJIE-" & cnpjCPF & " | " & inscEstadual & vbNewLine
        TextoImpressao &= "---------------------------------------------" & vbNewLine
        TextoImpressao &= "RETANGULOCENTRALNEGRITO-" & "Extrato No. " & nCFeInt.ToString & vbNewLine
        TextoImpressao &= "RETANGULOCENTRALNEGRITO-" & "CUPOM FISCAL ELETRÔNICO - SAT" & vbNewLine
        TextoImpressao &= "---------------------------------------------" & vbNewLine

        XMLNomeSubRoot = docXMLCFE.SelectSingleNode("/CFe/infCFe/dest")




        Dim CPFcliente As String = ""
        ' CPF is checked first, and CNPJ only when there is no single CPF element. IsNumeric
        ' guards the conversion, ExtractNumbers keeps the digits, and the 11-place mask turns
        ' 12345678909 into 123.456.789-09.
        If XMLNomeSubRoot.GetElementsByTagName("CPF").Count = 1 Then

            If IsNumeric(XMLNomeSubRoot.GetElementsByTagName("CPF").Item(0).InnerText) Then
                CPFcliente = String.Format("{0:000\.000\.000\-00}", Convert.ToInt64(configSistemaPDVSelleRioEvviVo.ExtractNumbers(XMLNomeSubRoot.GetElementsByTagName("CPF").Item(0).InnerText)))

            End If
        ElseIf XMLNomeSubRoot.GetElementsByTagName("CNPJ").Count = 1 Then

            If IsNumeric(XMLNomeSubRoot.GetElementsByTagName("CNPJ").Item(0).InnerText) Then
                ' A consumer CNPJ gets the same 14-place mask as the issuer's.
                CPFcliente = String.Format("{0:00\.000\.000\/0000\-00}", Convert.ToInt64(configSistemaPDVSelleRioEvviVo.ExtractNumbers(XMLNomeSubRoot.GetElementsByTagName("CNPJ").Item(0).InnerText)))

            End If

        End If

        ' With no consumer document, CPFcliente stays empty: the consumer line is skipped and the
        ' QR code gets an empty field. When it is filled, the masked value (with dots and dashes)
        ' is what goes into the QR code.
        Select Case CPFcliente

            Case ""

            Case Else
                TextoImpressao &= "CPF/CNPJ do Consumidor: " & CPFcliente & vbNewLine
                TextoImpressao &= "---------------------------------------------" & vbNewLine

        End Select
        ' GetElementsByTagName searches the whole document, so items are printed in document
        ' order.
        itemsXMLcaixa = docXMLCFE.GetElementsByTagName("det")



        TextoImpressao &= "#|COD|DESC|QTD|UN|VL UN|(VLTR R$)*|VL ITEM R$" & vbNewLine
        TextoImpressao &= "---------------------------------------------" & vbNewLine


        'criação dos items 

        Dim SubTotalDecimal As Decimal = 0
        For Each nodeItems As Xml.XmlNode In itemsXMLcaixa

            nItem = nodeItems.Attributes("nItem").InnerText

            produto = nodeItems.SelectSingleNode("prod/cProd").InnerText
            cEAN = ""
            If Not nodeItems.SelectSingleNode("prod/cEAN") Is Nothing Then
                cEAN = nodeItems.SelectSingleNode("prod/cEAN").InnerText
            End If

            ' The code column shows the EAN when cEAN exists and is non-empty, otherwise the
            ' internal product code.
            If cEAN <> "" Then
                EAN = cEAN
            Else
                EAN = produto
            End If

            Dim nomeProduto As String
            nomeProduto = nodeItems.SelectSingleNode("prod/xProd").InnerText


            ' formataDoubleToDecimalPTBR returns text with 3 decimals for quantity and 2 for unit
            ' price. The later FormatNumber calls and the multiplication convert it back using the
            ' current culture.
            quantidadeVendida = configSistemaPDVSelleRioEvviVo.formataDoubleToDecimalPTBR(nodeItems.SelectSingleNode("prod/qCom").InnerText, 3)
            uVendido = nodeItems.SelectSingleNode("prod/uCom").InnerText


            vndUnit = configSistemaPDVSelleRioEvviVo.formataDoubleToDecimalPTBR(nodeItems.SelectSingleNode("prod/vUnCom").InnerText, 2)

            ' The item value is computed as quantity × unit price, not read from the XML. The
            ' subtotal adds these unrounded products, so it can differ in the last cent from the
            ' sum of the rounded item values printed.
            ValorTotalItem = FormatNumber(quantidadeVendida, 3) * FormatNumber(vndUnit, 2)
            SubTotalDecimal += ValorTotalItem

            ' val is reset for each item, so an item without vItem12741 prints (0,00) and not the
            ' previous item's tax.
            val = 0
            If Not nodeItems.SelectSingleNode("imposto/vItem12741") Is Nothing Then
                val = configSistemaPDVSelleRioEvviVo.formataDoubleToDecimalPTBR(nodeItems.SelectSingleNode("imposto/vItem12741").InnerText, 2)
            End If


            Dim maxCaracteres As Integer = 24
            ' The number of 24-character lines is ceiling(length / 24). For example a 50-character
            ' name gives 3 lines holding characters 1–24, 25–48 and 49–50. An empty name gives 0,
            ' so no name line is printed at all.
            Dim quantidadeLinhas As Integer = Math.Ceiling(CDbl(nomeProduto.Length) / CDbl(maxCaracteres))
            Dim push As Integer = 1
            If quantidadeLinhas = 1 Then
                ' When the name fits one 24-character line, only its first 21 characters are
                ' printed, next to the item number and code.
                TextoImpressao &= String.Format("{0,-3} {1,-17} {2,-27}", nItem.ToString("000"), EAN, Mid(nomeProduto, 1, 21))
                TextoImpressao &= vbNewLine
            Else

                For i As Integer = 1 To quantidadeLinhas Step 1
                    Dim valorInseridoLine As String = Mid(nomeProduto, push, maxCaracteres)
                    If i = 1 Then
                        TextoImpressao &= String.Format("{0,-3} {1,-17} {2,-17}", nItem.ToString("000"), EAN, valorInseridoLine)


                    Else
                        ' Continuation lines leave the item number and code columns blank so the
                        ' name stays aligned under the first line.
                        TextoImpressao &= String.Format("{0,-3} {1,-17} {2,-17}", "", "", valorInseridoLine)


                    End If
                    push += maxCaracteres
                    TextoImpressao &= vbNewLine
                Next


            End If


            ' The quantity, unit, unit price, approximate tax in parentheses and item value share
            ' one line, with fixed widths 8, 2, 9, 9 and 12.
            TextoImpressao &= String.Format("{0,-8} {1,-2} x{2,9} {3,9} {4,12}",
                                            FormatNumber(quantidadeVendida, 3),
                                            uVendido,
                                            FormatNumber(vndUnit, 2),
                                            "(" & FormatNumber(val, 2) & ")",
                                            FormatNumber(ValorTotalItem, 2))
            TextoImpressao &= vbNewLine
        Next
        TextoImpressao &= vbNewLine
        TextoImpressao &= String.Format("{0,-26} {1,18}", "Subtotal", FormatNumber(SubTotalDecimal, 2))
        TextoImpressao &= vbNewLine

        ' The addition line appears only when total/vOutro exists.
        If docXMLCFE.SelectNodes("/CFe/infCFe/total/vOutro").Count > 0 Then
            Dim valAcressimoSelectrest As String = configSistemaPDVSelleRioEvviVo.formataDoubleToDecimalPTBR(docXMLCFE.SelectSingleNode("/CFe/infCFe/total/vOutro").InnerText, 2)
            TextoImpressao &= String.Format("{0,-26} {1,18}", "Acréscimos", "+" & FormatNumber(valAcressimoSelectrest, 2))
            TextoImpressao &= vbNewLine
        End If

        ' Discounts are printed only when both DescAcrEntr and its vDescSubtot child exist.
        If docXMLCFE.SelectNodes("/CFe/infCFe/total/DescAcrEntr").Count > 0 Then
            If docXMLCFE.SelectNodes("/CFe/infCFe/total/DescAcrEntr/vDescSubtot").Count > 0 Then
                Dim strVal As String = configSistemaPDVSelleRioEvviVo.formataDoubleToDecimalPTBR(docXMLCFE.SelectSingleNode("/CFe/infCFe/total/DescAcrEntr/vDescSubtot").InnerText, 2)
                TextoImpressao &= String.Format("{0,-26} {1,18}", "Descontos", "-" & FormatNumber(strVal, 2))
                TextoImpressao &= vbNewLine

            End If

        End If

        ' The total comes from vCFe in the XML, not from the subtotal with additions and
        ' discounts, so the printed total always matches the authorized document.
        Dim ValorTotalCFe As String = configSistemaPDVSelleRioEvviVo.formataDoubleToDecimalPTBR(docXMLCFE.SelectSingleNode("/CFe/infCFe/total/vCFe").InnerText, 2)


        ' The TEXTONEGRITO- marker is counted inside the 37-character padded field, so this line's
        ' widths differ from the other total lines.
        TextoImpressao &= String.Format("{0,-37} {1,20}", "TEXTONEGRITO-TOTAL R$", FormatNumber(ValorTotalCFe, 2))
        TextoImpressao &= vbNewLine
        TextoImpressao &= vbNewLine
        Dim itensMeioPagamento As Xml.XmlNodeList

        itensMeioPagamento = docXMLCFE.SelectNodes("/CFe/infCFe/pgto/MP")


        Dim ValMeio As String
        Dim NomeMeio As String
        Dim codMeio As String
        For Each nodeMeio As Xml.XmlElement In itensMeioPagamento
            NomeMeio = ""
            ValMeio = ""

            codMeio = nodeMeio("cMP").InnerText

            ' Only codes 01, 03, 04 and 05 have a name here. Any other payment code produces no
            ' line, although its amount still counts toward the change.
            Select Case codMeio
                Case "01"
                    NomeMeio = "DINHEIRO"
                    ValMeio = configSistemaPDVSelleRioEvviVo.formataDoubleToDecimalPTBR(nodeMeio("vMP").InnerText, 2)

                    TextoImpressao &= String.Format("{0,-26} {1,18}", NomeMeio, FormatNumber(ValMeio, 2))
                    TextoImpressao &= vbNewLine
                Case "03"
                    NomeMeio = "CARTAO CREDITO"
                    ValMeio = configSistemaPDVSelleRioEvviVo.formataDoubleToDecimalPTBR(nodeMeio("vMP").InnerText, 2)
                    TextoImpressao &= String.Format("{0,-26} {1,18}", NomeMeio, FormatNumber(ValMeio, 2))
                    TextoImpressao &= vbNewLine
                Case "04"
                    NomeMeio = "CARTAO DEBITO"
                    ValMeio = configSistemaPDVSelleRioEvviVo.formataDoubleToDecimalPTBR(nodeMeio("vMP").InnerText, 2)
                    TextoImpressao &= String.Format("{0,-26} {1,18}", NomeMeio, FormatNumber(ValMeio, 2))
                    TextoImpressao &= vbNewLine
                Case "05"
                    NomeMeio = "FIDELIDADE"
                    ValMeio = configSistemaPDVSelleRioEvviVo.formataDoubleToDecimalPTBR(nodeMeio("vMP").InnerText, 2)
                    TextoImpressao &= String.Format("{0,-26} {1,18}", NomeMeio, FormatNumber(ValMeio, 2))
                    TextoImpressao &= vbNewLine
            End Select




        Next
        Dim troco As String = configSistemaPDVSelleRioEvviVo.formataDoubleToDecimalPTBR(docXMLCFE.SelectSingleNode("/CFe/infCFe/pgto/vTroco").InnerText, 2)
        ' Change is printed as formataDoubleToDecimalPTBR returns it, without the FormatNumber
        ' applied to the other amounts.
        TextoImpressao &= String.Format("{0,-26} {1,18}", "Troco", troco)
        TextoImpressao &= vbNewLine


        Dim strObsFisco As String = docXMLCFE.SelectSingleNode("/CFe/infCFe/infAdic/obsFisco").InnerText
        ' The tax authority note is skipped when empty or when it holds "xTexto1".
        If strObsFisco <> "" And strObsFisco <> "xTexto1" Then
            TextoImpressao &= vbNewLine


            Dim strObsFiscoAoImprimir As String = ""
            ' For notes over 45 characters, the counter starts at 1 and adds the whole current
            ' line length after each word. For words "abc" and "de" it goes 1, 5, 12, so it grows
            ' faster than the line. A line break follows the word appended once the counter has
            ' reached 45.
            If strObsFisco.Length > 45 Then

                Dim splTexto As String() = strObsFisco.Split(New Char() {" "c})
                Dim conteudoObsFiscoLinha As Integer = 1
                Dim AddtextoLinha As String = ""


                For Each s As String In splTexto

                    strObsFiscoAoImprimir &= s & " "
                    AddtextoLinha &= s & " "

                    If conteudoObsFiscoLinha < 45 Then
                    Else
                        strObsFiscoAoImprimir &= vbNewLine
                        conteudoObsFiscoLinha = 1
                        AddtextoLinha = ""


                    End If
                    conteudoObsFiscoLinha += (AddtextoLinha.Length)
                Next
            Else
                strObsFiscoAoImprimir = strObsFisco
            End If
            TextoImpressao &= Trim(strObsFiscoAoImprimir)

            TextoImpressao &= vbNewLine
        Else
        End If

        ' The Simples Nacional notice depends on the class field being exactly 1.
        If SatFiscalEmpresaOptantePeloSimples = 1 Then
            TextoImpressao &= vbNewLine
            TextoImpressao &= """ICMS a ser recolhido conforme LC 123/2006"
            TextoImpressao &= vbNewLine
            TextoImpressao &= "Simples Nacional"""
            TextoImpressao &= vbNewLine
            TextoImpressao &= "---------------------------------------------" & vbNewLine
        End If



        TextoImpressao &= "OBSERVAÇÕES DO CONTRIBUINTE"
        TextoImpressao &= vbNewLine

        If Not docXMLCFE.SelectSingleNode("/CFe/infCFe/infAdic/infCpl") Is Nothing Then
            ' Line breaks inside infCpl become spaces, so the only breaks are the ones the
            ' wrapping below adds.
            Dim dadosPerfilConsumidorNota As String = docXMLCFE.SelectSingleNode("/CFe/infCFe/infAdic/infCpl").InnerText.Replace(vbNewLine, " ").Replace(vbLf, " ")

            Dim stringItensPerfilCliente As String = ""

            Try

                ' A text starting with "|" keeps its third pipe-delimited field: "|a|b|c" splits
                ' into "", "a", "b", "c" and gives "b". Otherwise it keeps everything after the
                ' first "-" at or after index 18. With no such dash IndexOf gives -1 and the whole
                ' text is kept. Texts shorter than 18 characters, or with too few fields, throw;
                ' the Catch then leaves the result empty.
                If Mid(dadosPerfilConsumidorNota, 1, 1) = "|" Then
                    stringItensPerfilCliente = dadosPerfilConsumidorNota.Split(New Char() {"|"})(2)
                Else
                    Dim startIndex As Integer = dadosPerfilConsumidorNota.IndexOf("-", 18)
                    stringItensPerfilCliente = dadosPerfilConsumidorNota.Substring(startIndex + 1)
                End If
            Catch ex As Exception

            End Try

            If Trim(stringItensPerfilCliente) <> "" Then
                Dim strObsContribuinte As String = ""
                If stringItensPerfilCliente.Length > 45 Then


                    Dim splTexto As String() = stringItensPerfilCliente.Split(New Char() {" "c})
                    Dim AddtextoLinha As String = ""
                    For Each s As String In splTexto

                        ' A break goes before a word when the current line plus that word would
                        ' reach 45 characters. A single word longer than that still gets its own
                        ' over-long line.
                        If (AddtextoLinha.Length + s.Length) < 45 Then


                        Else
                            strObsContribuinte &= vbNewLine
                            AddtextoLinha = ""


                        End If
                        strObsContribuinte &= s & " "
                        AddtextoLinha &= s & " "
                    Next
                Else
                    strObsContribuinte = stringItensPerfilCliente
                End If


                TextoImpressao &= Trim(strObsContribuinte)
                TextoImpressao &= vbNewLine
            End If


            TextoImpressao &= vbNewLine
        End If

        TextoImpressao &= "*Valor aproximado dos tributos do item"
        TextoImpressao &= vbNewLine
        TextoImpressao &= "Valor aproximado dos tributos deste"
        TextoImpressao &= vbNewLine
        ' The total approximate tax comes from vCFeLei12741, which must exist.
        TextoImpressao &= String.Format("{0,-26} {1,18}", "cupom R$ ", configSistemaPDVSelleRioEvviVo.formataDoubleToDecimalPTBR(docXMLCFE.SelectSingleNode("/CFe/infCFe/total/vCFeLei12741").InnerText, 2))
        TextoImpressao &= vbNewLine

        TextoImpressao &= "(conforme LEI Fed. 12.741/2012)"
        TextoImpressao &= vbNewLine


        Dim strdata As String = docXMLCFE.SelectSingleNode("/CFe/infCFe/ide/dEmi").InnerText
        Dim strHora As String = docXMLCFE.SelectSingleNode("/CFe/infCFe/ide/hEmi").InnerText
        ' dEmi in AAAAMMDD order becomes DD/MM/AAAA, and hEmi as HHMMSS becomes HH:MM:SS. Both raw
        ' strings are also joined as the QR timestamp.
        Dim data As String = Mid(strdata, 7, 2) & "/" & Mid(strdata, 5, 2) & "/" & Mid(strdata, 1, 4)
        Dim hora As String = Mid(strHora, 1, 2) & ":" & Mid(strHora, 3, 2) & ":" & Mid(strHora, 5, 2)


        TextoImpressao &= "---------------------------------------------" & vbNewLine
        TextoImpressao &= "RETANGULOCENTRALNEGRITO-" & "SAT No. " & SatFiscalNumeroSerieEquipamento & vbNewLine
        TextoImpressao &= "RETANGULOCENTRALSEMNEGRITO-" & data & " - " & hora & vbNewLine
        TextoImpressao &= vbNewLine


        Dim chaveAcessoArray As Char()
        ' The key without its 3-character prefix is printed in groups of 4 separated by spaces.
        ' After the 6th group a new marked line starts, so a 44-digit key prints 24 digits on the
        ' first line and 20 on the second.
        chaveAcessoArray = Mid(chaveAcesso, 4).ToCharArray
        Dim contadorEspaco As Integer = 0
        Dim retornoNota As String = ""

        Dim qtdlinha As Integer = 1
        For Each c In chaveAcessoArray
            retornoNota += c
            contadorEspaco += 1
            If contadorEspaco = 4 Then
                retornoNota += " "
                contadorEspaco = 0
                If qtdlinha = 6 Then
                    retornoNota += vbNewLine & "RETANGULOCENTRALNEGRITO-"
                End If
                qtdlinha += 1
            End If

        Next

        'formatar a chave de acesso
        TextoImpressao &= "RETANGULOCENTRALNEGRITO-" & retornoNota & vbNewLine

        ' The barcode encodes the 44 digits after the prefix in Code 128C, which packs digits in
        ' pairs. The returned image path follows the IMGBARRAS- marker.
        TextoImpressao &= "IMGBARRAS-" & geraBarraChave(Mid(chaveAcesso, 4, 44), chaveAcesso, DestinoGeracaoIMAGESQRCODEEBAR.CUPOMATIVO) & vbNewLine
        TextoImpressao &= vbNewLine



        ' The QR code uses the raw vCFe text, not the formatted total.
        Dim valortotalNotaCF As String = docXMLCFE.SelectSingleNode("/CFe/infCFe/total/vCFe").InnerText


        TextoImpressao &= "IMGQRCODE-" & geraQRCode(chaveAcesso, strdata & strHora, valortotalNotaCF, CPFcliente, assinturaQRCODE, DestinoGeracaoIMAGESQRCODEEBAR.CUPOMATIVO) & vbNewLine
        Dim strImpressora As String = ""
        ' The loop does not exit on a match, so if several entries share this machine name the
        ' last one wins. With no match no printing is attempted and no error is raised.
        For Each foreachComputadorImpressao In ListaConfiguracoes.ComputadoreImpressao

            If foreachComputadorImpressao.NomeComputador = Environment.MachineName Then

                strImpressora = foreachComputadorImpressao.ImpressoraImpressaoDemonstrativoPagamentos

            End If


        Next
        If strImpressora <> "" Then
            ImprimeExtratoCupomSat(TextoImpressao, strImpressora, "CUPOM FISCAL " & nCFeInt)

        End If



    End Sub

    ''' <summary>
    ''' The QR payload is key, timestamp, total, consumer document and signature joined by "|". The
    ''' image settings are fixed: module size 3, version V1, error level L, JPEG. The file name
    ''' depends only on the key and destination, so printing the same CF-e again overwrites the
    ''' previous image.
    ''' </summary>
    Private Function geraQRCode(ByVal chave As String, ByVal timeStamp As String, ByVal ValorTotal As String, ByVal cpfcnpj As String, ByVal AssinaturaQRCODE As String, ByVal caminho As DestinoGeracaoIMAGESQRCODEEBAR) As String
        Dim b As New BarcodeLib.Barcode.QRCode
        b.Data = chave & "|" & timeStamp & "|" & ValorTotal & "|" & cpfcnpj & "|" & AssinaturaQRCODE
        b.ModuleSize = 3
        b.LeftMargin = "0.5"
        b.RightMargin = "0.5"
        b.TopMargin = "0.5"
        b.BottomMargin = "0.5"
        b.ImageWidth = "4"
        b.ImageHeight = "4"

        b.Encoding = BarcodeLib.Barcode.QRCodeEncoding.Auto 'Encoding
        b.ImageFormat = System.Drawing.Imaging.ImageFormat.Jpeg
        b.Version = BarcodeLib.Barcode.QRCodeVersion.V1
        b.ECL = BarcodeLib.Barcode.QRCodeErrorCorrectionLevel.L


        Dim filename As String = System.AppDomain.CurrentDomain.BaseDirectory & "BarCodes\" & chave
        ' A destination other than CUPOMATIVO or CANCELAMENTO writes straight into the key's own
        ' folder.
        If caminho = DestinoGeracaoIMAGESQRCODEEBAR.CUPOMATIVO Then
            filename &= "\CUPOM\"
        ElseIf caminho = DestinoGeracaoIMAGESQRCODEEBAR.CANCELAMENTO Then
            filename &= "\CANCELAMENTO\"
        End If
        ' The folder is created on first use for each key, so drawBarcode always has a target
        ' directory.
        If Not (System.IO.Directory.Exists(filename)) Then
            System.IO.Directory.CreateDirectory(filename)
        End If

        filename &= "\" & chave & "_QRCode.jpg"

        b.drawBarcode(filename)
        Return filename
    End Function

    ''' <summary>
    ''' Draws the key as a Code 128C barcode, 2 units per bar and 70 high, without human-readable
    ''' text or side margins. It saves a JPEG in the same per-key folder scheme as geraQRCode and
    ''' returns the path for the IMGBARRAS- line.
    ''' </summary>
    Private Function geraBarraChave(ByVal strGerar As String, ByVal chave As String, ByVal caminho As DestinoGeracaoIMAGESQRCODEEBAR) As String
        Dim barraChave As New BarcodeLib.Barcode.Linear
        barraChave.Type = BarcodeLib.Barcode.BarcodeType.CODE128C
        barraChave.Data = strGerar
        barraChave.ShowText = False
        barraChave.BarWidth = 2
        barraChave.BarHeight = 70
        barraChave.LeftMargin = "0"
        barraChave.RightMargin = "0"
        barraChave.ImageFormat = System.Drawing.Imaging.ImageFormat.Jpeg
        Dim filename As String = System.AppDomain.CurrentDomain.BaseDirectory & "BarCodes\" & chave
        If caminho = DestinoGeracaoIMAGESQRCODEEBAR.CUPOMATIVO Then
            filename &= "\CUPOM\"
        ElseIf caminho = DestinoGeracaoIMAGESQRCODEEBAR.CANCELAMENTO Then
            filename &= "\CANCELAMENTO\"
        End If
        If Not (System.IO.Directory.Exists(filename)) Then
            System.IO.Directory.CreateDirectory(filename)
        End If

        filename &= "\" & chave & "_BARRA.jpg"
        barraChave.drawBarcode(filename)
        Return filename
    End Function

    ''' <summary>
    ''' Returns 1 when printing was attempted, and -1 when the printer name is empty or any step
    ''' throws; exceptions are written to the local log. If PrinterSettings.IsValid is false,
    ''' nothing is printed but 1 is still returned.
    ''' </summary>
    Private Function ImprimeExtratoCupomSat(ByVal texto As String, ByVal nomeImpressora As String, ByVal nomeDocumento As String) As Integer
        Dim Xcopias As Integer = 1
        Try
            If nomeImpressora <> "" Then
                'Memory Stream - Leitura de um Array
                Dim byteDATA As Byte() = System.Text.Encoding.UTF8.GetBytes(texto)
                Dim dataStream As New MemoryStream(byteDATA)
                ' The reader is stored in the class field streamToPrint, not a local, so the
                ' PrintPage handler can read the same text while pd.Print runs.
                streamToPrint = New StreamReader(dataStream)
                'Parte gráfica
                Dim pd As New PrintDocument()
                pd.PrinterSettings.PrinterName = nomeImpressora
                ' StandardPrintController prints without the progress dialog that the default
                ' controller shows.
                pd.PrintController = New StandardPrintController()

                If Trim(nomeDocumento) <> "" Then
                    pd.DocumentName = Trim(nomeDocumento)
                End If
                ' Print raises PrintPage synchronously, so the handler must be attached before the
                ' call.
                AddHandler pd.PrintPage, AddressOf pd_PrintPage
                Try
                    If pd.PrinterSettings.IsValid Then
                        'Executa a impressão
                        pd.Print()
                    End If
                Catch ex As Exception
                    Xcopias = -1
                    configSistemaPDVSelleRioEvviVo.gravaLogLocal(ex.ToString)
                Finally
                    ' The Finally disposes the document and closes the reader even when printing
                    ' fails, so each call builds a fresh reader and nothing stays open between
                    ' receipts.
                    pd.Dispose()
                    streamToPrint.Close()
                End Try
            Else
                'Falha ao encontrar a impressora
                Xcopias = -1
            End If
        Catch exx As Exception
            Xcopias = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(exx.ToString)
        End Try
        Return Xcopias
    End Function

End Class
