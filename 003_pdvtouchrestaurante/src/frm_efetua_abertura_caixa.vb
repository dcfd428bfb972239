''' <summary>
''' A dialog that opens a cash register shift for this machine. On construction it looks up the last
''' carried-over amount for the machine name and uses it to prefill the float and the label. The OK
''' handler validates the amount, operator code and password, then records the opening. It passes
''' the operator and the new opening id to the open frm_principal and closes. The OK and text box
''' handlers look up frm_principal by name in Application.OpenForms and use it directly, so that
''' form must already be open.
''' </summary>
Public Class frm_efetua_abertura_caixa

    Sub New()
        InitializeComponent()
        Dim ultimoFechamento As String
        ' The lookup is keyed by machine name and returns a string, so each later use checks
        ' IsNumeric first.
        ultimoFechamento = (New ClassLibrarySelleRioEvviVo.OperadorCaixa).buscaUltimoTransporte(System.Environment.MachineName)
        If IsNumeric(ultimoFechamento) Then
            ' Only a positive amount prefills the float: "150.5" fills textSuprimento, while "0"
            ' leaves it unchanged.
            If ultimoFechamento > 0 Then textSuprimento.Text = ultimoFechamento
        End If
        ' A non-numeric result is shown as zero with two decimals, so the label always shows an
        ' amount even when nothing was prefilled.
        lblTransporte.Text = "Transporte: R$ " & FormatNumber(IIf(IsNumeric(ultimoFechamento), ultimoFechamento, 0), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
    End Sub
    Private Sub btOk_Click(sender As Object, e As EventArgs) Handles btOk.Click
        Try
            ' Disabling the form blocks repeated clicks while the opening is recorded; Finally
            ' re-enables it on every path, including exceptions.
            Enabled = False
            ' The checks run in order (amount, then code, then password), and the first failure
            ' shows its own alert and stops.
            If IsNumeric(textSuprimento.Text) Then
                If IsNumeric(textCodigoOperador.Text) Then
                    If Trim(textSenhaOperador.Text) <> "" Then
                        Dim idAberturaFechamento As Integer
                        Dim listaOperador As List(Of ClassLibrarySelleRioEvviVo.OperadorCaixa) = (New ClassLibrarySelleRioEvviVo.OperadorCaixa).listaOperadoresCaixa(textCodigoOperador.Text, textSenhaOperador.Text)
                        ' Exactly one matching operator is required; zero or several matches clear
                        ' both fields and show the invalid-operator alert.
                        If listaOperador.Count = 1 Then
                            ' The opening is stored with operator code, amount, machine name and
                            ' MAC address; a positive return is the new opening id.
                            idAberturaFechamento = (New ClassLibrarySelleRioEvviVo.OperadorCaixa).insereAberturaFechamento_ABERTURA(textCodigoOperador.Text, textSuprimento.Text, System.Environment.MachineName, ClassLibrarySelleRioEvviVo.configSistemaPDVSelleRioEvviVo.GetMacAddress)
                            If idAberturaFechamento > 0 Then
                                Dim telaPrincipal As frm_principal = Application.OpenForms("frm_principal")
                                telaPrincipal.codigoOperador = textCodigoOperador.Text
                                telaPrincipal.nomeOperador = listaOperador.Item(0).NomeOperador
                                ' Status 1 together with the id marks the shift as open on the
                                ' main form before it shows its register screen.
                                telaPrincipal.statusAberturaCaixa = 1
                                telaPrincipal.idAberturaFechamento = idAberturaFechamento
                                telaPrincipal.AbreTelaCaixa()
                                ' Mono ignores Close on a disabled form.
                                Enabled = True
                                Me.Close()
                            Else
                                ' A zero or negative id shows an error dialog and keeps this form
                                ' open for another attempt.
                                Dim fr As frm_error = New frm_error("ERRO AO EFETUAR ABERTURA")
                                fr.ShowDialog()
                            End If
                        Else
                            textCodigoOperador.Text = ""
                            textSenhaOperador.Text = ""

                            Dim fr As frm_alert_exclamation = New frm_alert_exclamation("Operador inválido")
                            fr.ShowDialog()

                        End If
                    Else
                        Dim fr As frm_alert_exclamation = New frm_alert_exclamation("Informe a senha do operador")
                        fr.ShowDialog()
                    End If
                Else
                    Dim fr As frm_alert_exclamation = New frm_alert_exclamation("Informe o código do operador")
                    fr.ShowDialog()
                End If
            Else
                Dim fr As frm_alert_exclamation = New frm_alert_exclamation("Suprimento inválido")
                fr.ShowDialog()
            End If
        Catch ex As Exception
            ' Exceptions are only written to the local log and the user sees no message; Finally
            ' still re-enables the form.
            ClassLibrarySelleRioEvviVo.configSistemaPDVSelleRioEvviVo.gravaLogLocal(ex.ToString)
        Finally
            Enabled = True
        End Try
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btSangria_Click(sender As Object, e As EventArgs) Handles btSangria.Click
        ' The sangria dialog is modal, and this form stays open behind it.
        Dim fr As frm_efetua_sangria = New frm_efetua_sangria
        fr.ShowDialog()
    End Sub

    Private Sub textCodigoOperador_Click(sender As Object, e As EventArgs) Handles textCodigoOperador.Click
        Dim telaPrincipal As frm_principal = Application.OpenForms("frm_principal")
        If telaPrincipal.configSistema.AtivaTouch = 1 Then

            ' The keypad receives the text box itself to write into; the last argument is False
            ' for code and password and True only for the amount field.
            Dim tc As frm_numeros = New frm_numeros(textCodigoOperador, "DIGITE O CÓDIGO", False)
            tc.ShowDialog()

        End If
    End Sub

    Private Sub textSenhaOperador_Click(sender As Object, e As EventArgs) Handles textSenhaOperador.Click
        Dim telaPrincipal As frm_principal = Application.OpenForms("frm_principal")
        If telaPrincipal.configSistema.AtivaTouch = 1 Then

            Dim tc As frm_numeros = New frm_numeros(textSenhaOperador, "DIGITE A SENHA", False)
            tc.ShowDialog()

        End If
    End Sub

    Private Sub textSuprimento_Click(sender As Object, e As EventArgs) Handles textSuprimento.Click
        Dim telaPrincipal As frm_principal = Application.OpenForms("frm_principal")
        If telaPrincipal.configSistema.AtivaTouch = 1 Then

            Dim tc As frm_numeros = New frm_numeros(textSuprimento, "DIGITE O VALOR", True)
            tc.ShowDialog()

        End If
    End Sub
End Class
