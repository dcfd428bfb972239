''' <summary>
''' Lets the user assign a delivery driver to several selected delivery orders and record their
''' departure. The constructor keeps the orders, fills the driver combo and lists the order ids. The
''' confirm button asks for confirmation, then updates each order's driver in turn. The public
''' confirmation flag starts False and this form never sets it, so the update runs only if it is set
''' outside this form while the dialog is open.
''' </summary>
Public Class frm_sair_pedido_delivery_entrega

    Public pedidosSelecionados As List(Of ClassLibrarySelleRioEvviVo.pedidoDelivery)
    Public confirmaSaidaEntregadorDelivery As Boolean = False

    Sub New(pPedidos As List(Of ClassLibrarySelleRioEvviVo.pedidoDelivery), idEntregador As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        pedidosSelecionados = pPedidos

        Dim lstEntregadores As New List(Of ClassLibrarySelleRioEvviVo.entregador)
        lstEntregadores = New ClassLibrarySelleRioEvviVo.entregador().listaEntregador(0)

        Dim entregadorSelecione As New ClassLibrarySelleRioEvviVo.entregador

        entregadorSelecione.NomeEntregador = "Selecione"
        entregadorSelecione.IdEntregador = 0

        ' The placeholder has id 0 and is added after the loaded drivers; the confirm handler
        ' rejects id 0.
        lstEntregadores.Add(entregadorSelecione)

        Me.dropEntregadores.DataSource = lstEntregadores
        Me.dropEntregadores.ValueMember = "IdEntregador"
        Me.dropEntregadores.DisplayMember = "NomeEntregador"
        ' Selects the driver passed in; passing 0 selects the placeholder.
        Me.dropEntregadores.SelectedValue = idEntregador

        Me.lblPedidosSelecionados.Text = "Pedidos Selecionados: "

        ' i starts at 0, so no comma comes before the first id; for example, orders 5 and 8 give
        ' "Pedidos Selecionados: 5, 8".
        Dim i As Integer
        For Each pedido In pPedidos
            If (i = 1) Then
                Me.lblPedidosSelecionados.Text += ", "
            End If

            Me.lblPedidosSelecionados.Text += pedido.IdPedido.ToString
            i = 1
        Next
    End Sub

    Private Sub btConfirmar_Click(sender As Object, e As EventArgs) Handles btConfirmar.Click
        If (Not dropEntregadores.SelectedValue Is Nothing) Then
            If (dropEntregadores.SelectedValue > 0) Then
                Dim frmConfirm As New frm_confirm_padrao_geral("Confirma registrar saida para" & vbNewLine & " o Entregador selecionado?", "CONFIRMASAIDAENTREGADORDELIVERY")
                frmConfirm.ShowDialog()

                If (confirmaSaidaEntregadorDelivery = True) Then
                    Dim atualizou As Integer = 0
                    For Each pedido In pedidosSelecionados
                        Dim pedidoCon As New ClassLibrarySelleRioEvviVo.pedidoDelivery

                        ' atualizou keeps only the latest call's result.
                        atualizou = pedidoCon.atualizaEntregadorDelivery(pedido.IdPedido, CInt(dropEntregadores.SelectedValue))

                        If (atualizou < 0) Then
                            Dim frmErro As New frm_error("Erro ao atualizar entregador no delivery n. " + pedido.IdPedido.ToString)
                            frmErro.ShowDialog()
                            ' A negative result stops the loop, and orders updated before it keep
                            ' the new driver.
                            Exit For
                        End If
                    Next

                    ' Only the last result counts; for example, results 1, 1, 0 leave the form
                    ' open.
                    If (atualizou > 0) Then
                        Me.Close()
                        Dim frm As frm_lista_delivery_ativos = CType(Application.OpenForms("frm_lista_delivery_ativos"), frm_lista_delivery_ativos)
                        frm.bindPedidos()
                    End If
                End If

            Else
                Dim frmErro As New frm_error("Entregador inválido!")
                frmErro.ShowDialog()
            End If
        Else
            Dim frmErro As New frm_error("Entregador inválido!")
            frmErro.ShowDialog()
        End If
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub
End Class
