''' <summary>
''' Dialog that moves a set of orders to a new table or tab number typed by the user. The
''' constructor stores the order selection, manager id and previous control id. The confirm handler
''' sends them, with the typed number and the reason text, to transfereMesaComanda and reports
''' success or error from its result.
''' </summary>
Public Class frm_transfere_itens_mesa
    Dim numeroMesaAntiga As Integer
    ''' <summary>
    ''' Passed unchanged to transfereMesaComanda as the selection of orders to move.
    ''' </summary>
    Dim pedidosIN As String
    Dim idGerente As Integer
    Dim idControleAnterior As Integer
    Sub New(ByVal pPedidosIN As String, ByVal pNumeroMesaAntiga As Integer, ByVal pIdGerente As Integer, ByVal pIdControleAntigo As Integer)
        InitializeComponent()
        numeroMesaAntiga = pNumeroMesaAntiga
        pedidosIN = pPedidosIN
        idGerente = pIdGerente
        idControleAnterior = pIdControleAntigo
    End Sub

    Private Sub btConfirmar_Click(sender As Object, e As EventArgs) Handles btConfirmar.Click
        ' IsNumeric runs first so the next comparison, which converts the text implicitly, only
        ' sees numeric text; "abc", "0" and "-3" all end in the same invalid message.
        If IsNumeric(textNumeroMesaComanda.Text) Then
            If textNumeroMesaComanda.Text > 0 Then
                Dim co_pedido As New ClassLibrarySelleRioEvviVo.pedidoMesasComandas
                Dim retorno As Integer = co_pedido.transfereMesaComanda(textNumeroMesaComanda.Text, idGerente, pedidosIN, textMotivo.Text, idControleAnterior)
                ' Any positive return counts as success; zero or below shows the error dialog.
                If retorno > 0 Then
                    'mensagem de sucesso
                    Dim sucesso As New frm_success("Transferência realizada!")
                    sucesso.ShowDialog()
                Else
                    'mensagem de error
                    Dim erro As New frm_error("Houve um erro na transferência!")
                    erro.ShowDialog()
                End If
            Else
                Dim erro As New frm_error("Nova Mesa/Comanda Inválida!")
                erro.ShowDialog()
            End If
        Else
            Dim erro As New frm_error("Nova Mesa/Comanda Inválida!")
            erro.ShowDialog()
        End If
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub textNumeroMesaComanda_Click(sender As Object, e As EventArgs) Handles textNumeroMesaComanda.Click
        Dim co_config As New ClassLibrarySelleRioEvviVo.configSistemaPDVSelleRioEvviVo
        Dim dt_config As ClassLibrarySelleRioEvviVo.configSistemaPDVSelleRioEvviVo
        ' Configuration is reloaded on every click of the field.
        dt_config = co_config.listaConfiguracoesMC
        If dt_config.AtivaTouch = 1 Then
            ' The keypad appears only when AtivaTouch is 1 and is given the text box itself.
            Dim frm_numeros As New frm_numeros(textNumeroMesaComanda, "DIGITE O NUMERO DA COMANDA", False)
            'exibe a tela de numeros
            frm_numeros.ShowDialog()
        End If
    End Sub
End Class
