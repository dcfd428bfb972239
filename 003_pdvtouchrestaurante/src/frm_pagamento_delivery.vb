Public Class frm_pagamento_delivery
    Inherits Form

    ' Set by frm_confirm_padrao_geral, which finds this form by its Name.
    Public confirmEmissaoNFP As Boolean

    Public Sub New(idPedido As Integer, idControle As Integer, numeroMesaComanda As Integer)
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.Name = "frm_pagamento_delivery"
        Me.Text = "PAGAMENTO DELIVERY"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.KeyPreview = True
    End Sub

End Class
