<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_ultimos_controles_mesa_comanda
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gdvControles = New System.Windows.Forms.DataGridView()
        Me.NumeroMesaComanda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LiteralStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdControle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataHoraAberturaMesa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalMesaComandaAberta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btFechar = New System.Windows.Forms.Button()
        Me.lblDataFinal = New System.Windows.Forms.Label()
        Me.lblDataDe = New System.Windows.Forms.Label()
        Me.DateTimePickerEmissaoATE = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePickerEmissaoDE = New System.Windows.Forms.DateTimePicker()
        Me.btBuscar = New System.Windows.Forms.Button()
        Me.textNumeroMC = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.gdvControles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(127, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(358, 25)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Últimos Controles de Mesas/Comandas"
        '
        'gdvControles
        '
        Me.gdvControles.AllowUserToAddRows = False
        Me.gdvControles.AllowUserToDeleteRows = False
        Me.gdvControles.AllowUserToResizeColumns = False
        Me.gdvControles.AllowUserToResizeRows = False
        Me.gdvControles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gdvControles.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NumeroMesaComanda, Me.LiteralStatus, Me.IdControle, Me.DataHoraAberturaMesa, Me.TotalMesaComandaAberta})
        Me.gdvControles.Location = New System.Drawing.Point(3, 91)
        Me.gdvControles.Name = "gdvControles"
        Me.gdvControles.RowHeadersVisible = False
        Me.gdvControles.Size = New System.Drawing.Size(629, 227)
        Me.gdvControles.TabIndex = 2
        '
        'NumeroMesaComanda
        '
        Me.NumeroMesaComanda.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.NumeroMesaComanda.DataPropertyName = "NumeroMesaComanda"
        Me.NumeroMesaComanda.HeaderText = "Mesa/Comanda"
        Me.NumeroMesaComanda.Name = "NumeroMesaComanda"
        Me.NumeroMesaComanda.ReadOnly = True
        Me.NumeroMesaComanda.Width = 108
        '
        'LiteralStatus
        '
        Me.LiteralStatus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.LiteralStatus.DataPropertyName = "LiteralStatus"
        Me.LiteralStatus.HeaderText = "Status"
        Me.LiteralStatus.Name = "LiteralStatus"
        Me.LiteralStatus.ReadOnly = True
        Me.LiteralStatus.Width = 62
        '
        'IdControle
        '
        Me.IdControle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.IdControle.DataPropertyName = "IdControle"
        Me.IdControle.HeaderText = "Controle"
        Me.IdControle.Name = "IdControle"
        Me.IdControle.ReadOnly = True
        Me.IdControle.Width = 71
        '
        'DataHoraAberturaMesa
        '
        Me.DataHoraAberturaMesa.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataHoraAberturaMesa.DataPropertyName = "DataHoraAberturaMesa"
        Me.DataHoraAberturaMesa.HeaderText = "Data"
        Me.DataHoraAberturaMesa.Name = "DataHoraAberturaMesa"
        Me.DataHoraAberturaMesa.ReadOnly = True
        Me.DataHoraAberturaMesa.Width = 55
        '
        'TotalMesaComandaAberta
        '
        Me.TotalMesaComandaAberta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.TotalMesaComandaAberta.DataPropertyName = "TotalMesaComandaAberta"
        Me.TotalMesaComandaAberta.HeaderText = "Valor Aberto"
        Me.TotalMesaComandaAberta.Name = "TotalMesaComandaAberta"
        Me.TotalMesaComandaAberta.ReadOnly = True
        Me.TotalMesaComandaAberta.Width = 90
        '
        'btFechar
        '
        Me.btFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFechar.Image = My.Resources.Resources.close
        Me.btFechar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFechar.Location = New System.Drawing.Point(3, 321)
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(629, 48)
        Me.btFechar.TabIndex = 3
        Me.btFechar.Text = "Fechar"
        Me.btFechar.UseVisualStyleBackColor = True
        '
        'lblDataFinal
        '
        Me.lblDataFinal.AutoSize = True
        Me.lblDataFinal.Location = New System.Drawing.Point(3, 67)
        Me.lblDataFinal.Name = "lblDataFinal"
        Me.lblDataFinal.Size = New System.Drawing.Size(92, 13)
        Me.lblDataFinal.TabIndex = 45
        Me.lblDataFinal.Text = "Data Abertura Até"
        '
        'lblDataDe
        '
        Me.lblDataDe.AutoSize = True
        Me.lblDataDe.Location = New System.Drawing.Point(3, 41)
        Me.lblDataDe.Name = "lblDataDe"
        Me.lblDataDe.Size = New System.Drawing.Size(90, 13)
        Me.lblDataDe.TabIndex = 44
        Me.lblDataDe.Text = "Data Abertura De"
        '
        'DateTimePickerEmissaoATE
        '
        Me.DateTimePickerEmissaoATE.Location = New System.Drawing.Point(101, 65)
        Me.DateTimePickerEmissaoATE.Name = "DateTimePickerEmissaoATE"
        Me.DateTimePickerEmissaoATE.Size = New System.Drawing.Size(270, 20)
        Me.DateTimePickerEmissaoATE.TabIndex = 43
        '
        'DateTimePickerEmissaoDE
        '
        Me.DateTimePickerEmissaoDE.Location = New System.Drawing.Point(101, 39)
        Me.DateTimePickerEmissaoDE.Name = "DateTimePickerEmissaoDE"
        Me.DateTimePickerEmissaoDE.Size = New System.Drawing.Size(270, 20)
        Me.DateTimePickerEmissaoDE.TabIndex = 42
        '
        'btBuscar
        '
        Me.btBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btBuscar.Image = My.Resources.Resources.buscar
        Me.btBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btBuscar.Location = New System.Drawing.Point(520, 37)
        Me.btBuscar.Name = "btBuscar"
        Me.btBuscar.Size = New System.Drawing.Size(112, 48)
        Me.btBuscar.TabIndex = 46
        Me.btBuscar.Text = "Buscar"
        Me.btBuscar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btBuscar.UseVisualStyleBackColor = True
        '
        'textNumeroMC
        '
        Me.textNumeroMC.Location = New System.Drawing.Point(380, 55)
        Me.textNumeroMC.Name = "textNumeroMC"
        Me.textNumeroMC.Size = New System.Drawing.Size(94, 20)
        Me.textNumeroMC.TabIndex = 47
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(377, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 13)
        Me.Label2.TabIndex = 48
        Me.Label2.Text = "N. Mesa/Comanda"
        '
        'frm_ultimos_controles_mesa_comanda
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(635, 372)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.textNumeroMC)
        Me.Controls.Add(Me.btBuscar)
        Me.Controls.Add(Me.lblDataFinal)
        Me.Controls.Add(Me.lblDataDe)
        Me.Controls.Add(Me.DateTimePickerEmissaoATE)
        Me.Controls.Add(Me.DateTimePickerEmissaoDE)
        Me.Controls.Add(Me.btFechar)
        Me.Controls.Add(Me.gdvControles)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frm_ultimos_controles_mesa_comanda"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_ultimos_controles_mesa_comanda"
        CType(Me.gdvControles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents gdvControles As DataGridView
    Friend WithEvents btFechar As Button
    Friend WithEvents lblDataFinal As Label
    Friend WithEvents lblDataDe As Label
    Friend WithEvents DateTimePickerEmissaoATE As DateTimePicker
    Friend WithEvents DateTimePickerEmissaoDE As DateTimePicker
    Friend WithEvents btBuscar As Button
    Friend WithEvents NumeroMesaComanda As DataGridViewTextBoxColumn
    Friend WithEvents LiteralStatus As DataGridViewTextBoxColumn
    Friend WithEvents IdControle As DataGridViewTextBoxColumn
    Friend WithEvents DataHoraAberturaMesa As DataGridViewTextBoxColumn
    Friend WithEvents TotalMesaComandaAberta As DataGridViewTextBoxColumn
    Friend WithEvents textNumeroMC As TextBox
    Friend WithEvents Label2 As Label
End Class
