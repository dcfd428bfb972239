' Manages the list of managers and their passwords. Managers are shown in a grid, edited or
' deleted through buttons in its first two columns, and added from the name and password text
' boxes and the profile drop-down. Each save goes through gerente.validaSenha and then
' gerente.insereEditaGerente. The grid is rebuilt from gerente.listaGerentes after a successful
' insert or delete.
Imports ClassLibrarySelleRioEvviVo

Public Class frm_cadastro_senhas_gerente

    'o evento de confirmação de exclusão do gerente, foi criado porque o formulário confirm_padrao_geral não limpa a coleção de Formularios
    'para testar basta acompanhar com statement de debug os eventos de entrada (add) e saida (remove) de formularios na coleção Application.OpenForms
    Public confirmaExclusaoGerente As Boolean = False

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' The grid is filled here, so it already holds the managers before the form is first
        ' shown.
        listaGerentes()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
        ' The functions form gets focus back once this one closes.
        frm_funcoes.focaFrmFuncoes()
    End Sub

    Private Sub listaGerentes()

        Dim colecaoGerentes As List(Of gerente)
        Dim geren As New gerente

        colecaoGerentes = geren.listaGerentes()
        ' Only the columns defined in the designer appear, and the click handler reads cells by
        ' those column names.
        gdvGerentes.AutoGenerateColumns = False
        gdvGerentes.DataSource = colecaoGerentes
        ' Laid out again, as Mono sizes the DisplayedCells and Fill columns before the rows show.
        gdvGerentes.PerformLayout()

    End Sub

    Private Sub gdvGerentes_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles gdvGerentes.CellContentClick
        ' Clicks on the header row arrive with RowIndex -1 and are ignored.
        If e.RowIndex < 0 Then Exit Sub

        If (e.ColumnIndex = 0) Then

            Dim g As New gerente

            g.IdGerente = gdvGerentes.Rows(e.RowIndex).Cells("IdGerente").Value
            g.NomeGerente = gdvGerentes.Rows(e.RowIndex).Cells("NomeGerente").Value
            g.Senha = gdvGerentes.Rows(e.RowIndex).Cells("Senha").Value
            ' An empty profile cell gives Nothing, which is stored as "" instead.
            g.Perfil = IIf(gdvGerentes.Rows(e.RowIndex).Cells("PERFIL").Value Is Nothing, "", gdvGerentes.Rows(e.RowIndex).Cells("PERFIL").Value)

            If Trim(g.NomeGerente) <> "" Then
                ' The row's own id is passed here, while a new manager passes 0.
                If g.validaSenha(g.Senha, g.IdGerente) Then
                    ' A result above zero counts as success. The grid is not reloaded, because its
                    ' cells already show the typed values.
                    Dim ret = g.insereEditaGerente(g)
                    If ret > 0 Then
                        Dim fs As New frm_success("Gerente alterado com Sucesso!")
                        fs.ShowDialog()
                    Else
                        Dim fe As New frm_error("Erro na alteração do gerente")
                        fe.ShowDialog()
                    End If

                Else
                    Dim fa As New frm_alert_exclamation("Senha inválida! Informe outra Senha")
                    fa.ShowDialog()
                End If
            Else
                Dim fa As New frm_alert_exclamation("Informe o nome do gerente!")
                fa.ShowDialog()
            End If

        ElseIf (e.ColumnIndex = 1) Then
            Dim fc As New frm_confirm_padrao_geral("Confirma excluir o gerente?", "EXCLUIR_GERENTE")
            ' ShowDialog blocks until the dialog closes, so the public flag below is read only
            ' after the user has answered.
            fc.ShowDialog()

            If confirmaExclusaoGerente = True Then


                Dim g As New gerente

                ' The id comes from the clicked row, and the list is refreshed only when at least
                ' one row was removed.
                Dim o = g.excluiGerente(gdvGerentes.Rows(e.RowIndex).Cells("IdGerente").Value)
                If o > 0 Then
                    listaGerentes()
                    Dim fs As New frm_success("Gerente excluído com sucesso!")
                    fs.ShowDialog()
                Else
                    Dim fe As New frm_error("Erro na exclusão do gerente!")
                    fe.ShowDialog()
                End If
            End If
        End If

    End Sub

    Private Sub gdvGerentes_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles gdvGerentes.CellFormatting
        If e.ColumnIndex = 4 Then
            ' Only the displayed text is masked, one asterisk per character, so "1234" shows as
            ' "****" while the bound value keeps the real password.
            e.Value = New String("*", e.Value.ToString().Length)
        End If
    End Sub

    Private Sub btCadastrarGerente_Click(sender As Object, e As EventArgs) Handles btCadastrarGerente.Click
        ' The name and password are trimmed only for this emptiness check and are saved as typed.
        If Trim(textNomeGerenteNovo.Text) <> "" And dropPerfil.SelectedItem <> "" And Trim(textSenhaNovoGerente.Text) <> "" Then
            Dim g As New gerente
            If g.validaSenha(textSenhaNovoGerente.Text, 0) And textSenhaNovoGerente.Text <> "" Then
                g.NomeGerente = textNomeGerenteNovo.Text
                g.Senha = textSenhaNovoGerente.Text
                g.Perfil = dropPerfil.SelectedItem
                Dim ret = g.insereEditaGerente(g)
                If ret > 0 Then
                    ' On success the grid is reloaded and both text boxes are cleared, but the
                    ' profile selection is kept.
                    listaGerentes()
                    textNomeGerenteNovo.Text = ""
                    textSenhaNovoGerente.Text = ""
                    Dim fs As New frm_success("Gerente Cadastrado com Sucesso!")
                    fs.ShowDialog()
                Else
                    Dim fe As New frm_error("Erro no cadastro do gerente!")
                    fe.ShowDialog()
                    textNomeGerenteNovo.Focus()
                End If
            Else
                Dim fa As New frm_alert_exclamation("Senha inválida! Informe outra Senha")
                fa.ShowDialog()
            End If

        Else
            Dim fa As New frm_alert_exclamation("Informe o nome, senha e perfil do gerente")
            fa.ShowDialog()
            textNomeGerenteNovo.Focus()
        End If
    End Sub
End Class
