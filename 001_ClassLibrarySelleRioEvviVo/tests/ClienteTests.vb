Imports ClassLibrarySelleRioEvviVo

Public Class ClienteTests

    ' The insert returns the new id (SCOPE_IDENTITY through the @id output) and the update the
    ' customer's own; the phone search matches with LIKE '%' + @busca + '%'; the date of the last
    ' order is a TOP 1 ... ORDER BY ... DESC subquery, here over an order dated the 1st of the month
    ' (a scheduled one, stored from the literal 'yyyy-M-1 HH:mm') and a newer one.
    <Fact>
    Public Sub ClienteGravadoAlteradoEBuscadoPeloTelefoneComUltimaCompra()
        ConfiguracaoTeste.preparaBanco()
        Dim fone = "(11) 2" & ConfiguracaoTeste.numeroUnico().ToString("D8")
        Dim id = PedidoDeliveryTests.novoCliente(fone)
        Assert.True(id > 0)
        Assert.True(PedidoDeliveryTests.novoPedido(id, "01/" & Date.Today.ToString("MM"), 0) > 0)
        Assert.True(PedidoDeliveryTests.novoPedido(id, "", 0) > 0)

        Dim lido = New cliente().listaClientes(0, fone, "", "").Single()
        Assert.Equal(id, lido.IdCliente)
        Assert.Equal("52998224725", lido.CPF)
        Assert.Equal(Date.Today, CDate(lido.DataUlimaCompra).Date)

        lido.Endereco = "Rua B"
        Assert.Equal(id, New cliente().insereEditaCliente(lido))
        Assert.Equal("RUA B", New cliente().listaClientes(id, "", "", "").Single().Endereco)
    End Sub

End Class
