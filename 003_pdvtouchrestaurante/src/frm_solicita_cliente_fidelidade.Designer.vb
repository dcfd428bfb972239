<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_solicita_cliente_fidelidade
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.textBuscaCliente = New System.Windows.Forms.TextBox()
        Me.gdvClienteFidelidade = New System.Windows.Forms.DataGridView()
        Me.btFechar = New System.Windows.Forms.Button()
        Me.btBuscar = New System.Windows.Forms.Button()
        Me.IdCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.gdvClienteFidelidade, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(162, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(191, 31)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Buscar Cliente"
        '
        'textBuscaCliente
        '
        Me.textBuscaCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textBuscaCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textBuscaCliente.Location = New System.Drawing.Point(5, 37)
        Me.textBuscaCliente.Name = "textBuscaCliente"
        Me.textBuscaCliente.Size = New System.Drawing.Size(370, 38)
        Me.textBuscaCliente.TabIndex = 0
        '
        'gdvClienteFidelidade
        '
        Me.gdvClienteFidelidade.AllowDrop = True
        Me.gdvClienteFidelidade.AllowUserToAddRows = False
        Me.gdvClienteFidelidade.AllowUserToDeleteRows = False
        Me.gdvClienteFidelidade.AllowUserToOrderColumns = True
        Me.gdvClienteFidelidade.AllowUserToResizeColumns = False
        Me.gdvClienteFidelidade.AllowUserToResizeRows = False
        Me.gdvClienteFidelidade.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gdvClienteFidelidade.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gdvClienteFidelidade.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IdCliente, Me.Nome})
        Me.gdvClienteFidelidade.Location = New System.Drawing.Point(5, 81)
        Me.gdvClienteFidelidade.Name = "gdvClienteFidelidade"
        Me.gdvClienteFidelidade.RowHeadersVisible = False
        Me.gdvClienteFidelidade.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gdvClienteFidelidade.Size = New System.Drawing.Size(512, 197)
        Me.gdvClienteFidelidade.TabIndex = 3
        Me.gdvClienteFidelidade.TabStop = False
        '
        'btFechar
        '
        Me.btFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFechar.Image = My.Resources.Resources.close
        Me.btFechar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFechar.Location = New System.Drawing.Point(5, 284)
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(512, 51)
        Me.btFechar.TabIndex = 3
        Me.btFechar.Text = "Fechar"
        Me.btFechar.UseVisualStyleBackColor = True
        '
        'btBuscar
        '
        Me.btBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btBuscar.Location = New System.Drawing.Point(381, 37)
        Me.btBuscar.Name = "btBuscar"
        Me.btBuscar.Size = New System.Drawing.Size(136, 38)
        Me.btBuscar.TabIndex = 1
        Me.btBuscar.Text = "Buscar"
        Me.btBuscar.UseVisualStyleBackColor = True
        '
        'IdCliente
        '
        Me.IdCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.IdCliente.DataPropertyName = "IdCliente"
        Me.IdCliente.HeaderText = "Código"
        Me.IdCliente.Name = "IdCliente"
        Me.IdCliente.ReadOnly = True
        Me.IdCliente.Width = 65
        '
        'Nome
        '
        Me.Nome.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Nome.DataPropertyName = "Nome"
        Me.Nome.HeaderText = "Nome"
        Me.Nome.Name = "Nome"
        Me.Nome.ReadOnly = True
        '
        'frm_solicita_cliente_fidelidade
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(529, 339)
        Me.ControlBox = False
        Me.Controls.Add(Me.btBuscar)
        Me.Controls.Add(Me.btFechar)
        Me.Controls.Add(Me.gdvClienteFidelidade)
        Me.Controls.Add(Me.textBuscaCliente)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_solicita_cliente_fidelidade"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleciona Cliente Fidelidade"
        CType(Me.gdvClienteFidelidade, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents textBuscaCliente As TextBox
    Friend WithEvents gdvClienteFidelidade As DataGridView
    Friend WithEvents btFechar As Button
    Friend WithEvents btBuscar As Button
    Friend WithEvents IdCliente As DataGridViewTextBoxColumn
    Friend WithEvents Nome As DataGridViewTextBoxColumn
End Class
