Imports ClassLibrarySelleRioEvviVo

''' <summary>
''' The till's closing, counterpart of frm_efetua_abertura_caixa: what each payment method took
''' since the opening, the float and the sangrias; the cash left in the till is carried to the next
''' opening. The summary is printed to the thermal reports printer.
''' </summary>
Public Class frm_efetua_fechamento_operador
    Inherits Form

    ' Set by frm_confirm_padrao_geral, which finds this form by its Name.
    Public confirmaFechamentoCaixa As Boolean

    Private ReadOnly lblResumo As New Label With {.Name = "lblResumo", .Location = New Point(10, 10), .Size = New Size(460, 250), .Font = New Font("Courier New", 10)}
    Private WithEvents textTransporte As New TextBox With {.Name = "textTransporte", .Location = New Point(260, 270), .Size = New Size(210, 30), .Font = New Font("Arial", 14)}
    Private WithEvents btSangria As New Button With {.Name = "btSangria", .Text = "SANGRIA", .Location = New Point(10, 320), .Size = New Size(150, 50)}
    Private WithEvents btOk As New Button With {.Name = "btOk", .Text = "FECHAR CAIXA (F5)", .Location = New Point(165, 320), .Size = New Size(150, 50), .BackColor = Color.LightGreen}
    Private WithEvents btFechar As New Button With {.Name = "btFechar", .Text = "VOLTAR (F4)", .Location = New Point(320, 320), .Size = New Size(150, 50)}

    Public Sub New()
        InitializeComponent()
        montaResumo()
    End Sub

    ''' <summary>The summary shown, made again when a sangria's dialog closes.</summary>
    Private Sub montaResumo()
        Dim frmP As frm_principal = Application.OpenForms("frm_principal")
        Dim texto As String = "OPERADOR: " & frmP.codigoOperador & " - " & frmP.nomeOperador & vbNewLine & vbNewLine
        Dim somas As New fechamentoFinalizadorasFPDia
        For Each fp In New formasPagamento().listaFormasPagamento()
            texto &= String.Format("{0,-26} {1,12}", fp.NomeExibicaoFormaPagamento, FormatNumber(somas.somaFinalizadora("", "", fp.NomePadraoSistemaFormaPagamento, frmP.idAberturaFechamento, 0), 2)) & vbNewLine
        Next
        Dim abertura = New OperadorCaixa().listaAbertuasFechamentosAtiva(frmP.idAberturaFechamento, 0, 0, "", "").FirstOrDefault
        Dim sangrias As Decimal = New Sangria().listaSangrias(frmP.idAberturaFechamento, "", "", 0).Sum(Function(s) CDec(s.Valor))
        If abertura IsNot Nothing Then texto &= vbNewLine & String.Format("{0,-26} {1,12}", "SUPRIMENTO", FormatNumber(abertura.SuprimentoInicial, 2)) & vbNewLine
        texto &= String.Format("{0,-26} {1,12}", "SANGRIAS", FormatNumber(sangrias, 2))
        lblResumo.Text = texto
    End Sub

    Private Sub btOk_Click(sender As Object, e As EventArgs) Handles btOk.Click
        If Not IsNumeric(textTransporte.Text) Then
            Dim alerta As New frm_alert_exclamation("Informe o valor que fica no caixa (transporte)!")
            alerta.ShowDialog()
            Return
        End If
        confirmaFechamentoCaixa = False
        Dim confirma As New frm_confirm_padrao_geral("Confirma o fechamento do caixa?", "CONFIRMA_FECHAMENTO_CAIXA")
        confirma.ShowDialog()
        If Not confirmaFechamentoCaixa Then Return

        Dim frmP As frm_principal = Application.OpenForms("frm_principal")
        Dim id As Integer = frmP.idAberturaFechamento
        If New OperadorCaixa().insereAberturaFechamento_FECHAMENTO(id, CDec(textTransporte.Text)) <= 0 Then
            Dim erro As New frm_error("ERRO AO FECHAR O CAIXA!")
            erro.ShowDialog()
            Return
        End If
        Dim cfg = New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC()
        For Each pc In cfg.ComputadoreImpressao.Where(Function(c) c.NomeComputador = Environment.MachineName And c.ImpressoraRelatoriosTermicos <> "")
            Call New efetuaImpressao().efetuaImpressaoTermica(New OperadorCaixa().imprimeFinalizadoras(id), pc.ImpressoraRelatoriosTermicos)
        Next
        frmP.statusAberturaCaixa = 0
        frmP.codigoOperador = 0
        frmP.idAberturaFechamento = 0
        Dim sucesso As New frm_success("CAIXA FECHADO!")
        sucesso.ShowDialog()
        Me.Close()
    End Sub

    Private Sub btSangria_Click(sender As Object, e As EventArgs) Handles btSangria.Click
        Dim frm As New frm_efetua_sangria
        frm.ShowDialog()
        montaResumo()
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub textTransporte_Click(sender As Object, e As EventArgs) Handles textTransporte.Click
        If New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC().AtivaTouch = "1" Then
            Dim teclado As New frm_numeros(textTransporte, "DIGITE O VALOR", True)
            teclado.ShowDialog()
        End If
    End Sub

    Private Sub frm_efetua_fechamento_operador_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F4 Then btFechar.PerformClick()
        If e.KeyCode = Keys.F5 Then btOk.PerformClick()
    End Sub

    Private Sub InitializeComponent()
        Me.Name = "frm_efetua_fechamento_operador"
        Me.Text = "FECHAMENTO DE CAIXA"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.ClientSize = New Size(480, 380)
        Me.Controls.AddRange({lblResumo, New Label With {.Text = "FICA NO CAIXA (TRANSPORTE):", .Location = New Point(10, 275), .Size = New Size(245, 25)}, textTransporte, btSangria, btOk, btFechar})
    End Sub

End Class
