Imports ClassLibrarySelleRioEvviVo

Public Class SangriaTests

    ' The period's bounds are "dd/MM/yyyy HH:mm" (CONVERT style 103) and their times of day are
    ' compared on their own with CONVERT(time, Data, 108) against 'HH:mm' / 'HH:mm:ss': a period
    ' that starts yesterday two minutes later in the day leaves the withdrawal out.
    <Fact>
    Public Sub SangriaListadaPeloPeriodoEHorario()
        ConfiguracaoTeste.preparaBanco()
        Dim abertura = ConfiguracaoTeste.numeroUnico()
        Dim nova As New Sangria With {.IdOperador = 7, .Motivo = "TROCO", .Valor = 50.25, .NomePC = "PDV01", .idAberturaFechamento = abertura}
        Assert.Equal(1, nova.insereSangria(nova))

        Dim agora = Date.Now
        Dim lida = New Sangria().listaSangrias(abertura, agora.AddMinutes(-2).ToString("dd/MM/yyyy HH:mm"), agora.AddMinutes(2).ToString("dd/MM/yyyy HH:mm"), 0).Single()
        Assert.Equal(50.25, lida.Valor)
        Assert.Equal("TROCO", lida.Motivo)
        Assert.InRange(lida.Data, agora.AddMinutes(-1), agora.AddMinutes(1))
        Assert.Empty(New Sangria().listaSangrias(abertura, agora.AddDays(-1).AddMinutes(2).ToString("dd/MM/yyyy HH:mm"), "", 0))
    End Sub

End Class
