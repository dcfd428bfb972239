Partial Public Class frm_principal

    ' Delivery mode (issue I) replaces these.
    Private Sub adicionaItemDelivery()
    End Sub

    Private Sub excluiItemDelivery(indice As Integer)
    End Sub

End Class
