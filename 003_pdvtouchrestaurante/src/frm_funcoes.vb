Public Class frm_funcoes
    Inherits Form

    Public Sub New()
        InitializeComponent()
    End Sub

    ' Set by frm_confirm_padrao_geral, which finds this form by its Name.
    Public confirmaCarregarArquivoBalanca As Boolean

    ''' <summary>Shows the menu again when a form opened from it closes.</summary>
    Public Sub focaFrmFuncoes()
        Me.Show()
        Me.Activate()
    End Sub

    Private Sub InitializeComponent()
        Me.Name = "frm_funcoes"
        Me.Text = "FUNÇÕES ADMINISTRATIVAS"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.KeyPreview = True
    End Sub

End Class
