Public Class LicencaTests

    ' With the licence server answering that the organization is blocked: the program says so,
    ' the message stays past the designer's timers' first ticks (10 s) until OK, and the program
    ' ends with no exception.
    <Fact>
    Public Sub OrganizacaoBloqueadaEncerraPrograma()
        Tela.configura(Sub(c) c.AtivaMovimento = "0")
        Dim pasta As String = AppDomain.CurrentDomain.BaseDirectory
        Dim programa = Process.Start(New ProcessStartInfo("mono", "pdv_touch_restaurante.exe") With {.WorkingDirectory = pasta, .UseShellExecute = False, .RedirectStandardError = True})
        Dim erros = programa.StandardError.ReadToEndAsync()
        Try
            Dim janela As String = xdotool("search --sync --name ^SELLERIO$").Trim
            Assert.NotEqual("", janela)
            Threading.Thread.Sleep(12000)
            Assert.False(programa.HasExited)
            xdotool("key --window " & janela.Split(vbLf)(0) & " Return")
            Assert.True(programa.WaitForExit(30000))
            Assert.Equal(0, programa.ExitCode)
            Assert.DoesNotContain("Exception", erros.Result)
        Finally
            If Not programa.HasExited Then programa.Kill()
        End Try
    End Sub

    Private Function xdotool(argumentos As String) As String
        Dim p = Process.Start(New ProcessStartInfo("timeout", "60 xdotool " & argumentos) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim saida As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return saida
    End Function

End Class
