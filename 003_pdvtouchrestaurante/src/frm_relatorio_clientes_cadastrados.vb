''' <summary>
''' Fills the report viewer with the list returned by cliente.listaClientes, using an RDLC file
''' beside the executable, or closes and calls back to frm_funcoes.
''' </summary>
Public Class frm_relatorio_clientes_cadastrados


    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
        frm_funcoes.focaFrmFuncoes()
    End Sub

    Private Sub btGeraRelatorio_Click(sender As Object, e As EventArgs) Handles btGeraRelatorio.Click

        ' Disabled during the build so repeated clicks don't start another load.
        btGeraRelatorio.Enabled = False
        Dim cli As New ClassLibrarySelleRioEvviVo.cliente
        Dim lista = cli.listaClientes(0, "", "", "")

        With ReportViewerClientesCadastrados.LocalReport
            ' The path is relative to the application base directory.
            .ReportPath = System.AppDomain.CurrentDomain.BaseDirectory & "rdlc\lista_clientes_cadastrados.rdlc"
        End With

        ReportViewerClientesCadastrados.LocalReport.DisplayName = "RELATORIO DE CLIENTES CADASTRADOS"

        Dim rds As Microsoft.Reporting.WinForms.ReportDataSource
        ' This name must match the dataset declared in the RDLC.
        rds = New Microsoft.Reporting.WinForms.ReportDataSource("DataSetDataListaClientes", lista)

        ' Clearing first stops repeated runs from stacking sources.
        ReportViewerClientesCadastrados.LocalReport.DataSources.Clear()
        ReportViewerClientesCadastrados.LocalReport.DataSources.Add(rds)

        'Atualiza os relatórios.
        ReportViewerClientesCadastrados.RefreshReport()
        btGeraRelatorio.Enabled = True

    End Sub
End Class
