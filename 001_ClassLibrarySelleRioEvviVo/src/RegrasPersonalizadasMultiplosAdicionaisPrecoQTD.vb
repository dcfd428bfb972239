''' <summary>
''' Carries the three text values of a custom rule for multiple add-ons: one for a product SKU, one
''' for a quantity and one for a price. It has no logic, stores and returns each value exactly as
''' given, and each value reads as Nothing until set.
''' </summary>
Public Class RegrasPersonalizadasMultiplosAdicionaisPrecoQTD
    Private _MultiploAdicionalMultiplicaSKUProduto As String
    Private _MultiploAdicionalMultiplicaQTD As String
    Private _MultiploAdicionalMultiplicaPreco As String

    Public Property MultiploAdicionalMultiplicaSKUProduto() As String
        Get
            Return _MultiploAdicionalMultiplicaSKUProduto
        End Get
        Set(value As String)
            _MultiploAdicionalMultiplicaSKUProduto = value
        End Set
    End Property

    Public Property MultiploAdicionalMultiplicaQTD() As String
        Get
            Return _MultiploAdicionalMultiplicaQTD
        End Get
        Set(value As String)
            _MultiploAdicionalMultiplicaQTD = value
        End Set
    End Property

    Public Property MultiploAdicionalMultiplicaPreco() As String
        Get
            Return _MultiploAdicionalMultiplicaPreco
        End Get
        Set(value As String)
            _MultiploAdicionalMultiplicaPreco = value
        End Set
    End Property

End Class
