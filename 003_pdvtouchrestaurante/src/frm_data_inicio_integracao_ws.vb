''' <summary>
''' Form that resets the local web-service integration from a typed start date, then asks the remote
''' service to delete its data and rebuild stock for the configured organization. The OK handler
''' validates the date, runs the local reset, makes the SOAP call and reports the result, with the
''' form disabled while this runs.
''' </summary>
Public Class frm_data_inicio_integracao_ws

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click

        Try

            Me.Enabled = False

            If IsDate(textDataInicioIntegracao.Text) = True Then

                Dim ObjProdutoTouch As New ClassLibrarySelleRioEvviVo.produtoPDVTouchRestaurante

                ' A negative result stops the process before any remote call; zero or more counts
                ' as success.
                If ObjProdutoTouch.resetaIntegraWS(textDataInicioIntegracao.Text) >= 0 Then

                    Dim hostsDisponiveis As New ClassLibrarySelleRioEvviVo.configSistemaPDVSelleRioEvviVo

                    hostsDisponiveis = hostsDisponiveis.listaConfiguracoesMC

                    Dim ObjWSProdutos As New ServiceReferenceSelleRio.mister_chefSoapClient

                    Dim retorno As String = Nothing

                    Try
                        retorno = ObjWSProdutos.excluiDadosSelleRioRefazEstoque(hostsDisponiveis.IdOrganizacao)
                        ObjWSProdutos.Close()
                    Catch
                        ' Abort rather than Close, since the channel may be faulted; rethrowing
                        ' lets the outer Catch show the message.
                        ObjWSProdutos.Abort()
                        Throw
                    End Try

                    ' Only the string "1" counts as success; any other reply, including Nothing,
                    ' is reported as failure.
                    If retorno = "1" Then

                        MsgBox("CONCLUIDO", MsgBoxStyle.Information, "")

                    Else

                        MsgBox("PROCESSO NÃO CONCLUÍDO", MsgBoxStyle.Critical, "")

                    End If

                Else

                    MsgBox("Erro ao resetar integração local", MsgBoxStyle.Critical, "")

                End If

            Else

                MsgBox("Data inválida", MsgBoxStyle.Critical, "")

            End If


        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERRO")

        Finally

            ' Runs after errors too, so the form is always usable again.
            Me.Enabled = True

        End Try

    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub
End Class
