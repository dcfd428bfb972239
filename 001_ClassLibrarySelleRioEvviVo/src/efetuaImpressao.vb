' Prints a text on a named printer one line at a time, using a marker inside each line to choose
' the font, the spacing, and whether the line sits in a box. efetuaImpressaoTermicaPrivate wraps
' the text in a StreamReader kept in the streamToPrint field, attaches pd_PrintPage to the
' PrintPage event and starts the job. pd_PrintPage reads from that shared reader on every page
' until the page budget runs out, then requests another page. Because the reader and printFont are
' fields, one instance should run only one print at a time.
Imports System.IO
Imports System.Drawing.Printing
Imports BarcodeLib

Public Class efetuaImpressao


    ''' <summary>
    ''' Shared by the print method and the page handler, so each PrintPage call continues reading
    ''' where the previous page stopped.
    ''' </summary>
    Dim streamToPrint As System.IO.StreamReader
    ''' <summary>
    ''' Replaced by a new font for each line and disposed after that line is drawn, so it holds no
    ''' usable font between lines.
    ''' </summary>
    Dim printFont As Font


    ''' <summary>
    ''' Returns 1 when no exception is raised and -1 when one is; the return type is left as Object.
    ''' </summary>
    Public Function efetuaImpressaoTermica(texto As String, nomeImpressora As String)
        Return efetuaImpressaoTermicaPrivate(texto, nomeImpressora)
    End Function
    Public Function efetuaImpressaoTermicaPrivate(texto As String, nomeImpressora As String)
        Dim c As New configSistemaPDVSelleRioEvviVo
        Dim dadosImpressora As configSistemaPDVSelleRioEvviVo = c.listaConfiguracoesMC()

        Dim resultado = 0
        ' StreamReader reads UTF-8 by default, so the characters of texto come back unchanged line
        ' by line.
        Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(texto)
        Dim mstream As New System.IO.MemoryStream(data)

        ' Must be assigned before Print, because pd_PrintPage reads from this field and not from a
        ' parameter.
        streamToPrint = New StreamReader(mstream)

        Dim pd = New PrintDocument
        pd.PrinterSettings.PrinterName = nomeImpressora
        ' Replaces the default controller, which shows a printing status dialog, so the job runs
        ' without one.
        pd.PrintController = New StandardPrintController
        ' PaperSize measures in hundredths of an inch, so this custom size is 0.8 inch wide and
        ' has a height of 0.
        pd.PrinterSettings.DefaultPageSettings.PaperSize = New PaperSize("TICKET", 80, 0)

        ' Print raises PrintPage once per page and keeps raising it while the handler sets
        ' HasMorePages to True.
        AddHandler pd.PrintPage, AddressOf pd_PrintPage

        Try

            ' When the printer name does not resolve to a valid printer, Print is skipped and
            ' resultado still becomes 1 below.
            If pd.PrinterSettings.IsValid Then
                pd.Print()
            End If
            resultado = 1


        Catch ex As Exception
            ' Covers failures thrown by Print and by pd_PrintPage alike, because Print runs the
            ' page handler on this thread.
            resultado = -1
        Finally
            pd.Dispose()
            ' Safe to dispose here only because Print has returned and no further PrintPage calls
            ' can read the reader.
            streamToPrint.Dispose()
        End Try
        Return resultado

    End Function
    ''' <summary>
    ''' Draws one page. Each line is matched against the markers in order, and the first branch that
    ''' matches sets the font and moves yPos. Plain lines are then drawn at the left margin,
    ''' vertically centered on yPos, while boxed lines are drawn inside retangulo. yPos and count
    ''' start at 0 on every page.
    ''' </summary>
    Private Sub pd_PrintPage(sender As Object, ev As PrintPageEventArgs)
        Dim x As New configSistemaPDVSelleRioEvviVo

        Dim mc As configSistemaPDVSelleRioEvviVo = x.listaConfiguracoesMC

        ' This font exists only to size linesPerPage and is disposed right after; each line
        ' creates its own font.
        printFont = New Font("Courier New", 9)

        Dim linesPerPage As Single = 0
        Dim yPos As Single = 0
        Dim count As Integer = 0

        ' The horizontal position is fixed at 1 and ignores MarginBounds.Left; boxed lines use
        ' their own x of 0, 2 or 20.
        Dim leftMargin As Single = 1
        Dim topMargin As Single = 1

        ' Kept outside the loop so the page-break test after the loop can tell whether the text
        ' ran out.
        Dim line As String = Nothing


        ' Définir quelques informations correspondant aux imprimante
        ' le nombre de lignes par page
        linesPerPage = ev.MarginBounds.Height / printFont.GetHeight(ev.Graphics)
        printFont.Dispose()

        ' On imprime tant qu'il y a des lignes du fichier à imprimer
        ' et tant que l'on ne dépasse pas la zone imprimable

        Dim retangulo As Rectangle

        ' The page break counts lines and also stops once yPos reaches the margin height.
        ' linesPerPage comes from the 9 pt font, but
        ' larger fonts, the logo and the extra gaps use more space. For example, a margin height
        ' of 1000 and a font height of 15 give 66.7, so up to 67 lines print per page.
        While count < linesPerPage AndAlso yPos < ev.MarginBounds.Height

            ' Continues in the same stream as the previous page, because streamToPrint is a field.
            line = streamToPrint.ReadLine()
            ' Nothing means the text is exhausted, so the page ends and HasMorePages becomes
            ' False.
            If line Is Nothing Then

                Exit While
            End If


            'Utilizando identificador personalizado, no exemplo: COR_AZUL- com um traço, para não existir nas regras da impressora
            Dim mudoucor As Boolean = False
            ' Only the ADICI- branch changes this to LEFT, and only the boxed drawing path reads
            ' it.
            Dim alignValue As String = "CENTER"
            ' IndexOf finds a marker anywhere in the line and Replace removes every occurrence of
            ' it. Only the first branch whose marker matches runs.
            If line.IndexOf("NOMEFANTASIATT-") >= 0 Then

                ' The logo is looked up under the application base directory; when it is missing,
                ' only the boxed title is printed.
                Dim nomeimg As String = AppDomain.CurrentDomain.BaseDirectory + "logo\logo.jpg"
                Dim linhasLogo As Integer = 2

                If File.Exists(nomeimg) Then

                    Using img As Image = Image.FromFile(nomeimg)

                        ' The logo is drawn 300 by 165 units, and yPos then moves 171, leaving a
                        ' 6-unit gap above the title box.
                        ev.Graphics.DrawImage(img, 2, yPos, 300, 165)
                        yPos += 171
                    End Using

                End If
                line = line.Replace("NOMEFANTASIATT-", "")
                printFont = New Font("Arial", 16)
                ' The box is placed at the current yPos before the font height is added. yPos is a
                ' Single, so passing it to Point rounds it to a whole unit.
                retangulo = New Rectangle(New Point(2, yPos), New Size(283, 24))

                Dim formatoTexto As New StringFormat(StringFormatFlags.NoClip)
                formatoTexto.LineAlignment = StringAlignment.Near
                formatoTexto.Alignment = StringAlignment.Center

                Dim borderPen As Pen = Pens.Black
                Dim fontBrush As Brush = Brushes.Black

                ev.Graphics.DrawRectangle(borderPen, retangulo)
                formatoTexto.Dispose()

                ' Moving yPos after building the box puts the next line below the title.
                yPos += printFont.GetHeight(ev.Graphics)
                mudoucor = True

            ElseIf line.IndexOf("TELEFONEDELIVERY-") >= 0 Then
                line = line.Replace("TELEFONEDELIVERY-", "")
                printFont = New Font("Courier New", 13, FontStyle.Bold)
                ' A white outline keeps the boxed, centered layout without a visible border on
                ' white paper.
                Dim borderPen As Pen = Pens.White
                retangulo = New Rectangle(New Point(0, yPos), New Size(283, 24))
                ev.Graphics.DrawRectangle(borderPen, retangulo)
                mudoucor = True

                yPos += printFont.GetHeight(ev.Graphics)
                ' The extra 3 units separate this boxed line from the one that follows.
                yPos += 3


            ElseIf line.IndexOf("NUMEROCOMANDAAUTOMATICA-") >= 0 Then
                line = line.Replace("NUMEROCOMANDAAUTOMATICA-", "")
                printFont = New Font("Courier New", 13, FontStyle.Bold)
                Dim borderPen As Pen = Pens.Black
                retangulo = New Rectangle(New Point(2, yPos), New Size(283, 24))
                ev.Graphics.DrawRectangle(borderPen, retangulo)
                mudoucor = True

                yPos += printFont.GetHeight(ev.Graphics)
                yPos += 3


            ElseIf line.IndexOf("NUMERODELIVERY-") >= 0 Then
                line = line.Replace("NUMERODELIVERY-", "")
                printFont = New Font("Courier New", 13, FontStyle.Bold)
                Dim borderPen As Pen = Pens.Black
                retangulo = New Rectangle(New Point(2, yPos), New Size(283, 24))
                ev.Graphics.DrawRectangle(borderPen, retangulo)
                mudoucor = True

                yPos += printFont.GetHeight(ev.Graphics)
                yPos += 3

            ElseIf line.IndexOf("NUMERODELIVERYTERCEIRO-") >= 0 Then
                line = line.Replace("NUMERODELIVERYTERCEIRO-", "")
                ' A 20-point font is taller than the 24-unit box, but the NoClip flag used in the
                ' boxed drawing lets the text overflow it.
                printFont = New Font("Courier New", 20, FontStyle.Bold)
                Dim borderPen As Pen = Pens.Black
                retangulo = New Rectangle(New Point(2, yPos), New Size(283, 24))
                ev.Graphics.DrawRectangle(borderPen, retangulo)
                mudoucor = True

                yPos += printFont.GetHeight(ev.Graphics)
                yPos += 3

            ElseIf line.IndexOf("TOTALPEDIDO-") >= 0 Then
                line = line.Replace("TOTALPEDIDO-", "")
                ' This line and the similar markers below are not boxed; they only change the font
                ' and spacing of a plain left-margin line.
                printFont = New Font("Courier New", 13, FontStyle.Bold)
                yPos += printFont.GetHeight(ev.Graphics)
                yPos += 3

            ElseIf line.IndexOf("VALORRECEBER-") >= 0 Then
                line = line.Replace("VALORRECEBER-", "")
                printFont = New Font("Courier New", 13, FontStyle.Bold)
                yPos += printFont.GetHeight(ev.Graphics)
                yPos += 3

            ElseIf line.IndexOf("TROCORECEBER-") >= 0 Then
                line = line.Replace("TROCORECEBER-", "")
                printFont = New Font("Courier New", 13, FontStyle.Bold)
                yPos += printFont.GetHeight(ev.Graphics)
                yPos += 3

            ElseIf line.IndexOf("NOMEITEM-") >= 0 Then
                line = line.Replace("NOMEITEM-", "")
                printFont = New Font("Courier New", 13, FontStyle.Bold)
                yPos += printFont.GetHeight(ev.Graphics)
                ' Subtracting 2 after the advance raises this line and every later one, so item
                ' names sit closer to the line above.
                yPos -= 2

            ElseIf line.IndexOf("TIPORRETIRA") >= 0 Then
                ' This marker and NRIPEDIDO have no trailing dash, unlike the other markers.
                line = line.Replace("TIPORRETIRA", "")
                printFont = New Font("Courier New", 12, FontStyle.Bold)
                yPos += printFont.GetHeight(ev.Graphics)
                yPos += 3

            ElseIf line.IndexOf("NRIPEDIDO") >= 0 Then
                line = line.Replace("NRIPEDIDO", "")
                printFont = New Font("Courier New", 12, FontStyle.Bold)
                yPos += printFont.GetHeight(ev.Graphics)
                yPos += 3

            ElseIf line.IndexOf("PAGTODELIVERY-") >= 0 Then
                line = line.Replace("PAGTODELIVERY-", "")
                printFont = New Font("Courier New", 13, FontStyle.Bold)
                ' No extra gap is added after this marker or the next three, only the font height.
                yPos += printFont.GetHeight(ev.Graphics)
            ElseIf line.IndexOf("FONEUMDELIVERY-") >= 0 Then
                line = line.Replace("FONEUMDELIVERY-", "")
                printFont = New Font("Courier New", 13, FontStyle.Bold)
                yPos += printFont.GetHeight(ev.Graphics)
            ElseIf line.IndexOf("FONECLIENTEDELIVERY-") >= 0 Then
                line = line.Replace("FONECLIENTEDELIVERY-", "")
                printFont = New Font("Courier New", 14, FontStyle.Bold)
                yPos += printFont.GetHeight(ev.Graphics)
            ElseIf line.IndexOf("NOMECLIENTEDELIVERY-") >= 0 Then
                line = line.Replace("NOMECLIENTEDELIVERY-", "")
                printFont = New Font("Courier New", 16, FontStyle.Bold)
                yPos += printFont.GetHeight(ev.Graphics)

            ElseIf line.IndexOf("ENTREGAPROGRAMADA-") >= 0 Then
                line = line.Replace("ENTREGAPROGRAMADA-", "")
                printFont = New Font("Courier New", 16, FontStyle.Bold)
                Dim borderPen As Pen = Pens.White
                retangulo = New Rectangle(New Point(0, yPos), New Size(283, 24))
                ev.Graphics.DrawRectangle(borderPen, retangulo)
                mudoucor = True

                yPos += printFont.GetHeight(ev.Graphics)
                yPos += 3

            ElseIf line.IndexOf("NUMEROMC-") >= 0 Then
                line = line.Replace("NUMEROMC-", "")
                printFont = New Font("Courier New", 13, FontStyle.Bold)
                yPos += printFont.GetHeight(ev.Graphics)
                yPos += 3

            ElseIf line.IndexOf("NUMEROFECHAMENTOMC-") >= 0 Then
                line = line.Replace("NUMEROFECHAMENTOMC-", "")
                printFont = New Font("Courier New", 12, FontStyle.Bold)
                yPos += printFont.GetHeight(ev.Graphics)
                yPos += 3

            ElseIf line.IndexOf("CODIGOITEMMC-") >= 0 Then
                line = line.Replace("CODIGOITEMMC-", "")
                printFont = New Font("Courier New", 13, FontStyle.Bold)
                yPos += printFont.GetHeight(ev.Graphics)
                yPos += 3

            ElseIf line.IndexOf("QTDMC-") >= 0 Then
                line = line.Replace("QTDMC-", "")
                printFont = New Font("Courier New", 13, FontStyle.Bold)
                yPos += printFont.GetHeight(ev.Graphics)
                yPos += 3

            ElseIf line.IndexOf("TOTALFECHAMENTOMC-") >= 0 Then
                line = line.Replace("TOTALFECHAMENTOMC-", "")
                printFont = New Font("Courier New", 13, FontStyle.Bold)
                yPos += printFont.GetHeight(ev.Graphics)
                yPos += 3


            ElseIf line.IndexOf("NOMEITEMMC-") >= 0 Then
                line = line.Replace("NOMEITEMMC-", "")
                printFont = New Font("Courier New", 13, FontStyle.Bold)
                yPos += printFont.GetHeight(ev.Graphics)
                yPos += 3

            ElseIf line.IndexOf("ADICI-") >= 0 Then
                line = line.Replace("ADICI-", "")
                printFont = New Font("Courier New", 10, FontStyle.Bold)
                yPos += printFont.GetHeight(ev.Graphics)

                'Rodar rectangle para fundo branco se o cliente que for *

                retangulo = New Rectangle(New Point(20, yPos), New Size(280, 24))
                Dim borderPen As Pen = Pens.White
                ev.Graphics.DrawRectangle(borderPen, retangulo)
                mudoucor = True
                ' With LEFT, Alignment keeps its Near default, so the text starts at the left edge
                ' of the box instead of being centered.
                alignValue = "LEFT"

            ElseIf line.IndexOf("TOTALRELVENDAS-") >= 0 Then
                line = line.Replace("TOTALRELVENDAS-", "")
                printFont = New Font("Courier New", 13, FontStyle.Bold)
                yPos += printFont.GetHeight(ev.Graphics)
                yPos += 3
            ElseIf line.IndexOf("ATIVAEXCLUIDAMC-") >= 0 Then
                line = line.Replace("ATIVAEXCLUIDAMC-", "")
                printFont = New Font("Courier New", 13, FontStyle.Bold)

                ' Here yPos is advanced before the box is placed. If yPos is 100 and GetHeight
                ' returns 21, this box starts at 121, whereas a TELEFONEDELIVERY- box would start
                ' at 100.
                yPos += printFont.GetHeight(ev.Graphics)

                Dim borderPen As Pen = Pens.Black
                retangulo = New Rectangle(New Point(2, yPos), New Size(283, 24))
                ev.Graphics.DrawRectangle(borderPen, retangulo)
                mudoucor = True
            ElseIf line.IndexOf("TITULOFECHAMENTODIATERMICA-") >= 0 Then
                line = line.Replace("TITULOFECHAMENTODIATERMICA-", "")
                printFont = New Font("Courier New", 13, FontStyle.Bold)

                yPos += printFont.GetHeight(ev.Graphics)

                Dim borderPen As Pen = Pens.Black
                retangulo = New Rectangle(New Point(2, yPos), New Size(283, 24))
                ev.Graphics.DrawRectangle(borderPen, retangulo)
                mudoucor = True

            ElseIf line.IndexOf("TEXTOVALORFECHAMENTODIA-") >= 0 Then
                line = line.Replace("TEXTOVALORFECHAMENTODIA-", "")
                printFont = New Font("Courier New", 13, FontStyle.Bold)
                yPos += printFont.GetHeight(ev.Graphics)
                yPos += 3

            ElseIf line.IndexOf("TOTALDIAFECHAMENTOFIN-") >= 0 Then
                line = line.Replace("TOTALDIAFECHAMENTOFIN-", "")
                printFont = New Font("Courier New", 13, FontStyle.Bold)

                yPos += printFont.GetHeight(ev.Graphics)

                Dim borderPen As Pen = Pens.Black
                retangulo = New Rectangle(New Point(2, yPos), New Size(283, 24))
                ev.Graphics.DrawRectangle(borderPen, retangulo)
                mudoucor = True

            ElseIf line.IndexOf("DATADIAFECH-") >= 0 Then
                line = line.Replace("DATADIAFECH-", "")
                printFont = New Font("Courier New", 13, FontStyle.Bold)

                yPos += printFont.GetHeight(ev.Graphics)

                Dim borderPen As Pen = Pens.Black
                retangulo = New Rectangle(New Point(2, yPos), New Size(283, 24))
                ev.Graphics.DrawRectangle(borderPen, retangulo)
                mudoucor = True

            ElseIf line.IndexOf("TITULOTAXASERVICO-") >= 0 Then
                line = line.Replace("TITULOTAXASERVICO-", "")
                printFont = New Font("Courier New", 13, FontStyle.Bold)

                yPos += printFont.GetHeight(ev.Graphics)

                Dim borderPen As Pen = Pens.Black
                retangulo = New Rectangle(New Point(2, yPos), New Size(283, 24))
                ev.Graphics.DrawRectangle(borderPen, retangulo)
                mudoucor = True

            ElseIf line.IndexOf("MCDLTAX-") >= 0 Then
                line = line.Replace("MCDLTAX-", "")
                printFont = New Font("Courier New", 11, FontStyle.Bold)

                yPos += printFont.GetHeight(ev.Graphics)

                Dim borderPen As Pen = Pens.White
                retangulo = New Rectangle(New Point(2, yPos), New Size(283, 24))
                ev.Graphics.DrawRectangle(borderPen, retangulo)
                mudoucor = True

            ElseIf line.IndexOf("TOTALTAXAREL-") >= 0 Then
                line = line.Replace("TOTALTAXAREL-", "")
                printFont = New Font("Courier New", 13, FontStyle.Bold)

                yPos += printFont.GetHeight(ev.Graphics)

                Dim borderPen As Pen = Pens.Black
                retangulo = New Rectangle(New Point(2, yPos), New Size(283, 24))
                ev.Graphics.DrawRectangle(borderPen, retangulo)
                mudoucor = True

            ElseIf line.IndexOf("POWERBY-") >= 0 Then
                line = line.Replace("POWERBY-", "")
                printFont = New Font("Courier New", 8, FontStyle.Bold)
                yPos += printFont.GetHeight(ev.Graphics)

            ElseIf line.IndexOf("FORMATONEGRITO_FONT_12-") >= 0 Then
                line = line.Replace("FORMATONEGRITO_FONT_12-", "")
                printFont = New Font("Courier New", 12, FontStyle.Bold)
                yPos += printFont.GetHeight(ev.Graphics)
                yPos += 3

            Else

                ' Unmarked lines get 9-point bold Courier and no extra gap.
                printFont = New Font("Courier New", 9, FontStyle.Bold)
                yPos += printFont.GetHeight(ev.Graphics)
            End If


            ' Every branch that sets mudoucor also assigns retangulo, so this path always draws
            ' into the box built for the current line.
            If mudoucor Then
                Dim formatoTexto As New StringFormat(StringFormatFlags.NoClip)
                formatoTexto.LineAlignment = StringAlignment.Near

                If alignValue = "CENTER" Then
                    formatoTexto.Alignment = StringAlignment.Center
                End If

                Dim fontBrush As Brush = Brushes.Black

                ' The text is top-aligned in the box and centered horizontally unless alignValue
                ' is LEFT.
                ev.Graphics.DrawString(line, printFont, fontBrush, retangulo, formatoTexto)
                formatoTexto.Dispose()
            Else
                Dim formatoTexto As New StringFormat()
                ' Vertical centering places the text's middle on yPos, after yPos has already been
                ' moved by this line's font height.
                formatoTexto.LineAlignment = StringAlignment.Center
                ev.Graphics.DrawString(line, printFont, Brushes.Black, leftMargin, yPos, formatoTexto)
                formatoTexto.Dispose()
            End If


            ' Each line's font is released here, so the loop creates one font and disposes one
            ' font per line.
            printFont.Dispose()
            ' count measures lines, not height, so taller fonts use up the page faster than
            ' linesPerPage alone predicts.
            count += 1
        End While


        ' If more lines exist, print another page.
        If line IsNot Nothing AndAlso streamToPrint.Peek() >= 0 Then
            ' line is not Nothing only when the line budget or the page height ran out. The next
            ' call resumes reading the same stream with yPos back at 0. Peek checks that text is
            ' left, so no page without lines is requested.
            ev.HasMorePages = True
        Else
            ' Reached when ReadLine returned Nothing or nothing is left to Peek, so Print returns
            ' and the caller disposes the reader.
            ev.HasMorePages = False
        End If
    End Sub
End Class
