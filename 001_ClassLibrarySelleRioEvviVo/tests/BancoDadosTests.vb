Imports ClassLibrarySelleRioEvviVo

Public Class BancoDadosTests

    ' At the library's level, the database is created, its tables created and updated, again
    ' without harm, and the connection test passes; a server that isn't there is reported.
    <Fact>
    Public Sub CriaBancoETabelasETestaConexao()
        ConfiguracaoTeste.preparaBanco()
        Dim c = ConfiguracaoTeste.padrao()

        Dim msg As String = ConfiguracaoTeste.criaBanco(c)
        Assert.Contains("Tabelas Criadas com Sucesso", msg)
        Assert.Contains("Tabelas Atualizadas com Sucesso", msg)
        Assert.Equal("OK", c.testaConexaoBanco("REDE", c.ServidorBanco, c.NomeInstanciaSqlServer, c.UsuarioSqlServer, c.SenhaSqlServer, ""))
        Assert.NotEqual("OK", c.testaConexaoBanco("REDE", "127.0.0.1", "", "sa", "sa", "1"))
    End Sub

    ' The settings screen's backup: a real file where the returned path says.
    <Fact>
    Public Sub BackupGeraArquivo()
        ConfiguracaoTeste.preparaBanco()

        Dim resultado = New acessaDadosBD().gerarAquivoBackup(ConfiguracaoTeste.padrao())

        Assert.EndsWith(".bak", resultado(0))
        Assert.True(File.Exists(resultado(0)))
        Assert.True(New FileInfo(resultado(0)).Length > 0)
        Assert.Equal(Environment.MachineName, resultado(1))
    End Sub

End Class
