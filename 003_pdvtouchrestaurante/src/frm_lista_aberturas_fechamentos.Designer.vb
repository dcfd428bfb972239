<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_lista_aberturas_fechamentos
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
        Me.gdvAberturasFechamentos = New System.Windows.Forms.DataGridView()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.btFechar = New System.Windows.Forms.Button()
        Me.btGeraRelatorio = New System.Windows.Forms.Button()
        Me.lblDataFinal = New System.Windows.Forms.Label()
        Me.lblDataDe = New System.Windows.Forms.Label()
        Me.DateTimePickerAte = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePickerDe = New System.Windows.Forms.DateTimePicker()
        Me.CodigoOperador = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Operador = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataAbertura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataFechamento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SuprimentoInicial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Transporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescricacaoStatusAbertura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Computador = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Imprimir = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.IdAberturaFechamento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.gdvAberturasFechamentos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gdvAberturasFechamentos
        '
        Me.gdvAberturasFechamentos.AllowUserToAddRows = False
        Me.gdvAberturasFechamentos.AllowUserToDeleteRows = False
        Me.gdvAberturasFechamentos.AllowUserToResizeColumns = False
        Me.gdvAberturasFechamentos.AllowUserToResizeRows = False
        Me.gdvAberturasFechamentos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gdvAberturasFechamentos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CodigoOperador, Me.Operador, Me.DataAbertura, Me.DataFechamento, Me.SuprimentoInicial, Me.Transporte, Me.DescricacaoStatusAbertura, Me.Computador, Me.Imprimir, Me.IdAberturaFechamento})
        Me.gdvAberturasFechamentos.Location = New System.Drawing.Point(2, 59)
        Me.gdvAberturasFechamentos.Name = "gdvAberturasFechamentos"
        Me.gdvAberturasFechamentos.RowHeadersVisible = False
        Me.gdvAberturasFechamentos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gdvAberturasFechamentos.Size = New System.Drawing.Size(895, 314)
        Me.gdvAberturasFechamentos.TabIndex = 0
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.Location = New System.Drawing.Point(372, 17)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(326, 31)
        Me.lblTitulo.TabIndex = 2
        Me.lblTitulo.Text = "Aberturas e Fechamentos"
        '
        'btFechar
        '
        Me.btFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFechar.Image = My.Resources.Resources.close
        Me.btFechar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFechar.Location = New System.Drawing.Point(2, 377)
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(895, 40)
        Me.btFechar.TabIndex = 1
        Me.btFechar.Text = "Fechar"
        Me.btFechar.UseVisualStyleBackColor = True
        '
        'btGeraRelatorio
        '
        Me.btGeraRelatorio.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btGeraRelatorio.Image = My.Resources.Resources.reporting
        Me.btGeraRelatorio.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btGeraRelatorio.Location = New System.Drawing.Point(804, 7)
        Me.btGeraRelatorio.Name = "btGeraRelatorio"
        Me.btGeraRelatorio.Size = New System.Drawing.Size(93, 48)
        Me.btGeraRelatorio.TabIndex = 32
        Me.btGeraRelatorio.Text = "Ok"
        Me.btGeraRelatorio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btGeraRelatorio.UseVisualStyleBackColor = True
        '
        'lblDataFinal
        '
        Me.lblDataFinal.AutoSize = True
        Me.lblDataFinal.Location = New System.Drawing.Point(-1, 38)
        Me.lblDataFinal.Name = "lblDataFinal"
        Me.lblDataFinal.Size = New System.Drawing.Size(84, 13)
        Me.lblDataFinal.TabIndex = 31
        Me.lblDataFinal.Text = "Fechamento até"
        '
        'lblDataDe
        '
        Me.lblDataDe.AutoSize = True
        Me.lblDataDe.Location = New System.Drawing.Point(-1, 7)
        Me.lblDataDe.Name = "lblDataDe"
        Me.lblDataDe.Size = New System.Drawing.Size(79, 13)
        Me.lblDataDe.TabIndex = 30
        Me.lblDataDe.Text = "Abertura desde"
        '
        'DateTimePickerAte
        '
        Me.DateTimePickerAte.Location = New System.Drawing.Point(87, 34)
        Me.DateTimePickerAte.Name = "DateTimePickerAte"
        Me.DateTimePickerAte.Size = New System.Drawing.Size(235, 20)
        Me.DateTimePickerAte.TabIndex = 29
        '
        'DateTimePickerDe
        '
        Me.DateTimePickerDe.Location = New System.Drawing.Point(87, 8)
        Me.DateTimePickerDe.Name = "DateTimePickerDe"
        Me.DateTimePickerDe.Size = New System.Drawing.Size(235, 20)
        Me.DateTimePickerDe.TabIndex = 28
        '
        'CodigoOperador
        '
        Me.CodigoOperador.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.CodigoOperador.DataPropertyName = "CodigoOperador"
        Me.CodigoOperador.HeaderText = "Cod Operador"
        Me.CodigoOperador.Name = "CodigoOperador"
        Me.CodigoOperador.ReadOnly = True
        '
        'Operador
        '
        Me.Operador.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Operador.DataPropertyName = "NomeOperador"
        Me.Operador.HeaderText = "Operador"
        Me.Operador.Name = "Operador"
        Me.Operador.ReadOnly = True
        '
        'DataAbertura
        '
        Me.DataAbertura.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataAbertura.DataPropertyName = "DataAbertura"
        Me.DataAbertura.HeaderText = "Abertura"
        Me.DataAbertura.Name = "DataAbertura"
        Me.DataAbertura.ReadOnly = True
        Me.DataAbertura.Width = 72
        '
        'DataFechamento
        '
        Me.DataFechamento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataFechamento.DataPropertyName = "DataFechamento"
        Me.DataFechamento.HeaderText = "Fechamento"
        Me.DataFechamento.Name = "DataFechamento"
        Me.DataFechamento.ReadOnly = True
        Me.DataFechamento.Width = 91
        '
        'SuprimentoInicial
        '
        Me.SuprimentoInicial.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.SuprimentoInicial.DataPropertyName = "SuprimentoInicial"
        Me.SuprimentoInicial.HeaderText = "Suprimento"
        Me.SuprimentoInicial.Name = "SuprimentoInicial"
        Me.SuprimentoInicial.ReadOnly = True
        Me.SuprimentoInicial.Width = 85
        '
        'Transporte
        '
        Me.Transporte.DataPropertyName = "Transporte"
        Me.Transporte.HeaderText = "Transporte"
        Me.Transporte.Name = "Transporte"
        Me.Transporte.ReadOnly = True
        '
        'DescricacaoStatusAbertura
        '
        Me.DescricacaoStatusAbertura.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DescricacaoStatusAbertura.DataPropertyName = "DescricacaoStatusAbertura"
        Me.DescricacaoStatusAbertura.HeaderText = "Status"
        Me.DescricacaoStatusAbertura.Name = "DescricacaoStatusAbertura"
        Me.DescricacaoStatusAbertura.ReadOnly = True
        Me.DescricacaoStatusAbertura.Width = 62
        '
        'Computador
        '
        Me.Computador.DataPropertyName = "Computador"
        Me.Computador.HeaderText = "Computador"
        Me.Computador.Name = "Computador"
        '
        'Imprimir
        '
        Me.Imprimir.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(2)
        Me.Imprimir.DefaultCellStyle = DataGridViewCellStyle1
        Me.Imprimir.HeaderText = "Imprimir"
        Me.Imprimir.Name = "Imprimir"
        Me.Imprimir.Text = "Imprimir"
        Me.Imprimir.UseColumnTextForButtonValue = True
        '
        'IdAberturaFechamento
        '
        Me.IdAberturaFechamento.DataPropertyName = "IdAberturaFechamento"
        Me.IdAberturaFechamento.HeaderText = "IdAberturaFechamento"
        Me.IdAberturaFechamento.Name = "IdAberturaFechamento"
        Me.IdAberturaFechamento.ReadOnly = True
        Me.IdAberturaFechamento.Visible = False
        '
        'frm_lista_aberturas_fechamentos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(899, 421)
        Me.ControlBox = False
        Me.Controls.Add(Me.btGeraRelatorio)
        Me.Controls.Add(Me.lblDataFinal)
        Me.Controls.Add(Me.lblDataDe)
        Me.Controls.Add(Me.DateTimePickerAte)
        Me.Controls.Add(Me.DateTimePickerDe)
        Me.Controls.Add(Me.lblTitulo)
        Me.Controls.Add(Me.btFechar)
        Me.Controls.Add(Me.gdvAberturasFechamentos)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_lista_aberturas_fechamentos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.gdvAberturasFechamentos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents gdvAberturasFechamentos As DataGridView
    Friend WithEvents btFechar As Button
    Friend WithEvents lblTitulo As Label
    Friend WithEvents btGeraRelatorio As Button
    Friend WithEvents lblDataFinal As Label
    Friend WithEvents lblDataDe As Label
    Friend WithEvents DateTimePickerAte As DateTimePicker
    Friend WithEvents DateTimePickerDe As DateTimePicker
    Friend WithEvents CodigoOperador As DataGridViewTextBoxColumn
    Friend WithEvents Operador As DataGridViewTextBoxColumn
    Friend WithEvents DataAbertura As DataGridViewTextBoxColumn
    Friend WithEvents DataFechamento As DataGridViewTextBoxColumn
    Friend WithEvents SuprimentoInicial As DataGridViewTextBoxColumn
    Friend WithEvents Transporte As DataGridViewTextBoxColumn
    Friend WithEvents DescricacaoStatusAbertura As DataGridViewTextBoxColumn
    Friend WithEvents Computador As DataGridViewTextBoxColumn
    Friend WithEvents Imprimir As DataGridViewButtonColumn
    Friend WithEvents IdAberturaFechamento As DataGridViewTextBoxColumn
End Class
