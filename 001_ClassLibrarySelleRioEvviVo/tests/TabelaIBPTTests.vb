Imports ClassLibrarySelleRioEvviVo

Public Class TabelaIBPTTests

    ' The table is replaced as a whole; rates go in as quoted literals in the culture's format, and
    ' one that is not a number as 0.
    <Fact>
    Public Sub TabelaIBPTSubstituidaELidaPorNCM()
        ConfiguracaoTeste.preparaBanco()
        Dim massas As New TabelaIBPT With {.NCM = "19023000", .AliquotaFederal = "4,20", .AliquotaEstadual = "18", .AliquotaImportado = "6,5", .AliquotaMunicipal = "n/d"}
        Dim bebidas As New TabelaIBPT With {.NCM = "22021000", .AliquotaFederal = "9,25", .AliquotaEstadual = "20", .AliquotaImportado = "12", .AliquotaMunicipal = "0"}

        Assert.Equal(1, New TabelaIBPT().atualizaTabelaIBTP(New List(Of TabelaIBPT) From {massas, bebidas}))
        Dim lida = New TabelaIBPT().listaNCM("19023000").Single()
        Assert.Equal({"4,20", "18", "6,5", "0"}, {lida.AliquotaFederal, lida.AliquotaEstadual, lida.AliquotaImportado, lida.AliquotaMunicipal})
        Assert.Equal(2, New TabelaIBPT().listaNCM("").Count)

        Assert.Equal(1, New TabelaIBPT().atualizaTabelaIBTP(New List(Of TabelaIBPT) From {bebidas}))
        Assert.Equal({"22021000"}, New TabelaIBPT().listaNCM("").Select(Function(t) t.NCM))
    End Sub

End Class
