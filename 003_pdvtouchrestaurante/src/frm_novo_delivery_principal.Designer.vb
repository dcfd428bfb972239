<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_novo_delivery_principal
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBoxClientePedido = New System.Windows.Forms.GroupBox()
        Me.lblParceiroDesconto = New System.Windows.Forms.Label()
        Me.btDescontParceiro = New System.Windows.Forms.Button()
        Me.btBuscarCliente = New System.Windows.Forms.Button()
        Me.lblDesconto = New System.Windows.Forms.Label()
        Me.btFecharTela = New System.Windows.Forms.Button()
        Me.panelAlertaEdicaoDelivery = New System.Windows.Forms.Panel()
        Me.lblAlterandoPedido = New System.Windows.Forms.Label()
        Me.textTelefoneBuscar = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.checkBalcao = New System.Windows.Forms.CheckBox()
        Me.lblTotalItens = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.lblTaxaEntrega = New System.Windows.Forms.Label()
        Me.lblTroco = New System.Windows.Forms.Label()
        Me.lblFormaPagamento = New System.Windows.Forms.Label()
        Me.dropFormasPagamento = New System.Windows.Forms.ComboBox()
        Me.btConfirmar = New System.Windows.Forms.Button()
        Me.dropEntregadores = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.textValorTaxaEntrega = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblTrocoPara = New System.Windows.Forms.Label()
        Me.textTroco = New System.Windows.Forms.TextBox()
        Me.TimerAlteracaoCorPedidoAlteracao = New System.Windows.Forms.Timer(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.textHoraEntrega = New System.Windows.Forms.MaskedTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.textCEP = New System.Windows.Forms.MaskedTextBox()
        Me.lblPontoReferencia = New System.Windows.Forms.Label()
        Me.textPontoReferencias = New System.Windows.Forms.TextBox()
        Me.dropBairros = New System.Windows.Forms.ComboBox()
        Me.dropCidades = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.textEmail = New System.Windows.Forms.TextBox()
        Me.textNumero = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.textOBS = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.textNome = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.textEndereco = New System.Windows.Forms.TextBox()
        Me.textDataEntrega = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.textValorDesconto = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btRemoDescontoParceiro = New System.Windows.Forms.Button()
        Me.textCPF = New System.Windows.Forms.TextBox()
        Me.GroupBoxClientePedido.SuspendLayout()
        Me.panelAlertaEdicaoDelivery.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxClientePedido
        '
        Me.GroupBoxClientePedido.Controls.Add(Me.lblParceiroDesconto)
        Me.GroupBoxClientePedido.Controls.Add(Me.btDescontParceiro)
        Me.GroupBoxClientePedido.Controls.Add(Me.btBuscarCliente)
        Me.GroupBoxClientePedido.Controls.Add(Me.lblDesconto)
        Me.GroupBoxClientePedido.Controls.Add(Me.btFecharTela)
        Me.GroupBoxClientePedido.Controls.Add(Me.panelAlertaEdicaoDelivery)
        Me.GroupBoxClientePedido.Controls.Add(Me.textTelefoneBuscar)
        Me.GroupBoxClientePedido.Controls.Add(Me.Label1)
        Me.GroupBoxClientePedido.Controls.Add(Me.checkBalcao)
        Me.GroupBoxClientePedido.Controls.Add(Me.lblTotalItens)
        Me.GroupBoxClientePedido.Controls.Add(Me.lblTotal)
        Me.GroupBoxClientePedido.Controls.Add(Me.lblTaxaEntrega)
        Me.GroupBoxClientePedido.Controls.Add(Me.lblTroco)
        Me.GroupBoxClientePedido.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxClientePedido.Location = New System.Drawing.Point(3, -7)
        Me.GroupBoxClientePedido.Name = "GroupBoxClientePedido"
        Me.GroupBoxClientePedido.Size = New System.Drawing.Size(788, 152)
        Me.GroupBoxClientePedido.TabIndex = 0
        Me.GroupBoxClientePedido.TabStop = False
        '
        'lblParceiroDesconto
        '
        Me.lblParceiroDesconto.AutoSize = True
        Me.lblParceiroDesconto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblParceiroDesconto.Location = New System.Drawing.Point(9, 132)
        Me.lblParceiroDesconto.Name = "lblParceiroDesconto"
        Me.lblParceiroDesconto.Size = New System.Drawing.Size(118, 15)
        Me.lblParceiroDesconto.TabIndex = 1001
        Me.lblParceiroDesconto.Text = "lblParceiroDesconto"
        '
        'btDescontParceiro
        '
        Me.btDescontParceiro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btDescontParceiro.Location = New System.Drawing.Point(665, 74)
        Me.btDescontParceiro.Name = "btDescontParceiro"
        Me.btDescontParceiro.Size = New System.Drawing.Size(117, 24)
        Me.btDescontParceiro.TabIndex = 1000
        Me.btDescontParceiro.Text = "Código de Desconto"
        Me.btDescontParceiro.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btDescontParceiro.UseVisualStyleBackColor = True
        '
        'btBuscarCliente
        '
        Me.btBuscarCliente.Image = My.Resources.Resources.search_cliente
        Me.btBuscarCliente.Location = New System.Drawing.Point(212, 40)
        Me.btBuscarCliente.Name = "btBuscarCliente"
        Me.btBuscarCliente.Size = New System.Drawing.Size(32, 38)
        Me.btBuscarCliente.TabIndex = 999
        Me.btBuscarCliente.TabStop = False
        Me.btBuscarCliente.UseVisualStyleBackColor = True
        '
        'lblDesconto
        '
        Me.lblDesconto.AutoSize = True
        Me.lblDesconto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDesconto.Location = New System.Drawing.Point(465, 61)
        Me.lblDesconto.Name = "lblDesconto"
        Me.lblDesconto.Size = New System.Drawing.Size(93, 20)
        Me.lblDesconto.TabIndex = 59
        Me.lblDesconto.Text = "lblDesconto"
        '
        'btFecharTela
        '
        Me.btFecharTela.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFecharTela.Image = My.Resources.Resources.close
        Me.btFecharTela.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFecharTela.Location = New System.Drawing.Point(665, 17)
        Me.btFecharTela.Name = "btFecharTela"
        Me.btFecharTela.Size = New System.Drawing.Size(118, 41)
        Me.btFecharTela.TabIndex = 58
        Me.btFecharTela.Text = "Fechar F4"
        Me.btFecharTela.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btFecharTela.UseVisualStyleBackColor = True
        '
        'panelAlertaEdicaoDelivery
        '
        Me.panelAlertaEdicaoDelivery.BackColor = System.Drawing.Color.Red
        Me.panelAlertaEdicaoDelivery.Controls.Add(Me.lblAlterandoPedido)
        Me.panelAlertaEdicaoDelivery.Location = New System.Drawing.Point(469, 104)
        Me.panelAlertaEdicaoDelivery.Name = "panelAlertaEdicaoDelivery"
        Me.panelAlertaEdicaoDelivery.Size = New System.Drawing.Size(313, 43)
        Me.panelAlertaEdicaoDelivery.TabIndex = 57
        '
        'lblAlterandoPedido
        '
        Me.lblAlterandoPedido.AutoSize = True
        Me.lblAlterandoPedido.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlterandoPedido.ForeColor = System.Drawing.Color.White
        Me.lblAlterandoPedido.Location = New System.Drawing.Point(3, 3)
        Me.lblAlterandoPedido.Name = "lblAlterandoPedido"
        Me.lblAlterandoPedido.Size = New System.Drawing.Size(142, 20)
        Me.lblAlterandoPedido.TabIndex = 0
        Me.lblAlterandoPedido.Text = "lblAlterandoPedido"
        '
        'textTelefoneBuscar
        '
        Me.textTelefoneBuscar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textTelefoneBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textTelefoneBuscar.Location = New System.Drawing.Point(12, 40)
        Me.textTelefoneBuscar.Mask = "(00)0000-00009"
        Me.textTelefoneBuscar.Name = "textTelefoneBuscar"
        Me.textTelefoneBuscar.Size = New System.Drawing.Size(196, 38)
        Me.textTelefoneBuscar.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 22)
        Me.Label1.TabIndex = 56
        Me.Label1.Text = "Telefone"
        '
        'checkBalcao
        '
        Me.checkBalcao.AutoSize = True
        Me.checkBalcao.Location = New System.Drawing.Point(12, 89)
        Me.checkBalcao.Name = "checkBalcao"
        Me.checkBalcao.Size = New System.Drawing.Size(185, 26)
        Me.checkBalcao.TabIndex = 1
        Me.checkBalcao.Text = "Irá retirar o pedido?"
        Me.checkBalcao.UseVisualStyleBackColor = True
        '
        'lblTotalItens
        '
        Me.lblTotalItens.AutoSize = True
        Me.lblTotalItens.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalItens.Location = New System.Drawing.Point(281, 18)
        Me.lblTotalItens.Name = "lblTotalItens"
        Me.lblTotalItens.Size = New System.Drawing.Size(95, 20)
        Me.lblTotalItens.TabIndex = 39
        Me.lblTotalItens.Text = "lblTotalItens"
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotal.Location = New System.Drawing.Point(464, 13)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(83, 25)
        Me.lblTotal.TabIndex = 41
        Me.lblTotal.Text = "lblTotal"
        '
        'lblTaxaEntrega
        '
        Me.lblTaxaEntrega.AutoSize = True
        Me.lblTaxaEntrega.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxaEntrega.Location = New System.Drawing.Point(281, 61)
        Me.lblTaxaEntrega.Name = "lblTaxaEntrega"
        Me.lblTaxaEntrega.Size = New System.Drawing.Size(115, 20)
        Me.lblTaxaEntrega.TabIndex = 40
        Me.lblTaxaEntrega.Text = "lblTaxaEntrega"
        '
        'lblTroco
        '
        Me.lblTroco.AutoSize = True
        Me.lblTroco.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTroco.Location = New System.Drawing.Point(281, 109)
        Me.lblTroco.Name = "lblTroco"
        Me.lblTroco.Size = New System.Drawing.Size(64, 20)
        Me.lblTroco.TabIndex = 55
        Me.lblTroco.Text = "lblTroco"
        '
        'lblFormaPagamento
        '
        Me.lblFormaPagamento.AutoSize = True
        Me.lblFormaPagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFormaPagamento.Location = New System.Drawing.Point(398, 359)
        Me.lblFormaPagamento.Name = "lblFormaPagamento"
        Me.lblFormaPagamento.Size = New System.Drawing.Size(163, 20)
        Me.lblFormaPagamento.TabIndex = 50
        Me.lblFormaPagamento.Text = "Forma de Pagamento"
        '
        'dropFormasPagamento
        '
        Me.dropFormasPagamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dropFormasPagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dropFormasPagamento.FormattingEnabled = True
        Me.dropFormasPagamento.Location = New System.Drawing.Point(402, 380)
        Me.dropFormasPagamento.Name = "dropFormasPagamento"
        Me.dropFormasPagamento.Size = New System.Drawing.Size(176, 28)
        Me.dropFormasPagamento.TabIndex = 17
        '
        'btConfirmar
        '
        Me.btConfirmar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btConfirmar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btConfirmar.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btConfirmar.ForeColor = System.Drawing.Color.White
        Me.btConfirmar.Image = My.Resources.Resources.yes
        Me.btConfirmar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btConfirmar.Location = New System.Drawing.Point(692, 359)
        Me.btConfirmar.Name = "btConfirmar"
        Me.btConfirmar.Size = New System.Drawing.Size(99, 49)
        Me.btConfirmar.TabIndex = 19
        Me.btConfirmar.Text = "F5"
        Me.btConfirmar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btConfirmar.UseVisualStyleBackColor = False
        '
        'dropEntregadores
        '
        Me.dropEntregadores.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dropEntregadores.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dropEntregadores.FormattingEnabled = True
        Me.dropEntregadores.Location = New System.Drawing.Point(83, 381)
        Me.dropEntregadores.Name = "dropEntregadores"
        Me.dropEntregadores.Size = New System.Drawing.Size(118, 28)
        Me.dropEntregadores.TabIndex = 14
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(-1, 359)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(43, 20)
        Me.Label17.TabIndex = 49
        Me.Label17.Text = "Taxa"
        '
        'textValorTaxaEntrega
        '
        Me.textValorTaxaEntrega.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textValorTaxaEntrega.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textValorTaxaEntrega.Location = New System.Drawing.Point(3, 382)
        Me.textValorTaxaEntrega.Name = "textValorTaxaEntrega"
        Me.textValorTaxaEntrega.Size = New System.Drawing.Size(74, 26)
        Me.textValorTaxaEntrega.TabIndex = 13
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(79, 359)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(89, 20)
        Me.Label16.TabIndex = 44
        Me.Label16.Text = "Entregador"
        '
        'lblTrocoPara
        '
        Me.lblTrocoPara.AutoSize = True
        Me.lblTrocoPara.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrocoPara.Location = New System.Drawing.Point(585, 359)
        Me.lblTrocoPara.Name = "lblTrocoPara"
        Me.lblTrocoPara.Size = New System.Drawing.Size(85, 20)
        Me.lblTrocoPara.TabIndex = 24
        Me.lblTrocoPara.Text = "Troco para"
        '
        'textTroco
        '
        Me.textTroco.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textTroco.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textTroco.Location = New System.Drawing.Point(589, 382)
        Me.textTroco.Name = "textTroco"
        Me.textTroco.Size = New System.Drawing.Size(78, 26)
        Me.textTroco.TabIndex = 18
        '
        'TimerAlteracaoCorPedidoAlteracao
        '
        Me.TimerAlteracaoCorPedidoAlteracao.Interval = 2000
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(204, 359)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 20)
        Me.Label3.TabIndex = 52
        Me.Label3.Text = "Data Entrega"
        '
        'textHoraEntrega
        '
        Me.textHoraEntrega.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textHoraEntrega.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textHoraEntrega.Location = New System.Drawing.Point(343, 382)
        Me.textHoraEntrega.Mask = "00:00"
        Me.textHoraEntrega.Name = "textHoraEntrega"
        Me.textHoraEntrega.Size = New System.Drawing.Size(49, 26)
        Me.textHoraEntrega.TabIndex = 16
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(340, 359)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 20)
        Me.Label4.TabIndex = 55
        Me.Label4.Text = "Horas"
        '
        'textCEP
        '
        Me.textCEP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textCEP.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.textCEP.Location = New System.Drawing.Point(3, 278)
        Me.textCEP.Mask = "00000-000"
        Me.textCEP.Name = "textCEP"
        Me.textCEP.Size = New System.Drawing.Size(87, 26)
        Me.textCEP.TabIndex = 8
        '
        'lblPontoReferencia
        '
        Me.lblPontoReferencia.AutoSize = True
        Me.lblPontoReferencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPontoReferencia.Location = New System.Drawing.Point(256, 254)
        Me.lblPontoReferencia.Name = "lblPontoReferencia"
        Me.lblPontoReferencia.Size = New System.Drawing.Size(155, 20)
        Me.lblPontoReferencia.TabIndex = 102
        Me.lblPontoReferencia.Text = "Ponto de Referência"
        '
        'textPontoReferencias
        '
        Me.textPontoReferencias.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textPontoReferencias.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textPontoReferencias.Location = New System.Drawing.Point(260, 278)
        Me.textPontoReferencias.MaxLength = 300
        Me.textPontoReferencias.Name = "textPontoReferencias"
        Me.textPontoReferencias.Size = New System.Drawing.Size(531, 26)
        Me.textPontoReferencias.TabIndex = 10
        '
        'dropBairros
        '
        Me.dropBairros.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dropBairros.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dropBairros.FormattingEnabled = True
        Me.dropBairros.Location = New System.Drawing.Point(523, 223)
        Me.dropBairros.Name = "dropBairros"
        Me.dropBairros.Size = New System.Drawing.Size(268, 28)
        Me.dropBairros.TabIndex = 7
        '
        'dropCidades
        '
        Me.dropCidades.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dropCidades.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dropCidades.FormattingEnabled = True
        Me.dropCidades.Location = New System.Drawing.Point(343, 223)
        Me.dropCidades.Name = "dropCidades"
        Me.dropCidades.Size = New System.Drawing.Size(174, 28)
        Me.dropCidades.TabIndex = 6
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(-1, 254)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(41, 20)
        Me.Label19.TabIndex = 101
        Me.Label19.Text = "CEP"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(339, 201)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 20)
        Me.Label6.TabIndex = 100
        Me.Label6.Text = "Cidade"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(519, 201)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 20)
        Me.Label7.TabIndex = 98
        Me.Label7.Text = "Bairro"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(339, 307)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(53, 20)
        Me.Label18.TabIndex = 97
        Me.Label18.Text = "E-mail"
        '
        'textEmail
        '
        Me.textEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textEmail.Location = New System.Drawing.Point(343, 330)
        Me.textEmail.MaxLength = 300
        Me.textEmail.Name = "textEmail"
        Me.textEmail.Size = New System.Drawing.Size(324, 26)
        Me.textEmail.TabIndex = 12
        '
        'textNumero
        '
        Me.textNumero.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textNumero.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textNumero.Location = New System.Drawing.Point(260, 225)
        Me.textNumero.MaxLength = 30
        Me.textNumero.Name = "textNumero"
        Me.textNumero.Size = New System.Drawing.Size(69, 26)
        Me.textNumero.TabIndex = 5
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(256, 201)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 20)
        Me.Label15.TabIndex = 96
        Me.Label15.Text = "Número"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(-1, 307)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(102, 20)
        Me.Label9.TabIndex = 95
        Me.Label9.Text = "Observações"
        '
        'textOBS
        '
        Me.textOBS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textOBS.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textOBS.Location = New System.Drawing.Point(3, 330)
        Me.textOBS.MaxLength = 300
        Me.textOBS.Name = "textOBS"
        Me.textOBS.Size = New System.Drawing.Size(326, 26)
        Me.textOBS.TabIndex = 11
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(-1, 148)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 20)
        Me.Label8.TabIndex = 94
        Me.Label8.Text = "Nome"
        '
        'textNome
        '
        Me.textNome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textNome.Location = New System.Drawing.Point(3, 172)
        Me.textNome.MaxLength = 100
        Me.textNome.Name = "textNome"
        Me.textNome.Size = New System.Drawing.Size(514, 26)
        Me.textNome.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(-1, 201)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(78, 20)
        Me.Label11.TabIndex = 93
        Me.Label11.Text = "Endereço"
        '
        'textEndereco
        '
        Me.textEndereco.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textEndereco.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textEndereco.Location = New System.Drawing.Point(3, 225)
        Me.textEndereco.MaxLength = 100
        Me.textEndereco.Name = "textEndereco"
        Me.textEndereco.Size = New System.Drawing.Size(246, 26)
        Me.textEndereco.TabIndex = 4
        '
        'textDataEntrega
        '
        Me.textDataEntrega.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textDataEntrega.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textDataEntrega.Location = New System.Drawing.Point(208, 382)
        Me.textDataEntrega.Mask = "00/00"
        Me.textDataEntrega.Name = "textDataEntrega"
        Me.textDataEntrega.Size = New System.Drawing.Size(53, 26)
        Me.textDataEntrega.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(264, 387)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 17)
        Me.Label2.TabIndex = 103
        Me.Label2.Text = "DD/MM"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(688, 307)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 20)
        Me.Label5.TabIndex = 104
        Me.Label5.Text = "Desconto"
        '
        'textValorDesconto
        '
        Me.textValorDesconto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textValorDesconto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textValorDesconto.Location = New System.Drawing.Point(692, 330)
        Me.textValorDesconto.Name = "textValorDesconto"
        Me.textValorDesconto.Size = New System.Drawing.Size(99, 26)
        Me.textValorDesconto.TabIndex = 105
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(519, 148)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 20)
        Me.Label10.TabIndex = 106
        Me.Label10.Text = "CPF"
        '
        'btRemoDescontoParceiro
        '
        Me.btRemoDescontoParceiro.Image = My.Resources.Resources.menos
        Me.btRemoDescontoParceiro.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btRemoDescontoParceiro.Location = New System.Drawing.Point(762, 304)
        Me.btRemoDescontoParceiro.Name = "btRemoDescontoParceiro"
        Me.btRemoDescontoParceiro.Size = New System.Drawing.Size(29, 23)
        Me.btRemoDescontoParceiro.TabIndex = 1001
        Me.btRemoDescontoParceiro.TabStop = False
        Me.btRemoDescontoParceiro.UseVisualStyleBackColor = True
        '
        'textCPF
        '
        Me.textCPF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textCPF.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textCPF.Location = New System.Drawing.Point(523, 172)
        Me.textCPF.MaxLength = 11
        Me.textCPF.Name = "textCPF"
        Me.textCPF.Size = New System.Drawing.Size(268, 26)
        Me.textCPF.TabIndex = 4
        '
        'frm_novo_delivery_principal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(794, 416)
        Me.ControlBox = False
        Me.Controls.Add(Me.textCPF)
        Me.Controls.Add(Me.btRemoDescontoParceiro)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.textValorDesconto)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.textDataEntrega)
        Me.Controls.Add(Me.textCEP)
        Me.Controls.Add(Me.lblPontoReferencia)
        Me.Controls.Add(Me.textPontoReferencias)
        Me.Controls.Add(Me.dropBairros)
        Me.Controls.Add(Me.dropCidades)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.textTroco)
        Me.Controls.Add(Me.lblFormaPagamento)
        Me.Controls.Add(Me.lblTrocoPara)
        Me.Controls.Add(Me.btConfirmar)
        Me.Controls.Add(Me.dropFormasPagamento)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.textEmail)
        Me.Controls.Add(Me.textNumero)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.textOBS)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.textNome)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.textEndereco)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.textHoraEntrega)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBoxClientePedido)
        Me.Controls.Add(Me.dropEntregadores)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.textValorTaxaEntrega)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frm_novo_delivery_principal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mister Delivery EvviVo"
        Me.GroupBoxClientePedido.ResumeLayout(False)
        Me.GroupBoxClientePedido.PerformLayout()
        Me.panelAlertaEdicaoDelivery.ResumeLayout(False)
        Me.panelAlertaEdicaoDelivery.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBoxClientePedido As GroupBox
    Friend WithEvents lblTrocoPara As Label
    Friend WithEvents textTroco As TextBox
    Friend WithEvents btConfirmar As Button
    Friend WithEvents lblTotalItens As Label
    Friend WithEvents lblTaxaEntrega As Label
    Friend WithEvents lblTotal As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents TimerAlteracaoCorPedidoAlteracao As Timer
    Friend WithEvents lblTroco As Label
    Friend WithEvents checkBalcao As CheckBox
    Friend WithEvents dropFormasPagamento As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents dropEntregadores As ComboBox
    Friend WithEvents textValorTaxaEntrega As TextBox
    Friend WithEvents lblFormaPagamento As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents textHoraEntrega As MaskedTextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents textCEP As MaskedTextBox
    Friend WithEvents lblPontoReferencia As Label
    Friend WithEvents textPontoReferencias As TextBox
    Friend WithEvents dropBairros As ComboBox
    Friend WithEvents dropCidades As ComboBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents textEmail As TextBox
    Friend WithEvents textNumero As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents textOBS As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents textNome As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents textEndereco As TextBox
    Friend WithEvents textDataEntrega As MaskedTextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents panelAlertaEdicaoDelivery As Panel
    Friend WithEvents lblAlterandoPedido As Label
    Friend WithEvents btFecharTela As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents textValorDesconto As TextBox
    Friend WithEvents lblDesconto As Label
    Friend WithEvents btBuscarCliente As Button
    Friend WithEvents Label10 As Label
    Friend WithEvents btDescontParceiro As Button
    Friend WithEvents btRemoDescontoParceiro As Button
    Friend WithEvents textCPF As TextBox
    Friend WithEvents lblParceiroDesconto As Label
    Friend WithEvents textTelefoneBuscar As MaskedTextBox
End Class
