''' <summary>
''' The touch keypad (AtivaTouch = 1): writes what is typed into the caller's text box; with
''' permiteDecimal the comma is offered for money and quantities.
''' </summary>
Public Class frm_numeros
    Inherits Form

    ''' <summary>
    ''' The caller's box is written only on OK; closing any other way leaves it as it was.
    ''' </summary>
    Private ReadOnly textoDestino As TextBox
    Private ReadOnly permiteDecimal As Boolean
    Private ReadOnly visor As New TextBox With {.Dock = DockStyle.Top, .Font = New Font("Arial", 20, FontStyle.Bold), .ReadOnly = True, .TextAlign = HorizontalAlignment.Right}

    Public Sub New(textBox As TextBox, titulo As String, permiteDecimal As Boolean)
        Me.textoDestino = textBox
        Me.permiteDecimal = permiteDecimal
        Me.Name = "frm_numeros"
        Me.Text = titulo
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.ClientSize = New Size(3 * 80 + 20, 5 * 65 + 60)
        ' The display starts from the box's current text and uses its mask, so a password stays
        ' hidden while it is typed.
        visor.Text = textBox.Text
        visor.PasswordChar = textBox.PasswordChar
        Controls.Add(visor)
        ' The 15 keys fill 3 columns and 5 rows, and the empty entry leaves a gap between LIMPAR
        ' and OK.
        Dim teclas() As String = {"7", "8", "9", "4", "5", "6", "1", "2", "3", ",", "0", "<", "LIMPAR", "", "OK"}
        For i As Integer = 0 To teclas.Length - 1
            ' A skipped key keeps its index, so the other keys do not move: without decimals, cell
            ' 9 stays empty.
            If teclas(i) = "" Or (teclas(i) = "," And Not permiteDecimal) Then Continue For
            ' For example, "0" at i = 10 goes to column 10 Mod 3 = 1 (x 90) and row 10 \ 3 = 3 (y
            ' 245).
            Dim bt As New Button With {.Text = teclas(i), .Name = "btTecla" & i, .Size = New Size(75, 60), .Font = New Font("Arial", 14, FontStyle.Bold),
                                       .Location = New Point(10 + (i Mod 3) * 80, 50 + (i \ 3) * 65)}
            AddHandler bt.Click, Sub(s, e) tecla(CType(s, Button).Text)
            Controls.Add(bt)
        Next
    End Sub

    Private Sub tecla(t As String)
        Select Case t
            Case "<"
                ' Backspace on an empty display does nothing.
                If visor.Text <> "" Then visor.Text = visor.Text.Substring(0, visor.Text.Length - 1)
            Case "LIMPAR"
                visor.Text = ""
            Case "OK"
                textoDestino.Text = visor.Text
                Me.Close()
            Case ","
                ' At most one comma is accepted.
                If visor.Text.IndexOf(",") < 0 Then visor.Text &= ","
            Case Else
                visor.Text &= t
        End Select
    End Sub

    Private Sub frm_numeros_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        ' F4 or Escape closes without writing to the caller's box.
        If e.KeyCode = Keys.F4 Or e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

End Class
