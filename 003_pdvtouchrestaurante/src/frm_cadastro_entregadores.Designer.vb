<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_cadastro_entregadores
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
        Me.TabControlEntregadores = New System.Windows.Forms.TabControl()
        Me.TabPageAdd = New System.Windows.Forms.TabPage()
        Me.btLimpar = New System.Windows.Forms.Button()
        Me.btExcluir = New System.Windows.Forms.Button()
        Me.lblTelefone = New System.Windows.Forms.Label()
        Me.textTelefone = New System.Windows.Forms.TextBox()
        Me.lblNome = New System.Windows.Forms.Label()
        Me.textNomeEntregador = New System.Windows.Forms.TextBox()
        Me.btAdd = New System.Windows.Forms.Button()
        Me.TabPageList = New System.Windows.Forms.TabPage()
        Me.gdvEntregadores = New System.Windows.Forms.DataGridView()
        Me.IdEntregadorC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NomeEntregador = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Telefone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btFechar = New System.Windows.Forms.Button()
        Me.TabControlEntregadores.SuspendLayout()
        Me.TabPageAdd.SuspendLayout()
        Me.TabPageList.SuspendLayout()
        CType(Me.gdvEntregadores, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControlEntregadores
        '
        Me.TabControlEntregadores.Controls.Add(Me.TabPageAdd)
        Me.TabControlEntregadores.Controls.Add(Me.TabPageList)
        Me.TabControlEntregadores.Location = New System.Drawing.Point(12, 12)
        Me.TabControlEntregadores.Name = "TabControlEntregadores"
        Me.TabControlEntregadores.SelectedIndex = 0
        Me.TabControlEntregadores.Size = New System.Drawing.Size(358, 245)
        Me.TabControlEntregadores.TabIndex = 1
        '
        'TabPageAdd
        '
        Me.TabPageAdd.Controls.Add(Me.btLimpar)
        Me.TabPageAdd.Controls.Add(Me.btExcluir)
        Me.TabPageAdd.Controls.Add(Me.lblTelefone)
        Me.TabPageAdd.Controls.Add(Me.textTelefone)
        Me.TabPageAdd.Controls.Add(Me.lblNome)
        Me.TabPageAdd.Controls.Add(Me.textNomeEntregador)
        Me.TabPageAdd.Controls.Add(Me.btAdd)
        Me.TabPageAdd.Location = New System.Drawing.Point(4, 22)
        Me.TabPageAdd.Name = "TabPageAdd"
        Me.TabPageAdd.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAdd.Size = New System.Drawing.Size(350, 219)
        Me.TabPageAdd.TabIndex = 0
        Me.TabPageAdd.Text = "Cadastro"
        Me.TabPageAdd.UseVisualStyleBackColor = True
        '
        'btLimpar
        '
        Me.btLimpar.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimpar.Image = My.Resources.Resources.clear
        Me.btLimpar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btLimpar.Location = New System.Drawing.Point(6, 157)
        Me.btLimpar.Name = "btLimpar"
        Me.btLimpar.Size = New System.Drawing.Size(338, 52)
        Me.btLimpar.TabIndex = 7
        Me.btLimpar.Text = "Limpar"
        Me.btLimpar.UseVisualStyleBackColor = True
        '
        'btExcluir
        '
        Me.btExcluir.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btExcluir.Image = My.Resources.Resources.delete
        Me.btExcluir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btExcluir.Location = New System.Drawing.Point(176, 99)
        Me.btExcluir.Name = "btExcluir"
        Me.btExcluir.Size = New System.Drawing.Size(168, 52)
        Me.btExcluir.TabIndex = 6
        Me.btExcluir.Text = "Excluir"
        Me.btExcluir.UseVisualStyleBackColor = True
        '
        'lblTelefone
        '
        Me.lblTelefone.AutoSize = True
        Me.lblTelefone.Location = New System.Drawing.Point(3, 57)
        Me.lblTelefone.Name = "lblTelefone"
        Me.lblTelefone.Size = New System.Drawing.Size(49, 13)
        Me.lblTelefone.TabIndex = 5
        Me.lblTelefone.Text = "Telefone"
        '
        'textTelefone
        '
        Me.textTelefone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textTelefone.Location = New System.Drawing.Point(6, 73)
        Me.textTelefone.Name = "textTelefone"
        Me.textTelefone.Size = New System.Drawing.Size(338, 20)
        Me.textTelefone.TabIndex = 4
        '
        'lblNome
        '
        Me.lblNome.AutoSize = True
        Me.lblNome.Location = New System.Drawing.Point(3, 14)
        Me.lblNome.Name = "lblNome"
        Me.lblNome.Size = New System.Drawing.Size(35, 13)
        Me.lblNome.TabIndex = 3
        Me.lblNome.Text = "Nome"
        '
        'textNomeEntregador
        '
        Me.textNomeEntregador.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textNomeEntregador.Location = New System.Drawing.Point(6, 30)
        Me.textNomeEntregador.Name = "textNomeEntregador"
        Me.textNomeEntregador.Size = New System.Drawing.Size(338, 20)
        Me.textNomeEntregador.TabIndex = 2
        '
        'btAdd
        '
        Me.btAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btAdd.Image = My.Resources.Resources.yes
        Me.btAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btAdd.Location = New System.Drawing.Point(6, 99)
        Me.btAdd.Name = "btAdd"
        Me.btAdd.Size = New System.Drawing.Size(164, 52)
        Me.btAdd.TabIndex = 1
        Me.btAdd.Text = "Cadastrar"
        Me.btAdd.UseVisualStyleBackColor = True
        '
        'TabPageList
        '
        Me.TabPageList.Controls.Add(Me.gdvEntregadores)
        Me.TabPageList.Location = New System.Drawing.Point(4, 22)
        Me.TabPageList.Name = "TabPageList"
        Me.TabPageList.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageList.Size = New System.Drawing.Size(350, 219)
        Me.TabPageList.TabIndex = 1
        Me.TabPageList.Text = "Buscar"
        Me.TabPageList.UseVisualStyleBackColor = True
        '
        'gdvEntregadores
        '
        Me.gdvEntregadores.AllowUserToAddRows = False
        Me.gdvEntregadores.AllowUserToDeleteRows = False
        Me.gdvEntregadores.AllowUserToResizeColumns = False
        Me.gdvEntregadores.AllowUserToResizeRows = False
        Me.gdvEntregadores.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gdvEntregadores.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gdvEntregadores.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IdEntregadorC, Me.NomeEntregador, Me.Telefone})
        Me.gdvEntregadores.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gdvEntregadores.Location = New System.Drawing.Point(3, 3)
        Me.gdvEntregadores.MultiSelect = False
        Me.gdvEntregadores.Name = "gdvEntregadores"
        Me.gdvEntregadores.RowHeadersVisible = False
        Me.gdvEntregadores.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gdvEntregadores.Size = New System.Drawing.Size(344, 213)
        Me.gdvEntregadores.TabIndex = 0
        '
        'IdEntregadorC
        '
        Me.IdEntregadorC.DataPropertyName = "IdEntregador"
        Me.IdEntregadorC.HeaderText = "Código"
        Me.IdEntregadorC.Name = "IdEntregadorC"
        Me.IdEntregadorC.ReadOnly = True
        '
        'NomeEntregador
        '
        Me.NomeEntregador.DataPropertyName = "NomeEntregador"
        Me.NomeEntregador.HeaderText = "Nome"
        Me.NomeEntregador.Name = "NomeEntregador"
        Me.NomeEntregador.ReadOnly = True
        '
        'Telefone
        '
        Me.Telefone.DataPropertyName = "Telefone"
        Me.Telefone.HeaderText = "Telefone"
        Me.Telefone.Name = "Telefone"
        Me.Telefone.ReadOnly = True
        '
        'btFechar
        '
        Me.btFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFechar.Image = My.Resources.Resources.close
        Me.btFechar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFechar.Location = New System.Drawing.Point(12, 259)
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(358, 52)
        Me.btFechar.TabIndex = 8
        Me.btFechar.Text = "Fechar"
        Me.btFechar.UseVisualStyleBackColor = True
        '
        'frm_cadastro_entregadores
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(397, 324)
        Me.ControlBox = False
        Me.Controls.Add(Me.btFechar)
        Me.Controls.Add(Me.TabControlEntregadores)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_cadastro_entregadores"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cadastro Entregadores"
        Me.TabControlEntregadores.ResumeLayout(False)
        Me.TabPageAdd.ResumeLayout(False)
        Me.TabPageAdd.PerformLayout()
        Me.TabPageList.ResumeLayout(False)
        CType(Me.gdvEntregadores, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControlEntregadores As System.Windows.Forms.TabControl
    Friend WithEvents TabPageAdd As System.Windows.Forms.TabPage
    Friend WithEvents TabPageList As System.Windows.Forms.TabPage
    Friend WithEvents btAdd As System.Windows.Forms.Button
    Friend WithEvents lblNome As System.Windows.Forms.Label
    Friend WithEvents textNomeEntregador As System.Windows.Forms.TextBox
    Friend WithEvents lblTelefone As System.Windows.Forms.Label
    Friend WithEvents textTelefone As System.Windows.Forms.TextBox
    Friend WithEvents gdvEntregadores As System.Windows.Forms.DataGridView
    Friend WithEvents IdEntregadorC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NomeEntregador As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Telefone As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btExcluir As System.Windows.Forms.Button
    Friend WithEvents btLimpar As System.Windows.Forms.Button
    Friend WithEvents btFechar As System.Windows.Forms.Button
End Class
