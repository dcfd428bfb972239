<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_cadastro_cidades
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TabControlEdicao = New System.Windows.Forms.TabControl()
        Me.TabPageCadastrar = New System.Windows.Forms.TabPage()
        Me.btLimpar = New System.Windows.Forms.Button()
        Me.btCadastrarAlterar = New System.Windows.Forms.Button()
        Me.lblNomeGarcom = New System.Windows.Forms.Label()
        Me.textNomeCidade = New System.Windows.Forms.TextBox()
        Me.TabPageBuscar = New System.Windows.Forms.TabPage()
        Me.gdvCidades = New System.Windows.Forms.DataGridView()
        Me.CodigoCidade = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NomeCidade = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btFechar = New System.Windows.Forms.Button()
        Me.TabControlEdicao.SuspendLayout()
        Me.TabPageCadastrar.SuspendLayout()
        Me.TabPageBuscar.SuspendLayout()
        CType(Me.gdvCidades, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControlEdicao
        '
        Me.TabControlEdicao.Controls.Add(Me.TabPageCadastrar)
        Me.TabControlEdicao.Controls.Add(Me.TabPageBuscar)
        Me.TabControlEdicao.Location = New System.Drawing.Point(6, 6)
        Me.TabControlEdicao.Name = "TabControlEdicao"
        Me.TabControlEdicao.SelectedIndex = 0
        Me.TabControlEdicao.Size = New System.Drawing.Size(492, 181)
        Me.TabControlEdicao.TabIndex = 99
        '
        'TabPageCadastrar
        '
        Me.TabPageCadastrar.Controls.Add(Me.btLimpar)
        Me.TabPageCadastrar.Controls.Add(Me.btCadastrarAlterar)
        Me.TabPageCadastrar.Controls.Add(Me.lblNomeGarcom)
        Me.TabPageCadastrar.Controls.Add(Me.textNomeCidade)
        Me.TabPageCadastrar.Location = New System.Drawing.Point(4, 22)
        Me.TabPageCadastrar.Name = "TabPageCadastrar"
        Me.TabPageCadastrar.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageCadastrar.Size = New System.Drawing.Size(484, 155)
        Me.TabPageCadastrar.TabIndex = 0
        Me.TabPageCadastrar.Text = "Cadastrar"
        Me.TabPageCadastrar.UseVisualStyleBackColor = True
        '
        'btLimpar
        '
        Me.btLimpar.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimpar.Image = My.Resources.Resources.clear
        Me.btLimpar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btLimpar.Location = New System.Drawing.Point(6, 104)
        Me.btLimpar.Name = "btLimpar"
        Me.btLimpar.Size = New System.Drawing.Size(472, 40)
        Me.btLimpar.TabIndex = 3
        Me.btLimpar.Text = "Limpar / Novo"
        Me.btLimpar.UseVisualStyleBackColor = True
        '
        'btCadastrarAlterar
        '
        Me.btCadastrarAlterar.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btCadastrarAlterar.Image = My.Resources.Resources.yes
        Me.btCadastrarAlterar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btCadastrarAlterar.Location = New System.Drawing.Point(6, 54)
        Me.btCadastrarAlterar.Name = "btCadastrarAlterar"
        Me.btCadastrarAlterar.Size = New System.Drawing.Size(223, 40)
        Me.btCadastrarAlterar.TabIndex = 1
        Me.btCadastrarAlterar.Text = "Cadastrar"
        Me.btCadastrarAlterar.UseVisualStyleBackColor = True
        '
        'lblNomeGarcom
        '
        Me.lblNomeGarcom.AutoSize = True
        Me.lblNomeGarcom.Location = New System.Drawing.Point(7, 8)
        Me.lblNomeGarcom.Name = "lblNomeGarcom"
        Me.lblNomeGarcom.Size = New System.Drawing.Size(86, 13)
        Me.lblNomeGarcom.TabIndex = 1
        Me.lblNomeGarcom.Text = "Nome da Cidade"
        '
        'textNomeCidade
        '
        Me.textNomeCidade.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textNomeCidade.Location = New System.Drawing.Point(6, 24)
        Me.textNomeCidade.Name = "textNomeCidade"
        Me.textNomeCidade.Size = New System.Drawing.Size(472, 20)
        Me.textNomeCidade.TabIndex = 0
        '
        'TabPageBuscar
        '
        Me.TabPageBuscar.Controls.Add(Me.gdvCidades)
        Me.TabPageBuscar.Location = New System.Drawing.Point(4, 22)
        Me.TabPageBuscar.Name = "TabPageBuscar"
        Me.TabPageBuscar.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageBuscar.Size = New System.Drawing.Size(484, 155)
        Me.TabPageBuscar.TabIndex = 1
        Me.TabPageBuscar.Text = "Buscar"
        Me.TabPageBuscar.UseVisualStyleBackColor = True
        '
        'gdvCidades
        '
        Me.gdvCidades.AllowUserToAddRows = False
        Me.gdvCidades.AllowUserToDeleteRows = False
        Me.gdvCidades.AllowUserToResizeColumns = False
        Me.gdvCidades.AllowUserToResizeRows = False
        Me.gdvCidades.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gdvCidades.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gdvCidades.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CodigoCidade, Me.NomeCidade})
        Me.gdvCidades.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gdvCidades.EnableHeadersVisualStyles = False
        Me.gdvCidades.Location = New System.Drawing.Point(3, 3)
        Me.gdvCidades.Name = "gdvCidades"
        Me.gdvCidades.RowHeadersVisible = False
        Me.gdvCidades.Size = New System.Drawing.Size(478, 149)
        Me.gdvCidades.TabIndex = 0
        '
        'CodigoCidade
        '
        Me.CodigoCidade.DataPropertyName = "CodigoCidade"
        Me.CodigoCidade.HeaderText = "Código"
        Me.CodigoCidade.Name = "CodigoCidade"
        Me.CodigoCidade.ReadOnly = True
        '
        'NomeCidade
        '
        Me.NomeCidade.DataPropertyName = "NomeCidade"
        Me.NomeCidade.HeaderText = "Cidade"
        Me.NomeCidade.Name = "NomeCidade"
        Me.NomeCidade.ReadOnly = True
        '
        'btFechar
        '
        Me.btFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFechar.Image = My.Resources.Resources.close
        Me.btFechar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFechar.Location = New System.Drawing.Point(6, 193)
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(492, 40)
        Me.btFechar.TabIndex = 4
        Me.btFechar.Text = "Fechar"
        Me.btFechar.UseVisualStyleBackColor = True
        '
        'frm_cadastro_cidades
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(503, 239)
        Me.ControlBox = False
        Me.Controls.Add(Me.btFechar)
        Me.Controls.Add(Me.TabControlEdicao)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_cadastro_cidades"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CADASTRO DE CIDADES"
        Me.TabControlEdicao.ResumeLayout(False)
        Me.TabPageCadastrar.ResumeLayout(False)
        Me.TabPageCadastrar.PerformLayout()
        Me.TabPageBuscar.ResumeLayout(False)
        CType(Me.gdvCidades, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControlEdicao As TabControl
    Friend WithEvents TabPageCadastrar As TabPage
    Friend WithEvents btLimpar As Button
    Friend WithEvents btCadastrarAlterar As Button
    Friend WithEvents lblNomeGarcom As Label
    Friend WithEvents textNomeCidade As TextBox
    Friend WithEvents TabPageBuscar As TabPage
    Friend WithEvents gdvCidades As DataGridView
    Friend WithEvents btFechar As Button
    Friend WithEvents CodigoCidade As DataGridViewTextBoxColumn
    Friend WithEvents NomeCidade As DataGridViewTextBoxColumn
End Class
