' Lets the user choose how many pieces of each product make up a half-and-half pizza. A product
' list is loaded into a DataTable, and that table is bound to a grid. Grid edits are copied back
' into the table by atualizaColecao before the total, the search filter or the confirmation reads
' it, because searching rebinds the grid to a filtered copy. On confirmation, each row with a
' positive quantity becomes a zero-price PedidoAdicionais in the public list adicionaisMeioaMeio,
' and the form then closes.
Imports ClassLibrarySelleRioEvviVo
Public Class frm_pizza_seleciona_meio_meio
    Private dataItens As DataTable
    Dim pTipoPedido As String
    Dim pIdPedido As Integer
    Dim pControleMc As Integer
    Dim pSequenciaPrincipal As Integer
    Dim pSkuPrincipal As integer
    Public adicionaisMeioaMeio As New List(Of PedidoAdicionais)
    ''' <summary>
    ''' listaProdutos runs before the two arguments are stored, which is fine because it does not
    ''' use them. The piece counter label starts at "0".
    ''' </summary>
    Sub New(ByVal tipoPedido As String, skuPrincipal As Integer)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        listaProdutos()
        pTipoPedido = tipoPedido
        pSkuPrincipal = skuPrincipal
        lblQtd.Text = "0"

    End Sub

    Private Sub btOk_Click(sender As Object, e As EventArgs) Handles btOk.Click
        addItem()

    End Sub
    ''' <summary>
    ''' Syncs the grid into dataItens first, then walks the full table rather than the filtered
    ''' view, so pieces chosen before a search are kept. For example, quantity 1 on product X yields
    ''' NomeAdicional "1 Pedaço de X". If no row is positive, an error is shown and the form stays
    ''' open.
    ''' </summary>
    Private Sub addItem()
        Dim i As Integer = 0
        Dim qtdZerado As Double = 0
        atualizaColecao()
        For Each row As DataRow In dataItens.Rows
            Dim qtd As String
            Dim codigoProduto As String
            Dim nomeProduto As String
            Dim codigoBarras As String
            qtd = row("QtdProdutoMeioMeio")
            codigoProduto = row("CodigoProdutoRetaguarda")
            nomeProduto = row("NomeProduto")
            codigoBarras = row("CodigoBarras")

            ' Blank or non-numeric quantities are skipped, and so are zero quantities.
            If IsNumeric(qtd) Then
                If CDbl(qtd) > 0 Then
                    Dim pAux As New PedidoAdicionais
                    Dim pTmp As New PedidoAdicionais
                    pTmp.SequenciaItemPrincipal = pSequenciaPrincipal
                    pTmp.SkuItemPrincipal = pSkuPrincipal
                    pTmp.SKU = codigoProduto
                    pTmp.TipoPedido = pTipoPedido
                    pTmp.IdPedido = pIdPedido
                    pTmp.Qtd = qtd
                    pTmp.NomeAdicional = (qtd.ToString() + " Pedaço de " + nomeProduto)
                    pTmp.Preco = 0
                    pTmp.Ean = codigoBarras
                    adicionaisMeioaMeio.Add(pTmp)
                End If
            End If
        Next
        If adicionaisMeioaMeio.Count = 0 Then
            Dim frm As New frm_error("Não foi selecionado itens na combianção de produtos")
            frm.ShowDialog()
            Exit Sub
        End If
        
        Me.Close()
    End Sub
    Private Sub listaProdutos()
        Dim pProdutoPDVTouchRestaurante As New produtoPDVTouchRestaurante
        dataItens = ConverterListParaDataTable(pProdutoPDVTouchRestaurante.listaProdutos("", "", 0, 0, 0, 0, 0, 1, -1, 0, 0, 1))
        ' With auto-generation off, the grid shows only the columns defined on the form.
        gdvItens.AutoGenerateColumns = False
        gdvItens.DataSource = dataItens
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub gdvItens_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles gdvItens.CellValueChanged
        ' Changes to the header row arrive with RowIndex -1 and are ignored.
        If e.RowIndex < 0 Then Exit Sub
        somaPedacos()

    End Sub
    ''' <summary>
    ''' Adds up every numeric quantity in the full table, so rows hidden by the search still count.
    ''' For example, 1 and 1 show "2" on the label.
    ''' </summary>
    Private Sub somaPedacos()
        Dim qtd As String = 0
        atualizaColecao()
        For Each row As DataRow In dataItens.Rows
            If IsNumeric(row("QtdProdutoMeioMeio")) Then
                qtd += CDbl(row("QtdProdutoMeioMeio"))
            End If

        Next
        lblQtd.Text = qtd
    End Sub

    ''' <summary>
    ''' Builds one column per public instance property and one row per item, with values in property
    ''' order. Columns added by name alone have type String, so values are stored as text. An empty
    ''' list yields the columns with no rows.
    ''' </summary>
    Public Function ConverterListParaDataTable(Of T)(items As List(Of T)) As DataTable
        Try

            Dim dataTable As New DataTable(GetType(T).Name)
            Dim propInfo As Reflection.PropertyInfo() = GetType(T).GetProperties(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public)
            For Each prop As Reflection.PropertyInfo In propInfo
                dataTable.Columns.Add(prop.Name)
            Next
            For Each item In items
                Dim values(propInfo.Length - 1) As Object
                For i As Integer = 0 To propInfo.Length - 1
                    values(i) = propInfo(i).GetValue(item, Nothing)
                Next
                dataTable.Rows.Add(values)
            Next
            Return dataTable

        Catch ex As Exception

            Throw ex

        End Try
    End Function

    Private Sub textBoxBuscaItens_TextChanged(sender As Object, e As EventArgs) Handles textBoxBuscaItens.TextChanged
        atualizaColecao()
        ' The filter runs on the full table after syncing. Matches are copied into a clone with
        ' the same schema, so later edits land in the copy until atualizaColecao writes them back.
        Dim result As DataRow() = dataItens.Select("NomeProduto LIKE '%" & escapaFiltroLike(textBoxBuscaItens.Text) & "%'")
        Dim dt As New DataTable
        dt = dataItens.Clone()

        For Each r As DataRow In result
            dt.ImportRow(r)
        Next
        gdvItens.DataSource = dt

    End Sub

    ''' <summary>
    ''' Wraps [, ], * and % in brackets so LIKE treats them as literal characters, and doubles
    ''' single quotes so they cannot end the quoted pattern. For example, "50%" becomes "50[%]".
    ''' </summary>
    Private Function escapaFiltroLike(texto As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In texto
            If c = "["c OrElse c = "]"c OrElse c = "*"c OrElse c = "%"c Then
                sb.Append("[").Append(c).Append("]")
            ElseIf c = "'"c Then
                sb.Append("''")
            Else
                sb.Append(c)
            End If
        Next
        Return sb.ToString()
    End Function

    Private Sub gdvItens_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles gdvItens.CellFormatting
        ' Cells in the column at index 1 that hold a positive number are drawn in red.
        If e.ColumnIndex = 1 Then
            If IsNumeric(e.Value.ToString()) Then
                If CDbl(e.Value.ToString()) > 0 Then
                    e.CellStyle.ForeColor = Color.Red
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' For each grid row with a numeric quantity, this copies that quantity to the dataItens rows
    ''' with the same CodigoProdutoRetaguarda. It is what carries edits made in a filtered copy back
    ''' into the full table. Non-numeric grid values leave the table unchanged.
    ''' </summary>
    Private Sub atualizaColecao()
        For Each r As DataGridViewRow In gdvItens.Rows
            Dim qtd As String
            Dim codigoItem As String
            qtd = r.Cells("QtdProdutoMeioMeio").Value
            codigoItem = r.Cells("CodigoProdutoRetaguarda").Value
            If IsNumeric(qtd) Then

                For Each r2 As DataRow In dataItens.Rows()
                    Dim qtd2 As String = r2("QtdProdutoMeioMeio")
                    Dim codigo2 As String = r2("CodigoProdutoRetaguarda")
                    If codigoItem = codigo2 Then
                        r2("QtdProdutoMeioMeio") = qtd
                    End If
                Next

            End If
        Next

    End Sub

    ''' <summary>
    ''' F4 closes the form without collecting anything. F5 commits the cell being edited, so the
    ''' typed value is read, and then confirms the same way as OK.
    ''' </summary>
    Private Sub frm_pizza_seleciona_meio_meio_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F4 Then

            Me.Close()

        ElseIf e.KeyCode = Keys.F5 Then

            gdvItens.EndEdit()
            addItem()

        End If
    End Sub
End Class
