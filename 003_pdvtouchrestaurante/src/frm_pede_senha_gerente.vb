Imports ClassLibrarySelleRioEvviVo

''' <summary>
''' Asks for a manager password and reports the outcome in retornoInt, which the caller reads after
''' the dialog closes. The constructor chooses one of two checks. One is a system-administrator
''' password built from today's date and the main form's organization id. The other is a lookup
''' through gerente.autenticaGerente for the given action type. The on-screen digit buttons append
''' to the same text box that OK validates, and the keypad is enabled only in touch mode.
''' </summary>
Public Class frm_pede_senha_gerente
    ''' <summary>
    ''' Stays 0 unless login succeeds: it becomes 1 after a system-administrator match, otherwise
    ''' the positive id returned for the manager.
    ''' </summary>
    Public retornoInt As Integer
    Dim admSistema As Boolean
    ''' <summary>
    ''' Declared without a type, so it holds the TipoAcaoGerente value as Object until it is passed
    ''' to autenticaGerente.
    ''' </summary>
    Dim tipoAcao
    Sub New(ByVal administradorSistema As Boolean, ByVal pTipoAcao As TipoAcaoGerente)

        ' Esta chamada é exigida pelo designer.
        InitializeComponent()
        textSenhaGerente.PasswordChar = "*"
        ' Adicione qualquer inicialização após a chamada InitializeComponent().
        admSistema = administradorSistema
        tipoAcao = pTipoAcao
    End Sub
    Private Sub frm_pede_senha_gerente_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Requires frm_principal to be open, because its configSistema decides the layout.
        Dim f1 As frm_principal = Application.OpenForms.Item("frm_principal")
        'confere se é touch ou não para carregar a interface
        If f1.configSistema.AtivaTouch = 1 Then
            Me.Height = 430
            panelNumeros.Enabled = True
        Else
            Me.Height = 140
            panelNumeros.Enabled = False
        End If
    End Sub
    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub
    Private Sub btOk_Click(sender As Object, e As EventArgs) Handles btOk.Click
        login()
    End Sub
    Private Sub login()
        'Chamava o gerente sistema com a senha DiaMesAno
        If admSistema = True Then
            Dim f1 As frm_principal = Application.OpenForms.Item("frm_principal")
            ' The expected password is the current date as two-digit day, two-digit month and
            ' four-digit year, followed directly by the organization id with no separator.
            Dim senha As String = Convert.ToDateTime(Date.Now).ToString("ddMMyyyy") & f1.configSistema.IdOrganizacao
            If textSenhaGerente.Text = senha Then
                retornoInt = 1
                Me.Close()
                Return
            Else
                ' On a wrong password the form stays open with the text selected, so typing on the
                ' keyboard replaces it.
                textSenhaGerente.Focus()
                textSenhaGerente.SelectAll()
                Dim alert As New frm_alert_exclamation("Senha inválida!")
                alert.ShowDialog()
            End If
            'Chamava um gerente do cadastro
        ElseIf admSistema = False Then
            Dim g As New gerente()
            Dim idgerente As Integer = g.autenticaGerente(textSenhaGerente.Text, tipoAcao)
            ' autenticaGerente signals failure with zero or less; any positive value is kept as
            ' the manager id.
            If idgerente > 0 Then
                retornoInt = idgerente
                Me.Close()
                Return
            Else
                textSenhaGerente.Focus()
                textSenhaGerente.SelectAll()
                Dim alert As New frm_alert_exclamation("Senha inválida!")
                alert.ShowDialog()
            End If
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
        textSenhaGerente.Text = ""
    End Sub
    ''' <summary>
    ''' The buttons pass Integer digits, which are converted to String on the call, so pressing 1
    ''' then 2 turns an empty box into "12".
    ''' </summary>
    Private Sub digitaValorFinalizadora(valor As String)
        textSenhaGerente.Text = textSenhaGerente.Text & valor
    End Sub

End Class
