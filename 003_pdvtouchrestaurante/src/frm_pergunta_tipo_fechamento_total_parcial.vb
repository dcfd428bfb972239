' Records on the open main form which closing type the user picked: 1 for total, 2 for partial and
' 0 when dismissed, then closes. The pay button works only when the main form's cash status is 1,
' running its total payment for the shown control numbers.
Imports ClassLibrarySelleRioEvviVo

Public Class frm_pergunta_tipo_fechamento_total_parcial
    Public confirmFechamentoTotal As Boolean = False
    Private Sub btTotal_Click(sender As Object, e As EventArgs) Handles btTotal.Click
        setaTipoPF(1)
    End Sub
    Private Sub setaTipoPF(tipo As Integer)
        ' The main form is looked up by name among open forms, so it must be open when any button
        ' is pressed.
        CType(Application.OpenForms("frm_principal"), frm_principal).tipoFechamentoTotalParcial = tipo

        Me.Close()
    End Sub

    Private Sub btParcial_Click(sender As Object, e As EventArgs) Handles btParcial.Click
        setaTipoPF(2)
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        setaTipoPF(0)
        Me.Close()

    End Sub

    Private Sub btFecharePagar_Click(sender As Object, e As EventArgs) Handles btFecharePagar.Click
        If CType(Application.OpenForms("frm_principal"), frm_principal).statusAberturaCaixa = 1 Then

            ' Disabled while the payment runs so a second click cannot start another payment.
            btFecharePagar.Enabled = False
            Dim frmPrincipal As frm_principal = CType(Application.OpenForms("frm_principal"), frm_principal)
            ' CInt throws if either label holds non-numeric text.
            Dim nmcPrincipal As Integer = CInt(frmPrincipal.lblNMC.Text)
            Dim numeroControleAPagar As Integer = CType(frmPrincipal.lblNumeroControleExibir.Text, Integer)

            ' The payment screen opens only when pagamentoTotal returns 1; any other result just
            ' closes this dialog.
            If frmPrincipal.pagamentoTotal(nmcPrincipal, numeroControleAPagar) = 1 Then
                configSistemaPDVSelleRioEvviVo.AtivaFocuApp(Me)
                frmPrincipal.telaPagamentoFinalizadoras(nmcPrincipal, numeroControleAPagar)
                configSistemaPDVSelleRioEvviVo.AtivaFocuApp(Me)
            End If
            btFecharePagar.Enabled = True
            Me.Close()

        Else
            'Mensagem de caixa fechado
            Dim msg As New frm_alert_exclamation("Seu Caixa Está Fechado")
            msg.ShowDialog()
            Me.Close()
        End If
    End Sub
End Class
