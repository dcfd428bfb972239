Public Class frm_lista_finalizadoras
    Inherits Form

    Public Sub New()
        InitializeComponent()
    End Sub

    ' Set by frm_confirm_padrao_geral, which finds this form by its Name.
    Public confirmaReimpressaoCupomFiscal As Boolean

    Private Sub InitializeComponent()
        Me.Name = "frm_lista_finalizadoras"
        Me.Text = "PAGAMENTOS"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.KeyPreview = True
    End Sub

End Class
