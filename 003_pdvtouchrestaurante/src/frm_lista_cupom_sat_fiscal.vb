' Lists one day's SAT fiscal coupons from a SOAP service in a grid and lets the user reprint a
' sale receipt or cancel a coupon from it. efetuaBusca fetches the coupons as XML, deserializes
' and sorts them, then binds them to gdvCupons; clicking a cell in that grid drives printing or
' cancelling. After a successful cancellation the grid is searched again so the new status shows.
' The public flag confirmaCancelamentoCupom carries the answer of the confirmation dialog back
' into this form.
Imports ClassLibrarySelleRioEvviVo
Imports System.IO
Imports System.Xml.Serialization

Public Class frm_lista_cupom_sat_fiscal
    ''' <summary>
    ''' This form never sets it to True itself; cancellation goes ahead only if it is True after the
    ''' confirmation dialog closes, and it is not reset afterwards.
    ''' </summary>
    Public confirmaCancelamentoCupom As Boolean = False
    Private Sub btBuscar_Click(sender As Object, e As EventArgs) Handles btBuscar.Click
        efetuaBusca()
    End Sub
    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub gdvCupons_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gdvCupons.CellClick
        ' Column positions decide the action: index 5 prints and index 6 cancels, so reordering
        ' the grid's columns changes which click does what.
        If e.ColumnIndex = 5 Then
            'Imprime Extrato
            Dim textoXMLCupom As String = gdvCupons.CurrentRow.Cells("XMLCUPOM").Value
            Dim QRCodeCriptografado As String = gdvCupons.CurrentRow.Cells("AssinaturaQRCodeCriptografado").Value
            Dim objCFeSatFiscal As New CFeSatFiscal
            Dim _configSisPDVMC As New configSistemaPDVSelleRioEvviVo
            _configSisPDVMC = _configSisPDVMC.listaConfiguracoesMC()
            objCFeSatFiscal.imprimeExtratoVenda(textoXMLCupom, QRCodeCriptografado)
            configSistemaPDVSelleRioEvviVo.AtivaFocuApp(Me)
        ElseIf e.ColumnIndex = 6 Then
            'cancelar
            Dim STATUSCANCELAMENTO As String = gdvCupons.CurrentRow.Cells("STATUSCANCELAMENTO").Value
            ' A row whose cancel status equals "07000" gets its cancellation receipt reprinted
            ' from the stored decrypted data and QR signature instead of being cancelled again.
            If STATUSCANCELAMENTO = "07000" Then
                Dim ASSINATURAQRCODECANCELAMENTO As String = gdvCupons.CurrentRow.Cells("ASSINATURAQRCODECANCELAMENTO").Value
                Dim objCFeSatFiscal As New CFeSatFiscal
                Dim _configSisPDVMC As New configSistemaPDVSelleRioEvviVo
                _configSisPDVMC = _configSisPDVMC.listaConfiguracoesMC()
                objCFeSatFiscal.imprimeExtratoCancelamento(gdvCupons.CurrentRow.Cells("IdCupom").Value, gdvCupons.CurrentRow.Cells("CANCELAMENTODECRIPTOGRAFADO").Value, gdvCupons.CurrentRow.Cells("ASSINATURAQRCODECANCELAMENTO").Value)
            Else
                Dim objFormconfirmaouestorno As New frm_confirm_padrao_geral("Confirma Cancelar o Cupom?", "PERGUNTA_CANCELA_CUPOM_FISCAL")
                objFormconfirmaouestorno.ShowDialog()
                If confirmaCancelamentoCupom = True Then
                    Dim DataCupom As Date = gdvCupons.CurrentRow.Cells("DataCupom").Value
                    Dim DataAtual As Date = Date.Now
                    Dim diferenca As Integer
                    ' Whole minutes between emission and now: a coupon from 10:00 checked at 10:30
                    ' gives 30 and may be cancelled, at 10:31 gives 31 and is refused.
                    diferenca = DateDiff(DateInterval.Minute, DataCupom, DataAtual)
                    If diferenca > 30 Then
                        Dim f As New frm_alert_exclamation("Você não pode cancelar um cupom" & vbCrLf & "emitido a mais de 30 minutos!")
                        f.ShowDialog()
                        Exit Sub
                    End If

                    Dim efetuacancelamento As New CFeSatFiscal
                    Dim retornoCancelamento As String = efetuacancelamento.cancelaCupomFiscalSAT(gdvCupons.CurrentRow.Cells("IdCupom").Value, gdvCupons.CurrentRow.Cells("Chave").Value, gdvCupons.CurrentRow.Cells("NumeroCaixa").Value, gdvCupons.CurrentRow.Cells("CPFCNPJ").Value, gdvCupons.CurrentRow.Cells("ValorTotal").Value)
                    ' Only the exact string "1" counts as success; any other return is shown to
                    ' the user as the error text.
                    If retornoCancelamento = "1" Then
                        Dim f As New frm_success("Cancelamento efetuado com sucesso")
                        f.ShowDialog()
                        ' Searches again so the grid shows the cancelled coupon's new status.
                        efetuaBusca()
                    Else
                        MsgBox(retornoCancelamento, MsgBoxStyle.Critical)
                    End If
                End If
            End If


            configSistemaPDVSelleRioEvviVo.AtivaFocuApp(Me)
        End If
    End Sub
    Private Sub efetuaBusca()
        Dim objConsCFeSatFiscal As ServiceReferenceCFE.cfeSoapClient = Nothing
        Try

            ' The button and grid stay disabled during the service call so no second search or
            ' click starts; Finally turns them back on even if something fails.
            btBuscar.Enabled = False
            gdvCupons.Enabled = False

            objConsCFeSatFiscal = New ServiceReferenceCFE.cfeSoapClient
            Dim _configSisPDVMC As New configSistemaPDVSelleRioEvviVo
            _configSisPDVMC = _configSisPDVMC.listaConfiguracoesMC()
            ' Dates go to the service as dd/MM/yyyy text with 00:00 and 23:59 appended.
            Dim dataInicio As String = dataSelecao.SelectionRange.Start.ToString("dd/MM/yyyy")
            Dim DataFim As String = dataSelecao.SelectionRange.Start.ToString("dd/MM/yyyy")

            Dim dadosRet As String = objConsCFeSatFiscal.listaCFeSatFiscal(_configSisPDVMC.IdOrganizacao, _configSisPDVMC.IdFilial, dataInicio & " 00:00", DataFim & " 23:59")
            objConsCFeSatFiscal.Close()
            Dim reader As New StringReader(dadosRet)
            ' The XML root must be named RootCFeSatFiscal, or Deserialize throws and the Catch
            ' block reports it.
            Dim XmlSerialize As New XmlSerializer(GetType(Generic.List(Of CFeSatFiscal)), New XmlRootAttribute("RootCFeSatFiscal"))

            Dim listaCFeSatFiscal = New List(Of CFeSatFiscal)
            listaCFeSatFiscal = DirectCast(XmlSerialize.Deserialize(reader), List(Of CFeSatFiscal))

            gdvCupons.AutoGenerateColumns = False

            Dim listaOrdenada As New List(Of CFeSatFiscal)
            ' DataCupom is text, parsed with Date.Parse so the newest coupon sorts first.
            listaOrdenada = (From c In listaCFeSatFiscal Order By Date.Parse(c.DataCupom) Descending).ToList

            gdvCupons.DataSource = listaOrdenada
            ' Laid out again, as Mono sizes the DisplayedCells and Fill columns before the rows show.
            gdvCupons.PerformLayout()
            ' The sorted list holds the same items, so counting the unsorted list gives the same
            ' result.
            If listaCFeSatFiscal.Count = 0 Then
                MsgBox("Sua busca não retornou registros!", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            ' Abort rather than Close, since a client whose call failed may not close cleanly.
            If objConsCFeSatFiscal IsNot Nothing Then objConsCFeSatFiscal.Abort()
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(ex.ToString)
            MsgBox(ex.ToString, MsgBoxStyle.Exclamation)
        Finally
            gdvCupons.Enabled = True
            btBuscar.Enabled = True
        End Try
    End Sub

End Class
