''' <summary>
''' Closes the form when its button is clicked or when a carriage return, Chr(Keys.Enter), reaches
''' the form's KeyPress handler.
''' </summary>
Public Class frm_descricao_adicional_item

    Private Sub btAdicional_Click(sender As Object, e As EventArgs) Handles btAdicional.Click
        Me.Close()
    End Sub

    Private Sub frm_descricao_adicional_item_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress

        If e.KeyChar = Chr(Keys.Enter) Then
            Me.Close()
        End If

    End Sub
End Class
