Imports ClassLibrarySelleRioEvviVo

Public Class frm_delivery_entregador

    Sub New
        InitializeComponent()
        ' Must run after InitializeComponent, because it binds dropEntregador, which the designer
        ' code creates.
        bindEntegadores()
    End Sub

    Private Sub listaDelivery()

        ' The button stays disabled while the query and report render run, and is re-enabled once
        ' RefreshReport has been called.
        btGeraRelatorio.Enabled = False

        Dim dataInicio As String = ""
        Dim dataFim As String = ""

        ' An incomplete time mask falls back to 00:00:00 here and to 23:59:59 for the end, so a
        ' date-only range covers whole days. For example, picking the same day in both pickers
        ' gives "day 00:00:00" to "day 23:59:59". The date part follows the machine's short-date
        ' format.
        dataInicio = FormatDateTime(DateTimePickerEmissaoDE.Value, DateFormat.ShortDate) & IIf(textHoraEMISSAODe.MaskCompleted, " " & textHoraEMISSAODe.Text, " 00:00:00")
        dataFim = FormatDateTime(DateTimePickerEmissaoATE.Value, DateFormat.ShortDate) & IIf(textHoraEMISSAOATE.MaskCompleted, " " & textHoraEMISSAOATE.Text, " 23:59:59")

        ' Only the delivery person id and the two date strings are filled in; every other filter
        ' is passed as zero or an empty string.
        Dim listaDelivery = New pedidoDelivery().listaPedidos(0, 0, "", "", 0, "", "", dropEntregador.SelectedValue, "", "", "", "", dataInicio, dataFim, 0, 0, "")

        With reportDeliveryEntregador.LocalReport
            .ReportPath = AppDomain.CurrentDomain.BaseDirectory & "rdlc\lista_delivery_entregador.rdlc"
        End With

        ' The name must match the dataset name declared inside lista_delivery_entregador.rdlc, or
        ' the report gets no rows.
        Dim confReportDataSource As New Microsoft.Reporting.WinForms.ReportDataSource("DataSetDataDeliveryEntregador", listaDelivery)

        With reportDeliveryEntregador.LocalReport.DataSources
            ' Clearing first stops repeated clicks from stacking duplicate data sources.
            .Clear()
            .Add(confReportDataSource)
        End With
        reportDeliveryEntregador.RefreshReport()
        btGeraRelatorio.Enabled = True
    End Sub

    Private Sub btGeraRelatorio_Click(sender As Object, e As EventArgs) Handles btGeraRelatorio.Click
        listaDelivery()        
    End Sub

    Private Sub btImprimirTermica_Click(sender As Object, e As EventArgs) Handles btImprimirTermica.Click

        Dim config As configSistemaPDVSelleRioEvviVo = New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC()

        Dim dataInicio As String = ""
        Dim dataFim As String = ""

        dataInicio = FormatDateTime(DateTimePickerEmissaoDE.Value, DateFormat.ShortDate) & IIf(textHoraEMISSAODe.MaskCompleted, " " & textHoraEMISSAODe.Text, " 00:00:00")
        dataFim = FormatDateTime(DateTimePickerEmissaoATE.Value, DateFormat.ShortDate) & IIf(textHoraEMISSAOATE.MaskCompleted, " " & textHoraEMISSAOATE.Text, " 23:59:59")

        Dim listaDelivery = New pedidoDelivery().listaPedidos(0, 0, "", "", 0, "", "", dropEntregador.SelectedValue, "", "", "", "", dataInicio, dataFim, 0, 0, "")

        Dim strNomeFantasia As String = "NOMEFANTASIATT-" & config.NomeFantasia
        Dim stringRelatorioTermica = strNomeFantasia
        stringRelatorioTermica &= vbCrLf & "Relatório de Entregas Por Entregador"
        stringRelatorioTermica &= vbCrLf & "Impresso em " & Date.Now
        stringRelatorioTermica &= vbCrLf & "-------------------------------------"

        Dim impressoraTermica As String = ""
        ' The printer comes from the entry whose computer name matches this machine; if several
        ' match, the last one wins. If none match, the string stays empty and nothing is printed.
        For Each c As ComputadorImpressao In config.ComputadoreImpressao
            If c.NomeComputador = System.Environment.MachineName Then
                impressoraTermica = c.ImpressoraRelatoriosTermicos
            End If
        Next

        Dim efetImpTer = New efetuaImpressao

        ' The name line is added only for a specific person (id above 0) whose lookup returns
        ' exactly one record.
        If dropEntregador.SelectedValue > 0 Then
            Dim listaEntregador As New List(Of entregador)
            listaEntregador = New entregador().listaEntregador(dropEntregador.SelectedValue)
            If listaEntregador.Count = 1 Then
                stringRelatorioTermica &= vbCrLf & "Entregador: " & listaEntregador(0).NomeEntregador
            End If
        End If

        stringRelatorioTermica &= vbCrLf & "De " & FormatDateTime(DateTimePickerEmissaoDE.Value.ToString(), DateFormat.ShortDate)
        stringRelatorioTermica &= vbCrLf & "Até " & FormatDateTime(DateTimePickerEmissaoATE.Value.ToString(), DateFormat.ShortDate)
        stringRelatorioTermica &= vbCrLf & "-------------------------------------"
        stringRelatorioTermica &= vbCrLf
        For Each i As pedidoDelivery In listaDelivery
            stringRelatorioTermica &= "Nº " & i.IdPedido & " Cliente: " & i.NomeCliente & vbCrLf
            stringRelatorioTermica &= i.DataPedido & " Taxa: " & i.ValorTaxaEntrega & vbCrLf
            stringRelatorioTermica &= "Time (Minutos) " & i.TimerEntrega & vbCrLf
        Next
        stringRelatorioTermica &= vbCrLf
        stringRelatorioTermica &= "-------------------------------------"
        stringRelatorioTermica &= vbCrLf
        ' Sums the delivery fees of every listed order; an empty list gives 0.
        stringRelatorioTermica &= "Total em Taxas R$ " & listaDelivery.Sum(Function(i) i.ValorTaxaEntrega).ToString()
        If impressoraTermica <> "" Then
            efetImpTer = New efetuaImpressao
            ' The form is kept on top only while the print call runs.
            TopMost = True
            efetImpTer.efetuaImpressaoTermica(stringRelatorioTermica, impressoraTermica)
            TopMost = False
        End If
    End Sub

    Private Sub bindEntegadores()
        Dim listaEntregador As New List(Of entregador)
        listaEntregador = New entregador().listaEntregador(0)
        With dropEntregador
            Dim entregadorTodos As entregador = New entregador()
            entregadorTodos.IdEntregador = 0
            entregadorTodos.NomeEntregador = "Todos"
            listaEntregador.Add(New entregador(entregadorTodos))
            .DataSource = listaEntregador
            .DisplayMember = "NomeEntregador"
            .ValueMember = "IdEntregador"
            .SelectedValue = 0
        End With
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
        ' Hands focus back to the functions form after this form closes.
        frm_funcoes.focaFrmFuncoes()
    End Sub
End Class
