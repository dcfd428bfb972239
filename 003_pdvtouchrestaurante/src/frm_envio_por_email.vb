Imports System.Windows.Forms

Public Class frm_envio_por_email
    Public Sub New()

        ' Essa chamada é exigida pelo designer.
        InitializeComponent()

        ' Adicione qualquer inicialização após a chamada InitializeComponent().

    End Sub

    ''' <summary>
    ''' The click only closes the dialog; txtEmail is never read here.
    ''' </summary>
    Private Sub btnEnviarEmail_Click(sender As Object, e As EventArgs) Handles btnEnviarEmail.Click


        Me.Close()

    End Sub
End Class
