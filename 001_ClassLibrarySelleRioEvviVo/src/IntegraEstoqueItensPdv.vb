' Holds an integer IdSku plus Qtd and SequenciaFilho, both kept as strings.
Imports Newtonsoft.Json

Public Class IntegraEstoqueItensPdv
    Public Property IdSku As Integer
    Public Property Qtd As String
    Public Property SequenciaFilho As String

End Class
