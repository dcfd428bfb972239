' Opens and closes the movimento after a manager password check, keeping frm_principal's
' idMovimento in step with the result. Each button first shows frm_pede_senha_gerente modally and
' goes on only when its retornoInt is positive; that value is then passed on as the authorizing
' id. Both handlers call listaMovimentoAtivo and branch on the sign of its result. Zero lets an
' opening proceed, a positive id lets a closing proceed, and a negative value is shown as an
' error. Success closes this form, while every other outcome shows a message and leaves the form
' open for another try.
Imports ClassLibrarySelleRioEvviVo

Public Class frm_abertura_movimento

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click

        Dim frm_senha As New frm_pede_senha_gerente(False, TipoAcaoGerente.ABRE_FECHA_MOVIMENTO)
        frm_senha.ShowDialog()

        ' A retornoInt of zero or below ends the handler without any message.
        If frm_senha.retornoInt > 0 Then

            Dim movimento As New Movimento
            Dim idSemanaMovimento As Integer = movimento.listaMovimentoAtivo()

            ' For example, 0 means no active movimento, so opening goes ahead, while 7 means
            ' movimento 7 is already active and only the alert is shown.
            Select Case idSemanaMovimento

                Case 0

                    Dim idMovimento As Integer = movimento.insereAberturaMovimento(frm_senha.retornoInt)
                    Select Case idMovimento

                        Case Is > 0

                            Dim frm_pdv As frm_principal = Application.OpenForms("frm_principal")
                            ' Stored on frm_principal so the main screen carries the new id; the
                            ' closing handler resets it to 0.
                            frm_principal.idMovimento = idMovimento

                            Dim frm As New frm_success("MOVIMENTO ABERTO!")
                            frm.ShowDialog()
                            Me.Close()

                        Case Else
                            Dim frm As New frm_error("MOVIMENTO NÃO FOI ABERTO! VEJA O LOG")
                            frm.ShowDialog()

                    End Select

                Case Is < 0

                    Dim frm As New frm_error("MOVIMENTO NÃO FOI ABERTO! VEJA O LOG")
                    frm.ShowDialog()

                Case Else
                    Dim frm As New frm_alert_exclamation("MOVIMENTO JÁ FOI ABERTO!")
                    frm.ShowDialog()

            End Select

        End If

    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click

        Me.Close()

    End Sub

    Private Sub btFecharMovimento_Click(sender As Object, e As EventArgs) Handles btFecharMovimento.Click

        Dim frm_senha As New frm_pede_senha_gerente(False, TipoAcaoGerente.ABRE_FECHA_MOVIMENTO)
        frm_senha.ShowDialog()

        If frm_senha.retornoInt > 0 Then

            Dim movimento As New Movimento
            Dim idSemanaMovimento As Integer = movimento.listaMovimentoAtivo()

            Select Case idSemanaMovimento

                Case Is > 0

                    ' The active id found just above is passed in, so the closing call targets
                    ' that movimento.
                    Dim idMovimento As Integer = movimento.insereFechamentoMovimento(frm_senha.retornoInt, idSemanaMovimento)

                    Select Case idMovimento

                        Case Is > 0

                            Dim frm_pdv As frm_principal = Application.OpenForms("frm_principal")
                            frm_principal.idMovimento = 0

                            Dim frm As New frm_success("MOVIMENTO FECHADO!")
                            frm.ShowDialog()
                            Me.Close()

                        Case Is < 0
                            Dim frm As New frm_error("MOVIMENTO NÃO FOI ABERTO! VEJA O LOG")
                            frm.ShowDialog()

                        ' A zero result from the closing call is reported as already closed rather
                        ' than as an error.
                        Case Else
                            Dim frm As New frm_alert_exclamation("MOVIMENTO JÁ FOI FECHADO!")
                            frm.ShowDialog()

                    End Select

                Case Is < 0
                    Dim frm As New frm_error("MOVIMENTO NÃO FOI ABERTO! VEJA O LOG")
                    frm.ShowDialog()

                Case Else
                    Dim frm As New frm_alert_exclamation("MOVIMENTO JÁ FOI FECHADO!")
                    frm.ShowDialog()

            End Select

        End If

    End Sub

End Class
