''' <summary>
''' Dialog that asks for a CPF or CNPJ digit string and closes only when the entry passes validation
''' or the user declines. On load, the main form's touch setting decides whether the form is tall
''' with the keypad enabled or short with it disabled. Keypad buttons append digits, and the
''' TextChanged handler rewrites the text to the digits that ExtractNumbers returns. Enter and the
''' Sim button run the same check, and any failure shows an error dialog and keeps the form open.
''' Declining empties the text before closing.
''' </summary>
Public Class frm_pergunta_cpf_cnpj
    Private Sub frm_pergunta_cpf_cnpj_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Requires frm_principal to be open, because its configSistema is read here with no
        ' Nothing check.
        Dim formPrincipal As frm_principal = Application.OpenForms.Item("frm_principal")
        ' Only the value 1 gives the 470-pixel layout with the keypad usable; any other value
        ' shrinks the form and disables the panel.
        If formPrincipal.configSistema.AtivaTouch = 1 Then
            Me.Height = 470
            panelNumeros.Enabled = True
        Else
            Me.Height = 200
            panelNumeros.Enabled = False
        End If
    End Sub

    Private Sub btSim_Click(sender As Object, e As EventArgs) Handles btSim.Click
        efetuaSim()
    End Sub

    ''' <summary>
    ''' The length picks the validator: 11 characters go to validaCpf, 14 go to validaCnpj, and
    ''' anything else is rejected without a check. For example, 12 digits shows "DOCUMENTO
    ''' INVÁLIDO!".
    ''' </summary>
    Private Sub efetuaSim()
        If Not (textCPFouCNPJ.Text = "") Then
            If textCPFouCNPJ.Text.Length = 11 Then
                If ClassLibrarySelleRioEvviVo.configSistemaPDVSelleRioEvviVo.validaCpf(textCPFouCNPJ.Text) = True Then
                    Me.Close()
                Else
                    Dim form As New frm_error("CPF INVÁLIDO!")
                    form.ShowDialog()
                    ' Refocusing and selecting everything makes the next typed input replace the
                    ' rejected value.
                    textCPFouCNPJ.Focus()
                    textCPFouCNPJ.SelectAll()
                End If
            ElseIf textCPFouCNPJ.Text.Length = 14 Then
                If ClassLibrarySelleRioEvviVo.configSistemaPDVSelleRioEvviVo.validaCnpj(textCPFouCNPJ.Text) = True Then
                    Me.Close()
                Else
                    Dim form As New frm_error("CNPJ INVÁLIDO!")
                    form.ShowDialog()
                    textCPFouCNPJ.Focus()
                    textCPFouCNPJ.SelectAll()
                End If
            Else
                Dim form As New frm_error("DOCUMENTO INVÁLIDO!")
                form.ShowDialog()
                textCPFouCNPJ.Focus()
                textCPFouCNPJ.SelectAll()
            End If
        Else
            Dim form As New frm_error("DOCUMENTO INVÁLIDO!")
            form.ShowDialog()
            textCPFouCNPJ.Focus()
            textCPFouCNPJ.SelectAll()
        End If
    End Sub

    Private Sub btNao_Click(sender As Object, e As EventArgs) Handles btNao.Click
        ' Clearing before Close leaves an empty text as the result of declining, unlike a
        ' validated close, which keeps the digits.
        textCPFouCNPJ.Text = ""
        Me.Close()
    End Sub

    Private Sub frm_pergunta_cpf_cnpj_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        ' Character 13 is Enter, so pressing it behaves exactly like clicking Sim.
        If e.KeyChar = Chr(13) Then
            efetuaSim()
        End If
    End Sub

    Private Sub btNumero1_Click(sender As Object, e As EventArgs) Handles btNumero1.Click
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

    Private Sub btLimpar_Click(sender As Object, e As EventArgs) Handles btLimpar.Click
        textCPFouCNPJ.Text = ""
    End Sub

    ''' <summary>
    ''' The Integer from the keypad handlers is converted to a String here, so 7 appends "7", and
    ''' each append raises TextChanged.
    ''' </summary>
    Private Sub digitaValorFinalizadora(valor As String)
        textCPFouCNPJ.Text = textCPFouCNPJ.Text & valor
    End Sub

    Private Sub textCPFouCNPJ_TextChanged(sender As Object, e As EventArgs) Handles textCPFouCNPJ.TextChanged
        Dim somenteNumeros As String = ClassLibrarySelleRioEvviVo.configSistemaPDVSelleRioEvviVo.ExtractNumbers(textCPFouCNPJ.Text)
        If textCPFouCNPJ.Text <> somenteNumeros Then
            ' Assigning Text raises TextChanged again, but on that pass the text already matches,
            ' so it stops. The caret is moved to the end because reassigning Text does not keep it
            ' there.
            textCPFouCNPJ.Text = somenteNumeros
            textCPFouCNPJ.SelectionStart = textCPFouCNPJ.Text.Length
        End If
    End Sub
End Class
