''' <summary>The data set that frm_seleciona_bandeira_cartao's designer creates; nothing fills it.</summary>
Public Class DataSetListaCuponsFiscaisEmitidos
    Inherits DataSet
End Class
