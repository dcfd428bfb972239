' Records a cash withdrawal from the open register and prints a receipt for it. The OK handler
' shows a confirmation dialog, then reads confirmaSangria. It takes the register status, session
' id and operator from the open frm_principal and saves a Sangria record. When the save returns a
' positive id, it prints the receipt and clears the inputs. Printing looks up this machine's
' printer in the system configuration and skips the print when none is set.
Imports ClassLibrarySelleRioEvviVo

Public Class frm_efetua_sangria
    ''' <summary>
    ''' Read right after the confirmation dialog closes; nothing in this class sets it, so it stays
    ''' False unless another object assigns it.
    ''' </summary>
    Public confirmaSangria As Boolean
    Private Sub btOk_Click(sender As Object, e As EventArgs) Handles btOk.Click
        Dim frm As New frm_confirm_padrao_geral("Confirma efetuar sangria?", "CONFIRMA_SANGRIA")
        frm.ShowDialog()
        If confirmaSangria = True Then
            Dim frmP As frm_principal
            ' Assumes frm_principal is open; the register must be in status 1 to accept a
            ' withdrawal, and any other status shows the closed-register alert.
            frmP = Application.OpenForms("frm_principal")
            If frmP.statusAberturaCaixa = 1 Then
                ' All checks must pass: the reason must be non-empty and the amount numeric and
                ' greater than zero.
                If textMotivo.Text <> "" And IsNumeric(textValor.Text) AndAlso CDbl(textValor.Text) > 0 Then

                    Dim sangria As New Sangria
                    sangria.Valor = CDbl(textValor.Text)
                    sangria.Motivo = textMotivo.Text.ToUpper
                    sangria.idAberturaFechamento = frmP.idAberturaFechamento
                    sangria.NomePC = Environment.MachineName
                    sangria.IdOperador = frmP.codigoOperador
                    ' A positive returned id counts as saved; only then is the receipt printed and
                    ' the inputs cleared, so on failure the typed values stay for a retry.
                    Dim id As Integer = sangria.insereSangria(sangria)
                    If id > 0 Then
                        imprimeSangria(sangria.Motivo, sangria.Valor, sangria.IdOperador, sangria.NomePC)
                        textValor.Text = ""
                        textMotivo.Text = ""
                        Dim frmX As New frm_success("Sangria Efetuada com Sucesso!")
                        frmX.ShowDialog()
                    Else
                        Dim frmX As New frm_error("Erro ao efetuar sangria!")
                        frmX.ShowDialog()
                    End If
                Else
                    Dim frmX As New frm_alert_exclamation("Informe motivo e valor!")
                    frmX.ShowDialog()
                End If
            Else
                Dim frmX As New frm_alert_exclamation("Seu Caixa Está Fechado, não realizada!")
                frmX.ShowDialog()
            End If
        End If
    End Sub
    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Close()
    End Sub
    Private Sub imprimeSangria(motivo As String, valor As Double, operador As Integer, pc As String)
        ' Receipt text; the leading marker before the hyphen is handed with the rest of the text
        ' to the thermal printing routine.
        Dim strcupom As String = ""

        strcupom = strcupom + "FORMATONEGRITO_FONT_12" & "-" & "COMPROVANTE DE SANGRIA"
        strcupom = strcupom + vbNewLine & vbNewLine
        ' Two decimals, so a value of 50 prints as 50.00 with the current culture's separators.
        strcupom = strcupom + "VALOR : " & FormatNumber(valor, 2)
        strcupom = strcupom + vbNewLine
        strcupom = strcupom + "MOTIVO: " & motivo
        strcupom = strcupom + vbNewLine
        strcupom = strcupom + "OP    : " & operador.ToString
        strcupom = strcupom + vbNewLine
        strcupom = strcupom + "PC    : " & pc
        strcupom = strcupom + vbNewLine
        strcupom = strcupom + Date.Now
        strcupom = strcupom + vbNewLine & vbNewLine & vbNewLine
        strcupom = strcupom + "_________________________________"
        strcupom = strcupom + vbNewLine
        strcupom = strcupom + "NOME E ASSINATURA DO OPERADOR"
        strcupom = strcupom + vbNewLine & vbNewLine & vbNewLine

        Dim fTeste = New configSistemaPDVSelleRioEvviVo()

        Dim configLocal As List(Of ComputadorImpressao)

        Dim ImpressoraCupom = fTeste.listaConfiguracoesMC
        Dim impCupomFiscal As String = ""
        configLocal = ImpressoraCupom.ComputadoreImpressao

        ' There is no Exit For, so if several entries name this computer the last one's printer
        ' wins; with no match the receipt is not printed.
        For Each L In configLocal

            If L.NomeComputador = Environment.MachineName Then
                impCupomFiscal = L.ImpressoraImpressaoDemonstrativoPagamentos
            End If

        Next

        If impCupomFiscal <> "" Then

            Dim fmI = New efetuaImpressao()
            fmI.efetuaImpressaoTermica(strcupom, impCupomFiscal)
        End If

        ' Runs whether or not anything was printed.
        configSistemaPDVSelleRioEvviVo.AtivaFocuApp(Me)
    End Sub

    Private Sub textValor_Click(sender As Object, e As EventArgs) Handles textValor.Click
        Dim frmP As frm_principal
        frmP = Application.OpenForms("frm_principal")
        ' With touch mode set to 1, clicking the amount box opens the on-screen numeric pad bound
        ' to it.
        If frmP.configSistema.AtivaTouch = 1 Then
            Dim frm As New frm_numeros(textValor, "DIGITE O VALOR", True)
            frm.ShowDialog()
        End If
    End Sub
End Class
