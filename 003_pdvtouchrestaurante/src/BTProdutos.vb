''' <summary>A product button of the right panel as built, to restore its text and colour.</summary>
Public Class BTProdutos
    Public Property Nome As String
    Public Property Text As String
    Public Property BackCor As Color
End Class

''' <summary>An add-on button as built, to restore its text and colour after a selection.</summary>
Public Class BTAdicionaisValresOriginais
    Public Property Nome As String
    Public Property Text As String
    Public Property BackCor As Color
End Class

''' <summary>The quantity box shown beside an add-on button, with the add-on's SKU.</summary>
Public Class ListaBTAdicionaisQtdsBox
    Public Property Sku As Integer
    Public Property Box As Label
End Class
