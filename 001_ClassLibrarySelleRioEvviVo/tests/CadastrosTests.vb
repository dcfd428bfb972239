Imports ClassLibrarySelleRioEvviVo

' The registers of the settings screens, called as their forms call them: a record is saved, read
' back, changed and removed.
Public Class CadastrosTests

    <Fact>
    Public Sub EntregadorGravadoAlteradoEExcluido()
        ' Writes the configuration and creates the database on first use, so the test also runs on
        ' its own.
        ConfiguracaoTeste.preparaBanco()
        Dim nome = ConfiguracaoTeste.nomeUnico("Entregador")
        ' The name is saved in lower case, yet the lookup below compares it with the upper-case
        ' nome. The test therefore needs the name stored or listed in upper case.
        Dim novo As New entregador With {.NomeEntregador = nome.ToLower, .Telefone = "(11) 90000-0001"}

        Assert.Equal(1, CInt(novo.insereEditaEntregador(novo)))
        ' Id 0 lists every delivery person. Single fails on duplicates, which nomeUnico prevents.
        Dim lido = New entregador().listaEntregador(0).Single(Function(e) e.NomeEntregador = nome)
        lido.Telefone = "(11) 90000-0002"
        ' The object read back carries its IdEntregador. The check below, where listing by that id
        ' returns one row with the new phone, shows this call edited the record instead of adding
        ' one.
        Assert.Equal(1, CInt(lido.insereEditaEntregador(lido)))
        Assert.Equal("(11) 90000-0002", New entregador().listaEntregador(lido.IdEntregador).Single().Telefone)

        Assert.Equal(1, New entregador().excluirEntregador(lido.IdEntregador))
        ' After the delete, listing by the same id returns nothing.
        Assert.Empty(New entregador().listaEntregador(lido.IdEntregador))
    End Sub

    ' mobile_ativo is a BIT written from the text "True"/"False" and read back as that text.
    <Fact>
    Public Sub GarcomComMobileAtivoGravadoAlteradoEExcluido()
        ConfiguracaoTeste.preparaBanco()
        Dim nome = ConfiguracaoTeste.nomeUnico("Garcom")
        ' AtivoMobile is text, so the flag is written as "True".
        Dim novo As New garcom With {.NomeGarcom = nome, .AtivoMobile = True.ToString, .SenhaMobile = "4321"}

        Assert.Equal(1, novo.insereEditaGarcom(novo))
        Dim lido = New garcom().listaGarcons(0).Single(Function(g) g.NomeGarcom = nome)
        Assert.Equal("True", lido.AtivoMobile)
        Assert.Equal("4321", lido.SenhaMobile)
        ' Switching to "False" checks that the BIT changes in both directions.
        lido.AtivoMobile = False.ToString
        Assert.Equal(1, lido.insereEditaGarcom(lido))
        Assert.Equal("False", New garcom().listaGarcons(lido.CodigoGarcom).Single().AtivoMobile)

        Assert.Equal(1, New garcom().excluiGarcon(lido.CodigoGarcom))
        Assert.Empty(New garcom().listaGarcons(lido.CodigoGarcom))
    End Sub

    ' status is a BIT set and compared with 'True'/'False'; the password is compared as SQL Server's
    ' default collation does, ignoring case.
    <Fact>
    Public Sub GerenteCadastradoAutenticaPorPerfilEDeixaDeAutenticarAoSerExcluido()
        ConfiguracaoTeste.preparaBanco()
        Dim senha = "senha" & ConfiguracaoTeste.numeroUnico()
        Dim novo As New gerente With {.NomeGerente = ConfiguracaoTeste.nomeUnico("Gerente"), .Senha = senha, .Perfil = "EXCLUSOES"}

        ' Id 0 with a password no manager has yet is accepted. This check passes before the
        ' insert.
        Assert.True(novo.validaSenha(senha, 0))
        Assert.Equal(1, novo.insereEditaGerente(novo))
        ' Once saved, the password is rejected for any manager other than its owner (id 0 here)
        ' and accepted for the owner's own id.
        Assert.False(New gerente().validaSenha(senha, 0))
        ' DirectCast is needed because listaGerentes is not declared as List(Of gerente).
        Dim id = DirectCast(New gerente().listaGerentes(), List(Of gerente)).Single(Function(g) g.NomeGerente = novo.NomeGerente).IdGerente
        Assert.True(New gerente().validaSenha(senha, id))

        ' The upper-case password still authenticates. The profile EXCLUSOES grants
        ' ExclusoesAlteracoes, and the result is the manager's id.
        Assert.Equal(id, New gerente().autenticaGerente(senha.ToUpper, TipoAcaoGerente.ExclusoesAlteracoes))
        ' The same manager is refused OperadorCaixa, shown by the result 0.
        Assert.Equal(0, New gerente().autenticaGerente(senha, TipoAcaoGerente.OperadorCaixa))
        Assert.Equal(1, New gerente().excluiGerente(id))
        Assert.Equal(0, New gerente().autenticaGerente(senha, TipoAcaoGerente.ExclusoesAlteracoes))
    End Sub

    ' The neighbourhood's insert is a batch with "SET @id = SCOPE_IDENTITY()"; its fee is a decimal.
    <Fact>
    Public Sub CidadeEBairroComTaxaDeEntrega()
        ConfiguracaoTeste.preparaBanco()
        Dim nomeCidade = ConfiguracaoTeste.nomeUnico("Cidade")

        ' Id 0 makes this call add a new city.
        Assert.Equal(1, New cidade().insereEditaCidade(nomeCidade, 0))
        Dim cid = New cidade().listaCidade(0, "").Single(Function(c) c.NomeCidade = nomeCidade)
        Dim novo As New bairroCidade With {.CodigoCidade = cid.CodigoCidade, .NomeBairro = "Centro", .PrecoDelivery = 7.5}
        Assert.Equal(1, novo.insereEditaBairro(novo))
        Dim lido = New bairroCidade().listaBairros(cid.CodigoCidade, 0, "").Single()
        ' Saved as "Centro" but read back in upper case.
        Assert.Equal("CENTRO", lido.NomeBairro)
        Assert.Equal(7.5, lido.PrecoDelivery)

        Assert.Equal(1, New bairroCidade().removeBairro(lido.CodigoBairro))
        Assert.Empty(New bairroCidade().listaBairros(cid.CodigoCidade, 0, ""))
    End Sub

    ' A partner's discount code, listed joined to its partner and removed.
    <Fact>
    Public Sub ParceiroEDescontoGerado()
        ConfiguracaoTeste.preparaBanco()
        Dim nome = ConfiguracaoTeste.nomeUnico("Parceiro")
        Dim novo As New Parceiro With {.Nome = nome}

        Assert.Equal(1, novo.cadastraEditaParceiro(novo))
        Dim parceiro = New Parceiro().listaParceiros(0).Single(Function(p) p.Nome = nome)
        ' Removing the space that nomeUnico puts between the prefix and the suffix gives a
        ' one-word code.
        Dim codigo = ConfiguracaoTeste.nomeUnico("DESC").Replace(" ", "")
        ' ValorDesconto is text, so the percentage sign is kept as written.
        Dim desconto As New DescontoParceiro With {.IdParceiro = parceiro.IdParceiro, .CodigoDesconto = codigo, .ValorDesconto = "10%", .DataValidadeDesconto = Date.Today.AddDays(30)}
        Assert.Equal(1, desconto.insereCodigoDesconto(desconto))

        Dim lido = New DescontoParceiro().listaDescontoParceiro(codigo).Single()
        Assert.Equal(nome, lido.NomeParceiro)
        Assert.Equal(parceiro.IdParceiro, lido.IdParceiro)
        Assert.Equal("10%", lido.ValorDesconto)
        ' The validity date must come back as the same date with no time added.
        Assert.Equal(Date.Today.AddDays(30), lido.DataValidadeDesconto)
        Assert.Equal(1, New DescontoParceiro().excluiCodigoDesconto(lido.IdDesconto))
        Assert.Empty(New DescontoParceiro().listaDescontoParceiro(codigo))
    End Sub

End Class
