' Sends a sale's CF-e XML to a SAT device through the maker library chosen by
' NomeImpressoraFiscal, then keeps the coupon when the reply's status field is 06000.
' enviaVendaSAT builds the XML with geraXml, saves a copy before and after sending, and passes it
' to enviaDadosVendaPrivate with a fresh session number. The SAT reply is a "|"-separated string
' read by position: field 0 is the session, 1 the status code, 3 the message, 6 the Base64 coupon
' XML, 8 the key and 11 the QR code signature. An authorised coupon is saved as files under the
' application base directory, written to CuponsSatFiscal and cupomEmite, and printed. Errors after
' authorisation are only logged, so the caller still gets "OK".
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports BarcodeLib

Partial Public Class CFeSatFiscal
    Inherits acessaDadosBD

    ''' <summary>
    ''' Inserts one CuponsSatFiscal row for a SAT reply and returns ExecuteNonQuery's row count, or
    ''' -1 after logging a database error. The caller in this file only calls it once status 06000
    ''' is confirmed. In that branch, every column comes from the decoded CF-e and the reply. XML or
    ''' parse errors raised before the Try block go to the caller.
    ''' </summary>
    Private Function gravaRetornoEnviaVenda(tipo As String, cupomCriptografado As String, cupomDecritografado As String, retornoCompleto As String, idPedidoDelivery As Integer,
                                                idControleMesa As Integer, idGerente As Integer) As Integer
        ' Supplies the organisation, branch and till number written to the last three columns.
        Dim objConfiguracao = New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC()
        Dim sqlComm As SqlClient.SqlCommand

        Dim sql As String

        sqlComm = conn.CreateCommand

        sql = "INSERT INTO CuponsSatFiscal (Cupom, Sessao, Status, LiteralStatus, CupomCriptografado, Chave, ValorTotal, CPFCNPJ, Equipamento, NumeroSerieEquipamentoSat, CupomDecriptografado, DataHoraTimeStamp, DataRegistro, DataCFeFormatada, QRCodeCriptografado, RetornoEnviaVenda, IdOrganizacao, IdFilial, NumeroCaixa)values("
        sql += "@Cupom, @Sessao, @Status, @LiteralStatus, @CupomCriptografado, @Chave, @ValorTotal, @CPFCNPJ, @Equipamento, @NumeroSerieEquipamentoSat, @CupomDecriptografado, @DataHoraTimeStamp, @DataRegistro, @DataCFeFormatada, @QRCodeCriptografado, @RetornoEnviaVenda, @IdOrganizacao, @IdFilial, @NumeroCaixa)"

        ' Field 1 of the reply is the status code; 06000 is the same authorised code that
        ' enviaVendaSATPrivate tests.
        If retornoCompleto.Split("|")(1) = "06000" Then
            Dim Cfe As New XmlDocument

            Cfe.LoadXml(cupomDecritografado)

            sqlComm.Parameters.AddWithValue("@Cupom", Cfe.SelectSingleNode("/CFe/infCFe/ide/nCFe").InnerText)
            sqlComm.Parameters.AddWithValue("@Sessao", retornoCompleto.Split("|")(0))
            sqlComm.Parameters.AddWithValue("@Status", retornoCompleto.Split("|")(1))
            sqlComm.Parameters.AddWithValue("@LiteralStatus", retornoCompleto.Split("|")(3))
            sqlComm.Parameters.AddWithValue("@CupomCriptografado", cupomCriptografado)

            ' dEmi and hEmi are joined with no separator, giving yyyyMMdd followed by HHmmss, as
            ' the Mid positions below also assume.
            Dim DataHoraTimeStamp = Cfe.SelectSingleNode("CFe/infCFe/ide/dEmi").InnerText + Cfe.SelectSingleNode("CFe/infCFe/ide/hEmi").InnerText

            ' The key is the Id attribute of the first infCFe element, not a child node.
            Dim Chave = Cfe.GetElementsByTagName("infCFe").Item(0).Attributes("Id").InnerText
            Dim CPFCNPJ As String

            Dim _total As Double = 0

            CPFCNPJ = ""
            ' CNPJ wins when the dest element has both. With no dest, or neither child, an empty
            ' string is stored.
            If Cfe.GetElementsByTagName("dest").Count > 0 Then
                If Cfe.GetElementsByTagName("dest").Item(0)("CNPJ") IsNot Nothing Then
                    CPFCNPJ = Cfe.GetElementsByTagName("dest")(0)("CNPJ").InnerText
                ElseIf Cfe.GetElementsByTagName("dest").Item(0)("CPF") IsNot Nothing Then
                    CPFCNPJ = Cfe.GetElementsByTagName("dest")(0)("CPF").InnerText
                End If
            End If

            ' vCFe is parsed with two decimals. The same value goes to both ValorTotal and
            ' insereEmissaoCupom, so the two records agree.
            _total = configSistemaPDVSelleRioEvviVo.formataDoubleToDecimalPTBR(Cfe.GetElementsByTagName("total")(0)("vCFe").InnerText, 2)

            sqlComm.Parameters.AddWithValue("@Chave", Chave)
            sqlComm.Parameters.AddWithValue("@ValorTotal", _total)
            sqlComm.Parameters.AddWithValue("@CPFCNPJ", CPFCNPJ)
            sqlComm.Parameters.AddWithValue("@Equipamento", Me.NomeImpressoraFiscal)
            sqlComm.Parameters.AddWithValue("@NumeroSerieEquipamentoSat", Me.SatFiscalNumeroSerieEquipamento)
            sqlComm.Parameters.AddWithValue("@CupomDecriptografado", cupomDecritografado)
            sqlComm.Parameters.AddWithValue("@DataHoraTimeStamp", DataHoraTimeStamp)
            sqlComm.Parameters.AddWithValue("@DataRegistro", DateTime.Now)

            Dim _dataCFe = Cfe.SelectSingleNode("/CFe/infCFe/ide/dEmi").InnerText
            Dim _horaCFe = Cfe.SelectSingleNode("/CFe/infCFe/ide/hEmi").InnerText

            ' Rearranges yyyyMMdd into dd/MM/yyyy by 1-based positions: chars 7-8 are the day, 5-6
            ' the month, 1-4 the year. HHmmss becomes HH:mm:ss the same way.
            Dim dataCfeFormatada = Mid(_dataCFe, 7, 2) + "/" + Mid(_dataCFe, 5, 2) + "/" + Mid(_dataCFe, 1, 4)
            Dim horaCFeFormatada = Mid(_horaCFe, 1, 2) + ":" + Mid(_horaCFe, 3, 2) + ":" + Mid(_horaCFe, 5, 2)

            sqlComm.Parameters.AddWithValue("@DataCFeFormatada", dataCfeFormatada + " " + horaCFeFormatada)

            ' Field 11 holds the QR code signature that is also passed to imprimeExtratoVenda.
            sqlComm.Parameters.AddWithValue("@QRCodeCriptografado", retornoCompleto.Split("|")(11))
            Dim qrCodeBytes = Convert.FromBase64String(retornoCompleto.Split("|")(11))
            sqlComm.Parameters.AddWithValue("@RetornoEnviaVenda", retornoCompleto)

            sqlComm.Parameters.AddWithValue("@IdOrganizacao", objConfiguracao.IdOrganizacao)
            sqlComm.Parameters.AddWithValue("@IdFilial", objConfiguracao.IdFilial)
            sqlComm.Parameters.AddWithValue("@NumeroCaixa", objConfiguracao.NumeroCaixa)

            ' The emission record is written before this insert runs, so it exists even when the
            ' CuponsSatFiscal insert later fails.
            Dim objEmiteCupom As New cupomEmite

            objEmiteCupom.IdPedido = idPedidoDelivery
            objEmiteCupom.DataEmissao = DateTime.Now
            ' nCFe must parse as an Int32; if it does not, Convert throws out of this method
            ' before the Try block.
            objEmiteCupom.CupomFiscal = Convert.ToInt32(Cfe.SelectSingleNode("/CFe/infCFe/ide/nCFe").InnerText)
            objEmiteCupom.CNPJCPF = CPFCNPJ
            objEmiteCupom.IdControle = idControleMesa

            objEmiteCupom.insereEmissaoCupom(objEmiteCupom, _total, tipo, idGerente)

        Else

            sqlComm.Parameters.AddWithValue("@Cupom", 0)
            sqlComm.Parameters.AddWithValue("@Sessao", retornoCompleto.Split("|")(0))
            sqlComm.Parameters.AddWithValue("@Status", retornoCompleto.Split("|")(1))
            sqlComm.Parameters.AddWithValue("@LiteralStatus", retornoCompleto.Split("|")(3))

        End If

        ' conn is inherited from acessaDadosBD and opened only for this command. Finally closes it
        ' on both success and failure.
        Try
            conn.Open()

            sqlComm.CommandText = sql
            Return sqlComm.ExecuteNonQuery

        Catch ex As Exception
            gravaRetornoEnviaVenda = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(ex.ToString)
        Finally
            conn.Close()

        End Try

    End Function

    ''' <summary>
    ''' Parses the XML and saves it to one fixed file name, so only the last sale sent is kept.
    ''' Malformed XML throws to enviaVendaSATPrivate, which logs it.
    ''' </summary>
    Private Sub gravaXmlUltimoXMLEnviado(xml As String)
        Dim _xDoc As New XmlDocument

        _xDoc.LoadXml(xml)

        Dim pasta As String = AppDomain.CurrentDomain.BaseDirectory & "SAT_FISCAL_ULTIMO_XML_ENVIADO\"

        If Not Directory.Exists(pasta) Then
            Directory.CreateDirectory(pasta)
        End If

        Dim arquivo = pasta + "ULTIMO_XML_ENVIADO.xml"

        If Not File.Exists(arquivo) Then
            File.Delete(arquivo)
        End If

        _xDoc.Save(pasta + "ULTIMO_XML_ENVIADO.xml")

    End Sub

    ''' <summary>
    ''' Keeps a copy of the XML before it goes to the SAT, in a folder of its own. Errors are shown
    ''' in a message box instead of thrown, so the send goes on.
    ''' </summary>
    Private Sub gravaXMLParaEnviar(xml As String)

        Try
            Dim _xDoc As New XmlDocument

            _xDoc.LoadXml(xml)

            Dim pasta As String = AppDomain.CurrentDomain.BaseDirectory & "SAT_FISCAL_ULTIMO_XML_PARA_ENVIAR\"

            If Not Directory.Exists(pasta) Then
                Directory.CreateDirectory(pasta)
            End If

            Dim arquivo = pasta + "ULTIMO_XML_ENVIADO.xml"

            If Not File.Exists(arquivo) Then
                File.Delete(arquivo)
            End If

            _xDoc.Save(pasta + "ULTIMO_XML_PARA_ENVIAR.xml")

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the authorised CF-e in a year-month subfolder (yyyyMM), named by its key. The same key
    ''' saved again overwrites the file.
    ''' </summary>
    Private Sub gravaXmlLocalXmlCupomAutorizado(xml As String, chave As String)
        Dim _xDoc As New XmlDocument

        _xDoc.LoadXml(xml)

        Dim pasta As String = AppDomain.CurrentDomain.BaseDirectory & "SAT_FISCAL_XML_AUTORIZACAO_ENVIADO\" & DateTime.Now.ToString("yyyy") & DateTime.Now.ToString("MM") & "\"

        If Not Directory.Exists(pasta) Then
            Directory.CreateDirectory(pasta)
        End If

        _xDoc.Save(pasta + chave + ".xml")

    End Sub

    ''' <summary>
    ''' Returns "0" until the write finishes, "1" on success, or the exception text after logging
    ''' it. The raw reply goes to &lt;key&gt;.txt in a yyyyMM folder and replaces any file of that
    ''' name.
    ''' </summary>
    Private Function gravaTXTRetornoEnviaVenda(chave As String, str As String) As String
        gravaTXTRetornoEnviaVenda = "0"

        Try
            Dim sw As IO.StreamWriter
            Dim pasta As String = AppDomain.CurrentDomain.BaseDirectory & "SAT_FISCAL_RETORNO_TXT_ENVIA_VENDA\" & DateTime.Now.ToString("yyyy") & DateTime.Now.ToString("MM")
            If Not Directory.Exists(pasta) Then
                Directory.CreateDirectory(pasta)
            End If

            If Directory.Exists(pasta) Then
                sw = New IO.StreamWriter(pasta + "\" + chave.ToString + ".txt")
                sw.Write(str)
                sw.Close()
                sw.Dispose()
            End If

            gravaTXTRetornoEnviaVenda = 1

        Catch ex As Exception
            gravaTXTRetornoEnviaVenda = ex.ToString
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(ex.ToString)
        End Try

    End Function

    ''' <summary>
    ''' Public entry for printing; the QR code argument is reply field 11.
    ''' </summary>
    Public Sub imprimeExtratoVenda(xmlCFEAutorizado As String, assinturaQRCODE As String)
        imprimeExtratoVendaPrivate(xmlCFEAutorizado, assinturaQRCODE)
    End Sub

