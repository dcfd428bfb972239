Imports ClassLibrarySelleRioEvviVo

''' <summary>
''' Customer search by a part of the name or of a phone. "Selecionar" hands the customer to the
''' delivery order's screen (buscaCliente) or, without it, to the open register screen; "Novo" and
''' "Alterar" open the register (frm_cadastro_cliente) and search again when it closes.
''' </summary>
Public Class frm_busca_cliente
    Inherits Form

    ''' <summary>
    ''' The controls are built in InitializeComponent rather than by a designer.
    ''' </summary>
    Friend WithEvents textBusca As TextBox
    Friend WithEvents btBuscar, btSelecionar, btNovo, btAlterar, btFechar As Button
    Friend WithEvents gdvClientes As DataGridView

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Dim fonte As New Font("Microsoft Sans Serif", 11.0!)
        textBusca = New TextBox With {.Name = "textBusca", .Location = New Point(10, 12), .Width = 520, .Font = fonte}
        btBuscar = New Button With {.Name = "btBuscar", .Text = "Buscar", .Location = New Point(540, 10), .Size = New Size(110, 30), .Font = fonte}
        gdvClientes = New DataGridView With {.Name = "gdvClientes", .Location = New Point(10, 50), .Size = New Size(640, 300), .ReadOnly = True,
            .AllowUserToAddRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False, .RowHeadersVisible = False,
            .AutoGenerateColumns = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
        For Each coluna In {"Nome", "Telefone", "Endereco", "Numero", "Bairro"}
            gdvClientes.Columns.Add(New DataGridViewTextBoxColumn With {.Name = coluna, .HeaderText = coluna.ToUpper, .DataPropertyName = coluna})
        Next
        btSelecionar = New Button With {.Name = "btSelecionar", .Text = "Selecionar", .Location = New Point(10, 360), .Size = New Size(150, 40), .Font = fonte}
        btNovo = New Button With {.Name = "btNovo", .Text = "Novo", .Location = New Point(170, 360), .Size = New Size(150, 40), .Font = fonte}
        btAlterar = New Button With {.Name = "btAlterar", .Text = "Alterar", .Location = New Point(330, 360), .Size = New Size(150, 40), .Font = fonte}
        btFechar = New Button With {.Name = "btFechar", .Text = "Fechar", .Location = New Point(500, 360), .Size = New Size(150, 40), .Font = fonte}
        Me.Controls.AddRange({textBusca, btBuscar, gdvClientes, btSelecionar, btNovo, btAlterar, btFechar})
        Me.AcceptButton = btBuscar
        Me.ClientSize = New Size(660, 410)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.Name = "frm_busca_cliente"
        Me.Text = "BUSCAR CLIENTE"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.KeyPreview = True
    End Sub

    Private Sub btBuscar_Click(sender As Object, e As EventArgs) Handles btBuscar.Click
        ' Each search rebinds the grid to a fresh list, replacing the previous result. The text is
        ' trimmed, and the other filters go out as 0 and blanks.
        gdvClientes.DataSource = New cliente().listaClientes(0, Trim(textBusca.Text), "", "")
    End Sub

    Private Function clienteSelecionado() As cliente
        ' With no current row, for example after a search that found nothing, callers get Nothing
        ' and stop.
        If gdvClientes.CurrentRow Is Nothing Then Return Nothing
        ' The implicit cast works because btBuscar binds the grid to the cliente list returned by
        ' listaClientes.
        Return gdvClientes.CurrentRow.DataBoundItem
    End Function

    ''' <summary>
    ''' A double-click on a cell selects the customer just as the button does.
    ''' </summary>
    Private Sub btSelecionar_Click(sender As Object, e As EventArgs) Handles btSelecionar.Click, gdvClientes.CellDoubleClick
        Dim cli = clienteSelecionado()
        If cli Is Nothing Then Return
        ' Application.OpenForms is looked up by form name and gives Nothing when that form is not
        ' open. The delivery screen wins over the register screen.
        Dim delivery As frm_novo_delivery_principal = Application.OpenForms("frm_novo_delivery_principal")
        Dim cadastro As frm_cadastro_cliente = Application.OpenForms("frm_cadastro_cliente")
        If delivery IsNot Nothing Then
            delivery.buscaCliente(cli.IdCliente, "")
        ElseIf cadastro IsNot Nothing Then
            cadastro.idCliente = cli.IdCliente
            cadastro.btCadastrar.Text = "Alterar"
            cadastro.bindCliente(cli.IdCliente)
        Else
            ' When neither screen is open, the button acts as Alterar instead, and this form stays
            ' open.
            btAlterar.PerformClick()
            Return
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' This also handles Alterar. The selected customer's id is used only for Alterar with a row
    ''' selected; otherwise 0 opens an empty register.
    ''' </summary>
    Private Sub btNovo_Click(sender As Object, e As EventArgs) Handles btNovo.Click, btAlterar.Click
        Dim cli = clienteSelecionado()
        Dim frm As New frm_cadastro_cliente(If(sender Is btAlterar And cli IsNot Nothing, cli.IdCliente, 0), "")
        frm.ShowDialog()
        ' The search runs again after the register closes, so new or changed customers appear.
        btBuscar.PerformClick()
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' F4 closes the form and F5 selects the customer; KeyPreview lets the form see these keys
    ''' first.
    ''' </summary>
    Private Sub frm_busca_cliente_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F4 Then Me.Close()
        If e.KeyCode = Keys.F5 Then btSelecionar.PerformClick()
    End Sub

End Class
