Partial Class DataSetListaDeliverys
End Class