#Region "ENVIO DE VENDA"
    ''' <summary>
    ''' Names accepted as SAT devices. Each must match a Case label in enviaDadosVendaPrivate,
    ''' otherwise that method returns "" and the sale reports "" without being sent.
    ''' </summary>
    Private Shared ReadOnly modelosSAT() As String = {"SAT-BEMATECH", "SAT-ELGIN", "SAT-DIMEP", "SAT-KRYPTUS", "SAT-TANCA", "SAT-CONTROLID",
                                                     "SAT-SWEDA", "SAT-NITERE", "SAT-EPSON", "SAT-URANO", "SAT-JETWAY", "SAT-GERTEC"}

    ''' <summary>
    ''' Sends a sale (table items or delivery items, with the payments of idControle/idPedido) to
    ''' the SAT. Returns "OK" when the SAT authorised it: the coupon is then stored (CuponsSatFiscal,
    ''' mister_cupom_fiscais_emitidos), its XML and reply kept in files and its receipt printed.
    ''' Otherwise the SAT's code and message ("06010 - ..."), its reply as is when it has no "|",
    ''' or the error that kept the sale from being sent. With NomeImpressoraFiscal "TICKET" (or any
    ''' name that is no SAT model) nothing is done and "" is returned.
    ''' </summary>
    Public Function enviaVendaSAT(itensMC As List(Of pedidoMesasComandas), itensDelivery As List(Of pedidoItem), idRegistroRelacionamentoFinalizadoras_IdControle_OU_IdPedido As Integer,
                                  tipoVenda As String, cpfCnpjVenda As String, totalTaxaServico As Double, infoAdicionais As String, idPedidoDelivery As Integer,
                                  idControleMesa As Integer, idGerente As Integer, Optional GTINInvalido As Boolean = False) As String
        Return enviaVendaSATPrivate(itensMC, itensDelivery, idRegistroRelacionamentoFinalizadoras_IdControle_OU_IdPedido, tipoVenda, cpfCnpjVenda, totalTaxaServico,
                                    infoAdicionais, idPedidoDelivery, idControleMesa, idGerente, GTINInvalido)
    End Function

    Private Function enviaVendaSATPrivate(itensMC As List(Of pedidoMesasComandas), itensDelivery As List(Of pedidoItem), idRegistroRelacionamentoFinalizadoras_IdControle_OU_IdPedido As Integer,
                                          tipoVenda As String, cpfCnpjVenda As String, totalTaxaServico As Double, infoAdicionais As String, idPedidoDelivery As Integer,
                                          idControleMesa As Integer, idGerente As Integer, GTINInvalido As Boolean) As String
        ' Contains compares whole strings with case, so "sat-elgin" is not a SAT name.
        If Not modelosSAT.Contains(Me.NomeImpressoraFiscal) Then Return ""

        Dim retorno As String
        Try
            Dim xmlVenda As String = geraXml(itensMC, itensDelivery, idRegistroRelacionamentoFinalizadoras_IdControle_OU_IdPedido, tipoVenda, cpfCnpjVenda, GTINInvalido, totalTaxaServico, infoAdicionais)
            ' geraXml returns "" when it cannot build the sale, having logged the reason itself.
            If xmlVenda = "" Then Return "NÃO FOI POSSÍVEL GERAR O XML DA VENDA, VER LOG"

            gravaXMLParaEnviar(xmlVenda)
            ' A new session number for each sale, as for each cancellation.
            retorno = enviaDadosVendaPrivate(CInt(New configSistemaPDVSelleRioEvviVo().geraNumeroSessaoSatFiscal()), xmlVenda)
            ' Only reached when the driver call returned without throwing, so this copy marks XML
            ' that actually went out.
            gravaXmlUltimoXMLEnviado(xmlVenda)
        Catch ex As Exception
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO ENVIAR VENDA AO SAT: " & ex.ToString)
            Return "ERRO NA COMUNICAÇÃO COM O SAT: " & ex.Message
        End Try

        ' A reply with no "|" comes from the driver, not the SAT, and goes back as is.
        If retorno Is Nothing OrElse retorno.IndexOf("|") < 0 Then Return retorno & ""
        ' At least one "|" is present here, so campos(1) always exists.
        Dim campos() As String = retorno.Split("|"c)
        If campos(1) <> "06000" Then
            ' With fewer than four fields there is no message to append, and the whole reply is
            ' returned instead.
            Return IIf(campos.Length > 3, campos(1) & " - " & campos(3), retorno)
        End If

        ' Authorised: the coupon exists on the SAT whatever happens below, so an error from here on
        ' is logged and the sale still counts as done (sending it again would issue a second one).
        Try
            ' Field 6 is the coupon XML in Base64, decoded as UTF-8 text.
            Dim cupomCriptografado As String = campos(6)
            Dim cupomAutorizado As String = System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(cupomCriptografado))
            Dim chave As String = campos(8)
            ' Files are written before the database row and printing. If a later step throws, the
            ' key, XML and reply are already on disk, and the remaining steps are skipped.
            gravaXmlLocalXmlCupomAutorizado(cupomAutorizado, chave)
            gravaTXTRetornoEnviaVenda(chave, retorno)
            gravaRetornoEnviaVenda(tipoVenda, cupomCriptografado, cupomAutorizado, retorno, idPedidoDelivery, idControleMesa, idGerente)
            imprimeExtratoVenda(cupomAutorizado, campos(11))
        Catch ex As Exception
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("CUPOM SAT AUTORIZADO, ERRO AO GRAVAR OU IMPRIMIR: " & vbCrLf & retorno & vbCrLf & ex.ToString)
        End Try
        Return "OK"
    End Function

    ''' <summary>
    ''' Chooses the maker library from NomeImpressoraFiscal, loads it from its folder and sends the
    ''' sale data. Returns the device's raw reply, or "" for a name that matches no case.
    ''' </summary>
    Private Function enviaDadosVendaPrivate(numeroSessao As Integer, dadosVenda As String) As String
        ' base\DLL_IMPRESSORAS_FISCAIS\[SATCaminho\]<maker folder>\<library>, as for the cancellation.
        Dim caminho As String = AppDomain.CurrentDomain.BaseDirectory + "\DLL_IMPRESSORAS_FISCAIS\" + Me.SATCaminho & IIf(Me.SATCaminho <> "", "\", "")
        ' Receives a pointer to the reply text that the maker library returns.
        Dim sRetorno As IntPtr
        ' Each branch loads its maker's library from its own subfolder of caminho, then calls
        ' EnviarDadosVenda with the session number, activation code and sale XML.
        Select Case Me.NomeImpressoraFiscal
            Case "SAT-BEMATECH"
                BemaSatDLL.LoadLibrary(caminho & "SAT_FISCAL\BemaSAT32.dll")
                sRetorno = BemaSatDLL.EnviarDadosVenda(numeroSessao, Me.SatFiscalCodigoAtivacao, dadosVenda)
            Case "SAT-ELGIN"
                ElginSAT.LoadLibrary(caminho & "SAT_ELGIN\dllsat.dll")
                sRetorno = ElginSAT.EnviarDadosVenda(numeroSessao, Me.SatFiscalCodigoAtivacao, dadosVenda)
            Case "SAT-DIMEP"
                DimepSAT.LoadLibrary(caminho & "SAT_DIMEP\dllsat.dll")
                sRetorno = DimepSAT.EnviarDadosVenda(numeroSessao, Me.SatFiscalCodigoAtivacao, dadosVenda)
            Case "SAT-KRYPTUS"
                KryptusSAT.LoadLibrary(caminho & "SAT_KRYPTUS\SAT.dll")
                sRetorno = KryptusSAT.EnviarDadosVenda(numeroSessao, Me.SatFiscalCodigoAtivacao, dadosVenda)
            Case "SAT-TANCA"
                TancaDLL.LoadLibrary(caminho & "SAT_TANCA\SAT.dll")
                sRetorno = TancaDLL.EnviarDadosVenda(numeroSessao, Me.SatFiscalCodigoAtivacao, dadosVenda)
            Case "SAT-CONTROLID"
                ControlID.LoadLibrary(caminho & "SAT_CONTROLID\libsatid.dll")
                sRetorno = ControlID.EnviarDadosVenda(numeroSessao, Me.SatFiscalCodigoAtivacao, dadosVenda)
            Case "SAT-SWEDA"
                SwedaSAT.LoadLibrary(caminho & "SAT_SWEDA\SATDLL.dll")
                sRetorno = SwedaSAT.EnviarDadosVenda(numeroSessao, Me.SatFiscalCodigoAtivacao, dadosVenda)
            Case "SAT-NITERE"
                NitereSAT.LoadLibrary(caminho & "SAT_NITERE\dllsat.dll")
                sRetorno = NitereSAT.EnviarDadosVenda(numeroSessao, Me.SatFiscalCodigoAtivacao, dadosVenda)
            Case "SAT-EPSON"
                EpsonSAT.LoadLibrary(caminho & "SAT_EPSON\dllsat.dll")
                sRetorno = EpsonSAT.EnviarDadosVenda(numeroSessao, Me.SatFiscalCodigoAtivacao, dadosVenda)
            Case "SAT-URANO"
                UranoSAT.LoadLibrary(caminho & "SAT_URANO\dllsat.dll")
                sRetorno = UranoSAT.EnviarDadosVenda(numeroSessao, Me.SatFiscalCodigoAtivacao, dadosVenda)
            Case "SAT-JETWAY"
                JetWaySAT.LoadLibrary(caminho & "SAT_JETWAY\dllsat.dll")
                sRetorno = JetWaySAT.EnviarDadosVenda(numeroSessao, Me.SatFiscalCodigoAtivacao, dadosVenda)
            Case "SAT-GERTEC"
                GertecSAT.LoadLibrary(caminho & "SAT_GERTEC\GERSAT.dll")
                sRetorno = GertecSAT.EnviarDadosVenda(numeroSessao, Me.SatFiscalCodigoAtivacao, dadosVenda)
            Case Else
                Return ""
        End Select
        ' A null-terminated ANSI reply; a zero pointer gives Nothing.
        Return System.Runtime.InteropServices.Marshal.PtrToStringAnsi(sRetorno)
    End Function
#End Region

End Class
