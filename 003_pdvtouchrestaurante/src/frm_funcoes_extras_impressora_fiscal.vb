Public Class frm_funcoes_extras_impressora_fiscal
    Inherits Form

    Public Sub New()
        InitializeComponent()
    End Sub

    ' Set by frm_confirm_padrao_geral, which finds this form by its Name.
    Public confirmEmissaoZ As Boolean
    Public rBuscaDaruma As Boolean

    Private Sub InitializeComponent()
        Me.Name = "frm_funcoes_impressora_fiscal"
        Me.Text = "FUNÇÕES EXTRAS"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.KeyPreview = True
    End Sub

End Class
