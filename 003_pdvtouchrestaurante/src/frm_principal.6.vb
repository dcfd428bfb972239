Imports ClassLibrarySelleRioEvviVo

Partial Public Class frm_principal

    ''' <summary>
    ''' The technician's entry to the settings: the system password of the day (ddMMyyyy followed
    ''' by IdOrganizacao, checked by frm_pede_senha_gerente) opens frm_config.
    ''' </summary>
    Private Sub lblHora_DoubleClick(sender As Object, e As EventArgs) Handles lblHora.DoubleClick
        Dim frmSenha As New frm_pede_senha_gerente(True, TipoAcaoGerente.Nenhum)
        frmSenha.ShowDialog()
        If frmSenha.retornoInt = 1 Then
            Dim frmConfig As New frm_config()
            frmConfig.ShowDialog()
            ' Disposed once closed, as frm_funcoes does with its dialogs.
            frmConfig.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' With no database mode chosen yet (SQLLocalouRede neither REDE nor LOCAL) the start asks for
    ''' it; as that screen says, the program is then opened again.
    ''' </summary>
    Private Sub verificaBancoDefinido()
        If configSistema.SQLLocalouRede = "REDE" Or configSistema.SQLLocalouRede = "LOCAL" Then Return
        Dim frmBanco As New frm_define_banco_dados()
        frmBanco.ShowDialog()
        Environment.Exit(0)
    End Sub

End Class
