''' <summary>
''' Registers discount partners and partner discount codes, shows both in grids, and deletes codes.
''' On load, one partner list feeds both the partner grid and the partner dropdown, and an
''' unfiltered query fills the code grid. Each successful insert or delete reloads the list it
''' changed. A new code is saved only when a lookup by the same upper-cased code returns no rows,
''' and it is tied to the partner chosen in the dropdown.
''' </summary>
Public Class frm_cadastro_parceiros_desconto

    ''' <summary>
    ''' Checked after the delete confirmation dialog closes to decide whether to delete. This class
    ''' only reads it, so its value is set from outside.
    ''' </summary>
    Public excluiDesconto As Boolean


    Private Sub btOkParceiro_Click(sender As Object, e As EventArgs) Handles btOkParceiro.Click

        ' Blank or whitespace-only names stop here, before any database call. Names are stored
        ' trimmed and upper-cased.
        If Not Trim(textNomeParceiro.Text) = "" Then

            Dim parceiro As New ClassLibrarySelleRioEvviVo.Parceiro
            parceiro.Nome = Trim(textNomeParceiro.Text.ToUpper)

            ' A positive result counts as success. Zero or less shows the error dialog and leaves
            ' both lists as they were.
            Dim resParceiro As Integer = parceiro.cadastraEditaParceiro(parceiro)

            If resParceiro > 0 Then

                listaParceiros()

                Dim mensagem As New frm_success("Registro efetuado")
                mensagem.ShowDialog()

            Else

                Dim mensagem As New frm_error("Erro ao registrar parceiro")
                mensagem.ShowDialog()

            End If


        Else

            Dim mensagem As New frm_alert_exclamation("Informe o nome do parceiro")
            mensagem.ShowDialog()

        End If

    End Sub

    Private Sub frm_cadastro_parceiros_desconto_Load(sender As Object, e As EventArgs) Handles Me.Load

        listaParceiros()
        listaDescontos()

    End Sub

    Private Sub listaParceiros()

        Dim parceirosList As New ClassLibrarySelleRioEvviVo.Parceiro
        ' The same list instance feeds the grid and the dropdown. The dropdown's IdParceiro value
        ' is what a new code is linked to.
        Dim parceiros As List(Of ClassLibrarySelleRioEvviVo.Parceiro) = parceirosList.listaParceiros(0)


        ' Only the columns defined on the grid are shown. Other properties of the items get no
        ' columns of their own.
        gdvParceiros.AutoGenerateColumns = False
        gdvParceiros.DataSource = parceiros

        dropParceiro.DataSource = parceiros
        dropParceiro.DisplayMember = "Nome"
        dropParceiro.ValueMember = "IdParceiro"


    End Sub

    Private Sub listaDescontos()

        Dim lista As New ClassLibrarySelleRioEvviVo.DescontoParceiro
        ' An empty filter lists every code. The insert handler passes one code to this same method
        ' to check for duplicates.
        Dim descontos As List(Of ClassLibrarySelleRioEvviVo.DescontoParceiro) = lista.listaDescontoParceiro("")

        gdvDescontos.AutoGenerateColumns = False
        gdvDescontos.DataSource = descontos
        ' Laid out again, as Mono sizes the DisplayedCells and Fill columns before the rows show.
        gdvDescontos.PerformLayout()


    End Sub

    Private Sub btOkDesconto_Click(sender As Object, e As EventArgs) Handles btOkDesconto.Click

        ' Plain And evaluates both sides. The value passes if it is numeric or has a percent sign,
        ' so "10" and "10%" pass but "abc" does not.
        If Not Trim(textCodigoParceiro.Text) = "" And (IsNumeric(textValorDesconto.Text) Or textValorDesconto.Text.IndexOf("%") >= 0) Then

            Dim lista As New ClassLibrarySelleRioEvviVo.DescontoParceiro
            Dim descontos As List(Of ClassLibrarySelleRioEvviVo.DescontoParceiro) = lista.listaDescontoParceiro(Trim(textCodigoParceiro.Text.ToUpper))

            ' If any row already has this code, nothing is inserted.
            If descontos.Count = 0 Then

                ' The code goes to the partner selected in the dropdown, not to any row in the
                ' partner grid.
                lista.IdParceiro = CInt(dropParceiro.SelectedValue)
                lista.CodigoDesconto = Trim(textCodigoParceiro.Text.ToUpper)
                ' The raw text is stored, so a percent sign stays part of the value.
                lista.ValorDesconto = textValorDesconto.Text
                lista.DataValidadeDesconto = dataValidade.Value

                Dim resDesconto As Integer = lista.insereCodigoDesconto(lista)

                If resDesconto > 0 Then

                    ' The inputs are cleared only on success, so after a failed insert they are
                    ' still there to retry.
                    textCodigoParceiro.Text = ""
                    textValorDesconto.Text = ""
                    listaDescontos()

                    Dim mensagem As New frm_success("Código inserido")
                    mensagem.ShowDialog()

                Else

                    Dim mensagem As New frm_error("Erro ao inserir código")
                    mensagem.ShowDialog()

                End If

            Else

                Dim mensagem As New frm_alert_exclamation("Código já existente")
                mensagem.ShowDialog()

            End If

        Else

            Dim mensagem As New frm_alert_exclamation("Informe código e valor para cadastro")
            mensagem.ShowDialog()

        End If

    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
        ' Puts focus back on the functions form once this form is closed.
        frm_funcoes.focaFrmFuncoes()
    End Sub

    Private Sub gdvDescontos_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles gdvDescontos.CellContentClick

        ' Clicks in column 0 lead to deletion. Clicks on other cells do nothing.
        If e.ColumnIndex = 0 Then

            Dim confirma As New frm_confirm_padrao_geral("Confirma exclusão?", "EXCLUIR_DESCONTO_PARCEIRO")
            confirma.ShowDialog()

            If excluiDesconto = True Then

                ' The id is read from the IdDesconto column of the current row.
                Dim idDesconto As Integer = CInt(gdvDescontos.CurrentRow.Cells("IdDesconto").Value)

                Dim desconto As New ClassLibrarySelleRioEvviVo.DescontoParceiro
                Dim resDes As Integer = desconto.excluiCodigoDesconto(idDesconto)

                If resDes > 0 Then

                    listaDescontos()

                    Dim mensagem As New frm_success("Desconto excluido")
                    mensagem.ShowDialog()

                Else

                    Dim mensagem As New frm_error("Erro ao exclui desconto")
                    mensagem.ShowDialog()

                End If

            End If

        End If

    End Sub

    Private Sub textCodigoParceiro_TextChanged(sender As Object, e As EventArgs) Handles textCodigoParceiro.TextChanged

        ' Assigning Text here raises TextChanged again. The second pass changes nothing, so it
        ' stops. Codes never contain spaces. The caret, put back at 0, goes after the text typed.
        textCodigoParceiro.Text = (textCodigoParceiro.Text.Replace(" ", "")).ToUpper
        textCodigoParceiro.SelectionStart = textCodigoParceiro.Text.Length

    End Sub

End Class
