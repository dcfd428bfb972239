' Lists products in two grids, filled by two listaProdutos calls that differ only in the fourth
' argument (2 for the first grid, 1 for the second), and saves each row's Disponivel value. On
' confirm, the rows of both grids go into one list and are sent in a single
' atualizaDisponibilidadeProdutos call. A non-negative result makes the open main form rebuild its
' panels before a success dialog shows.
Imports ClassLibrarySelleRioEvviVo
Imports ClassLibrarySelleRioEvviVo.produtoPDVTouchRestaurante
Public Class frm_disponibilidade_produto

    Public Sub New()

        InitializeComponent()
        ' Runs after InitializeComponent, so the grids and their designer columns exist before
        ' binding.
        listaProdutos()

    End Sub

    Private Sub listaProdutos()

        Dim prodMundo As New produtoPDVTouchRestaurante
        Dim lst As List(Of produtoPDVTouchRestaurante) = prodMundo.listaProdutos("", "", 0, 2, 0, 0, 0, 0, -1, 0, 0, 0)

        ' Only the designer's columns show, and btConfirmar_Click reads cells by those column
        ' names.
        gdvProdutosPrincipais.AutoGenerateColumns = False
        gdvProdutosPrincipais.DataSource = lst

        Dim lst2 As List(Of produtoPDVTouchRestaurante) = prodMundo.listaProdutos("", "", 0, 1, 0, 0, 0, 0, -1, 0, 0, 0)
        gdvProdutosAdicionais.AutoGenerateColumns = False
        gdvProdutosAdicionais.DataSource = lst2
        ' Laid out again, as Mono sizes the DisplayedCells and Fill columns before the rows show.
        gdvProdutosPrincipais.PerformLayout()
        gdvProdutosAdicionais.PerformLayout()

    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click

        Close()

    End Sub

    Private Sub btConfirmar_Click(sender As Object, e As EventArgs) Handles btConfirmar.Click

        Dim c As New List(Of produtoPDVTouchRestaurante)

        For Each l As DataGridViewRow In gdvProdutosPrincipais.Rows

            Dim codigoProduto As Integer = l.Cells("CodigoProdutoRetaguarda").Value
            Dim valorDisponivel As Integer = l.Cells("Disponivel").Value

            Dim pdvProduto As New produtoPDVTouchRestaurante
            pdvProduto.CodigoProdutoRetaguarda = codigoProduto
            pdvProduto.Disponivel = valorDisponivel

            c.Add(pdvProduto)

        Next

        For Each l As DataGridViewRow In gdvProdutosAdicionais.Rows

            ' The additions grid has its own AD-suffixed column names, but the values fill the
            ' same two properties as the first grid.
            Dim codigoProduto As Integer = l.Cells("CodigoProdutoRetaguardaAD").Value
            Dim valorDisponivel As Integer = l.Cells("DisponivelAD").Value

            Dim pdvProduto As New produtoPDVTouchRestaurante
            pdvProduto.CodigoProdutoRetaguarda = codigoProduto
            pdvProduto.Disponivel = valorDisponivel

            c.Add(pdvProduto)

        Next

        ' Nothing is sent when both grids are empty.
        If c.Count > 0 Then

            Dim prodMundo As New produtoPDVTouchRestaurante
            Dim retorno As Integer = prodMundo.atualizaDisponibilidadeProdutos(c)
            If retorno >= 0 Then

                ' The main form is found by name among the open forms.
                Dim f_principal As frm_principal = Application.OpenForms("frm_principal")
                f_principal.montaPaineisPrincipais()

                ' The additions are rebound only when the second-screen setting is 0.
                If f_principal.configSistema.AtivaSegundaTelaAdicionais = 0 Then
                    f_principal.bindAdicionaisInicialmente()
                End If

                Dim frm As New frm_success("Atualização Efetuada com Sucesso!")
                frm.ShowDialog()
            Else
                Dim frm_er As New frm_error("Erro, atualização não efetuada!")
                frm_er.ShowDialog()

            End If

        End If

    End Sub

End Class
