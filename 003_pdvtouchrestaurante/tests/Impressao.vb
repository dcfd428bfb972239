''' <summary>The pages the printers' stand-in (CUPS with cups-pdf) wrote, as text.</summary>
Public Module Impressao

    ''' <summary>
    ''' The text of the page printed since inicio that holds all the textos: cups-pdf writes a job to the
    ''' PDF folder of the user who sent it, an anonymous one to its ANONYMOUS folder. "" when none
    ''' comes within 20 seconds.
    ''' </summary>
    Public Function impresso(inicio As Date, ParamArray textos() As String) As String
        Dim pastas = {"/var/spool/cups-pdf/ANONYMOUS", Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")}.Where(AddressOf Directory.Exists)
        For tentativa = 1 To 100
            For Each pdf In pastas.SelectMany(Function(d) Directory.GetFiles(d, "*.pdf")).Where(Function(a) File.GetLastWriteTime(a) >= inicio.AddSeconds(-1))
                Dim p = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Dim pagina = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                If textos.All(Function(t) pagina.Contains(t)) Then Return pagina
            Next
            Tela.processa(200)
        Next
        Return ""
    End Function

End Module
