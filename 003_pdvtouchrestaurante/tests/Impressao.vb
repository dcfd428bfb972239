''' <summary>The pages the printers' stand-in (cups-pdf) wrote, as text.</summary>
Public Module Impressao

    Private Const pasta As String = "/var/spool/cups-pdf/ANONYMOUS"

    Public Function paginas() As String()
        If Not Directory.Exists(pasta) Then Return {}
        Return Directory.GetFiles(pasta, "*.pdf")
    End Function

    ''' <summary>The text of the pages written since antes, waiting until there are quantidade.</summary>
    Public Function novas(antes As String(), quantidade As Integer) As List(Of String)
        Dim fim = Date.Now.AddSeconds(30)
        Dim arquivos As String() = {}
        While Date.Now < fim
            arquivos = paginas().Except(antes).ToArray
            If arquivos.Length >= quantidade Then Exit While
            Threading.Thread.Sleep(300)
        End While
        Threading.Thread.Sleep(500)
        Return arquivos.Select(Function(a) texto(a)).ToList
    End Function

    Private Function texto(arquivo As String) As String
        Dim p = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & arquivo & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim saida = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return saida
    End Function

End Module
