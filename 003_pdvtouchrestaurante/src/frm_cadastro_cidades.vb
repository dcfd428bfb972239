''' <summary>
''' Maintains city records through a grid and a single name field. Loading the form and each
''' successful save refill the grid with the cities, sorted by name. Double-clicking a row loads its
''' id and name into the editor and relabels the button for editing, while clearing resets the id to
''' zero. Saving sends the trimmed, uppercased name with the current id and treats a positive
''' returned id as success.
''' </summary>
Public Class frm_cadastro_cidades

    ''' <summary>
    ''' Zero after clearing; otherwise the id copied from the last double-clicked row.
    ''' </summary>
    Dim idCidade As Integer

    Private Sub frm_cadastro_cidades_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        listaCidades()
    End Sub

    Private Sub listaCidades()
        Dim cidades As List(Of ClassLibrarySelleRioEvviVo.cidade) = New ClassLibrarySelleRioEvviVo.cidade().listaCidade(0, "")
        Dim listaOrdenada As List(Of ClassLibrarySelleRioEvviVo.cidade) = cidades.OrderBy(Function(cidade) cidade.NomeCidade).ToList
        ' Keeps the designer's columns, so cell 0 holds the id and cell 1 the name, as the
        ' double-click handler expects.
        gdvCidades.AutoGenerateColumns = False
        gdvCidades.DataSource = listaOrdenada
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
        frm_funcoes.focaFrmFuncoes()
    End Sub

    Private Sub btLimpar_Click(sender As Object, e As EventArgs) Handles btLimpar.Click
        idCidade = 0
        textNomeCidade.Text = ""
        btCadastrarAlterar.Text = "Cadastrar"
    End Sub

    Private Sub gdvCidades_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles gdvCidades.CellDoubleClick
        ' Header clicks report a negative row index and are ignored.
        If e.RowIndex < 0 Then Exit Sub
        idCidade = gdvCidades.Rows(e.RowIndex).Cells(0).Value
        textNomeCidade.Text = gdvCidades.Rows(e.RowIndex).Cells(1).Value
        TabControlEdicao.SelectTab(0)
        btCadastrarAlterar.Text = "Alterar"
    End Sub

    Private Sub btCadastrarAlterar_Click(sender As Object, e As EventArgs) Handles btCadastrarAlterar.Click
        ' A blank or spaces-only name never reaches the save call.
        If Trim(textNomeCidade.Text) <> "" Then

            Dim cidade As New ClassLibrarySelleRioEvviVo.cidade
            Dim idCidadeInserido As Integer = cidade.insereEditaCidade(Trim(textNomeCidade.Text.ToUpper), idCidade)

            If idCidadeInserido > 0 Then

                listaCidades()

                Dim frmSucess As New frm_success("Registro efetuado com sucesso!")
                frmSucess.ShowDialog()
                frmSucess.Dispose()
            Else
                Dim frmErro As New frm_error("Erro efetuar registro")
                frmErro.ShowDialog()
                frmErro.Dispose()
            End If

        Else

            Dim frmAlert As New frm_alert_exclamation("Informe o nome da cidade")
            frmAlert.ShowDialog()
            frmAlert.Dispose()

        End If


    End Sub

End Class
