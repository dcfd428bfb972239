' Maintains the delivery-person register: the grid lists the records, the text boxes edit one, and
' the form-level idEntregador links the two. Double-clicking a row copies it into the boxes,
' stores its id and shows Excluir. Limpar, or a successful delete, sets the id back to 0 and hides
' Excluir. Saving and deleting both pass that id to the library, treat a positive return as
' success and then reload the grid.
Imports ClassLibrarySelleRioEvviVo

Public Class frm_cadastro_entregadores
    ''' <summary>
    ''' Id of the row being edited, or 0 when none is loaded, because assigning Nothing to an
    ''' Integer gives 0.
    ''' </summary>
    Dim idEntregador As Integer

    Sub New()

        ' Esta chamada é exigida pelo designer.
        InitializeComponent()

        ' Adicione qualquer inicialização depois da chamada InitializeComponent().
        btExcluir.Visible = False
        bindEntregadores()

    End Sub

    Private Sub bindEntregadores()
        ' With this off, the grid shows only its own defined columns, which the double-click
        ' handler reads by name.
        gdvEntregadores.AutoGenerateColumns = False
        gdvEntregadores.DataSource = New ClassLibrarySelleRioEvviVo.entregador().listaEntregador(0)
    End Sub

    Private Sub btAdd_Click(sender As Object, e As EventArgs) Handles btAdd.Click
        If textNomeEntregador.Text <> "" Then
            Dim entregador As ClassLibrarySelleRioEvviVo.entregador = New ClassLibrarySelleRioEvviVo.entregador
            ' Holds the loaded row's id, or 0 after opening or Limpar.
            entregador.IdEntregador = idEntregador
            entregador.NomeEntregador = textNomeEntregador.Text.ToUpper()
            entregador.Telefone = textTelefone.Text

            ' A positive id counts as success; 0 or less opens the error dialog.
            Dim id As Integer = CInt(entregador.insereEditaEntregador(entregador))

            If id > 0 Then
                bindEntregadores()

                Dim modalSuccess As New frm_success("Entregador OK!")
                modalSuccess.ShowDialog()
            Else
                Dim modalError As New frm_error("Houve um erro!")
                modalError.ShowDialog()
            End If

        Else
            Dim modalexc As New frm_alert_exclamation("Informe o nome do entregador!")
            modalexc.ShowDialog()
            textNomeEntregador.Focus()
        End If
    End Sub

    Private Sub gdvEntregadores_DoubleClick(sender As Object, e As EventArgs) Handles gdvEntregadores.DoubleClick
        If gdvEntregadores.CurrentRow Is Nothing Then Exit Sub
        If gdvEntregadores.CurrentRow.Cells("IdEntregadorC").Value > 0 Then
            ' This local shadows the field of the same name, so the assignment below needs Me to
            ' reach the field.
            Dim idEntregador = CInt(gdvEntregadores.CurrentRow.Cells("IdEntregadorC").Value)

            If idEntregador > 0 Then
                textNomeEntregador.Text = gdvEntregadores.CurrentRow.Cells("NomeEntregador").Value
                textTelefone.Text = gdvEntregadores.CurrentRow.Cells("Telefone").Value
                Me.idEntregador = idEntregador
                btAdd.Text = "Alterar"
                TabControlEntregadores.SelectTab(0)
                btExcluir.Visible = True
            End If
        End If
    End Sub

    Private Sub btLimpar_Click(sender As Object, e As EventArgs) Handles btLimpar.Click
        idEntregador = Nothing
        textNomeEntregador.Text = ""
        textTelefone.Text = ""
        btAdd.Text = "Cadastrar"
        btExcluir.Visible = False
    End Sub

    Private Sub btExcluir_Click(sender As Object, e As EventArgs) Handles btExcluir.Click
        Dim ent As New ClassLibrarySelleRioEvviVo.entregador
        Dim id As Integer = ent.excluirEntregador(idEntregador)

        If id > 0 Then
            bindEntregadores()
            ' Set to 0 after the reload so the next save does not carry the deleted id.
            idEntregador = Nothing
            textNomeEntregador.Text = ""
            textTelefone.Text = ""
            btAdd.Text = "Cadastrar"
            btExcluir.Visible = False

            Dim frms As New frm_success("Entregador excluído com sucesso!")
            frms.ShowDialog()
        Else
            Dim frmerro As New frm_error("Houve um erro!")
            frmerro.ShowDialog()
        End If
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
        frm_funcoes.focaFrmFuncoes()
    End Sub
End Class
