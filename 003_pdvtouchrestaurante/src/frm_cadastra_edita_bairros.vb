' Maintains neighbourhoods and their delivery prices for the city picked in dropCidades. The
' constructor binds the city list first, then loads that city's neighbourhoods. Every insert, bulk
' save, delete and city change reloads the grid through listaBairros. qtdBairros keeps the row
' count from the last load, and the bulk save runs only when it is above zero. Deleting depends on
' confirmaExcluirBairro, a public flag that is read right after the confirmation dialog closes.
Imports ClassLibrarySelleRioEvviVo

Public Class frm_cadastra_edita_bairros

    ''' <summary>
    ''' Set only after a successful load, so when a load fails it keeps the count from the previous
    ''' one.
    ''' </summary>
    Dim qtdBairros As Integer
    ''' <summary>
    ''' It is public so code outside this form can set it. Nothing here resets it to False, so a
    ''' True value carries over to later delete clicks.
    ''' </summary>
    Public confirmaExcluirBairro As Boolean = False

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Cities are bound before listing so that SelectedValue already holds a city code.
        Me.bindCidades()
        Me.listaBairros(Me.dropCidades.SelectedValue)

    End Sub

    Private Sub frm_cadastra_edita_bairros_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub listaBairros(cidade As Integer)

        Try
            Dim lista As New List(Of bairroCidade)
            lista = (New bairroCidade).listaBairros(cidade, 0, "")
            ' Back to the first row first: Mono's grid keeps its row position in the new list,
            ' past its end once the last row is deleted.
            Me.BindingSourceBairros.Position = 0
            ' Rows are ordered by city code before binding.
            Me.BindingSourceBairros.DataSource = lista.OrderBy(Function(i) i.CodigoCidade).ToList()
            Me.qtdBairros = lista.Count
            Me.lblTitulo.Text = "CADASTRO E EDIÇÃO DE BAIRROS [" & lista.Count.ToString & "]"

            Dim listaCidades As New List(Of cidade)
            listaCidades = (New cidade).listaCidade(0, "")
            ' The city list is re-read on every load, not only at construction.
            Me.BindingSourceCidades.DataSource = listaCidades

        Catch ex As Exception
            ' On failure the error is logged and a message is shown, and the grid keeps whatever
            ' it was showing before.
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("Ao carregar bairros" + vbNewLine + ex.ToString)
            Dim f_error As New frm_error("Erro ao carregar bairros, erro gravado no log")
            f_error.ShowDialog()
        End Try

    End Sub

    ''' <summary>
    ''' Writes every grid row back through insereEditaBairro and stops at the first result of zero
    ''' or less, so only the last result decides the message. For example, if rows 1 and 2 save and
    ''' row 3 returns 0, the rest are skipped and an error is shown, yet rows 1 and 2 stay saved.
    ''' </summary>
    Private Sub SalvarBairros()
        Dim result As Integer
        Try
            If Me.qtdBairros > 0 Then
                Me.PanelControles.Enabled = False
                Dim novoBairro As New bairroCidade
                For Each row As DataGridViewRow In Me.gdvBairros.Rows
                    Dim bairro As New bairroCidade
                    bairro.CodigoBairro = row.Cells("CodigoBairro").Value
                    bairro.CodigoCidade = row.Cells("CodigoCidade").Value
                    ' An empty name cell throws here; the catch logs it and sets result to 0.
                    bairro.NomeBairro = row.Cells("NomeBairro").Value.ToString.ToUpper
                    ' IIf evaluates both branches. A non-numeric price such as "abc" is stored as
                    ' 0.
                    bairro.PrecoDelivery = IIf(IsNumeric(row.Cells("PrecoDelivery").Value), row.Cells("PrecoDelivery").Value, 0)
                    result = novoBairro.insereEditaBairro(bairro)

                    If result <= 0 Then
                        Exit For
                    End If
                Next
                ' The reload happens only when the loop finishes without an exception.
                Me.listaBairros(Me.dropCidades.SelectedValue)

            End If
        Catch ex As Exception
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("Ao salvar bairros" + vbNewLine + ex.ToString)
            result = 0
        Finally
            ' Runs even when a write throws; the exception is logged and the error message is shown
            ' below.
            Me.PanelControles.Enabled = True
        End Try

        If Me.qtdBairros > 0 Then
            If result > 0 Then
                Dim success As New frm_success("Bairros Alterados" & vbNewLine & "Confira se os valores estão corretos!")
                success.ShowDialog()
            Else
                Dim error_ As New frm_error("Houve um erro bairros não alterados")
                error_.ShowDialog()
            End If
        End If

    End Sub

    Private Sub btGravarNovoBairro_Click(sender As Object, e As EventArgs) Handles btGravarNovoBairro.Click

        ' And does not short-circuit, so all three tests run. A city code of 0 or less is rejected
        ' together with an empty name or a non-numeric price.
        If (Me.textNovoBairro.Text <> "" And IsNumeric(Me.textNovoPrecoNovoBairro.Text)) And (Me.dropCidades.SelectedValue > 0) Then
            Dim novoBairro As New bairroCidade
            novoBairro.NomeBairro = Me.textNovoBairro.Text
            ' The IsNumeric test above keeps this conversion from failing on text.
            novoBairro.PrecoDelivery = CType(Me.textNovoPrecoNovoBairro.Text, Double)
            novoBairro.CodigoCidade = Me.dropCidades.SelectedValue
            Dim result As Integer = novoBairro.insereEditaBairro(novoBairro)
            If result > 0 Then
                Me.listaBairros(Me.dropCidades.SelectedValue)
                Dim success As New frm_success("Bairros Cadastrado!")
                success.ShowDialog()
            Else
                Dim error_ As New frm_error("Houve um erro bairro não cadastrado!")
                error_.ShowDialog()
            End If

        Else
            Dim alert_exclamation As New frm_alert_exclamation("Informe nome do bairro, selecione a cidade" + vbNewLine + "e o preço do delivery!")
            alert_exclamation.ShowDialog()
        End If

    End Sub

    Private Sub bindCidades()

        Dim lista As List(Of cidade) = (New cidade).listaCidade(0, "")
        Me.dropCidades.DisplayMember = "NomeCidade"
        Me.dropCidades.ValueMember = "CodigoCidade"
        Me.dropCidades.DataSource = lista

    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
        ' Hands focus back to the functions screen once this form closes.
        frm_funcoes.focaFrmFuncoes()
    End Sub

    Private Sub btExcluir_Click(sender As Object, e As EventArgs) Handles btExcluir.Click

        Dim confirm As New frm_confirm_padrao_geral("Confirma excluir o bairro?", "EXCLUIR_BAIRRO_DELIVERY")
        confirm.ShowDialog()

        ' Checking CurrentRow avoids reading a cell when the grid is empty.
        If Me.confirmaExcluirBairro = True AndAlso Me.gdvBairros.CurrentRow IsNot Nothing Then

            Dim bairroExcluir As New bairroCidade
            Dim codigoDoBairro As Integer = Me.gdvBairros.CurrentRow.Cells("CodigoBairro").Value
            Dim result = bairroExcluir.removeBairro(codigoDoBairro)

            If result > 0 Then
                Me.listaBairros(Me.dropCidades.SelectedValue)
                Dim success As New frm_success("Bairro excluído!")
                success.ShowDialog()
            Else
                Dim error_ As New frm_error("Houve um erro bairro não excluído!")
                error_.ShowDialog()
            End If

        End If

    End Sub

    Private Sub btAlterarTodos_Click(sender As Object, e As EventArgs) Handles btAlterarTodos.Click
        Me.SalvarBairros()
    End Sub

    Private Sub dropCidades_SelectedIndexChanged(sender As Object, e As EventArgs) Handles dropCidades.SelectedIndexChanged
        Me.listaBairros(Me.dropCidades.SelectedValue)
    End Sub

    Private Sub textNovoPrecoNovoBairro_Click(sender As Object, e As EventArgs) Handles textNovoPrecoNovoBairro.Click

        ' Looks up the main form by name to read its touch setting. When AtivaTouch is 1, the
        ' on-screen number pad fills the price box; otherwise the box is typed into normally.
        Dim pnl_principal As frm_principal = Application.OpenForms().Item("frm_principal")
        If pnl_principal.configSistema.AtivaTouch = 1 Then
            Dim frm_numeros As New frm_numeros(Me.textNovoPrecoNovoBairro, "DIGITE O VALOR", True)
            frm_numeros.ShowDialog()
        End If

    End Sub


End Class
