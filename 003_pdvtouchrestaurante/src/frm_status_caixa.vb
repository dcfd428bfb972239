Imports ClassLibrarySelleRioEvviVo

Public Class frm_status_caixa

    Dim frm As frm_principal = Application.OpenForms("frm_principal")

    ''' <summary>
    ''' Clears the designer placeholder; callers set the Public lblMsg before showing.
    ''' </summary>
    Sub New()

        ' Esta chamada é exigida pelo designer.
        InitializeComponent()

        ' Adicione qualquer inicialização após a chamada InitializeComponent().
        lblMsg.Text = ""


    End Sub


    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click


        Me.Close()


    End Sub


End Class
