' Prints a coupon page by page from tagged text lines, and moves stored SAT coupons between a
' local SQL table and a SOAP web service. The print handler reads the shared streamToPrint reader
' one line per step, and each line's tag picks its font, position or image. Coupons are loaded
' from CuponsSatFiscal and each one is serialized alone as XML inside a CFeSatFiscal root. Each is
' then sent with credentials read from configSistemaPDVSelleRioEvviVo, and the row is deleted when
' the service replies with a positive number. Cancellation builds a CFeCanc XML document, sends
' it, decodes the returned coupon from Base64 and prints the cancellation slip.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Drawing.Image
Imports System.Drawing.Imaging
Imports BarcodeLib.Barcode.QRCode
Imports System.Drawing
Imports System.Xml
Imports System.Xml.Serialization

Partial Public Class CFeSatFiscal
    Inherits acessaDadosBD

    ''' <summary>
    ''' PrintPage handler: each call draws one page, reading lines from the streamToPrint field
    ''' until linesPerPage lines have been consumed or the stream ends. The printFont field is
    ''' reassigned for nearly every line, so its last value carries over between lines and pages.
    ''' With a margin height of 900 and a font height of 10, for example, the page takes 90 lines.
    ''' </summary>
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal ev As Drawing.Printing.PrintPageEventArgs)
        Dim nomeFonte As String = "Lucida Console"
        printFont = New Font(nomeFonte, 7, FontStyle.Regular)
        Dim linesPerPage As Single = 0
        Dim yPos As Single = 0
        Dim count As Integer = 0
        Dim leftMargin As Single = 1
        Dim topMargin As Single = 1
        Dim line As String = Nothing

        'Calculate the number of lines per page.
        linesPerPage = ev.MarginBounds.Height / printFont.GetHeight(ev.Graphics)

        'verifica se existe LOGO do cliente na raiz do executável
        Dim caminhoDB As String = AppDomain.CurrentDomain.BaseDirectory & "LOGO\logo_cupom_sat.jpg"
        ' The logo file is checked on every page event, so when it exists it is drawn at the top
        ' of every page, not only the first.
        Dim temLOGOimpressao As Boolean = File.Exists(caminhoDB)

        If temLOGOimpressao = True Then
            Using imgLogo As Image = Image.FromFile(caminhoDB)
                ev.Graphics.DrawImage(imgLogo, 0, yPos, 113, 70)
            End Using
            ' Text starts 70 units lower so that it clears the logo, which is drawn 113 by 70 at
            ' the page's top-left corner.
            yPos += 70
        End If

        'Imprime cada linha do arquivo
        While (count < linesPerPage)
            leftMargin = 0
            ' The reader is shared across PrintPage calls, so the next page resumes right after
            ' the last line this page consumed.
            line = streamToPrint.ReadLine

            Dim stringFormat As New System.Drawing.StringFormat
            ' End of stream: the loop stops here, and line stays Nothing, so HasMorePages becomes
            ' False below.
            If line Is Nothing Then
                Exit While
            End If

            ' The text after the IMGQRCODE- tag is treated as an image file path, so the tag may
            ' appear anywhere in the line and is stripped before the file is loaded.
            If Not line.IndexOf("IMGQRCODE-") < 0 Then

                line = line.Replace("IMGQRCODE-", "")
                stringFormat.LineAlignment = StringAlignment.Center
                Using imgQRCode As Image = Image.FromFile(line)
                    ev.Graphics.DrawImage(imgQRCode, 60, yPos, 155, 155)
                End Using
                '                                PosX  PosY  Tam X Tam Y
                Using oBitmap As Bitmap = New Bitmap(line)
                    ' yPos advances by the bitmap's own pixel height, not by the 155 it was drawn
                    ' at, so the gap below the QR code depends on the source image's size.
                    yPos += oBitmap.Height
                End Using
            ElseIf Not line.IndexOf("IMGBARRAS-") < 0 Then
                line = line.Replace("IMGBARRAS-", "")
                stringFormat.LineAlignment = StringAlignment.Center
                Using imgBarras As Image = Image.FromFile(line)
                    ev.Graphics.DrawImage(imgBarras, leftMargin, yPos, 280, 40)
                End Using
                '                                PosX  PosY  Tam X Tam Y
                Using oBitmap As Bitmap = New Bitmap(line)
                    yPos += oBitmap.Height
                End Using
                ' After the barcode, yPos is advanced by the image height and then pulled back 30,
                ' so the next line overlaps the image's lower area.
                yPos -= 30
            ElseIf Not line.IndexOf("RETANGULOCENTRALSEMNEGRITO-") < 0 Then
                ' The centered-rectangle styles draw the text centered across a 280-wide, 23-tall
                ' box at the current yPos. The box outline uses a white pen, so only the text
                ' shows on white paper.
                line = line.Replace("RETANGULOCENTRALSEMNEGRITO-", "")
                printFont = New Font(nomeFonte, 7, FontStyle.Regular)

                Dim rect1 As New Rectangle(New Point(leftMargin, yPos), New Size(280, 23))
                Dim stringF As New StringFormat(StringFormatFlags.NoClip)
                stringF.LineAlignment = StringAlignment.Near
                stringF.Alignment = StringAlignment.Center

                Dim blackPen As New Pen(Color.White)
                Dim sbrush As New SolidBrush(Color.Black)
                ev.Graphics.DrawRectangle(blackPen, rect1)

                ' yPos moves down by one font height plus 3 after the box position is fixed, so
                ' the text is drawn at the old position and the next line starts below it.
                yPos += printFont.GetHeight(ev.Graphics)
                yPos += 3

                ev.Graphics.DrawString(line, printFont, sbrush, rect1, stringF)
            ElseIf Not line.IndexOf("RETANGULOCENTRALNEGRITO-") < 0 Then
                line = line.Replace("RETANGULOCENTRALNEGRITO-", "")
                printFont = New Font(nomeFonte, 7, FontStyle.Bold)

                Dim rect1 As New Rectangle(New Point(leftMargin, yPos), New Size(280, 23))
                Dim stringF As New StringFormat(StringFormatFlags.NoClip)
                stringF.LineAlignment = StringAlignment.Near
                stringF.Alignment = StringAlignment.Center

                Dim blackPen As New Pen(Color.White)
                Dim sbrush As New SolidBrush(Color.Black)
                ev.Graphics.DrawRectangle(blackPen, rect1)

                yPos += printFont.GetHeight(ev.Graphics)
                yPos += 3

                ev.Graphics.DrawString(line, printFont, sbrush, rect1, stringF)
            ElseIf Not line.IndexOf("CABECALHO1-") < 0 Then
                ' With a logo, the five header lines go to fixed heights of 0, 12, 24, 36 and 48
                ' at x=115, to the right of the 113-wide logo. They use an 8-point font and leave
                ' yPos unchanged.
                If temLOGOimpressao = True Then
                    line = line.Replace("CABECALHO1-", "")
                    printFont = New Font(nomeFonte, 8, FontStyle.Regular)

                    ' yPos is not advanced here, so the header lines do not push later content
                    ' down beyond the 70 already reserved for the logo.
                    ev.Graphics.DrawString(line, printFont, Brushes.Black, 115, 0, stringFormat)
                Else
                    line = line.Replace("CABECALHO1-", "")
                    printFont = New Font(nomeFonte, 7, FontStyle.Regular)

                    ' Without a logo, the header lines fall back to the same centered 7-point box
                    ' layout as the RETANGULOCENTRALSEMNEGRITO style.
                    Dim rect1 As New Rectangle(New Point(leftMargin, yPos), New Size(280, 23))
                    Dim stringF As New StringFormat(StringFormatFlags.NoClip)
                    stringF.LineAlignment = StringAlignment.Near
                    stringF.Alignment = StringAlignment.Center

                    Dim blackPen As New Pen(Color.White)
                    Dim sbrush As New SolidBrush(Color.Black)
                    ev.Graphics.DrawRectangle(blackPen, rect1)

                    yPos += printFont.GetHeight(ev.Graphics)
                    yPos += 3

                    ev.Graphics.DrawString(line, printFont, sbrush, rect1, stringF)
                End If
            ElseIf Not line.IndexOf("CABECALHO2-") < 0 Then
                If temLOGOimpressao = True Then
                    line = line.Replace("CABECALHO2-", "")
                    printFont = New Font(nomeFonte, 8, FontStyle.Regular)

                    ev.Graphics.DrawString(line, printFont, Brushes.Black, 115, 12, stringFormat)
                Else
                    line = line.Replace("CABECALHO2-", "")
                    printFont = New Font(nomeFonte, 7, FontStyle.Regular)

                    Dim rect1 As New Rectangle(New Point(leftMargin, yPos), New Size(280, 23))
                    Dim stringF As New StringFormat(StringFormatFlags.NoClip)
                    stringF.LineAlignment = StringAlignment.Near
                    stringF.Alignment = StringAlignment.Center

                    Dim blackPen As New Pen(Color.White)
                    Dim sbrush As New SolidBrush(Color.Black)
                    ev.Graphics.DrawRectangle(blackPen, rect1)

                    yPos += printFont.GetHeight(ev.Graphics)
                    yPos += 3

                    ev.Graphics.DrawString(line, printFont, sbrush, rect1, stringF)
                End If
            ElseIf Not line.IndexOf("CABECALHO3-") < 0 Then
                If temLOGOimpressao = True Then
                    line = line.Replace("CABECALHO3-", "")
                    printFont = New Font(nomeFonte, 8, FontStyle.Regular)

                    ev.Graphics.DrawString(line, printFont, Brushes.Black, 115, 24, stringFormat)
                Else
                    line = line.Replace("CABECALHO3-", "")
                    printFont = New Font(nomeFonte, 7, FontStyle.Regular)

                    Dim rect1 As New Rectangle(New Point(leftMargin, yPos), New Size(280, 23))
                    Dim stringF As New StringFormat(StringFormatFlags.NoClip)
                    stringF.LineAlignment = StringAlignment.Near
                    stringF.Alignment = StringAlignment.Center

                    Dim blackPen As New Pen(Color.White)
                    Dim sbrush As New SolidBrush(Color.Black)
                    ev.Graphics.DrawRectangle(blackPen, rect1)

                    yPos += printFont.GetHeight(ev.Graphics)
                    yPos += 3

                    ev.Graphics.DrawString(line, printFont, sbrush, rect1, stringF)
                End If
            ElseIf Not line.IndexOf("CABECALHO4-") < 0 Then
                If temLOGOimpressao = True Then
                    line = line.Replace("CABECALHO4-", "")
                    printFont = New Font(nomeFonte, 8, FontStyle.Regular)

                    ev.Graphics.DrawString(line, printFont, Brushes.Black, 115, 36, stringFormat)
                Else
                    line = line.Replace("CABECALHO4-", "")
                    printFont = New Font(nomeFonte, 7, FontStyle.Regular)

                    Dim rect1 As New Rectangle(New Point(leftMargin, yPos), New Size(280, 23))
                    Dim stringF As New StringFormat(StringFormatFlags.NoClip)
                    stringF.LineAlignment = StringAlignment.Near
                    stringF.Alignment = StringAlignment.Center

                    Dim blackPen As New Pen(Color.White)
                    Dim sbrush As New SolidBrush(Color.Black)
                    ev.Graphics.DrawRectangle(blackPen, rect1)

                    yPos += printFont.GetHeight(ev.Graphics)
                    yPos += 3

                    ev.Graphics.DrawString(line, printFont, sbrush, rect1, stringF)
                End If
            ElseIf Not line.IndexOf("CABECALHO5-") < 0 Then
                If temLOGOimpressao = True Then
                    line = line.Replace("CABECALHO5-", "")
                    printFont = New Font(nomeFonte, 8, FontStyle.Regular)

                    ev.Graphics.DrawString(line, printFont, Brushes.Black, 115, 48, stringFormat)
                Else
                    line = line.Replace("CABECALHO5-", "")
                    printFont = New Font(nomeFonte, 7, FontStyle.Regular)

                    Dim rect1 As New Rectangle(New Point(leftMargin, yPos), New Size(280, 23))
                    Dim stringF As New StringFormat(StringFormatFlags.NoClip)
                    stringF.LineAlignment = StringAlignment.Near
                    stringF.Alignment = StringAlignment.Center

                    Dim blackPen As New Pen(Color.White)
                    Dim sbrush As New SolidBrush(Color.Black)
                    ev.Graphics.DrawRectangle(blackPen, rect1)

                    yPos += printFont.GetHeight(ev.Graphics)
                    yPos += 3

                    ev.Graphics.DrawString(line, printFont, sbrush, rect1, stringF)
                End If
            ElseIf Not line.IndexOf("CNPJIE") < 0 Then
                ' The match is on "CNPJIE" without a dash, but only "CNPJIE-" is removed, so a
                ' line containing CNPJIE without the dash is printed as is, inside the centered
                ' box.
                line = line.Replace("CNPJIE-", "")
                printFont = New Font(nomeFonte, 7, FontStyle.Regular)

                Dim rect1 As New Rectangle(New Point(leftMargin, yPos), New Size(280, 23))
                Dim stringF As New StringFormat(StringFormatFlags.NoClip)
                stringF.LineAlignment = StringAlignment.Near
                stringF.Alignment = StringAlignment.Center

                Dim blackPen As New Pen(Color.White)
                Dim sbrush As New SolidBrush(Color.Black)
                ev.Graphics.DrawRectangle(blackPen, rect1)

                yPos += printFont.GetHeight(ev.Graphics)
                yPos += 3

                ev.Graphics.DrawString(line, printFont, sbrush, rect1, stringF)
            ElseIf Not line.IndexOf("TEXTONEGRITO-") < 0 Then
                line = line.Replace("TEXTONEGRITO-", "")
                printFont = New Font(nomeFonte, 7, FontStyle.Bold)

                ' For the plain and bold text styles, yPos is advanced before drawing, and Far
                ' line alignment anchors the text's bottom on that position.
                yPos += printFont.GetHeight(ev.Graphics)

                stringFormat.LineAlignment = StringAlignment.Far

                ev.Graphics.DrawString(line, printFont, Brushes.Black, leftMargin, yPos, stringFormat)
            ElseIf Not line.IndexOf("-TOTALIZADORESRODAPE-") < 0 Then
                printFont = New Font(nomeFonte, 7, FontStyle.Regular)

                yPos += printFont.GetHeight(ev.Graphics)

                stringFormat.LineAlignment = StringAlignment.Far
                ' The line is split on dashes and only pieces 2 and 0 are drawn. For
                ' "TOTAL-TOTALIZADORESRODAPE-10,00", "10,00" goes at x=205 and "TOTAL" at the left
                ' margin.
                ev.Graphics.DrawString(line.Split("-"c)(2), printFont, Brushes.Black, 205, yPos, stringFormat)
                ev.Graphics.DrawString(line.Split("-"c)(0), printFont, Brushes.Black, leftMargin, yPos, stringFormat)
            Else
                printFont = New Font(nomeFonte, 7, FontStyle.Regular)

                yPos += printFont.GetHeight(ev.Graphics)

                stringFormat.LineAlignment = StringAlignment.Far
                ' Untagged lines are drawn left-aligned in a regular 7-point font, one font height
                ' below the previous line.
                ev.Graphics.DrawString(line, printFont, Brushes.Black, leftMargin, yPos, stringFormat)
            End If

            ' Every consumed line counts toward linesPerPage, including image and header lines
            ' that take up a different height than one text line.
            count += 1
        End While

        'If more lines exist, print another page.
        If Not line Is Nothing Then
            ' When the loop stopped on the line count, line still holds the last text read, so
            ' another page is requested. If the stream happens to end exactly there, the next page
            ' only draws the logo, if one exists, and then stops.
            ev.HasMorePages = True
        Else
            ev.HasMorePages = False
        End If

    End Sub

    ''' <summary>
    ''' Declared without a return type, so the list is returned as Object, and callers rely on late
    ''' binding to iterate it.
    ''' </summary>
    Function listaCuponsIntegrarERPWEB()

        Return listaCuponsIntegrarERPWEBPrivate()

    End Function

    Private Function listaCuponsIntegrarERPWEBPrivate()

        Dim comm As SqlClient.SqlCommand = conn.CreateCommand()

        Dim strSQL As String
        Dim Reader As SqlClient.SqlDataReader
        ' Every row in CuponsSatFiscal becomes one CFeSatFiscal. The query takes no filter, so all
        ' stored coupons are returned.
        Dim listaCupons As New List(Of CFeSatFiscal)

        strSQL = "SELECT * FROM CuponsSatFiscal"

        Try

            conn.Open()
            comm.CommandText = strSQL
            Reader = comm.ExecuteReader()

            While Reader.Read

                Dim it As New CFeSatFiscal

                it.IdRegistroLocal = Reader("IdRegistro").ToString
                it.IdOrganizacao = Reader("IdOrganizacao").ToString
                it.IdFilial = Reader("IdFilial").ToString
                it.Chave = Reader("Chave").ToString
                it.CPFCNPJ = Reader("CPFCNPJ").ToString
                it.IdCupom = Reader("Cupom").ToString
                it.CupomCriptografado = Reader("CupomCriptografado").ToString
                it.CupomDecriptografado = Reader("CupomDecriptografado").ToString
                it.DataCFeFormatada = Reader("DataCFeFormatada").ToString
                ' The send time is stamped with the current time while reading, not loaded from
                ' the table.
                it.DataHoraEnvioWebService = Date.Now()
                it.DataHoraTimeStamp = Reader("DataHoraTimeStamp").ToString
                it.DataRegistroBDLocal = Reader("DataRegistro").ToString
                it.Equipamento = Reader("Equipamento").ToString
                it.LiteralStatus = Reader("LiteralStatus").ToString
                it.NumeroSerieEquipamentoSat = Reader("NumeroSerieEquipamentoSat").ToString
                it.AssinaturaQRCodeCriptografado = Reader("QRCodeCriptografado").ToString
                it.Sessao = Reader("Sessao").ToString
                it.Status = Reader("Status").ToString
                it.ValorTotal = Reader("ValorTotal").ToString
                ' DataCupom is filled from the same DataCFeFormatada column as DataCFeFormatada.
                it.DataCupom = Reader("DataCFeFormatada").ToString
                it.NumeroCaixa = Reader("NumeroCaixa").ToString
                it.RetornoCompletoEnviaVenda = Reader("RetornoEnviaVenda").ToString

                listaCupons.Add(it)

            End While

        Catch ex As Exception
            ' Any failure while reading discards the rows already loaded, so callers get either
            ' the full set or an empty list, never a partial one.
            listaCupons.Clear()
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(ex.ToString)
        Finally
            ' conn is a shared connection field; each method opens it and closes it in Finally, so
            ' calls must not overlap on the same instance.
            conn.Close()
        End Try

        Return listaCupons

    End Function

    Public Function serializaCuponsParaIntegracao(cf As List(Of CFeSatFiscal))

        Return serializaCuponsParaIntegracaoPrivate(cf)

    End Function

    ''' <summary>
    ''' The serializer is built once per process and reused. A serializer built with a custom root
    ''' attribute is not cached by the framework, so building one per call would create new
    ''' generated code each time.
    ''' </summary>
    Private Shared serializadorCuponsXml As XmlSerializer

    Private Function serializaCuponsParaIntegracaoPrivate(cf As List(Of CFeSatFiscal))

        Dim xmlString As String
        If serializadorCuponsXml Is Nothing Then
            ' The root is renamed to CFeSatFiscal, so the list is written as a CFeSatFiscal
            ' element that wraps CFeSatFiscal items instead of the default ArrayOfCFeSatFiscal.
            serializadorCuponsXml = New XmlSerializer(GetType(List(Of CFeSatFiscal)), New XmlRootAttribute("CFeSatFiscal"))
        End If
        Dim writer As New StringWriter()

        serializadorCuponsXml.Serialize(writer, cf)

        xmlString = writer.ToString

        Return xmlString

    End Function

    Public Function enviaCuponsServidor() As Integer

        Return enviaCuponsServidorPrivate()

    End Function

    Private Function enviaCuponsServidorPrivate() As Integer

        Dim retorno As Integer
        Dim retornoWS As String = ""
        Dim cpfsCnpjRetWS As New List(Of CFeSatFiscal)

        ' An empty result, whether there are no rows or a read failed, skips the loop, and the
        ' method returns 0.
        cpfsCnpjRetWS = listaCuponsIntegrarERPWEB()

        For Each itemSAT As CFeSatFiscal In cpfsCnpjRetWS

            ' Each coupon is sent alone, wrapped in a one-item list, so one rejection does not
            ' block the others.
            Dim serialize As New List(Of CFeSatFiscal)
            serialize.Add(itemSAT)
            Dim cpfsCnpjStr As String = serializaCuponsParaIntegracao(serialize)

            Dim cliRSWeb As New ServiceReferenceCFE.cfeSoapClient
            ' Configuration is reloaded and a new SOAP client is created for every coupon, which
            ' supplies the web service user and password.
            Dim it As configSistemaPDVSelleRioEvviVo = New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC()

            ' NumeroCaixa is held as text and converted with CInt, so a non-numeric value throws
            ' here and ends the whole loop.
            retornoWS = cliRSWeb.incluiCupons(itemSAT.IdOrganizacao, itemSAT.IdFilial, it.UsuarioWS, it.SenhaWS, cpfsCnpjStr, CInt(itemSAT.NumeroCaixa), itemSAT.RetornoCompletoEnviaVenda)
            cliRSWeb.Close()
            ' A numeric reply means the service accepted the call; any other text is treated as an
            ' error message and logged.
            If IsNumeric(retornoWS) Then
                'remove o cupom já sincronizado com o WS
                If retornoWS > 0 Then
                    ' The numeric reply is passed as the IdRegistro value to match, together with
                    ' the coupon number. A reply of zero or less leaves the row in place, and it
                    ' is sent again on the next run.
                    deletaCupomSatTransmitidoWS(itemSAT.IdCupom, CInt(retornoWS))
                    retorno = 1
                End If
            Else
                ' The result keeps the last outcome assigned: 1 after an accepted coupon and -1
                ' after a non-numeric reply, whichever happened later in the loop.
                retorno = -1
                configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO SINCRONIZAR SAT COM O WS: " & vbCrLf & retornoWS)
            End If

        Next

        Return retorno

    End Function

    ''' <summary>
    ''' Deletes one row matched on both IdRegistro and Cupom. It returns the number of rows deleted,
    ''' or -1 on error, and the caller ignores this value.
    ''' </summary>
    Private Function deletaCupomSatTransmitidoWS(idCupom As Integer, idRegistroLocal As Integer) As Integer

        Dim comm As SqlClient.SqlCommand = conn.CreateCommand()

        comm.Parameters.AddWithValue("@idRegistroLocal", idRegistroLocal)
        comm.Parameters.AddWithValue("@Cupom", idCupom)

        Dim numRecordsAffected As Integer
        Dim strSQL As String = "DELETE FROM CuponsSatFiscal WHERE IdRegistro =@idRegistroLocal AND Cupom =@Cupom"

        Try

            conn.Open()
            comm.CommandText = strSQL

            numRecordsAffected = comm.ExecuteNonQuery()

        Catch ex As Exception
            numRecordsAffected = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(ex.ToString)
        Finally
            conn.Close()
        End Try

        Return numRecordsAffected

    End Function

    Public Function cancelaCupomFiscalSAT(idCupom As Integer, chave As String, numeroCaixa As Integer, cpfcnpjDestino As String, totalCupom As String) As String

        Return cancelaCupomFiscalSATPrivate(idCupom, chave, numeroCaixa, cpfcnpjDestino, totalCupom)

    End Function

    ''' <summary>
    ''' Returns "1" on success and the raw SAT reply on a SAT error, because the Integer 1 is
    ''' converted to the String return type. It returns an empty string when no XML was built.
    ''' </summary>
    Private Function cancelaCupomFiscalSATPrivate(idCupom As Integer, chave As String, numeroCaixa As Integer, cpfcnpjDestino As String, totalCupom As String) As String

        Dim retorno As String = ""
        Dim xmlCancelamento As String = geraXmlCancelamento(chave, numeroCaixa, cpfcnpjDestino, totalCupom)

        If xmlCancelamento <> "" Then

            ' A new session number is generated for every cancellation attempt and converted to
            ' Integer before sending.
            Dim retornoCancelamento As String = enviaCancelamentoPrivate(idCupom, CInt(New configSistemaPDVSelleRioEvviVo().geraNumeroSessaoSatFiscal()), chave, xmlCancelamento, numeroCaixa)

            ' Only replies whose first four characters are "OKOK" are treated as successful.
            If Mid(retornoCancelamento, 1, 4) = "OKOK" Then

                ' The reply is pipe-separated: field 6 holds the cancelled coupon XML in Base64,
                ' decoded as UTF-8, and field 11 is passed straight to the slip printer. A shorter
                ' reply throws an IndexOutOfRangeException here.
                Dim base64 As String = retornoCancelamento.Split("|"c)(6)
                Dim b As Byte() = Convert.FromBase64String(base64)
                Dim cupomCancelado As String = System.Text.Encoding.UTF8.GetString(b)
                imprimeExtratoCancelamento(CStr(idCupom), cupomCancelado, retornoCancelamento.Split("|"c)(11))
                retorno = 1
            Else
                'ERRO: algum problema com o SAT Fiscal, retorna a mensagem
                retorno = retornoCancelamento
            End If

        End If

        Return retorno

    End Function

    ''' <summary>
    ''' Builds the CFeCanc request: the key of the coupon being cancelled, the software house
    ''' identification, the till number, the buyer's document and empty emit and total elements. It
    ''' returns the document's outer XML as text.
    ''' </summary>
    Private Function geraXmlCancelamento(chave As String, numeroCaixa As Integer, cpfcnpjDestino As String, totalCupom As String) As String

        Dim xmlDocCancelamento As New XmlDocument

        Dim rootCFeCanc As XmlElement = xmlDocCancelamento.CreateElement("CFeCanc")
        xmlDocCancelamento.AppendChild(rootCFeCanc)

        'infCFe
        Dim infCFe As XmlElement = xmlDocCancelamento.CreateElement("infCFe")
        rootCFeCanc.AppendChild(infCFe)
        ' The coupon key goes in the chCanc attribute of infCFe rather than in a child element.
        infCFe.Attributes.Append(xmlDocCancelamento.CreateAttribute("chCanc")).InnerText = chave

        Dim ide As XmlElement = xmlDocCancelamento.CreateElement("ide")
        infCFe.AppendChild(ide)
        ide.AppendChild(xmlDocCancelamento.CreateElement("CNPJ")).InnerText = Me.SatFiscalCNPJSoftwareHouse
        ide.AppendChild(xmlDocCancelamento.CreateElement("signAC")).InnerText = Me.SatFiscalSignACSoftwareHouse
        ' The till number is padded to three digits, so 7 becomes "007".
        ide.AppendChild(xmlDocCancelamento.CreateElement("numeroCaixa")).InnerText = numeroCaixa.ToString("000")

        Dim emit As XmlElement = xmlDocCancelamento.CreateElement("emit")
        infCFe.AppendChild(emit)

        Dim dest As XmlElement = xmlDocCancelamento.CreateElement("dest")
        infCFe.AppendChild(dest)
        ' Only the digit count decides the tag: "123.456.789-01" has 11 digits and becomes CPF,
        ' but the text is written as given, with its punctuation.
        If configSistemaPDVSelleRioEvviVo.ExtractNumbers(cpfcnpjDestino).Length = 11 Then 'CPF
            dest.AppendChild(xmlDocCancelamento.CreateElement("CPF")).InnerText = cpfcnpjDestino
        ElseIf cpfcnpjDestino <> "" Then 'CNPJ
            ' Any other non-empty value, whatever its length, is written as CNPJ; an empty value
            ' leaves dest without children.
            dest.AppendChild(xmlDocCancelamento.CreateElement("CNPJ")).InnerText = cpfcnpjDestino
        End If

        ' total is appended with no children, so the cancellation carries no amounts; the
        ' totalCupom parameter is not written into the document.
        Dim total As XmlElement = xmlDocCancelamento.CreateElement("total")
        infCFe.AppendChild(total)

        Return xmlDocCancelamento.OuterXml

    End Function

End Class
