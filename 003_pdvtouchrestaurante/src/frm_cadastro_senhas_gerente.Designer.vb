<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_cadastro_senhas_gerente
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btCadastrarGerente = New System.Windows.Forms.Button()
        Me.textNomeGerenteNovo = New System.Windows.Forms.TextBox()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.gdvGerentes = New System.Windows.Forms.DataGridView()
        Me.btFechar = New System.Windows.Forms.Button()
        Me.lblSenha = New System.Windows.Forms.Label()
        Me.textSenhaNovoGerente = New System.Windows.Forms.TextBox()
        Me.dropPerfil = New System.Windows.Forms.ComboBox()
        Me.lblPerfil = New System.Windows.Forms.Label()
        Me.Alterar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Excluir = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.IdGerente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NomeGerente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Senha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PERFIL = New System.Windows.Forms.DataGridViewComboBoxColumn()
        CType(Me.gdvGerentes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btCadastrarGerente
        '
        Me.btCadastrarGerente.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btCadastrarGerente.Image = My.Resources.Resources.yes
        Me.btCadastrarGerente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btCadastrarGerente.Location = New System.Drawing.Point(3, 206)
        Me.btCadastrarGerente.Name = "btCadastrarGerente"
        Me.btCadastrarGerente.Size = New System.Drawing.Size(123, 50)
        Me.btCadastrarGerente.TabIndex = 2
        Me.btCadastrarGerente.Text = "Cadastrar"
        Me.btCadastrarGerente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btCadastrarGerente.UseVisualStyleBackColor = True
        '
        'textNomeGerenteNovo
        '
        Me.textNomeGerenteNovo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textNomeGerenteNovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textNomeGerenteNovo.Location = New System.Drawing.Point(3, 163)
        Me.textNomeGerenteNovo.MaxLength = 50
        Me.textNomeGerenteNovo.Name = "textNomeGerenteNovo"
        Me.textNomeGerenteNovo.Size = New System.Drawing.Size(314, 38)
        Me.textNomeGerenteNovo.TabIndex = 0
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.Location = New System.Drawing.Point(-1, 140)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(176, 20)
        Me.lblTitulo.TabIndex = 2
        Me.lblTitulo.Text = "Nome do Novo Gerente"
        '
        'gdvGerentes
        '
        Me.gdvGerentes.AllowUserToAddRows = False
        Me.gdvGerentes.AllowUserToDeleteRows = False
        Me.gdvGerentes.AllowUserToResizeColumns = False
        Me.gdvGerentes.AllowUserToResizeRows = False
        Me.gdvGerentes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gdvGerentes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Alterar, Me.Excluir, Me.IdGerente, Me.NomeGerente, Me.Senha, Me.PERFIL})
        Me.gdvGerentes.Location = New System.Drawing.Point(3, 3)
        Me.gdvGerentes.Name = "gdvGerentes"
        Me.gdvGerentes.RowHeadersVisible = False
        Me.gdvGerentes.Size = New System.Drawing.Size(639, 129)
        Me.gdvGerentes.TabIndex = 3
        '
        'btFechar
        '
        Me.btFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFechar.Image = My.Resources.Resources.close
        Me.btFechar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFechar.Location = New System.Drawing.Point(132, 206)
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(108, 50)
        Me.btFechar.TabIndex = 4
        Me.btFechar.Text = "Fechar"
        Me.btFechar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btFechar.UseVisualStyleBackColor = True
        '
        'lblSenha
        '
        Me.lblSenha.AutoSize = True
        Me.lblSenha.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSenha.Location = New System.Drawing.Point(323, 140)
        Me.lblSenha.Name = "lblSenha"
        Me.lblSenha.Size = New System.Drawing.Size(56, 20)
        Me.lblSenha.TabIndex = 7
        Me.lblSenha.Text = "Senha"
        '
        'textSenhaNovoGerente
        '
        Me.textSenhaNovoGerente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textSenhaNovoGerente.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textSenhaNovoGerente.Location = New System.Drawing.Point(323, 163)
        Me.textSenhaNovoGerente.MaxLength = 10
        Me.textSenhaNovoGerente.Name = "textSenhaNovoGerente"
        Me.textSenhaNovoGerente.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.textSenhaNovoGerente.Size = New System.Drawing.Size(90, 38)
        Me.textSenhaNovoGerente.TabIndex = 1
        '
        'dropPerfil
        '
        Me.dropPerfil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dropPerfil.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dropPerfil.FormattingEnabled = True
        Me.dropPerfil.Items.AddRange(New Object() {"", "EXCLUSOES", "OPERADOR", "GERENTE"})
        Me.dropPerfil.Location = New System.Drawing.Point(428, 162)
        Me.dropPerfil.Name = "dropPerfil"
        Me.dropPerfil.Size = New System.Drawing.Size(214, 39)
        Me.dropPerfil.TabIndex = 8
        '
        'lblPerfil
        '
        Me.lblPerfil.AutoSize = True
        Me.lblPerfil.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPerfil.Location = New System.Drawing.Point(424, 140)
        Me.lblPerfil.Name = "lblPerfil"
        Me.lblPerfil.Size = New System.Drawing.Size(44, 20)
        Me.lblPerfil.TabIndex = 9
        Me.lblPerfil.Text = "Perfil"
        '
        'Alterar
        '
        Me.Alterar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(2)
        Me.Alterar.DefaultCellStyle = DataGridViewCellStyle1
        Me.Alterar.HeaderText = "Alterar"
        Me.Alterar.MinimumWidth = 10
        Me.Alterar.Name = "Alterar"
        Me.Alterar.Text = "Alterar"
        Me.Alterar.UseColumnTextForButtonValue = True
        Me.Alterar.Width = 43
        '
        'Excluir
        '
        Me.Excluir.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(2)
        Me.Excluir.DefaultCellStyle = DataGridViewCellStyle2
        Me.Excluir.HeaderText = "Excluir"
        Me.Excluir.MinimumWidth = 10
        Me.Excluir.Name = "Excluir"
        Me.Excluir.Text = "Excluir"
        Me.Excluir.UseColumnTextForButtonValue = True
        Me.Excluir.Width = 44
        '
        'IdGerente
        '
        Me.IdGerente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.IdGerente.DataPropertyName = "IdGerente"
        Me.IdGerente.HeaderText = "Código"
        Me.IdGerente.Name = "IdGerente"
        Me.IdGerente.ReadOnly = True
        Me.IdGerente.Width = 65
        '
        'NomeGerente
        '
        Me.NomeGerente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.NomeGerente.DataPropertyName = "NomeGerente"
        Me.NomeGerente.HeaderText = "Nome"
        Me.NomeGerente.Name = "NomeGerente"
        '
        'Senha
        '
        Me.Senha.DataPropertyName = "Senha"
        Me.Senha.HeaderText = "Senha"
        Me.Senha.Name = "Senha"
        '
        'PERFIL
        '
        Me.PERFIL.DataPropertyName = "Perfil"
        Me.PERFIL.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.PERFIL.HeaderText = "Perfil"
        Me.PERFIL.Items.AddRange(New Object() {"", "EXCLUSOES", "OPERADOR", "GERENTE"})
        Me.PERFIL.Name = "PERFIL"
        '
        'frm_cadastro_senhas_gerente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(647, 259)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblPerfil)
        Me.Controls.Add(Me.dropPerfil)
        Me.Controls.Add(Me.lblSenha)
        Me.Controls.Add(Me.textSenhaNovoGerente)
        Me.Controls.Add(Me.btFechar)
        Me.Controls.Add(Me.gdvGerentes)
        Me.Controls.Add(Me.lblTitulo)
        Me.Controls.Add(Me.textNomeGerenteNovo)
        Me.Controls.Add(Me.btCadastrarGerente)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_cadastro_senhas_gerente"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cadastro de Gerentes"
        CType(Me.gdvGerentes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btCadastrarGerente As Button
    Friend WithEvents textNomeGerenteNovo As TextBox
    Friend WithEvents lblTitulo As Label
    Friend WithEvents gdvGerentes As DataGridView
    Friend WithEvents btFechar As Button
    Friend WithEvents lblSenha As Label
    Friend WithEvents textSenhaNovoGerente As TextBox
    Friend WithEvents dropPerfil As ComboBox
    Friend WithEvents lblPerfil As Label
    Friend WithEvents Alterar As DataGridViewButtonColumn
    Friend WithEvents Excluir As DataGridViewButtonColumn
    Friend WithEvents IdGerente As DataGridViewTextBoxColumn
    Friend WithEvents NomeGerente As DataGridViewTextBoxColumn
    Friend WithEvents Senha As DataGridViewTextBoxColumn
    Friend WithEvents PERFIL As DataGridViewComboBoxColumn
End Class
