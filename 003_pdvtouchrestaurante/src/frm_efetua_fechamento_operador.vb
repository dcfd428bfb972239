Public Class frm_efetua_fechamento_operador
    Inherits Form

    Public Sub New()
        InitializeComponent()
    End Sub

    ' Set by frm_confirm_padrao_geral, which finds this form by its Name.
    Public confirmaFechamentoCaixa As Boolean

    Private Sub InitializeComponent()
        Me.Name = "frm_efetua_fechamento_operador"
        Me.Text = "FECHAMENTO DE CAIXA"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.KeyPreview = True
    End Sub

End Class
