''' <summary>
''' Form whose single handler closes it when the send button is clicked.
''' </summary>
Public Class frm_envio_por_wpp
    Private Sub btnEnviarEmail_Click(sender As Object, e As EventArgs) Handles btnEnviarEmail.Click


        Me.Close()

    End Sub
End Class
