' Cancels the last SAT fiscal sale through a device-specific native library chosen by the
' configured printer name. When the device accepts, it saves the raw response to a monthly text
' file, marks the coupon cancelled and queues the parsed response in the local
' CuponsSatFiscalCancelamento table. A separate upload pass reads every queued row, decodes its
' Base64 cancellation XML and sends it to a SOAP web service, deleting locally only the rows the
' service acknowledged. The queue table is the shared state between the device step and the upload
' step, so an unacknowledged row stays and is resent on the next pass. Every database step opens
' and closes the inherited conn itself, so none of them can run while conn is already open.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices

Partial Public Class CFeSatFiscal
    Inherits acessaDadosBD

#Region "CANCELAMENTO DE CUPOM"
    ''' <summary>
    ''' Cancels on the SAT device and returns either "OKOK" followed by the raw device response when
    ''' accepted, the raw response alone when rejected, or an empty string when NomeImpressoraFiscal
    ''' matches no case. Every branch follows the same pattern: build the DLL path, load it, call
    ''' CancelarUltimaVenda, convert the returned pointer to a string and test the second pipe
    ''' field. Only the DLL folder, file name and wrapper class differ between branches. A new model
    ''' needs a new Case with its own wrapper class.
    ''' </summary>
    Private Function enviaCancelamentoPrivate(idCupom As Integer, numeroSecao As Integer, chave As String, xmlCancelamento As String, numeroCaixa As Integer)
        Dim retorno As String = ""
        ' The match is exact and case-sensitive, so a configured name with different casing or
        ' extra spaces falls through every Case and the method returns "".
        Select Case Me.NomeImpressoraFiscal
            Case "SAT-BEMATECH"
                ' The DLL path is BaseDirectory, then DLL_IMPRESSORAS_FISCAIS, then the optional
                ' SATCaminho subfolder, then the model folder. With SATCaminho "A" the path ends
                ' in "\A\SAT_FISCAL\BemaSAT32.dll". With SATCaminho empty, the IIf adds no
                ' separator and the path ends in "\SAT_FISCAL\BemaSAT32.dll".
                Dim caminho As String = System.AppDomain.CurrentDomain.BaseDirectory
                Dim sRetorno As IntPtr
                Dim strRetorno As String
                Dim strCorrigida As String
                Dim funcaoBema As String = caminho + "\DLL_IMPRESSORAS_FISCAIS\" + Me.SATCaminho & IIf(Me.SATCaminho <> "", "\", "") & "SAT_FISCAL\BemaSAT32.dll"
                ' The library must be loaded from the computed path before CancelarUltimaVenda is
                ' called, so the call resolves to the DLL in this folder.
                BemaSatDLL.LoadLibrary(funcaoBema)
                'Cancelar Ultima Venda
                sRetorno = BemaSatDLL.CancelarUltimaVenda(numeroSecao, Me.SatFiscalCodigoAtivacao, chave, xmlCancelamento)
                ' The device returns a pointer to an ANSI string. PtrToStringAnsi copies it into a
                ' managed string before any parsing.
                strRetorno = Marshal.PtrToStringAnsi(sRetorno)
                strCorrigida = strRetorno

                ' A response with no pipe is not split at all and is returned unchanged as a
                ' failure text. This also keeps the Split(...)(1) below from reading an index that
                ' does not exist.
                If Not (strCorrigida.IndexOf("|") < 0) Then
                    ' The second pipe-separated field is the result code. Only "07000" counts as
                    ' an accepted cancellation. For a response such as "x|07000|..." the split
                    ' gives index 1 = "07000" and the success path runs.
                    If strCorrigida.Split("|")(1) = "07000" Then
                        ' The text file is written before the database insert, so the raw response
                        ' is kept on disk even if the insert below fails.
                        gravaTXTRetornoCancelamento(chave, strCorrigida)
                        ' Parses the same response into the queue table and marks the coupon
                        ' cancelled. Its result is ignored here, so a failed insert still returns
                        ' "OKOK".
                        gravaBDLocalInformacoesCancelamento(idCupom, chave, strCorrigida, numeroCaixa)
                        ' The "OKOK" prefix is how callers tell success apart from a rejected
                        ' response. They must strip the first four characters to get the device
                        ' text back.
                        retorno = "OKOK" + strCorrigida
                    Else
                        ' A rejection with a code other than "07000" is returned without the
                        ' prefix, and nothing is written to file or database.
                        retorno = strCorrigida
                    End If
                Else
                    retorno = strCorrigida
                End If
            ' Same flow as the first branch, using this model's wrapper class and DLL folder.
            Case "SAT-ELGIN"
                Dim caminho As String = System.AppDomain.CurrentDomain.BaseDirectory
                Dim sRetorno As IntPtr
                Dim strRetorno As String
                Dim strCorrigida As String
                Dim funcaoElgin As String = caminho + "\DLL_IMPRESSORAS_FISCAIS\" + Me.SATCaminho & IIf(Me.SATCaminho <> "", "\", "") & "SAT_ELGIN\dllsat.dll"
                ElginSAT.LoadLibrary(funcaoElgin)
                'Cancelar Ultima Venda
                sRetorno = ElginSAT.CancelarUltimaVenda(numeroSecao, Me.SatFiscalCodigoAtivacao, chave, xmlCancelamento)
                strRetorno = Marshal.PtrToStringAnsi(sRetorno)
                strCorrigida = strRetorno

                If Not (strCorrigida.IndexOf("|") < 0) Then
                    If strCorrigida.Split("|")(1) = "07000" Then
                        gravaTXTRetornoCancelamento(chave, strCorrigida)
                        gravaBDLocalInformacoesCancelamento(idCupom, chave, strCorrigida, numeroCaixa)
                        retorno = "OKOK" + strCorrigida
                    Else
                        retorno = strCorrigida
                    End If
                Else
                    retorno = strCorrigida
                End If
            ' Same flow, with this model's DLL folder and file name.
            Case "SAT-DIMEP"
                Dim caminho As String = System.AppDomain.CurrentDomain.BaseDirectory
                Dim sRetorno As IntPtr
                Dim strRetorno As String
                Dim strCorrigida As String
                Dim funcaoDimep As String = caminho + "\DLL_IMPRESSORAS_FISCAIS\" + Me.SATCaminho & IIf(Me.SATCaminho <> "", "\", "") & "SAT_DIMEP\dllsat.dll"
                DimepSAT.LoadLibrary(funcaoDimep)
                'Cancelar Ultima Venda
                sRetorno = DimepSAT.CancelarUltimaVenda(numeroSecao, Me.SatFiscalCodigoAtivacao, chave, xmlCancelamento)
                strRetorno = Marshal.PtrToStringAnsi(sRetorno)
                strCorrigida = strRetorno

                If Not (strCorrigida.IndexOf("|") < 0) Then
                    If strCorrigida.Split("|")(1) = "07000" Then
                        gravaTXTRetornoCancelamento(chave, strCorrigida)
                        gravaBDLocalInformacoesCancelamento(idCupom, chave, strCorrigida, numeroCaixa)
                        retorno = "OKOK" + strCorrigida
                    Else
                        retorno = strCorrigida
                    End If
                Else
                    retorno = strCorrigida
                End If
            ' Same flow, loading SAT.dll from this model's folder.
            Case "SAT-KRYPTUS"
                Dim caminho As String = System.AppDomain.CurrentDomain.BaseDirectory
                Dim sRetorno As IntPtr
                Dim strRetorno As String
                Dim strCorrigida As String
                Dim funcaoKryptus As String = caminho + "\DLL_IMPRESSORAS_FISCAIS\" + Me.SATCaminho & IIf(Me.SATCaminho <> "", "\", "") & "SAT_KRYPTUS\SAT.dll"
                KryptusSAT.LoadLibrary(funcaoKryptus)
                'Cancelar Ultima Venda
                sRetorno = KryptusSAT.CancelarUltimaVenda(numeroSecao, Me.SatFiscalCodigoAtivacao, chave, xmlCancelamento)
                strRetorno = Marshal.PtrToStringAnsi(sRetorno)
                strCorrigida = strRetorno

                If Not (strCorrigida.IndexOf("|") < 0) Then
                    If strCorrigida.Split("|")(1) = "07000" Then
                        gravaTXTRetornoCancelamento(chave, strCorrigida)
                        gravaBDLocalInformacoesCancelamento(idCupom, chave, strCorrigida, numeroCaixa)
                        retorno = "OKOK" + strCorrigida
                    Else
                        retorno = strCorrigida
                    End If
                Else
                    retorno = strCorrigida
                End If
            ' Same flow. The DLL file name matches another branch, but the folder differs, so the
            ' library loaded is distinct.
            Case "SAT-TANCA"
                Dim caminho As String = System.AppDomain.CurrentDomain.BaseDirectory
                Dim sRetorno As IntPtr
                Dim strRetorno As String
                Dim strCorrigida As String
                Dim funcaoTanca As String = caminho + "\DLL_IMPRESSORAS_FISCAIS\" + Me.SATCaminho & IIf(Me.SATCaminho <> "", "\", "") & "SAT_TANCA\SAT.dll"
                TancaDLL.LoadLibrary(funcaoTanca)
                'Cancelar Ultima Venda
                sRetorno = TancaDLL.CancelarUltimaVenda(numeroSecao, Me.SatFiscalCodigoAtivacao, chave, xmlCancelamento)
                strRetorno = Marshal.PtrToStringAnsi(sRetorno)
                strCorrigida = strRetorno

                If Not (strCorrigida.IndexOf("|") < 0) Then
                    If strCorrigida.Split("|")(1) = "07000" Then
                        gravaTXTRetornoCancelamento(chave, strCorrigida)
                        gravaBDLocalInformacoesCancelamento(idCupom, chave, strCorrigida, numeroCaixa)
                        retorno = "OKOK" + strCorrigida
                    Else
                        retorno = strCorrigida
                    End If
                Else
                    retorno = strCorrigida
                End If
            ' Same flow. The local variable name is reused from another branch, but the path
            ' points to libsatid.dll in this model's folder.
            Case "SAT-CONTROLID"
                Dim caminho As String = System.AppDomain.CurrentDomain.BaseDirectory
                Dim sRetorno As IntPtr
                Dim strRetorno As String
                Dim strCorrigida As String
                Dim funcaoElgin As String = caminho + "\DLL_IMPRESSORAS_FISCAIS\" + Me.SATCaminho & IIf(Me.SATCaminho <> "", "\", "") & "SAT_CONTROLID\libsatid.dll"
                ControlID.LoadLibrary(funcaoElgin)
                'Cancelar Ultima Venda
                sRetorno = ControlID.CancelarUltimaVenda(numeroSecao, Me.SatFiscalCodigoAtivacao, chave, xmlCancelamento)
                strRetorno = Marshal.PtrToStringAnsi(sRetorno)
                strCorrigida = strRetorno

                If Not (strCorrigida.IndexOf("|") < 0) Then
                    If strCorrigida.Split("|")(1) = "07000" Then
                        gravaTXTRetornoCancelamento(chave, strCorrigida)
                        gravaBDLocalInformacoesCancelamento(idCupom, chave, strCorrigida, numeroCaixa)
                        retorno = "OKOK" + strCorrigida
                    Else
                        retorno = strCorrigida
                    End If
                Else
                    retorno = strCorrigida
                End If
            ' Same flow, loading SATDLL.dll from this model's folder.
            Case "SAT-SWEDA"
                Dim caminho As String = System.AppDomain.CurrentDomain.BaseDirectory
                Dim sRetorno As IntPtr
                Dim strRetorno As String
                Dim strCorrigida As String
                Dim funcaoSweda As String = caminho + "\DLL_IMPRESSORAS_FISCAIS\" + Me.SATCaminho & IIf(Me.SATCaminho <> "", "\", "") & "SAT_SWEDA\SATDLL.dll"
                SwedaSAT.LoadLibrary(funcaoSweda)
                'Cancelar Ultima Venda
                sRetorno = SwedaSAT.CancelarUltimaVenda(numeroSecao, Me.SatFiscalCodigoAtivacao, chave, xmlCancelamento)
                strRetorno = Marshal.PtrToStringAnsi(sRetorno)
                strCorrigida = strRetorno

                If Not (strCorrigida.IndexOf("|") < 0) Then
                    If strCorrigida.Split("|")(1) = "07000" Then
                        gravaTXTRetornoCancelamento(chave, strCorrigida)
                        gravaBDLocalInformacoesCancelamento(idCupom, chave, strCorrigida, numeroCaixa)
                        retorno = "OKOK" + strCorrigida
                    Else
                        retorno = strCorrigida
                    End If
                Else
                    retorno = strCorrigida
                End If
            ' Same flow, with this model's wrapper class and folder.
            Case "SAT-NITERE"
                Dim caminho As String = System.AppDomain.CurrentDomain.BaseDirectory
                Dim sRetorno As IntPtr
                Dim strRetorno As String
                Dim strCorrigida As String
                Dim funcaoNitere As String = caminho + "\DLL_IMPRESSORAS_FISCAIS\" + Me.SATCaminho & IIf(Me.SATCaminho <> "", "\", "") & "SAT_NITERE\dllsat.dll"
                NitereSAT.LoadLibrary(funcaoNitere)
                'Cancelar Ultima Venda
                sRetorno = NitereSAT.CancelarUltimaVenda(numeroSecao, Me.SatFiscalCodigoAtivacao, chave, xmlCancelamento)
                strRetorno = Marshal.PtrToStringAnsi(sRetorno)
                strCorrigida = strRetorno

                If Not (strCorrigida.IndexOf("|") < 0) Then
                    If strCorrigida.Split("|")(1) = "07000" Then
                        gravaTXTRetornoCancelamento(chave, strCorrigida)
                        gravaBDLocalInformacoesCancelamento(idCupom, chave, strCorrigida, numeroCaixa)
                        retorno = "OKOK" + strCorrigida
                    Else
                        retorno = strCorrigida
                    End If
                Else
                    retorno = strCorrigida
                End If
            ' Same flow, with this model's wrapper class and folder.
            Case "SAT-EPSON"
                Dim caminho As String = System.AppDomain.CurrentDomain.BaseDirectory
                Dim sRetorno As IntPtr
                Dim strRetorno As String
                Dim strCorrigida As String
                Dim funcaoEpson As String = caminho + "\DLL_IMPRESSORAS_FISCAIS\" + Me.SATCaminho & IIf(Me.SATCaminho <> "", "\", "") & "SAT_EPSON\dllsat.dll"
                EpsonSAT.LoadLibrary(funcaoEpson)
                'Cancelar Ultima Venda
                sRetorno = EpsonSAT.CancelarUltimaVenda(numeroSecao, Me.SatFiscalCodigoAtivacao, chave, xmlCancelamento)
                strRetorno = Marshal.PtrToStringAnsi(sRetorno)
                strCorrigida = strRetorno

                If Not (strCorrigida.IndexOf("|") < 0) Then
                    If strCorrigida.Split("|")(1) = "07000" Then
                        gravaTXTRetornoCancelamento(chave, strCorrigida)
                        gravaBDLocalInformacoesCancelamento(idCupom, chave, strCorrigida, numeroCaixa)
                        retorno = "OKOK" + strCorrigida
                    Else
                        retorno = strCorrigida
                    End If
                Else
                    retorno = strCorrigida
                End If
            ' Same flow, with this model's wrapper class and folder.
            Case "SAT-URANO"
                Dim caminho As String = System.AppDomain.CurrentDomain.BaseDirectory
                Dim sRetorno As IntPtr
                Dim strRetorno As String
                Dim strCorrigida As String
                Dim funcaoUrano As String = caminho + "\DLL_IMPRESSORAS_FISCAIS\" + Me.SATCaminho & IIf(Me.SATCaminho <> "", "\", "") & "SAT_URANO\dllsat.dll"
                UranoSAT.LoadLibrary(funcaoUrano)
                'Cancelar Ultima Venda
                sRetorno = UranoSAT.CancelarUltimaVenda(numeroSecao, Me.SatFiscalCodigoAtivacao, chave, xmlCancelamento)
                strRetorno = Marshal.PtrToStringAnsi(sRetorno)
                strCorrigida = strRetorno

                If Not (strCorrigida.IndexOf("|") < 0) Then
                    If strCorrigida.Split("|")(1) = "07000" Then
                        gravaTXTRetornoCancelamento(chave, strCorrigida)
                        gravaBDLocalInformacoesCancelamento(idCupom, chave, strCorrigida, numeroCaixa)
                        retorno = "OKOK" + strCorrigida
                    Else
                        retorno = strCorrigida
                    End If
                Else
                    retorno = strCorrigida
                End If
            ' Same flow, with this model's wrapper class and folder.
            Case "SAT-JETWAY"
                Dim caminho As String = System.AppDomain.CurrentDomain.BaseDirectory
                Dim sRetorno As IntPtr
                Dim strRetorno As String
                Dim strCorrigida As String
                Dim funcaoJet As String = caminho + "\DLL_IMPRESSORAS_FISCAIS\" + Me.SATCaminho & IIf(Me.SATCaminho <> "", "\", "") & "SAT_JETWAY\dllsat.dll"
                JetWaySAT.LoadLibrary(funcaoJet)
                'Cancelar Ultima Venda
                sRetorno = JetWaySAT.CancelarUltimaVenda(numeroSecao, Me.SatFiscalCodigoAtivacao, chave, xmlCancelamento)
                strRetorno = Marshal.PtrToStringAnsi(sRetorno)
                strCorrigida = strRetorno


                If Not (strCorrigida.IndexOf("|") < 0) Then
                    If strCorrigida.Split("|")(1) = "07000" Then
                        gravaTXTRetornoCancelamento(chave, strCorrigida)
                        gravaBDLocalInformacoesCancelamento(idCupom, chave, strCorrigida, numeroCaixa)
                        retorno = "OKOK" + strCorrigida
                    Else
                        retorno = strCorrigida
                    End If
                Else
                    retorno = strCorrigida
                End If
            ' Same flow, loading GERSAT.dll from this model's folder.
            Case "SAT-GERTEC"

                Dim caminho As String = System.AppDomain.CurrentDomain.BaseDirectory
                Dim sRetorno As IntPtr
                Dim strRetorno As String
                Dim strCorrigida As String
                Dim funcaoGertec As String = caminho + "\DLL_IMPRESSORAS_FISCAIS\" + Me.SATCaminho & IIf(Me.SATCaminho <> "", "\", "") & "SAT_GERTEC\GERSAT.dll"
                GertecSAT.LoadLibrary(funcaoGertec)
                'Cancelar Ultima Venda
                sRetorno = GertecSAT.CancelarUltimaVenda(numeroSecao, Me.SatFiscalCodigoAtivacao, chave, xmlCancelamento)
                strRetorno = Marshal.PtrToStringAnsi(sRetorno)
                strCorrigida = strRetorno

                If Not (strCorrigida.IndexOf("|") < 0) Then
                    If strCorrigida.Split("|")(1) = "07000" Then
                        gravaTXTRetornoCancelamento(chave, strCorrigida)
                        gravaBDLocalInformacoesCancelamento(idCupom, chave, strCorrigida, numeroCaixa)
                        retorno = "OKOK" + strCorrigida
                    Else
                        retorno = strCorrigida
                    End If
                Else
                    retorno = strCorrigida
                End If
        End Select
        ' Still "" here if no Case matched.
        Return retorno
    End Function

    ''' <summary>
    ''' Writes the raw device response to a file named after the access key and returns "1", or the
    ''' exception text if anything throws. The exception is also logged locally.
    ''' </summary>
    Private Function gravaTXTRetornoCancelamento(chave As String, str As String) As String
        Dim retorno As String = "0"
        Try
            'Grava retornoEnvio em txt - Inicio
            Dim diretorio = System.AppDomain.CurrentDomain.BaseDirectory + "SAT_FISCAL_RETORNO_TXT_CANCELAMENTO\" + System.DateTime.Now.ToString("yyyy") + System.DateTime.Now.ToString("MM")
            If Not System.IO.Directory.Exists(diretorio) Then
                System.IO.Directory.CreateDirectory(diretorio)
            End If

            ' Checks again after creating the folder. If creation throws, control has already
            ' jumped to the Catch, so this check only skips the write when the folder still does
            ' not exist.
            If System.IO.Directory.Exists(diretorio) Then
                Dim arquivoCaminho As System.IO.StreamWriter
                ' The default StreamWriter constructor overwrites an existing file, so a second
                ' cancellation response for the same key replaces the first.
                arquivoCaminho = New System.IO.StreamWriter(diretorio + "\" + chave.ToString + ".txt")
                arquivoCaminho.Write(str)
                arquivoCaminho.Close()
                arquivoCaminho.Dispose()
            End If
            ' The Integer 1 is implicitly converted into the String return value "1".
            retorno = 1
            'Grava retornoEnvio em txt - Fim
        Catch ex As Exception
            retorno = ex.ToString
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(ex.ToString)
        End Try
        Return retorno
    End Function

    ''' <summary>
    ''' Expects the accepted response to have at least twelve pipe-separated fields, since it reads
    ''' indexes 1, 3, 6, 7, 9 and 11. The parameter named retorno is the raw device response, not a
    ''' result.
    ''' </summary>
    Private Function gravaBDLocalInformacoesCancelamento(idCupom As Integer, chave As String, retorno As String, numeroCaixa As Integer) As String
        ' Field mapping used below: 1 = code, 3 = message, 6 = Base64 cancellation data, 7 =
        ' timestamp, 11 = QR code signature. Index 9 is read into ValorTotalCFe but is never added
        ' to the command.
        Dim parseRetorno() As String = retorno.Split("|")
        Dim MsgSefaz As String = parseRetorno(3)
        Dim CodigoSefaz As String = parseRetorno(1)
        Dim CancelamentoCriptografado As String = parseRetorno(6)
        Dim DataHoraTimeStamp As String = parseRetorno(7)
        Dim ValorTotalCFe As String = parseRetorno(9)
        Dim AssinaturaQRCode As String = parseRetorno(11)

        ' The full raw response is stored alongside the parsed fields, so the upload step can
        ' resend it unchanged.
        Dim cmd As SqlCommand = conn.CreateCommand
        cmd.Parameters.AddWithValue("@IdCupom", idCupom)
        cmd.Parameters.AddWithValue("@Chave", chave)
        cmd.Parameters.AddWithValue("@CodigoSefaz", CodigoSefaz)
        cmd.Parameters.AddWithValue("@MsgSefaz", MsgSefaz)
        cmd.Parameters.AddWithValue("@CancelamentoCriptografado", CancelamentoCriptografado)
        cmd.Parameters.AddWithValue("@DataHoraTimeStamp", DataHoraTimeStamp)
        cmd.Parameters.AddWithValue("@AssinaturaQRCode", AssinaturaQRCode)
        cmd.Parameters.AddWithValue("@Retorno", retorno)
        cmd.Parameters.AddWithValue("@NumeroCaixa", numeroCaixa)

        ' Every value is passed as a named parameter rather than concatenated into the SQL. This
        ' keeps quotes or pipes in the device text out of the statement.
        Dim sql As String = "INSERT INTO CuponsSatFiscalCancelamento(IdCupom, Chave, CodigoSefaz, MsgSefaz, CancelamentoCriptografado, DataHoraTimeStamp, AssinaturaQRCode, Retorno, NumeroCaixa) values("
        sql = sql & "@IdCupom, @Chave, @CodigoSefaz, @MsgSefaz, @CancelamentoCriptografado, @DataHoraTimeStamp, @AssinaturaQRCode, @Retorno, @NumeroCaixa)"

        ' The coupon is marked cancelled through cupomEmite before the queue insert and
        ' independently of it. A failing insert therefore still leaves the coupon marked
        ' cancelled.
        Dim c As New cupomEmite()
        c.cancelaCupom(idCupom)

        Dim retorno1 As String
        Try
            conn.Open()
            cmd.CommandText = sql
            ' ExecuteNonQuery's row count is converted to a string, so a successful insert returns
            ' "1".
            retorno1 = cmd.ExecuteNonQuery()
        Catch ex As Exception
            retorno1 = ex.ToString()
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(ex.ToString)
        Finally
            ' Closing in Finally releases the shared connection even when the insert throws, so
            ' later steps can open it again.
            conn.Close()
        End Try

        Return retorno1
    End Function

    ''' <summary>
    ''' Public entry point for the upload pass. It only forwards to the private implementation.
    ''' </summary>
    Public Function enviaWSCancelamentoCupomSat() As Integer
        Return enviaWSCancelamentoCupomSatPrivate()
    End Function

    ''' <summary>
    ''' Sends every queued cancellation to the web service and deletes each acknowledged row
    ''' afterwards. It returns -1 when at least one send failed and no delete ran, otherwise the row
    ''' count of the last delete, or 0 when the queue was empty.
    ''' </summary>
    Private Function enviaWSCancelamentoCupomSatPrivate() As Integer
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim sql As String
        Dim dataReader As SqlDataReader
        ' Organization and branch ids come from this configuration and are sent with each row.
        Dim cs As configSistemaPDVSelleRioEvviVo = New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC()

        sql = "SELECT * FROM CuponsSatFiscalCancelamento"

        Dim retorno As Integer

        ' Acknowledged row ids are collected first and deleted only after the reader and
        ' connection are closed. excluiCancelamentoSATLocal opens the same conn, which cannot be
        ' done while this reader holds it.
        Dim IdRegistroCancelamento As New List(Of Integer)

        Try
            conn.Open()
            cmd.CommandText = sql
            dataReader = cmd.ExecuteReader()
            ' Rows are sent one at a time. An exception on any row jumps to the Catch and ends the
            ' loop, so later rows wait for the next pass.
            While dataReader.Read()

                ' A new SOAP client is created and closed for each row.
                Dim WSCFE As New ServiceReferenceCFE.cfeSoapClient

                ' The CancelamentoCriptografado column holds the Base64 data from field 6 of the
                ' device response. It is decoded to bytes, then read as UTF-8 to recover the
                ' cancellation XML.
                Dim xmlCancelamentoEmBase64 As String = dataReader("CancelamentoCriptografado").ToString
                Dim b As Byte() = Convert.FromBase64String(xmlCancelamentoEmBase64)
                Dim xmlCancelamento As String = System.Text.Encoding.UTF8.GetString(b)

                ' Both the Base64 text and the decoded XML are sent, together with every stored
                ' column, all as strings.
                Dim strRetornoCFECancelamento As String = WSCFE.cancelaCupomWS(cs.IdOrganizacao, cs.IdFilial, dataReader("IdCupom").ToString(),
                                                               dataReader("Chave").ToString(), dataReader("CodigoSefaz").ToString(),
                                                               dataReader("MsgSefaz").ToString(), dataReader("CancelamentoCriptografado").ToString(),
                                                               xmlCancelamento, dataReader("AssinaturaQRCode").ToString(),
                                                               dataReader("NumeroCaixa").ToString(), dataReader("Retorno").ToString(),
                                                               dataReader("DataHoraTimeStamp").ToString())
                WSCFE.Close()
                ' Only the exact reply "1" counts as accepted. Any other text is logged and leaves
                ' the row in the queue for a later retry.
                If strRetornoCFECancelamento = "1" Then
                    ' IdRegistro is converted to text and then implicitly back to Integer when
                    ' added to the list.
                    IdRegistroCancelamento.Add(dataReader("IdRegistro").ToString())
                Else
                    configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO ENVIAR CUPOM SAT FISCAL CANCELADO: " + vbCrLf + strRetornoCFECancelamento)
                    ' Marks the pass as failed. A later successful delete in the final loop
                    ' overwrites this value.
                    retorno = -1
                End If

            End While

        Catch ex As Exception
            ' A thrown exception is only logged. retorno keeps whatever value it had, and the rows
            ' acknowledged before the failure are still deleted below.
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO ENVIAR CUPOM SAT FISCAL CANCELADO: " + vbCrLf + ex.ToString)
        Finally
            ' The connection must be closed here, before the delete loop opens it again.
            conn.Close()
        End Try
        For Each IdRegistro As Integer In IdRegistroCancelamento
            ' Each delete overwrites retorno, so only the last delete's row count is returned.
            retorno = excluiCancelamentoSATLocal(IdRegistro)
        Next

        Return retorno
    End Function

    ''' <summary>
    ''' Deletes one queued cancellation by its IdRegistro. It returns the affected row count: 1 when
    ''' found, 0 when missing or on error.
    ''' </summary>
    Private Function excluiCancelamentoSATLocal(idRegistro) As Integer
        Dim retorno As Integer = 0
        Dim sql As String = "DELETE FROM CuponsSatFiscalCancelamento WHERE IdRegistro = @idRegistro"
        Dim cmd As New SqlCommand(sql, conn)
        cmd.Parameters.AddWithValue("@idRegistro", idRegistro)
        Try
            conn.Open()
            retorno = cmd.ExecuteNonQuery()

        Catch ex As Exception
            ' Errors are reported as 0, the same value as "no matching row", and logged locally.
            retorno = 0
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO EXCLUIR CANCELAMENTO SAT LOCAL => " + vbCrLf + ex.ToString)
        Finally
            ' Closing in Finally lets the next delete in the caller's loop open the shared
            ' connection again.
            conn.Close()
        End Try
        Return retorno
    End Function

    ''' <summary>
    ''' Public wrapper that passes the coupon id, cancellation XML and QR code signature straight to
    ''' the private printing routine.
    ''' </summary>
    Public Sub imprimeExtratoCancelamento(idCupom As String, xmlCancelamento As String, assinturaQRCODECancelamento As String)
        imprimeExtratoCancelamentoPrivate(idCupom, xmlCancelamento, assinturaQRCODECancelamento)
    End Sub
#End Region

    End Class
