''' <summary>
''' Dialog that asks for an optional cancellation reason and closes itself either way. Enviar and
''' Motivo hold the result once it closes, and Motivo changes only after a valid send.
''' </summary>
Public Class frm_motivo_cancelamento_nfce
    Property Enviar As Boolean = False
    Property Motivo As String = ""
    Private Sub btnEnviar_Click(sender As Object, e As EventArgs) Handles btnEnviar.Click
        If validaCampo(txtMotivo.Text) Then
            Motivo = txtMotivo.Text
            Enviar = True
            Me.Close()
        Else
            Dim msg As New frm_alert_exclamation("O motivo deve ter ao menos 15 caracteres ou ser deixado em branco")
            msg.ShowDialog()
        End If
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Enviar = False
        Me.Close()
    End Sub

    Private Function validaCampo(text As String) As Boolean
        ' Only lengths 1 to 14 are rejected. Empty text passes, so Enviar can become True while
        ' Motivo stays empty.
        If text.Length < 15 And text.Length <> 0 Then
            Return False
        Else
            Return True
        End If
    End Function
End Class
