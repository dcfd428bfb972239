Public Class frm_agrupo_mesas_manual
    Inherits Form

    Public Sub New()
        InitializeComponent()
    End Sub

    ' Set by frm_confirm_padrao_geral, which finds this form by its Name.
    Public confirma As Boolean

    Private Sub InitializeComponent()
        Me.Name = "frm_agrupo_mesas_manual"
        Me.Text = "AGRUPAR MESAS/COMANDAS"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.KeyPreview = True
    End Sub

End Class
