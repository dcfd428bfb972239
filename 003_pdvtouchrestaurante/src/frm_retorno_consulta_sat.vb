Public Class frm_retorno_consulta_sat


    ''' <summary>
    ''' Each item of dados becomes one row, shown through its Valor property.
    ''' </summary>
    Sub New(dados As List(Of ClassLibrarySelleRioEvviVo.DadosConsultaStatusOperacionalSAT))

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.gdvRetornoSAT.AutoGenerateColumns = False
        Me.gdvRetornoSAT.DataSource = dados

    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub
End Class
