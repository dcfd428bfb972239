Imports ClassLibrarySelleRioEvviVo

''' <summary>
''' The payments taken: of one table's control, or else of the till open on this PC (today's when it
''' is closed); the SAT coupon of the sale chosen can be printed again.
''' </summary>
Public Class frm_lista_finalizadoras
    Inherits Form

    ' Set by frm_confirm_padrao_geral, which finds this form by its Name.
    Public confirmaReimpressaoCupomFiscal As Boolean

    Private ReadOnly gdvPagamentos As New DataGridView With {.Name = "gdvPagamentos", .Location = New Point(10, 10), .Size = New Size(780, 380), .ReadOnly = True, .AllowUserToAddRows = False,
                                                           .AutoGenerateColumns = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False, .RowHeadersVisible = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Private WithEvents btReimprimirCupom As New Button With {.Name = "btReimprimirCupom", .Text = "REIMPRIMIR CUPOM FISCAL", .Location = New Point(10, 400), .Size = New Size(385, 50)}
    Private WithEvents btFechar As New Button With {.Name = "btFechar", .Text = "FECHAR (F4)", .Location = New Point(405, 400), .Size = New Size(385, 50)}

    Public Sub New()
        Me.New(0)
    End Sub

    Public Sub New(idControle As Integer)
        InitializeComponent()
        Dim frmP As frm_principal = Application.OpenForms("frm_principal")
        ' This value is used only when no control is given, and it stays 0 when frm_principal is
        ' not open, so the list is then not narrowed to a till.
        Dim idAbertura As Integer = If(idControle = 0 AndAlso frmP IsNot Nothing, frmP.idAberturaFechamento, 0)
        ' The date range is used only when neither a control nor an open till narrows the list.
        ' For example, idControle 0 with idAberturaFechamento 0 gives today from "00:00" to
        ' "23:59:59"; otherwise both date arguments go as empty strings.
        Dim hoje As String = IIf(idControle = 0 And idAbertura = 0, Date.Today.ToString("dd/MM/yyyy"), "")
        gdvPagamentos.DataSource = New finalizadorasPagamentoPedido().listaFinalizadoras(0, IIf(hoje <> "", hoje & " 00:00", ""), IIf(hoje <> "", hoje & " 23:59:59", ""), "", 0, "", 0, idControle, 0, idAbertura, 0, 0, 0, 0, 0)
    End Sub

    ''' <summary>Asks (CONFIRMA_REIMPRESSAO_CUPOM_FISCAL), then prints the coupon of the sale chosen again, if this PC keeps it.</summary>
    Private Sub btReimprimirCupom_Click(sender As Object, e As EventArgs) Handles btReimprimirCupom.Click
        ' An empty list, or no row chosen, leaves nothing to reprint.
        If gdvPagamentos.CurrentRow Is Nothing Then Return
        Dim pagamento As finalizadorasPagamentoPedido = gdvPagamentos.CurrentRow.DataBoundItem
        ' The flag is reset before asking, so a dialog closed without confirming leaves it False.
        ' frm_confirm_padrao_geral sets it through this form's Name.
        confirmaReimpressaoCupomFiscal = False
        Dim confirma As New frm_confirm_padrao_geral("Deseja reimprimir o cupom fiscal?", "CONFIRMA_REIMPRESSAO_CUPOM_FISCAL")
        confirma.ShowDialog()
        If Not confirmaReimpressaoCupomFiscal Then Return
        ' A delivery payment ("DL") is looked up by its order id, and every other type by its
        ' control id.
        Dim cupom As CFeSatFiscal = New cupomEmite().listaCupomSatVenda(IIf(pagamento.Tipo = "DL", pagamento.IdPedido, pagamento.IdControle), pagamento.Tipo)
        ' Nothing here means this PC keeps no coupon for that sale.
        If cupom Is Nothing Then
            Dim alerta As New frm_alert_exclamation("CUPOM FISCAL NÃO ENCONTRADO NESTE COMPUTADOR!")
            alerta.ShowDialog()
            Return
        End If
        ' The extract is printed again from the coupon and the QR code signature already stored,
        ' so nothing is sent to the SAT.
        Call New CFeSatFiscal().imprimeExtratoVenda(cupom.CupomDecriptografado, cupom.AssinaturaQRCodeCriptografado)
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub frm_lista_finalizadoras_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        ' F4 goes through the button so that both ways of closing run the same handler.
        If e.KeyCode = Keys.F4 Then btFechar.PerformClick()
    End Sub

    Private Sub InitializeComponent()
        Me.Name = "frm_lista_finalizadoras"
        Me.Text = "PAGAMENTOS"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.ClientSize = New Size(800, 460)
        For Each coluna In "DataPagamento:DATA,NumeroMesaComanda:MESA/COMANDA,IdPedido:DELIVERY,NomeFinalizadora:FORMA,ValorPagoFinalizadora:VALOR,Troco:TROCO,NomeBandeiraCartao:BANDEIRA,NomeCliente:CLIENTE FIDELIDADE".Split(","c)
            Dim c() As String = coluna.Split(":"c)
            gdvPagamentos.Columns.Add(New DataGridViewTextBoxColumn With {.Name = c(0), .DataPropertyName = c(0), .HeaderText = c(1)})
        Next
        Me.Controls.AddRange({gdvPagamentos, btReimprimirCupom, btFechar})
    End Sub

End Class
