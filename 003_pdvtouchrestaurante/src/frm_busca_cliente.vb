Public Class frm_busca_cliente
    Inherits Form

    Public Sub New()
        InitializeComponent()
    End Sub


    Private Sub InitializeComponent()
        Me.Name = "frm_busca_cliente"
        Me.Text = "BUSCAR CLIENTE"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.KeyPreview = True
    End Sub

End Class
