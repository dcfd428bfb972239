''' <summary>
''' The cities of frm_cadastra_edita_bairros' city column: table Cidades with CodigoCidade and
''' NomeCidade.
''' </summary>
Public Class DataSetCidades
    Inherits DataSet

    Public Sub New()
        Dim cidades As New DataTable("Cidades")
        cidades.Columns.Add("CodigoCidade", GetType(Integer))
        cidades.Columns.Add("NomeCidade", GetType(String))
        Tables.Add(cidades)
    End Sub

End Class
