''' <summary>
''' Form that just closes when its button is clicked or Enter is pressed.
''' </summary>
Public Class frm_nome_cliente_para_chamada
    Private Sub btAdicional_Click(sender As Object, e As EventArgs) Handles btAdicional.Click
        Me.Close()
    End Sub
    Private Sub frm_descricao_adicional_item_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' ChrW(Keys.Enter) is the carriage return character (13).
        If e.KeyChar = ChrW(Keys.Enter) Then
            Me.Close()
        End If
    End Sub

End Class
