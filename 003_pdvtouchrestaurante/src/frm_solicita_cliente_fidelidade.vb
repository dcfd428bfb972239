' Searches customers by the typed text, lists them in a grid, and, when a row is double-clicked,
' stores that row's customer id in a public field before closing so the caller can read it.
Imports ClassLibrarySelleRioEvviVo

Public Class frm_solicita_cliente_fidelidade

    ''' <summary>
    ''' Stays 0 unless a row is double-clicked, so 0 means no customer was chosen.
    ''' </summary>
    Public idClienteSelecionado As Integer = 0

    Sub New()

        ' Esta chamada é exigida pelo designer.
        InitializeComponent()

    End Sub

    Private Sub gdvClienteFidelidade_DoubleClick(sender As Object, e As EventArgs) Handles gdvClienteFidelidade.DoubleClick
        ' Skips a double-click when no row is current.
        If gdvClienteFidelidade.CurrentRow Is Nothing Then
            Exit Sub
        End If

        Dim clienteEscolhido As Integer = gdvClienteFidelidade.CurrentRow.Cells("IdCliente").Value

        idClienteSelecionado = clienteEscolhido

        Me.Close()

    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click

        Me.Close()

    End Sub

    Private Sub btBuscar_Click(sender As Object, e As EventArgs) Handles btBuscar.Click

        ' An empty search box leaves the grid as it is.
        If textBuscaCliente.Text = "" Then
            Exit Sub
        End If

        Dim clientes = New cliente().listaClientes(0, "", textBuscaCliente.Text, "")

        ' Only the columns defined in the designer are shown.
        gdvClienteFidelidade.AutoGenerateColumns = False
        gdvClienteFidelidade.DataSource = clientes

    End Sub

End Class
