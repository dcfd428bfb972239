Partial Public Class frm_principal

    ''' <summary>
    ''' Closes the table or tab typed in: total (its bill, then the payment when the operator takes it
    ''' now) or partial (frm_fechamento_parcial). Payment needs the till open.
    ''' </summary>
    Private Sub btFecharMesa_Click(sender As Object, e As EventArgs) Handles btFecharMesa.Click
        Dim numero As Integer = Val(textNumeroMesaComanda.Text)
        Dim aberta = New ClassLibrarySelleRioEvviVo.mesaComanda().listaMesasComandas(numero, "1, 2", "", "", 0, 0, "DESC", "")
        If numero <= 0 OrElse aberta.Count = 0 Then
            Dim alerta As New frm_alert_exclamation("INFORME UMA MESA/COMANDA ABERTA!")
            alerta.ShowDialog()
            Return
        End If
        Dim idControle As Integer = aberta(0).IdControle
        lblNMC.Text = numero
        lblNumeroControleExibir.Text = idControle
        tipoFechamentoTotalParcial = 0
        Dim tipo As New frm_pergunta_tipo_fechamento_total_parcial
        tipo.ShowDialog()
        If tipoFechamentoTotalParcial = 1 AndAlso pagamentoTotal(numero, idControle) = 1 Then
            confirmPagamentoFinalizadoras = False
            Dim confirma As New frm_confirm_padrao_geral("Pagar a mesa/comanda " & numero & " agora?", "CONFIRMA_PAGAMENTO_MESA_COMANDA")
            confirma.ShowDialog()
            If confirmPagamentoFinalizadoras AndAlso caixaAbertoParaPagamento() Then telaPagamentoFinalizadoras(numero, idControle)
        ElseIf tipoFechamentoTotalParcial = 2 AndAlso caixaAbertoParaPagamento() Then
            Dim parcial As New frm_fechamento_parcial(numero, idControle)
            parcial.ShowDialog()
        End If
        atualizaMesaAposPagamento(idControle)
    End Sub

    ''' <summary>Several tables or tabs paid at once: frm_pagar_multi_comandas (or typed, frm_agrupo_mesas_manual).</summary>
    Private Sub btPagtoMulti_Click(sender As Object, e As EventArgs) Handles btPagtoMulti.Click
        If Not caixaAbertoParaPagamento() Then Return
        Dim frm As New frm_pagar_multi_comandas
        frm.ShowDialog()
        atualizaMesaAposPagamento(Val(lblNumeroControleExibir.Text))
    End Sub

    Private Function caixaAbertoParaPagamento() As Boolean
        If statusAberturaCaixa = 1 Then Return True
        Dim msg As New frm_alert_exclamation("Seu Caixa Está Fechado")
        msg.ShowDialog()
        Return False
    End Function

    ''' <summary>
    ''' After a closing or payment: the open tables again; the table on screen is reloaded, or left
    ''' when its control is no longer open.
    ''' </summary>
    Private Sub atualizaMesaAposPagamento(idControle As Integer)
        Dim numero As String = textNumeroMesaComanda.Text
        textNumeroMesaComanda.Text = ""
        If idControle > 0 AndAlso New ClassLibrarySelleRioEvviVo.mesaComanda().listaMesasComandas(0, "1, 2", "", "", idControle, 0, "ASC", "").Count > 0 Then
            textNumeroMesaComanda.Text = numero
        Else
            ocultaPaineisItensTotaisMesa()
        End If
        carregaMesasAbertas()
    End Sub

End Class
