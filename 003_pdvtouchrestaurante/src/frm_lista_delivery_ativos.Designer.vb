<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_lista_delivery_ativos
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.gdvPedidos = New System.Windows.Forms.DataGridView()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.panelLegendaNAOPAGO = New System.Windows.Forms.Panel()
        Me.panelLegendaPAGO = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btRecepcionar = New System.Windows.Forms.Button()
        Me.btFechar = New System.Windows.Forms.Button()
        Me.brSairEntrega = New System.Windows.Forms.Button()
        Me.btAlterar = New System.Windows.Forms.Button()
        Me.btExcluir = New System.Windows.Forms.Button()
        Me.reimprimirPedido = New System.Windows.Forms.Button()
        Me.btPagar = New System.Windows.Forms.Button()
        Me.btEstornar = New System.Windows.Forms.Button()
        Me.DateTimePickerDe = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePickerAte = New System.Windows.Forms.DateTimePicker()
        Me.btBuscar = New System.Windows.Forms.Button()
        Me.dropStatusEntrega = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.textNumeroDelivery = New System.Windows.Forms.TextBox()
        Me.SELECIONAR = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.IdPedido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusPedido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NomeCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Telefone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AgendadoPara = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataPedido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ENTREGADOR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hub_delivery_numero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PagamentoFidelidadeIndependente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusEntrega = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.gdvPedidos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gdvPedidos
        '
        Me.gdvPedidos.AllowUserToAddRows = False
        Me.gdvPedidos.AllowUserToDeleteRows = False
        Me.gdvPedidos.AllowUserToResizeColumns = False
        Me.gdvPedidos.AllowUserToResizeRows = False
        Me.gdvPedidos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gdvPedidos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gdvPedidos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SELECIONAR, Me.IdPedido, Me.StatusPedido, Me.Tipo, Me.NomeCliente, Me.Telefone, Me.AgendadoPara, Me.DataPedido, Me.ENTREGADOR, Me.Total, Me.hub_delivery_numero, Me.PagamentoFidelidadeIndependente, Me.StatusEntrega})
        Me.gdvPedidos.EnableHeadersVisualStyles = False
        Me.gdvPedidos.Location = New System.Drawing.Point(9, 140)
        Me.gdvPedidos.MultiSelect = False
        Me.gdvPedidos.Name = "gdvPedidos"
        Me.gdvPedidos.ReadOnly = True
        Me.gdvPedidos.RowHeadersVisible = False
        Me.gdvPedidos.RowHeadersWidth = 62
        Me.gdvPedidos.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gdvPedidos.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.SystemColors.Highlight
        Me.gdvPedidos.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.gdvPedidos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.gdvPedidos.Size = New System.Drawing.Size(899, 359)
        Me.gdvPedidos.TabIndex = 0
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.Location = New System.Drawing.Point(2, 3)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(330, 31)
        Me.lblTitulo.TabIndex = 5
        Me.lblTitulo.Text = "Deliverys em Atendimento"
        '
        'panelLegendaNAOPAGO
        '
        Me.panelLegendaNAOPAGO.Location = New System.Drawing.Point(847, 16)
        Me.panelLegendaNAOPAGO.Name = "panelLegendaNAOPAGO"
        Me.panelLegendaNAOPAGO.Size = New System.Drawing.Size(60, 23)
        Me.panelLegendaNAOPAGO.TabIndex = 8
        '
        'panelLegendaPAGO
        '
        Me.panelLegendaPAGO.Location = New System.Drawing.Point(807, 16)
        Me.panelLegendaPAGO.Name = "panelLegendaPAGO"
        Me.panelLegendaPAGO.Size = New System.Drawing.Size(34, 23)
        Me.panelLegendaPAGO.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(805, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "PAGO"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(845, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "NÃO PAGO"
        '
        'btRecepcionar
        '
        Me.btRecepcionar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btRecepcionar.Image = Global.pdv_touch_restaurante.My.Resources.Resources.entraga_voltar
        Me.btRecepcionar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btRecepcionar.Location = New System.Drawing.Point(321, 92)
        Me.btRecepcionar.Name = "btRecepcionar"
        Me.btRecepcionar.Size = New System.Drawing.Size(150, 45)
        Me.btRecepcionar.TabIndex = 9
        Me.btRecepcionar.Text = "Voltou"
        Me.btRecepcionar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btRecepcionar.UseVisualStyleBackColor = True
        '
        'btFechar
        '
        Me.btFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFechar.Image = Global.pdv_touch_restaurante.My.Resources.Resources.close
        Me.btFechar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFechar.Location = New System.Drawing.Point(786, 92)
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(122, 45)
        Me.btFechar.TabIndex = 10
        Me.btFechar.Text = "Fechar"
        Me.btFechar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btFechar.UseVisualStyleBackColor = True
        '
        'brSairEntrega
        '
        Me.brSairEntrega.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.brSairEntrega.Image = Global.pdv_touch_restaurante.My.Resources.Resources.entraga_ir
        Me.brSairEntrega.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.brSairEntrega.Location = New System.Drawing.Point(321, 41)
        Me.brSairEntrega.Name = "brSairEntrega"
        Me.brSairEntrega.Size = New System.Drawing.Size(150, 45)
        Me.brSairEntrega.TabIndex = 3
        Me.brSairEntrega.Text = "Saiu"
        Me.brSairEntrega.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.brSairEntrega.UseVisualStyleBackColor = True
        '
        'btAlterar
        '
        Me.btAlterar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btAlterar.Image = Global.pdv_touch_restaurante.My.Resources.Resources.edit
        Me.btAlterar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btAlterar.Location = New System.Drawing.Point(165, 41)
        Me.btAlterar.Name = "btAlterar"
        Me.btAlterar.Size = New System.Drawing.Size(150, 45)
        Me.btAlterar.TabIndex = 2
        Me.btAlterar.Text = "Alterar"
        Me.btAlterar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btAlterar.UseVisualStyleBackColor = True
        '
        'btExcluir
        '
        Me.btExcluir.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btExcluir.Image = Global.pdv_touch_restaurante.My.Resources.Resources.delete
        Me.btExcluir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btExcluir.Location = New System.Drawing.Point(165, 92)
        Me.btExcluir.Name = "btExcluir"
        Me.btExcluir.Size = New System.Drawing.Size(150, 45)
        Me.btExcluir.TabIndex = 8
        Me.btExcluir.Text = "EXCLUIR"
        Me.btExcluir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btExcluir.UseVisualStyleBackColor = True
        '
        'reimprimirPedido
        '
        Me.reimprimirPedido.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.reimprimirPedido.Image = Global.pdv_touch_restaurante.My.Resources.Resources.print
        Me.reimprimirPedido.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.reimprimirPedido.Location = New System.Drawing.Point(9, 41)
        Me.reimprimirPedido.Name = "reimprimirPedido"
        Me.reimprimirPedido.Size = New System.Drawing.Size(150, 45)
        Me.reimprimirPedido.TabIndex = 1
        Me.reimprimirPedido.Text = "REIMPRIMIR"
        Me.reimprimirPedido.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.reimprimirPedido.UseVisualStyleBackColor = True
        '
        'btPagar
        '
        Me.btPagar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPagar.Image = Global.pdv_touch_restaurante.My.Resources.Resources.cx_registradora
        Me.btPagar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btPagar.Location = New System.Drawing.Point(9, 92)
        Me.btPagar.Name = "btPagar"
        Me.btPagar.Size = New System.Drawing.Size(150, 45)
        Me.btPagar.TabIndex = 7
        Me.btPagar.Text = "PAGAR"
        Me.btPagar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btPagar.UseVisualStyleBackColor = True
        '
        'btEstornar
        '
        Me.btEstornar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btEstornar.Image = Global.pdv_touch_restaurante.My.Resources.Resources.estornar
        Me.btEstornar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btEstornar.Location = New System.Drawing.Point(477, 92)
        Me.btEstornar.Name = "btEstornar"
        Me.btEstornar.Size = New System.Drawing.Size(148, 45)
        Me.btEstornar.TabIndex = 14
        Me.btEstornar.Text = "ESTORNAR"
        Me.btEstornar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btEstornar.UseVisualStyleBackColor = True
        '
        'DateTimePickerDe
        '
        Me.DateTimePickerDe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePickerDe.Location = New System.Drawing.Point(631, 41)
        Me.DateTimePickerDe.Name = "DateTimePickerDe"
        Me.DateTimePickerDe.Size = New System.Drawing.Size(277, 20)
        Me.DateTimePickerDe.TabIndex = 5
        '
        'DateTimePickerAte
        '
        Me.DateTimePickerAte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePickerAte.Location = New System.Drawing.Point(631, 68)
        Me.DateTimePickerAte.Name = "DateTimePickerAte"
        Me.DateTimePickerAte.Size = New System.Drawing.Size(277, 20)
        Me.DateTimePickerAte.TabIndex = 6
        '
        'btBuscar
        '
        Me.btBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btBuscar.Image = Global.pdv_touch_restaurante.My.Resources.Resources.buscar
        Me.btBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btBuscar.Location = New System.Drawing.Point(631, 92)
        Me.btBuscar.Name = "btBuscar"
        Me.btBuscar.Size = New System.Drawing.Size(118, 45)
        Me.btBuscar.TabIndex = 0
        Me.btBuscar.Text = "Buscar"
        Me.btBuscar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btBuscar.UseVisualStyleBackColor = True
        '
        'dropStatusEntrega
        '
        Me.dropStatusEntrega.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dropStatusEntrega.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dropStatusEntrega.FormattingEnabled = True
        Me.dropStatusEntrega.Location = New System.Drawing.Point(477, 42)
        Me.dropStatusEntrega.Name = "dropStatusEntrega"
        Me.dropStatusEntrega.Size = New System.Drawing.Size(148, 21)
        Me.dropStatusEntrega.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(475, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "N. Delivery"
        '
        'textNumeroDelivery
        '
        Me.textNumeroDelivery.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textNumeroDelivery.Location = New System.Drawing.Point(541, 68)
        Me.textNumeroDelivery.Name = "textNumeroDelivery"
        Me.textNumeroDelivery.Size = New System.Drawing.Size(84, 20)
        Me.textNumeroDelivery.TabIndex = 13
        '
        'SELECIONAR
        '
        Me.SELECIONAR.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SELECIONAR.HeaderText = ""
        Me.SELECIONAR.MinimumWidth = 8
        Me.SELECIONAR.Name = "SELECIONAR"
        Me.SELECIONAR.ReadOnly = True
        Me.SELECIONAR.Width = 30
        '
        'IdPedido
        '
        Me.IdPedido.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.IdPedido.DataPropertyName = "IdPedido"
        Me.IdPedido.HeaderText = "Pedido"
        Me.IdPedido.MinimumWidth = 8
        Me.IdPedido.Name = "IdPedido"
        Me.IdPedido.ReadOnly = True
        Me.IdPedido.Width = 65
        '
        'StatusPedido
        '
        Me.StatusPedido.DataPropertyName = "StatusPedido"
        Me.StatusPedido.HeaderText = "Status"
        Me.StatusPedido.MinimumWidth = 8
        Me.StatusPedido.Name = "StatusPedido"
        Me.StatusPedido.ReadOnly = True
        Me.StatusPedido.Visible = False
        '
        'Tipo
        '
        Me.Tipo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Tipo.DataPropertyName = "Balcao"
        Me.Tipo.HeaderText = "Tipo Entrega"
        Me.Tipo.MinimumWidth = 8
        Me.Tipo.Name = "Tipo"
        Me.Tipo.ReadOnly = True
        Me.Tipo.Width = 93
        '
        'NomeCliente
        '
        Me.NomeCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.NomeCliente.DataPropertyName = "NomeCliente"
        Me.NomeCliente.HeaderText = "Nome"
        Me.NomeCliente.MinimumWidth = 8
        Me.NomeCliente.Name = "NomeCliente"
        Me.NomeCliente.ReadOnly = True
        '
        'Telefone
        '
        Me.Telefone.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Telefone.DataPropertyName = "Telefone"
        Me.Telefone.HeaderText = "Telefone"
        Me.Telefone.MinimumWidth = 8
        Me.Telefone.Name = "Telefone"
        Me.Telefone.ReadOnly = True
        Me.Telefone.Width = 74
        '
        'AgendadoPara
        '
        Me.AgendadoPara.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.AgendadoPara.DataPropertyName = "AgendadoPara"
        Me.AgendadoPara.HeaderText = "Agendado para"
        Me.AgendadoPara.MinimumWidth = 8
        Me.AgendadoPara.Name = "AgendadoPara"
        Me.AgendadoPara.ReadOnly = True
        Me.AgendadoPara.Width = 97
        '
        'DataPedido
        '
        Me.DataPedido.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataPedido.DataPropertyName = "DataPedido"
        DataGridViewCellStyle1.Format = "dd/MM HH:mm"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.DataPedido.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataPedido.HeaderText = "Data"
        Me.DataPedido.MinimumWidth = 8
        Me.DataPedido.Name = "DataPedido"
        Me.DataPedido.ReadOnly = True
        Me.DataPedido.Width = 55
        '
        'ENTREGADOR
        '
        Me.ENTREGADOR.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ENTREGADOR.DataPropertyName = "ENTREGADOR"
        Me.ENTREGADOR.HeaderText = "Entrega"
        Me.ENTREGADOR.MinimumWidth = 8
        Me.ENTREGADOR.Name = "ENTREGADOR"
        Me.ENTREGADOR.ReadOnly = True
        Me.ENTREGADOR.Width = 69
        '
        'Total
        '
        Me.Total.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Total.DataPropertyName = "TotalPedido"
        DataGridViewCellStyle2.Format = "N2"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.Total.DefaultCellStyle = DataGridViewCellStyle2
        Me.Total.HeaderText = "Total"
        Me.Total.MinimumWidth = 8
        Me.Total.Name = "Total"
        Me.Total.ReadOnly = True
        Me.Total.Width = 56
        '
        'hub_delivery_numero
        '
        Me.hub_delivery_numero.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.hub_delivery_numero.DataPropertyName = "hub_delivery_numero"
        Me.hub_delivery_numero.HeaderText = "N. Delivery"
        Me.hub_delivery_numero.MinimumWidth = 8
        Me.hub_delivery_numero.Name = "hub_delivery_numero"
        Me.hub_delivery_numero.ReadOnly = True
        Me.hub_delivery_numero.Visible = False
        Me.hub_delivery_numero.Width = 78
        '
        'PagamentoFidelidadeIndependente
        '
        Me.PagamentoFidelidadeIndependente.DataPropertyName = "PagamentoFidelidadeIndependente"
        Me.PagamentoFidelidadeIndependente.HeaderText = "PagamentoFidelidadeIndependente"
        Me.PagamentoFidelidadeIndependente.MinimumWidth = 8
        Me.PagamentoFidelidadeIndependente.Name = "PagamentoFidelidadeIndependente"
        Me.PagamentoFidelidadeIndependente.ReadOnly = True
        Me.PagamentoFidelidadeIndependente.Visible = False
        '
        'StatusEntrega
        '
        Me.StatusEntrega.DataPropertyName = "StatusEntrega"
        Me.StatusEntrega.HeaderText = "StatusEntrega"
        Me.StatusEntrega.MinimumWidth = 8
        Me.StatusEntrega.Name = "StatusEntrega"
        Me.StatusEntrega.ReadOnly = True
        Me.StatusEntrega.Visible = False
        '
        'frm_lista_delivery_ativos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(915, 501)
        Me.ControlBox = False
        Me.Controls.Add(Me.btAlterar)
        Me.Controls.Add(Me.textNumeroDelivery)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dropStatusEntrega)
        Me.Controls.Add(Me.btBuscar)
        Me.Controls.Add(Me.DateTimePickerAte)
        Me.Controls.Add(Me.DateTimePickerDe)
        Me.Controls.Add(Me.btRecepcionar)
        Me.Controls.Add(Me.brSairEntrega)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.panelLegendaPAGO)
        Me.Controls.Add(Me.panelLegendaNAOPAGO)
        Me.Controls.Add(Me.btExcluir)
        Me.Controls.Add(Me.lblTitulo)
        Me.Controls.Add(Me.reimprimirPedido)
        Me.Controls.Add(Me.btFechar)
        Me.Controls.Add(Me.btPagar)
        Me.Controls.Add(Me.btEstornar)
        Me.Controls.Add(Me.gdvPedidos)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_lista_delivery_ativos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lista de Delivery"
        CType(Me.gdvPedidos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents gdvPedidos As DataGridView
    Friend WithEvents btPagar As Button
    Friend WithEvents btEstornar As Button
    Friend WithEvents btFechar As Button
    Friend WithEvents reimprimirPedido As Button
    Friend WithEvents lblTitulo As Label
    Friend WithEvents btExcluir As Button
    Friend WithEvents btAlterar As Button
    Friend WithEvents panelLegendaNAOPAGO As Panel
    Friend WithEvents panelLegendaPAGO As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents brSairEntrega As Button
    Friend WithEvents btRecepcionar As Button
    Friend WithEvents DateTimePickerDe As DateTimePicker
    Friend WithEvents DateTimePickerAte As DateTimePicker
    Friend WithEvents btBuscar As Button
    Friend WithEvents dropStatusEntrega As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents textNumeroDelivery As TextBox
    Friend WithEvents SELECIONAR As DataGridViewCheckBoxColumn
    Friend WithEvents IdPedido As DataGridViewTextBoxColumn
    Friend WithEvents StatusPedido As DataGridViewTextBoxColumn
    Friend WithEvents Tipo As DataGridViewTextBoxColumn
    Friend WithEvents NomeCliente As DataGridViewTextBoxColumn
    Friend WithEvents Telefone As DataGridViewTextBoxColumn
    Friend WithEvents AgendadoPara As DataGridViewTextBoxColumn
    Friend WithEvents DataPedido As DataGridViewTextBoxColumn
    Friend WithEvents ENTREGADOR As DataGridViewTextBoxColumn
    Friend WithEvents Total As DataGridViewTextBoxColumn
    Friend WithEvents hub_delivery_numero As DataGridViewTextBoxColumn
    Friend WithEvents PagamentoFidelidadeIndependente As DataGridViewTextBoxColumn
    Friend WithEvents StatusEntrega As DataGridViewTextBoxColumn
End Class
