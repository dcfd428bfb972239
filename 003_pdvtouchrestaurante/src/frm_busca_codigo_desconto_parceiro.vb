Public Class frm_busca_codigo_desconto_parceiro
    Inherits Form


    Public Sub New(tipoPedido As String)
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.Name = "frm_busca_codigo_desconto_parceiro"
        Me.Text = "CÓDIGO DE DESCONTO"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.KeyPreview = True
    End Sub

End Class
