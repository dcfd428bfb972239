Imports ClassLibrarySelleRioEvviVo

''' <summary>
''' A partner's discount code for an order. For a delivery ("DL") a code that exists and is still
''' valid (DataValidadeDesconto today or later) sets idParceiroDesconto and codigoDescontoParceiro of
''' frm_novo_delivery_principal and puts its discount there (aplicaDescontoParceiro).
''' </summary>
Public Class frm_busca_codigo_desconto_parceiro
    Inherits Form

    Friend WithEvents textCodigoDesconto As TextBox
    Friend WithEvents btAplicar, btFechar As Button
    Private tipo As String

    Public Sub New(tipoPedido As String)
        InitializeComponent()
        tipo = tipoPedido
    End Sub

    Private Sub InitializeComponent()
        Dim fonte As New Font("Microsoft Sans Serif", 14.0!)
        Dim lblTT As New Label With {.Name = "lblTT", .Text = "Código de desconto do parceiro", .Location = New Point(10, 10), .AutoSize = True, .Font = fonte}
        textCodigoDesconto = New TextBox With {.Name = "textCodigoDesconto", .Location = New Point(10, 45), .Width = 380, .Font = fonte, .CharacterCasing = CharacterCasing.Upper}
        btAplicar = New Button With {.Name = "btAplicar", .Text = "Aplicar", .Location = New Point(10, 95), .Size = New Size(185, 45), .Font = fonte}
        btFechar = New Button With {.Name = "btFechar", .Text = "Fechar", .Location = New Point(205, 95), .Size = New Size(185, 45), .Font = fonte}
        Me.Controls.AddRange({lblTT, textCodigoDesconto, btAplicar, btFechar})
        Me.AcceptButton = btAplicar
        Me.ClientSize = New Size(400, 150)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.Name = "frm_busca_codigo_desconto_parceiro"
        Me.Text = "CÓDIGO DE DESCONTO"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.KeyPreview = True
    End Sub

    Private Sub btAplicar_Click(sender As Object, e As EventArgs) Handles btAplicar.Click
        Dim codigos = New DescontoParceiro().listaDescontoParceiro(Trim(textCodigoDesconto.Text).ToUpper)
        Dim msg As String = ""
        If Trim(textCodigoDesconto.Text) = "" Or codigos.Count <> 1 Then
            msg = "Código de desconto inválido!"
        ElseIf codigos(0).DataValidadeDesconto.Date < Date.Today Then
            msg = "Código de desconto vencido em " & codigos(0).DataValidadeDesconto.ToString("dd/MM/yyyy") & "!"
        End If
        If msg <> "" Then
            Dim frm As New frm_alert_exclamation(msg)
            frm.ShowDialog()
            textCodigoDesconto.Focus()
            Return
        End If
        If tipo = "DL" Then
            Dim delivery As frm_novo_delivery_principal = Application.OpenForms("frm_novo_delivery_principal")
            delivery.idParceiroDesconto = codigos(0).IdParceiro
            delivery.codigoDescontoParceiro = codigos(0).CodigoDesconto
            delivery.aplicaDescontoParceiro(codigos(0).ValorDesconto, codigos(0).NomeParceiro & " - " & codigos(0).CodigoDesconto)
        End If
        Me.Close()
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub frm_busca_codigo_desconto_parceiro_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F4 Then Me.Close()
    End Sub

End Class
