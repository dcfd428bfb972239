Imports ClassLibrarySelleRioEvviVo

Public Class SangriaTests

    ' The period's bounds are "dd/MM/yyyy HH:mm" (CONVERT style 103), each one moment: a period
    ' that starts yesterday two minutes later in the day still holds the withdrawal.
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
        Assert.Equal(50.25, New Sangria().listaSangrias(abertura, agora.AddDays(-1).AddMinutes(2).ToString("dd/MM/yyyy HH:mm"), "", 0).Single().Valor)
    End Sub

End Class
