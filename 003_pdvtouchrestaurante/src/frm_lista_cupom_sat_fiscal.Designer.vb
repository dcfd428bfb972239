<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_lista_cupom_sat_fiscal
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dataSelecao = New System.Windows.Forms.MonthCalendar()
        Me.btBuscar = New System.Windows.Forms.Button()
        Me.lbltTitulo = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btFechar = New System.Windows.Forms.Button()
        Me.gdvCupons = New System.Windows.Forms.DataGridView()
        Me.ValorTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataCupom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdCupom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NumeroCaixa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IMPRIMIRNOVOCUPOM = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.CANCELAR = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.StatusFinalCupom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.XMLCUPOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AssinaturaQRCodeCriptografado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.STATUSCANCELAMENTO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CANCELAMENTODECRIPTOGRAFADO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ASSINATURAQRCODECANCELAMENTO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CPFCNPJ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gdvCupons, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dataSelecao
        '
        Me.dataSelecao.Location = New System.Drawing.Point(350, 4)
        Me.dataSelecao.MaxSelectionCount = 1
        Me.dataSelecao.Name = "dataSelecao"
        Me.dataSelecao.TabIndex = 5
        '
        'btBuscar
        '
        Me.btBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btBuscar.Image = Global.pdv_touch_restaurante.My.Resources.Resources.buscar
        Me.btBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btBuscar.Location = New System.Drawing.Point(632, 103)
        Me.btBuscar.Name = "btBuscar"
        Me.btBuscar.Size = New System.Drawing.Size(112, 63)
        Me.btBuscar.TabIndex = 7
        Me.btBuscar.Text = "Buscar"
        Me.btBuscar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btBuscar.UseVisualStyleBackColor = True
        '
        'lbltTitulo
        '
        Me.lbltTitulo.AutoSize = True
        Me.lbltTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltTitulo.Location = New System.Drawing.Point(2, 2)
        Me.lbltTitulo.Name = "lbltTitulo"
        Me.lbltTitulo.Size = New System.Drawing.Size(347, 26)
        Me.lbltTitulo.TabIndex = 6
        Me.lbltTitulo.Text = "Buscar Cupons Emitidos pelo SAT"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.pdv_touch_restaurante.My.Resources.Resources.log_sat_fiscal
        Me.PictureBox1.Location = New System.Drawing.Point(8, 52)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(199, 99)
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'btFechar
        '
        Me.btFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFechar.Image = Global.pdv_touch_restaurante.My.Resources.Resources.close
        Me.btFechar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFechar.Location = New System.Drawing.Point(632, 4)
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(112, 63)
        Me.btFechar.TabIndex = 8
        Me.btFechar.Text = "Fechar"
        Me.btFechar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btFechar.UseVisualStyleBackColor = True
        '
        'gdvCupons
        '
        Me.gdvCupons.AllowDrop = True
        Me.gdvCupons.AllowUserToAddRows = False
        Me.gdvCupons.AllowUserToDeleteRows = False
        Me.gdvCupons.AllowUserToResizeColumns = False
        Me.gdvCupons.AllowUserToResizeRows = False
        Me.gdvCupons.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gdvCupons.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gdvCupons.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ValorTotal, Me.DataCupom, Me.Chave, Me.IdCupom, Me.NumeroCaixa, Me.IMPRIMIRNOVOCUPOM, Me.CANCELAR, Me.StatusFinalCupom, Me.XMLCUPOM, Me.AssinaturaQRCodeCriptografado, Me.STATUSCANCELAMENTO, Me.CANCELAMENTODECRIPTOGRAFADO, Me.ASSINATURAQRCODECANCELAMENTO, Me.CPFCNPJ})
        Me.gdvCupons.Location = New System.Drawing.Point(4, 172)
        Me.gdvCupons.MultiSelect = False
        Me.gdvCupons.Name = "gdvCupons"
        Me.gdvCupons.RowHeadersVisible = False
        Me.gdvCupons.Size = New System.Drawing.Size(740, 311)
        Me.gdvCupons.TabIndex = 11
        '
        'ValorTotal
        '
        Me.ValorTotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ValorTotal.DataPropertyName = "ValorTotal"
        Me.ValorTotal.FillWeight = 17.66529!
        Me.ValorTotal.HeaderText = "Total"
        Me.ValorTotal.Name = "ValorTotal"
        Me.ValorTotal.Width = 56
        '
        'DataCupom
        '
        Me.DataCupom.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataCupom.DataPropertyName = "DataCupom"
        Me.DataCupom.FillWeight = 17.66529!
        Me.DataCupom.HeaderText = "Data"
        Me.DataCupom.Name = "DataCupom"
        Me.DataCupom.Width = 55
        '
        'Chave
        '
        Me.Chave.DataPropertyName = "Chave"
        Me.Chave.HeaderText = "Chave"
        Me.Chave.Name = "Chave"
        Me.Chave.ReadOnly = True
        Me.Chave.ToolTipText = "Chave"
        '
        'IdCupom
        '
        Me.IdCupom.DataPropertyName = "IdCupom"
        Me.IdCupom.FillWeight = 17.66529!
        Me.IdCupom.HeaderText = "N.º"
        Me.IdCupom.Name = "IdCupom"
        Me.IdCupom.ReadOnly = True
        '
        'NumeroCaixa
        '
        Me.NumeroCaixa.DataPropertyName = "NumeroCaixa"
        Me.NumeroCaixa.FillWeight = 17.66529!
        Me.NumeroCaixa.HeaderText = "Caixa"
        Me.NumeroCaixa.Name = "NumeroCaixa"
        '
        'IMPRIMIRNOVOCUPOM
        '
        Me.IMPRIMIRNOVOCUPOM.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(2)
        Me.IMPRIMIRNOVOCUPOM.DefaultCellStyle = DataGridViewCellStyle1
        Me.IMPRIMIRNOVOCUPOM.HeaderText = ""
        Me.IMPRIMIRNOVOCUPOM.Name = "IMPRIMIRNOVOCUPOM"
        Me.IMPRIMIRNOVOCUPOM.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.IMPRIMIRNOVOCUPOM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.IMPRIMIRNOVOCUPOM.Text = "Imprimir Cupom"
        Me.IMPRIMIRNOVOCUPOM.ToolTipText = "Imprimir Cupom"
        Me.IMPRIMIRNOVOCUPOM.UseColumnTextForButtonValue = True
        Me.IMPRIMIRNOVOCUPOM.Width = 110
        '
        'CANCELAR
        '
        Me.CANCELAR.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CANCELAR.HeaderText = ""
        Me.CANCELAR.Name = "CANCELAR"
        Me.CANCELAR.Text = "Cancelar"
        Me.CANCELAR.ToolTipText = "Cancelar"
        Me.CANCELAR.UseColumnTextForButtonValue = True
        Me.CANCELAR.Width = 80
        '
        'StatusFinalCupom
        '
        Me.StatusFinalCupom.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.StatusFinalCupom.DataPropertyName = "StatusFinalCupom"
        Me.StatusFinalCupom.FillWeight = 70.0!
        Me.StatusFinalCupom.HeaderText = "Status"
        Me.StatusFinalCupom.MinimumWidth = 10
        Me.StatusFinalCupom.Name = "StatusFinalCupom"
        Me.StatusFinalCupom.Width = 70
        '
        'XMLCUPOM
        '
        Me.XMLCUPOM.DataPropertyName = "CupomDecriptografado"
        Me.XMLCUPOM.HeaderText = "XMLCUPOM"
        Me.XMLCUPOM.Name = "XMLCUPOM"
        Me.XMLCUPOM.ReadOnly = True
        Me.XMLCUPOM.Visible = False
        '
        'AssinaturaQRCodeCriptografado
        '
        Me.AssinaturaQRCodeCriptografado.DataPropertyName = "AssinaturaQRCodeCriptografado"
        Me.AssinaturaQRCodeCriptografado.HeaderText = "QRCodeCriptografado"
        Me.AssinaturaQRCodeCriptografado.Name = "AssinaturaQRCodeCriptografado"
        Me.AssinaturaQRCodeCriptografado.ReadOnly = True
        Me.AssinaturaQRCodeCriptografado.Visible = False
        '
        'STATUSCANCELAMENTO
        '
        Me.STATUSCANCELAMENTO.DataPropertyName = "CancelamentoStatus"
        Me.STATUSCANCELAMENTO.HeaderText = "STATUSCANCELAMENTO"
        Me.STATUSCANCELAMENTO.Name = "STATUSCANCELAMENTO"
        Me.STATUSCANCELAMENTO.ReadOnly = True
        Me.STATUSCANCELAMENTO.Visible = False
        '
        'CANCELAMENTODECRIPTOGRAFADO
        '
        Me.CANCELAMENTODECRIPTOGRAFADO.DataPropertyName = "CancelamentoDecriptografado"
        Me.CANCELAMENTODECRIPTOGRAFADO.HeaderText = "CANCELAMENTODECRIPTOGRAFADO"
        Me.CANCELAMENTODECRIPTOGRAFADO.Name = "CANCELAMENTODECRIPTOGRAFADO"
        Me.CANCELAMENTODECRIPTOGRAFADO.Visible = False
        '
        'ASSINATURAQRCODECANCELAMENTO
        '
        Me.ASSINATURAQRCODECANCELAMENTO.DataPropertyName = "CancelamentoAssinaturaQRCode"
        Me.ASSINATURAQRCODECANCELAMENTO.HeaderText = "ASSINATURAQRCODECANCELAMENTO"
        Me.ASSINATURAQRCODECANCELAMENTO.Name = "ASSINATURAQRCODECANCELAMENTO"
        Me.ASSINATURAQRCODECANCELAMENTO.Visible = False
        '
        'CPFCNPJ
        '
        Me.CPFCNPJ.DataPropertyName = "CPFCNPJ"
        Me.CPFCNPJ.HeaderText = "CPFCNPJ"
        Me.CPFCNPJ.Name = "CPFCNPJ"
        Me.CPFCNPJ.Visible = False
        '
        'frm_lista_cupom_sat_fiscal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(748, 488)
        Me.ControlBox = False
        Me.Controls.Add(Me.gdvCupons)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btFechar)
        Me.Controls.Add(Me.dataSelecao)
        Me.Controls.Add(Me.btBuscar)
        Me.Controls.Add(Me.lbltTitulo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_lista_cupom_sat_fiscal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gdvCupons, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents btFechar As Button
    Friend WithEvents dataSelecao As MonthCalendar
    Friend WithEvents btBuscar As Button
    Friend WithEvents lbltTitulo As Label
    Friend WithEvents gdvCupons As DataGridView
    Friend WithEvents ValorTotal As DataGridViewTextBoxColumn
    Friend WithEvents DataCupom As DataGridViewTextBoxColumn
    Friend WithEvents Chave As DataGridViewTextBoxColumn
    Friend WithEvents IdCupom As DataGridViewTextBoxColumn
    Friend WithEvents NumeroCaixa As DataGridViewTextBoxColumn
    Friend WithEvents IMPRIMIRNOVOCUPOM As DataGridViewButtonColumn
    Friend WithEvents CANCELAR As DataGridViewButtonColumn
    Friend WithEvents StatusFinalCupom As DataGridViewTextBoxColumn
    Friend WithEvents XMLCUPOM As DataGridViewTextBoxColumn
    Friend WithEvents AssinaturaQRCodeCriptografado As DataGridViewTextBoxColumn
    Friend WithEvents STATUSCANCELAMENTO As DataGridViewTextBoxColumn
    Friend WithEvents CANCELAMENTODECRIPTOGRAFADO As DataGridViewTextBoxColumn
    Friend WithEvents ASSINATURAQRCODECANCELAMENTO As DataGridViewTextBoxColumn
    Friend WithEvents CPFCNPJ As DataGridViewTextBoxColumn
End Class
