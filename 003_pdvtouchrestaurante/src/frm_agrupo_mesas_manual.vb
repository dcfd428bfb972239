Imports ClassLibrarySelleRioEvviVo

''' <summary>
''' One payment for several tables or tabs whose numbers are typed one by one; the first receives
''' the others (frm_pagar_multi_comandas.unePagaMesasComandas).
''' </summary>
Public Class frm_agrupo_mesas_manual
    Inherits Form

    ''' <summary>
    ''' Every control is created in code by the field initializers below; InitializeComponent only
    ''' adds them to the form and sets up the window.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ' Set by frm_confirm_padrao_geral, which finds this form by its Name.
    Public confirma As Boolean

    ''' <summary>
    ''' This holds the accepted numbers in the order typed, with no repeats, and stays in step with
    ''' the rows of lstNumeros. The first number is the one that receives the others.
    ''' </summary>
    Private ReadOnly numeros As New List(Of Integer)
    Private WithEvents textNumero As New TextBox With {.Name = "textNumero", .Location = New Point(10, 10), .Size = New Size(200, 30), .Font = New Font("Arial", 14)}
    Private WithEvents btAdicionar As New Button With {.Name = "btAdicionar", .Text = "ADICIONAR", .Location = New Point(220, 8), .Size = New Size(250, 35)}
    Private ReadOnly lstNumeros As New ListBox With {.Name = "lstNumeros", .Location = New Point(10, 50), .Size = New Size(460, 250), .Font = New Font("Courier New", 12)}
    Private WithEvents btLimpar As New Button With {.Name = "btLimpar", .Text = "LIMPAR", .Location = New Point(10, 310), .Size = New Size(150, 50)}
    Private WithEvents btUnir As New Button With {.Name = "btUnir", .Text = "UNIR E PAGAR (F5)", .Location = New Point(165, 310), .Size = New Size(150, 50), .BackColor = Color.LightGreen}
    Private WithEvents btFechar As New Button With {.Name = "btFechar", .Text = "FECHAR (F4)", .Location = New Point(320, 310), .Size = New Size(150, 50)}

    ''' <summary>The number typed joins the list when it is an open table or tab.</summary>
    Private Sub btAdicionar_Click(sender As Object, e As EventArgs) Handles btAdicionar.Click
        ' Val reads only the leading number of the text, so "12a" gives 12, while "abc" or a blank
        ' gives 0. A decimal is rounded to an Integer.
        Dim numero As Integer = Val(textNumero.Text)
        ' This queries with "1, 2" as the second argument. Any row returned counts as open, and
        ' row 0 supplies the total shown.
        Dim aberta = New mesaComanda().listaMesasComandas(numero, "1, 2", "", "", 0, 0, "DESC", "")
        ' A number that is zero or negative is refused even if the query returned rows. A blank
        ' box therefore always ends in the alert.
        If numero <= 0 OrElse aberta.Count = 0 Then
            Dim alerta As New frm_alert_exclamation("MESA/COMANDA " & textNumero.Text & " NÃO ESTÁ ABERTA!")
            alerta.ShowDialog()
        ElseIf Not numeros.Contains(numero) Then
            numeros.Add(numero)
            ' {0,-6} left-aligns the number in six characters and {1,12} right-aligns the
            ' two-decimal total in twelve, so the columns line up in the Courier New font.
            lstNumeros.Items.Add(String.Format("MESA/COMANDA {0,-6} {1,12}", numero, FormatNumber(aberta(0).TotalMesaComandaAberta, 2)))
        End If
        ' Clearing the box and focusing it lets the next number be typed at once, including after
        ' an alert.
        textNumero.Text = ""
        textNumero.Focus()
    End Sub

    Private Sub btUnir_Click(sender As Object, e As EventArgs) Handles btUnir.Click
        ' A single number, or none, gives nothing to join.
        If numeros.Count < 2 Then
            Dim alerta As New frm_alert_exclamation("INFORME AO MENOS DUAS MESAS/COMANDAS!")
            alerta.ShowDialog()
            Return
        End If
        ' This is reset before the dialog so that a True left from an earlier confirmation does
        ' not count. Only frm_confirm_padrao_geral sets it back to True.
        confirma = False
        Dim pergunta As New frm_confirm_padrao_geral("Unir as mesas/comandas" & vbNewLine & String.Join(", ", numeros) & " e pagar?", "UNIR_MESAS_COMANDAS_MANUAL")
        pergunta.ShowDialog()
        ' The form closes only when the join was confirmed and unePagaMesasComandas returned True.
        ' Otherwise the list stays as it is, so the user can try again.
        If confirma AndAlso frm_pagar_multi_comandas.unePagaMesasComandas(numeros) Then Me.Close()
    End Sub

    Private Sub btLimpar_Click(sender As Object, e As EventArgs) Handles btLimpar.Click
        ' The list and the ListBox are cleared together to keep them in step.
        numeros.Clear()
        lstNumeros.Items.Clear()
    End Sub

    Private Sub textNumero_Click(sender As Object, e As EventArgs) Handles textNumero.Click
        ' The configuration is read again on every click. The on-screen keypad opens only when
        ' AtivaTouch is "1"; otherwise the box takes normal typing.
        If New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC().AtivaTouch = "1" Then
            Dim teclado As New frm_numeros(textNumero, "NÚMERO DA MESA/COMANDA", False)
            teclado.ShowDialog()
        End If
    End Sub

    Private Sub textNumero_KeyUp(sender As Object, e As KeyEventArgs) Handles textNumero.KeyUp
        ' Enter works the same as the ADICIONAR button.
        If e.KeyCode = Keys.Enter Then btAdicionar.PerformClick()
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' KeyPreview is set in InitializeComponent, so F4 and F5 reach the form even while the text
    ''' box has focus.
    ''' </summary>
    Private Sub frm_agrupo_mesas_manual_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F4 Then btFechar.PerformClick()
        If e.KeyCode = Keys.F5 Then btUnir.PerformClick()
    End Sub

    Private Sub InitializeComponent()
        Me.Name = "frm_agrupo_mesas_manual"
        Me.Text = "AGRUPAR MESAS/COMANDAS"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.ClientSize = New Size(480, 370)
        Me.Controls.AddRange({textNumero, btAdicionar, lstNumeros, btLimpar, btUnir, btFechar})
    End Sub

End Class
