''' <summary>
''' Form that lets the user set whether the SQL database is on the network or local, and saves that
''' choice to the configuration. The constructor fills the dropdown, and confirming loads the
''' current settings, overwrites this one field and writes them back.
''' </summary>
Public Class frm_define_banco_dados

    Public Sub New()

        ' Esta chamada é necessária pelo designer.
        InitializeComponent()
        ' Adicione qualquer inicialização após a chamada InitializeComponent().
        dropBancoLocalOuRede.Items.Add("NÃO DEFINIDO")
        dropBancoLocalOuRede.Items.Add("REDE")
        dropBancoLocalOuRede.Items.Add("LOCAL")
    End Sub

    Private Sub btConfirmar_Click(sender As Object, e As EventArgs) Handles btConfirmar.Click
        'Função que altera entre localhost e host da rede.
        Dim hostsDisponiveis As New ClassLibrarySelleRioEvviVo.configSistemaPDVSelleRioEvviVo

        hostsDisponiveis = hostsDisponiveis.listaConfiguracoesMC

        ' If nothing is selected this is Nothing, which fails the check below and shows the alert.
        hostsDisponiveis.SQLLocalouRede = dropBancoLocalOuRede.SelectedItem


        ' "NÃO DEFINIDO" is rejected here, so the configuration is left unchanged.
        If hostsDisponiveis.SQLLocalouRede = "REDE" Or hostsDisponiveis.SQLLocalouRede = "LOCAL" Then
            ' Only a result above zero counts as saved; the success message tells the user to
            ' reopen the application.
            If hostsDisponiveis.atualizaXml(hostsDisponiveis) > 0 Then

                Dim PDVSuccess As New frm_success("Banco de Dados Definido com Sucesso!" & vbCrLf & "Feche essa tela e abra o SelleRio" & vbCrLf & "Novamente!")
                PDVSuccess.ShowDialog()
                Me.Close()
            Else
                Dim PDVError As New frm_error("Erro ao atualizar configurações!")
                PDVError.ShowDialog()
            End If


        Else

            Dim PDVAlert As New frm_alert_exclamation("Você não definiu o banco de dados!")
            PDVAlert.ShowDialog()

        End If
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click

        Me.Close()

    End Sub
End Class
