''' <summary>
''' Form that searches mesa/comanda records by an optional number and an emission date range,
''' showing the results in a grid.
''' </summary>
Public Class frm_ultimos_controles_mesa_comanda

    Private Sub frm_ultimos_controles_mesa_comanda_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()

    End Sub

    Private Sub btBuscar_Click(sender As Object, e As EventArgs) Handles btBuscar.Click

        Dim dataDE As String = ""
        Dim dataAte As String = ""

        ' The range is widened to whole days: the start day from 00:00 and the end day to 23:59,
        ' using the machine's short date format.
        dataDE = FormatDateTime(DateTimePickerEmissaoDE.Value, DateFormat.ShortDate) + " 00:00"
        dataAte = FormatDateTime(DateTimePickerEmissaoATE.Value, DateFormat.ShortDate) + " 23:59"

        Dim objMesaComandaMundo As New ClassLibrarySelleRioEvviVo.mesaComanda

        ' The grid keeps only its predefined columns instead of creating one per result field.
        gdvControles.AutoGenerateColumns = False
        ' A blank or non-numeric number box is sent as 0.
        gdvControles.DataSource = objMesaComandaMundo.listaMesasComandas(CInt(IIf(IsNumeric(textNumeroMC.Text), textNumeroMC.Text, 0)), "", dataDE, dataAte, 0, 0, "DESC", "")
        ' Laid out again, as Mono sizes the DisplayedCells and Fill columns before the rows show.
        gdvControles.PerformLayout()

    End Sub
End Class
