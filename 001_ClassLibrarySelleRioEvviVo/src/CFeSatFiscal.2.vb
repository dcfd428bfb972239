Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports BarcodeLib

Partial Public Class CFeSatFiscal
    Inherits acessaDadosBD

    ''' <summary>
    ''' Records one reply from the fiscal device; the database insert runs for every status.
    ''' </summary>
    Private Function gravaRetornoEnviaVenda(tipo As String, cupomCriptografado As String, cupomDecritografado As String, retornoCompleto As String, idPedidoDelivery As Integer,
                                                idControleMesa As Integer, idGerente As Integer) As Integer
        Dim objConfiguracao = New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC()
        Dim sqlComm As SqlClient.SqlCommand

        Dim sql As String

        sqlComm = conn.CreateCommand

        sql = "INSERT INTO CuponsSatFiscal (Cupom, Sessao, Status, LiteralStatus, CupomCriptografado, Chave, ValorTotal, CPFCNPJ, Equipamento, NumeroSerieEquipamentoSat, CupomDecriptografado, DataHoraTimeStamp, DataRegistro, DataCFeFormatada, QRCodeCriptografado, RetornoEnviaVenda, IdOrganizacao, IdFilial, NumeroCaixa)values("
        sql += "@Cupom, @Sessao, @Status, @LiteralStatus, @CupomCriptografado, @Chave, @ValorTotal, @CPFCNPJ, @Equipamento, @NumeroSerieEquipamentoSat, @CupomDecriptografado, @DataHoraTimeStamp, @DataRegistro, @DataCFeFormatada, @QRCodeCriptografado, @RetornoEnviaVenda, @IdOrganizacao, @IdFilial, @NumeroCaixa)"

        ' Only a reply whose second pipe field is "06000" is parsed as a receipt and registered as
        ' an issued coupon; any other status skips XML parsing and coupon registration.
        If retornoCompleto.Split("|")(1) = "06000" Then
            Dim Cfe As New XmlDocument

            Cfe.LoadXml(cupomDecritografado)

            sqlComm.Parameters.AddWithValue("@Cupom", CType(Cfe.SelectSingleNode("/CFe/infCFe/ide/nCFe").InnerText, String))
            ' Pipe fields used are 0 session, 1 status, 3 status text and 11 QR code, so a
            ' successful reply needs at least 12 fields.
            sqlComm.Parameters.AddWithValue("@Sessao", CType(retornoCompleto.Split("|")(0), String))
            sqlComm.Parameters.AddWithValue("@Status", CType(retornoCompleto.Split("|")(1), String))
            sqlComm.Parameters.AddWithValue("@LiteralStatus", CType(retornoCompleto.Split("|")(3), String))
            sqlComm.Parameters.AddWithValue("@CupomCriptografado", cupomCriptografado)

            ' Raw date and time are joined with no separator, giving 14 digits.
            Dim DataHoraTimeStamp = Cfe.SelectSingleNode("CFe/infCFe/ide/dEmi").InnerText + Cfe.SelectSingleNode("CFe/infCFe/ide/hEmi").InnerText

            Dim Chave = Cfe.GetElementsByTagName("infCFe").Item(0).Attributes("Id").InnerText
            Dim CPFCNPJ As String

            Dim _total As Double = 0

            CPFCNPJ = ""
            ' CNPJ wins over CPF; with no dest element, or neither child, an empty string is
            ' stored.
            If Cfe.GetElementsByTagName("dest").Count > 0 Then
                If Cfe.GetElementsByTagName("dest").Item(0)("CNPJ") IsNot Nothing Then
                    CPFCNPJ = Cfe.GetElementsByTagName("dest")(0)("CNPJ").InnerText
                ElseIf Cfe.GetElementsByTagName("dest").Item(0)("CPF") IsNot Nothing Then
                    CPFCNPJ = Cfe.GetElementsByTagName("dest")(0)("CPF").InnerText
                End If
            End If

            ' vCFe is converted with 2 decimal places and the same value goes to the insert and
            ' the coupon record.
            _total = configSistemaPDVSelleRioEvviVo.formataDoubleToDecimalPTBR(Cfe.GetElementsByTagName("total")(0)("vCFe").InnerText, 2)

            sqlComm.Parameters.AddWithValue("@Chave", CType(Chave, String))
            sqlComm.Parameters.AddWithValue("@ValorTotal", _total)
            sqlComm.Parameters.AddWithValue("@CPFCNPJ", CType(CPFCNPJ, String))
            sqlComm.Parameters.AddWithValue("@Equipamento", CType(Me.NomeImpressoraFiscal, String))
            sqlComm.Parameters.AddWithValue("@NumeroSerieEquipamentoSat", CType(Me.SatFiscalNumeroSerieEquipamento, String))
            sqlComm.Parameters.AddWithValue("@CupomDecriptografado", CType(cupomDecritografado, String))
            sqlComm.Parameters.AddWithValue("@DataHoraTimeStamp", CType(DataHoraTimeStamp, String))
            sqlComm.Parameters.AddWithValue("@DataRegistro", CType(DateTime.Now, Date))

            Dim _dataCFe = Cfe.SelectSingleNode("/CFe/infCFe/ide/dEmi").InnerText
            Dim _horaCFe = Cfe.SelectSingleNode("/CFe/infCFe/ide/hEmi").InnerText

            ' dEmi is read as yyyyMMdd and rebuilt as dd/MM/yyyy; hEmi as HHmmss becomes HH:mm:ss.
            Dim dataCfeFormatada = Mid(_dataCFe, 7, 2) + "/" + Mid(_dataCFe, 5, 2) + "/" + Mid(_dataCFe, 1, 4)
            Dim horaCFeFormatada = Mid(_horaCFe, 1, 2) + ":" + Mid(_horaCFe, 3, 2) + ":" + Mid(_horaCFe, 5, 2)

            sqlComm.Parameters.AddWithValue("@DataCFeFormatada", CType(dataCfeFormatada + " " + horaCFeFormatada, String))

            sqlComm.Parameters.AddWithValue("@QRCodeCriptografado", CType(retornoCompleto.Split("|")(11), String))
            ' A field 11 that is not valid Base64 throws here, outside the Try, so the exception
            ' reaches the caller and nothing is inserted.
            Dim qrCodeBytes = Convert.FromBase64String(retornoCompleto.Split("|")(11))
            sqlComm.Parameters.AddWithValue("@RetornoEnviaVenda", retornoCompleto)

            sqlComm.Parameters.AddWithValue("@IdOrganizacao", objConfiguracao.IdOrganizacao)
            sqlComm.Parameters.AddWithValue("@IdFilial", objConfiguracao.IdFilial)
            sqlComm.Parameters.AddWithValue("@NumeroCaixa", objConfiguracao.NumeroCaixa)

            Dim objEmiteCupom As New cupomEmite

            objEmiteCupom.IdPedido = idPedidoDelivery
            objEmiteCupom.DataEmissao = DateTime.Now
            ' A non-numeric nCFe throws here, before the INSERT.
            objEmiteCupom.CupomFiscal = Convert.ToInt32(Cfe.SelectSingleNode("/CFe/infCFe/ide/nCFe").InnerText)
            objEmiteCupom.CNPJCPF = CPFCNPJ
            objEmiteCupom.IdControle = idControleMesa

            ' The coupon is registered before the INSERT runs, so a failed insert still leaves the
            ' issued coupon recorded.
            objEmiteCupom.insereEmissaoCupom(objEmiteCupom, _total, tipo, idGerente)

        Else

            sqlComm.Parameters.AddWithValue("@Cupom", 0)
            sqlComm.Parameters.AddWithValue("@Sessao", CType(retornoCompleto.Split("|")(0), String))
            sqlComm.Parameters.AddWithValue("@Status", CType(retornoCompleto.Split("|")(1), String))
            sqlComm.Parameters.AddWithValue("@LiteralStatus", CType(retornoCompleto.Split("|")(3), String))

        End If

        ' Only opening and executing are guarded: this returns the affected row count, or -1 with
        ' the exception logged locally, and the shared connection is always closed.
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

    Private Sub gravaXmlUltimoXMLEnviado(xml As String)
        Dim _xDoc As New XmlDocument

        _xDoc.LoadXml(xml)

        ' Fixed file name under the application folder, so each save keeps only the latest XML.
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
            ' Errors are shown to the user, not raised to the caller.
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub gravaXmlLocalXmlCupomAutorizado(xml As String, chave As String)
        Dim _xDoc As New XmlDocument

        _xDoc.LoadXml(xml)

        ' One folder per year and month (yyyyMM), with files named by key; resending a key
        ' overwrites its file.
        Dim pasta As String = AppDomain.CurrentDomain.BaseDirectory & "SAT_FISCAL_XML_AUTORIZACAO_ENVIADO\" & DateTime.Now.ToString("yyyy") & DateTime.Now.ToString("MM") & "\"

        If Not Directory.Exists(pasta) Then
            Directory.CreateDirectory(pasta)
        End If

        _xDoc.Save(pasta + chave + ".xml")

    End Sub

    Private Function gravaTXTRetornoEnviaVenda(chave As String, str As String) As String
        ' Returns "0" until done, "1" on success, or the exception text on failure.
        gravaTXTRetornoEnviaVenda = "0"

        Try
            Dim sw As IO.StreamWriter
            ' The folder path has no trailing separator, so one is added when building the file
            ' name.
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

    Public Sub imprimeExtratoVenda(xmlCFEAutorizado As String, assinturaQRCODE As String)
        imprimeExtratoVendaPrivate(xmlCFEAutorizado, assinturaQRCODE)
    End Sub

End Class
