''' <summary>
''' Price entry dialog that starts with the given price shown via FormatNumber, which follows the
''' machine's regional number settings. On-screen digit, comma and clear buttons build the text, and
''' OK or Enter closes the dialog only when the text is numeric, otherwise showing an alert and
''' keeping it open. When the main form's touch setting is 1, clicking the text box also opens a
''' separate numeric keypad form tied to the same box.
''' </summary>
Public Class frm_altera_preco_touch
    Public Sub New(precoAtual As Double)
        InitializeComponent()
        textPrecoTouch.Text = FormatNumber(precoAtual)
    End Sub
    Private Sub textPrecoTouch_Leave(sender As Object, e As EventArgs) Handles textPrecoTouch.Leave

        textPrecoTouch.SelectAll()
    End Sub

    Private Sub textPrecoTouch_Click(sender As Object, e As EventArgs) Handles textPrecoTouch.Click
        ' Finds the main form by name among open forms to read its touch setting.
        Dim principal As frm_principal = Application.OpenForms("frm_principal")
        If principal.configSistema.AtivaTouch = 1 Then
            Dim teclado As New frm_numeros(textPrecoTouch, "DIGITE O PREÇO", True)
            teclado.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' An empty string clears the box; any other value is appended to the end, so pressing 1,
    ''' comma, 5 adds "1,5" to whatever is already there.
    ''' </summary>
    Private Sub digitaValorFinalizadora(ByVal valor As String)

        If valor = "" Then
            textPrecoTouch.Text = ""
        Else
            textPrecoTouch.Text = textPrecoTouch.Text + valor
        End If

    End Sub
    Private Sub btNumero1_Click(sender As Object, e As EventArgs) Handles btNumero1.Click
        ' The integer argument is implicitly converted to a string, so 1 is appended as "1".
        digitaValorFinalizadora(1)
    End Sub

    Private Sub btNumero2_Click(sender As Object, e As EventArgs) Handles btNumero2.Click
        digitaValorFinalizadora(2)
    End Sub

    Private Sub btNumero3_Click(sender As Object, e As EventArgs) Handles btNumero3.Click
        digitaValorFinalizadora(3)
    End Sub

    Private Sub btNumero4_Click(sender As Object, e As EventArgs) Handles btNumero4.Click
        digitaValorFinalizadora(4)
    End Sub

    Private Sub btNumero5_Click(sender As Object, e As EventArgs) Handles btNumero5.Click
        digitaValorFinalizadora(5)
    End Sub

    Private Sub btNumero6_Click(sender As Object, e As EventArgs) Handles btNumero6.Click
        digitaValorFinalizadora(6)
    End Sub

    Private Sub btNumero7_Click(sender As Object, e As EventArgs) Handles btNumero7.Click
        digitaValorFinalizadora(7)
    End Sub

    Private Sub btNumero8_Click(sender As Object, e As EventArgs) Handles btNumero8.Click
        digitaValorFinalizadora(8)
    End Sub

    Private Sub btNumero9_Click(sender As Object, e As EventArgs) Handles btNumero9.Click
        digitaValorFinalizadora(9)
    End Sub

    Private Sub btNumero0_Click(sender As Object, e As EventArgs) Handles btNumero0.Click
        digitaValorFinalizadora(0)
    End Sub

    Private Sub btVirgula_Click(sender As Object, e As EventArgs) Handles btVirgula.Click
        digitaValorFinalizadora(",")
    End Sub

    Private Sub btLimpar_Click(sender As Object, e As EventArgs) Handles btLimpar.Click
        digitaValorFinalizadora("")
    End Sub

    Private Sub btOk_Click(sender As Object, e As EventArgs) Handles btOk.Click
        ' IsNumeric is evaluated with the current culture, so whether a comma counts as a decimal
        ' separator depends on regional settings.
        If IsNumeric(textPrecoTouch.Text) Then
            Me.Close()
        Else
            Dim alerta = New frm_alert_exclamation("Preço Inválido!")
            alerta.ShowDialog()
        End If
    End Sub

    Private Sub frm_altera_preco_touch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Enter applies the same numeric check as OK.
        If e.KeyChar = ChrW(Keys.Enter) Then
            If IsNumeric(textPrecoTouch.Text) Then
                Me.Close()
            Else
                Dim alerta = New frm_alert_exclamation("Preço Inválido!")
                alerta.ShowDialog()
            End If
        End If
    End Sub
End Class
