Imports ClassLibrarySelleRioEvviVo

''' <summary>
''' The fiscal functions (btImpressorFiscal): the SAT coupons issued (list from the server,
''' reprint, cancel), the SAT's status and the receipts' logos.
''' </summary>
Public Class frm_funcoes_extras_impressora_fiscal
    Inherits Form

    Public Sub New()
        InitializeComponent()
    End Sub

    ' Set by frm_confirm_padrao_geral, which finds this form by its Name. Both belong to fiscal
    ' printers (ECF reduction Z, Daruma port search) this build has no code for.
    Public confirmEmissaoZ As Boolean
    Public rBuscaDaruma As Boolean

    Private WithEvents btCuponsSat As New Button With {.Name = "btCuponsSat", .Text = "CUPONS FISCAIS SAT"}
    Private WithEvents btStatusSat As New Button With {.Name = "btStatusSat", .Text = "STATUS DO SAT"}
    Private WithEvents btLogos As New Button With {.Name = "btLogos", .Text = "LOGOS"}
    Private WithEvents btFechar As New Button With {.Name = "btFechar", .Text = "FECHAR (F4)", .BackColor = Color.LightCoral}

    Private Sub btCuponsSat_Click(sender As Object, e As EventArgs) Handles btCuponsSat.Click
        ' Each dialog is disposed once closed, as frm_funcoes does with its own.
        Dim frm As New frm_lista_cupom_sat_fiscal
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    ''' <summary>The SAT's answer to its status query, one field a row.</summary>
    Private Sub btStatusSat_Click(sender As Object, e As EventArgs) Handles btStatusSat.Click
        Dim dados = New CFeSatFiscal().consultaStatusOperacional().Split("|"c).Select(Function(c) New DadosConsultaStatusOperacionalSAT With {.Valor = c}).ToList
        Dim frm As New frm_retorno_consulta_sat(dados)
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub btLogos_Click(sender As Object, e As EventArgs) Handles btLogos.Click
        Dim frm As New frm_logos
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub frm_funcoes_extras_impressora_fiscal_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F4 Then Me.Close()
    End Sub

    Private Sub InitializeComponent()
        Me.Name = "frm_funcoes_impressora_fiscal"
        Me.Text = "FUNÇÕES EXTRAS"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.KeyPreview = True
        Dim painel As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .Padding = New Padding(8)}
        For Each bt In {btCuponsSat, btStatusSat, btLogos, btFechar}
            bt.Size = New Size(200, 60)
            bt.Font = New Font("Arial", 10, FontStyle.Bold)
            painel.Controls.Add(bt)
        Next
        Me.ClientSize = New Size(2 * 206 + 16, 2 * 66 + 16)
        Me.Controls.Add(painel)
    End Sub

End Class
