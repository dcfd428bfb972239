' Keeps the fiscal-printer functions dialog behind a general manager's password whenever the
' configuration flag reads "1"; otherwise the dialog opens at once.
Imports ClassLibrarySelleRioEvviVo

Partial Public Class frm_principal

    ''' <summary>
    ''' The fiscal functions; a manager's password first when SolicitarSenhaFinalizadorasFuncoesExtras
    ''' is "1".
    ''' </summary>
    Private Sub btImpressorFiscal_Click(sender As Object, e As EventArgs) Handles btImpressorFiscal.Click
        If New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC().SolicitarSenhaFinalizadorasFuncoesExtras = "1" Then
            Dim senha As New frm_pede_senha_gerente(False, TipoAcaoGerente.GerenteGeral)
            senha.ShowDialog()
            ' A retornoInt of zero or below returns early, so frm_funcoes_extras_impressora_fiscal
            ' never opens.
            If senha.retornoInt <= 0 Then Return
        End If
        Dim frm As New frm_funcoes_extras_impressora_fiscal
        frm.ShowDialog()
    End Sub

End Class
