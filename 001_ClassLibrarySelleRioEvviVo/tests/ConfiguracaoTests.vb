' Checks that the configuration file round-trips. A plain XML file written by
' ConfiguracaoTeste.grava is read, rewritten in a form that is neither XML nor plain text, then
' read again with its values intact; the file's earlier content is restored at the end. CPF and
' CNPJ validation is also checked on one valid number and one with a changed check digit.
Imports ClassLibrarySelleRioEvviVo

Public Class ConfiguracaoTests

    ' The configuration file beside the assembly: a plain one is read, written back encrypted,
    ' and read again with the same values.
    <Fact>
    Public Sub ConfiguracaoPlanaEhCriptografadaELidaDeNovo()
        Dim caminho As String = AppDomain.CurrentDomain.BaseDirectory + "config_sellerio_evvivo.xml"
        ' Saves the shared file's text, or Nothing when there is none, so the Finally can restore
        ' or delete it for the other tests.
        Dim original As String = If(File.Exists(caminho), File.ReadAllText(caminho), Nothing)
        Try
            Dim cfg As New configSistemaPDVSelleRioEvviVo
            cfg.IdOrganizacao = 7
            cfg.IdFilial = 3
            cfg.NomeFantasia = "Cantina Teste"
            cfg.ComputadoresCaixa.Add("PDV01")
            ConfiguracaoTeste.grava(cfg)

            Dim lido = New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC()
            Assert.Equal(7, lido.IdOrganizacao)
            Assert.Equal("Cantina Teste", lido.NomeFantasia)
            ' The file no longer starts with "<" after the first read, so reading it rewrote it.
            Assert.False(File.ReadAllText(caminho).TrimStart().StartsWith("<"))
            Assert.DoesNotContain("Cantina", File.ReadAllText(caminho))

            ' This read goes through the rewritten file, so equal values, the list included, show
            ' it decodes back.
            Dim relido = New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC()
            Assert.Equal(3, relido.IdFilial)
            Assert.Equal("Cantina Teste", relido.NomeFantasia)
            Assert.Equal(New List(Of String) From {"PDV01"}, relido.ComputadoresCaixa)
        Finally
            If original Is Nothing Then File.Delete(caminho) Else File.WriteAllText(caminho, original)
        End Try
    End Sub

    <Fact>
    Public Sub ValidaCpfECnpj()
        Assert.True(configSistemaPDVSelleRioEvviVo.validaCpf("529.982.247-25"))
        ' Only the last check digit differs from the valid number, so the digit check alone
        ' rejects it.
        Assert.False(configSistemaPDVSelleRioEvviVo.validaCpf("529.982.247-24"))
        Assert.True(configSistemaPDVSelleRioEvviVo.validaCnpj("11.222.333/0001-81"))
        Assert.False(configSistemaPDVSelleRioEvviVo.validaCnpj("11.222.333/0001-82"))
    End Sub

End Class
