' Lists openings and closings for the date range in the two pickers and prints the report for a
' clicked row. The grid fills only when the report button is pressed. A click on column 8 builds
' that row's report and sends it to the thermal report printer configured for this computer.
Imports ClassLibrarySelleRioEvviVo

Public Class frm_lista_aberturas_fechamentos
    Sub New()
        InitializeComponent()
    End Sub
    Private Sub listaAberturasFechamentos()
        Dim lstAbFec As New List(Of OperadorCaixa.aberturaFechamentoOperador)
        Dim operadorCx As New OperadorCaixa
        ' The range covers whole days, from 00:00 on the start date to 23:59 on the end date.
        lstAbFec = operadorCx.listaAbertuasFechamentosAtiva(0, 0, 0, FormatDateTime(DateTimePickerDe.Value, vbShortDate) & " 00:00", FormatDateTime(DateTimePickerAte.Value, vbShortDate) & " 23:59")
        ' Automatic column generation is off, so only the columns defined on the grid are shown.
        gdvAberturasFechamentos.AutoGenerateColumns = False
        gdvAberturasFechamentos.DataSource = lstAbFec
        ' Laid out again, as Mono sizes the DisplayedCells and Fill columns before the rows show.
        gdvAberturasFechamentos.PerformLayout()
    End Sub
    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
        ' The form is closed first, then focus goes back to the functions form.
        frm_funcoes.focaFrmFuncoes()
    End Sub
    Private Sub gdvAberturasFechamentos_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles gdvAberturasFechamentos.CellContentClick
        ' Only column 8 prints. Cell 9 of the same row gives the record id.
        If gdvAberturasFechamentos.CurrentCell.ColumnIndex = 8 Then
            Dim idAbFec As Integer = gdvAberturasFechamentos.CurrentRow.Cells(9).Value
            Dim opCx As New OperadorCaixa
            Dim relatorioImprimirFechamento As String = ""
            '
            relatorioImprimirFechamento = opCx.imprimeFinalizadoras(idAbFec)
            Dim configGeralMC = New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC
            Dim impressora As String = ""
            '
            For Each compImp In configGeralMC.ComputadoreImpressao
                If compImp.NomeComputador = Environment.MachineName Then
                    impressora = compImp.ImpressoraRelatoriosTermicos
                End If
            Next
            If impressora <> "" Then
                Dim impFech As New efetuaImpressao
                ' The form is kept on top and focused around the print call, then TopMost is
                ' released.
                Me.TopMost = True
                configSistemaPDVSelleRioEvviVo.AtivaFocuApp(Me)
                '
                impFech.efetuaImpressaoTermica(relatorioImprimirFechamento, impressora)
                '
                configSistemaPDVSelleRioEvviVo.AtivaFocuApp(Me)
                Me.TopMost = False
            End If
        End If
    End Sub
    Private Sub btGeraRelatorio_Click(sender As Object, e As EventArgs) Handles btGeraRelatorio.Click
        listaAberturasFechamentos()
    End Sub
End Class
