<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_cadastro_garcom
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
        Me.TabControlEdicao = New System.Windows.Forms.TabControl()
        Me.TabPageCadastrar = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.textSenhaMobile = New System.Windows.Forms.TextBox()
        Me.CheckBoxAtivoMobile = New System.Windows.Forms.CheckBox()
        Me.btLimpar = New System.Windows.Forms.Button()
        Me.btExcluir = New System.Windows.Forms.Button()
        Me.btCadastrarGarcom = New System.Windows.Forms.Button()
        Me.lblNomeGarcom = New System.Windows.Forms.Label()
        Me.textNomeGarcom = New System.Windows.Forms.TextBox()
        Me.TabPageBuscar = New System.Windows.Forms.TabPage()
        Me.gdvGarcom = New System.Windows.Forms.DataGridView()
        Me.CodigoGarcom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NomeGarcom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AtivoMobile = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btFechar = New System.Windows.Forms.Button()
        Me.TabControlEdicao.SuspendLayout()
        Me.TabPageCadastrar.SuspendLayout()
        Me.TabPageBuscar.SuspendLayout()
        CType(Me.gdvGarcom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControlEdicao
        '
        Me.TabControlEdicao.Controls.Add(Me.TabPageCadastrar)
        Me.TabControlEdicao.Controls.Add(Me.TabPageBuscar)
        Me.TabControlEdicao.Location = New System.Drawing.Point(6, 6)
        Me.TabControlEdicao.Name = "TabControlEdicao"
        Me.TabControlEdicao.SelectedIndex = 0
        Me.TabControlEdicao.Size = New System.Drawing.Size(492, 240)
        Me.TabControlEdicao.TabIndex = 0
        '
        'TabPageCadastrar
        '
        Me.TabPageCadastrar.Controls.Add(Me.Label1)
        Me.TabPageCadastrar.Controls.Add(Me.textSenhaMobile)
        Me.TabPageCadastrar.Controls.Add(Me.CheckBoxAtivoMobile)
        Me.TabPageCadastrar.Controls.Add(Me.btLimpar)
        Me.TabPageCadastrar.Controls.Add(Me.btExcluir)
        Me.TabPageCadastrar.Controls.Add(Me.btCadastrarGarcom)
        Me.TabPageCadastrar.Controls.Add(Me.lblNomeGarcom)
        Me.TabPageCadastrar.Controls.Add(Me.textNomeGarcom)
        Me.TabPageCadastrar.Location = New System.Drawing.Point(4, 22)
        Me.TabPageCadastrar.Name = "TabPageCadastrar"
        Me.TabPageCadastrar.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageCadastrar.Size = New System.Drawing.Size(484, 214)
        Me.TabPageCadastrar.TabIndex = 0
        Me.TabPageCadastrar.Text = "Cadastrar"
        Me.TabPageCadastrar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 76)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Senha Mobile"
        '
        'textSenhaMobile
        '
        Me.textSenhaMobile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textSenhaMobile.Location = New System.Drawing.Point(6, 92)
        Me.textSenhaMobile.MaxLength = 50
        Me.textSenhaMobile.Name = "textSenhaMobile"
        Me.textSenhaMobile.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.textSenhaMobile.Size = New System.Drawing.Size(472, 20)
        Me.textSenhaMobile.TabIndex = 6
        '
        'CheckBoxAtivoMobile
        '
        Me.CheckBoxAtivoMobile.AutoSize = True
        Me.CheckBoxAtivoMobile.Location = New System.Drawing.Point(6, 55)
        Me.CheckBoxAtivoMobile.Name = "CheckBoxAtivoMobile"
        Me.CheckBoxAtivoMobile.Size = New System.Drawing.Size(84, 17)
        Me.CheckBoxAtivoMobile.TabIndex = 5
        Me.CheckBoxAtivoMobile.Text = "Ativo Mobile"
        Me.CheckBoxAtivoMobile.UseVisualStyleBackColor = True
        '
        'btLimpar
        '
        Me.btLimpar.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimpar.Image = Global.pdv_touch_restaurante.My.Resources.Resources.clear
        Me.btLimpar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btLimpar.Location = New System.Drawing.Point(6, 169)
        Me.btLimpar.Name = "btLimpar"
        Me.btLimpar.Size = New System.Drawing.Size(472, 40)
        Me.btLimpar.TabIndex = 4
        Me.btLimpar.Text = "Limpar / Novo"
        Me.btLimpar.UseVisualStyleBackColor = True
        '
        'btExcluir
        '
        Me.btExcluir.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btExcluir.Image = Global.pdv_touch_restaurante.My.Resources.Resources.delete
        Me.btExcluir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btExcluir.Location = New System.Drawing.Point(255, 123)
        Me.btExcluir.Name = "btExcluir"
        Me.btExcluir.Size = New System.Drawing.Size(223, 40)
        Me.btExcluir.TabIndex = 3
        Me.btExcluir.Text = "Excluir"
        Me.btExcluir.UseVisualStyleBackColor = True
        '
        'btCadastrarGarcom
        '
        Me.btCadastrarGarcom.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btCadastrarGarcom.Image = Global.pdv_touch_restaurante.My.Resources.Resources.yes
        Me.btCadastrarGarcom.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btCadastrarGarcom.Location = New System.Drawing.Point(6, 123)
        Me.btCadastrarGarcom.Name = "btCadastrarGarcom"
        Me.btCadastrarGarcom.Size = New System.Drawing.Size(223, 40)
        Me.btCadastrarGarcom.TabIndex = 2
        Me.btCadastrarGarcom.Text = "Cadastrar"
        Me.btCadastrarGarcom.UseVisualStyleBackColor = True
        '
        'lblNomeGarcom
        '
        Me.lblNomeGarcom.AutoSize = True
        Me.lblNomeGarcom.Location = New System.Drawing.Point(7, 8)
        Me.lblNomeGarcom.Name = "lblNomeGarcom"
        Me.lblNomeGarcom.Size = New System.Drawing.Size(90, 13)
        Me.lblNomeGarcom.TabIndex = 1
        Me.lblNomeGarcom.Text = "Nome do Garçom"
        '
        'textNomeGarcom
        '
        Me.textNomeGarcom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textNomeGarcom.Location = New System.Drawing.Point(6, 24)
        Me.textNomeGarcom.Name = "textNomeGarcom"
        Me.textNomeGarcom.Size = New System.Drawing.Size(472, 20)
        Me.textNomeGarcom.TabIndex = 0
        '
        'TabPageBuscar
        '
        Me.TabPageBuscar.Controls.Add(Me.gdvGarcom)
        Me.TabPageBuscar.Location = New System.Drawing.Point(4, 22)
        Me.TabPageBuscar.Name = "TabPageBuscar"
        Me.TabPageBuscar.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageBuscar.Size = New System.Drawing.Size(484, 214)
        Me.TabPageBuscar.TabIndex = 1
        Me.TabPageBuscar.Text = "Buscar"
        Me.TabPageBuscar.UseVisualStyleBackColor = True
        '
        'gdvGarcom
        '
        Me.gdvGarcom.AllowUserToAddRows = False
        Me.gdvGarcom.AllowUserToDeleteRows = False
        Me.gdvGarcom.AllowUserToResizeColumns = False
        Me.gdvGarcom.AllowUserToResizeRows = False
        Me.gdvGarcom.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gdvGarcom.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gdvGarcom.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CodigoGarcom, Me.NomeGarcom, Me.AtivoMobile})
        Me.gdvGarcom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gdvGarcom.EnableHeadersVisualStyles = False
        Me.gdvGarcom.Location = New System.Drawing.Point(3, 3)
        Me.gdvGarcom.Name = "gdvGarcom"
        Me.gdvGarcom.RowHeadersVisible = False
        Me.gdvGarcom.Size = New System.Drawing.Size(478, 208)
        Me.gdvGarcom.TabIndex = 0
        '
        'CodigoGarcom
        '
        Me.CodigoGarcom.DataPropertyName = "CodigoGarcom"
        Me.CodigoGarcom.HeaderText = "Código"
        Me.CodigoGarcom.Name = "CodigoGarcom"
        Me.CodigoGarcom.ReadOnly = True
        '
        'NomeGarcom
        '
        Me.NomeGarcom.DataPropertyName = "NomeGarcom"
        Me.NomeGarcom.HeaderText = "Nome"
        Me.NomeGarcom.Name = "NomeGarcom"
        Me.NomeGarcom.ReadOnly = True
        '
        'AtivoMobile
        '
        Me.AtivoMobile.DataPropertyName = "AtivoMobile"
        Me.AtivoMobile.HeaderText = "Ativo Mobile"
        Me.AtivoMobile.Name = "AtivoMobile"
        Me.AtivoMobile.ReadOnly = True
        '
        'btFechar
        '
        Me.btFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFechar.Image = Global.pdv_touch_restaurante.My.Resources.Resources.close
        Me.btFechar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFechar.Location = New System.Drawing.Point(6, 250)
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(492, 40)
        Me.btFechar.TabIndex = 1
        Me.btFechar.Text = "Fechar"
        Me.btFechar.UseVisualStyleBackColor = True
        '
        'frm_cadastro_garcom
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(504, 294)
        Me.ControlBox = False
        Me.Controls.Add(Me.btFechar)
        Me.Controls.Add(Me.TabControlEdicao)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_cadastro_garcom"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cadastro de Garçons"
        Me.TabControlEdicao.ResumeLayout(False)
        Me.TabPageCadastrar.ResumeLayout(False)
        Me.TabPageCadastrar.PerformLayout()
        Me.TabPageBuscar.ResumeLayout(False)
        CType(Me.gdvGarcom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControlEdicao As Windows.Forms.TabControl
    Friend WithEvents TabPageCadastrar As Windows.Forms.TabPage
    Friend WithEvents TabPageBuscar As Windows.Forms.TabPage
    Friend WithEvents btCadastrarGarcom As Windows.Forms.Button
    Friend WithEvents lblNomeGarcom As Windows.Forms.Label
    Friend WithEvents textNomeGarcom As Windows.Forms.TextBox
    Friend WithEvents gdvGarcom As Windows.Forms.DataGridView
    Friend WithEvents btFechar As Windows.Forms.Button
    Friend WithEvents btExcluir As Windows.Forms.Button
    Friend WithEvents btLimpar As Windows.Forms.Button
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents textSenhaMobile As Windows.Forms.TextBox
    Friend WithEvents CheckBoxAtivoMobile As Windows.Forms.CheckBox
    Friend WithEvents CodigoGarcom As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NomeGarcom As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AtivoMobile As Windows.Forms.DataGridViewTextBoxColumn
End Class
