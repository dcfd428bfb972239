<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_cadastro_parceiros_desconto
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
        Me.TabControlParceiroDesconto = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.gdvParceiros = New System.Windows.Forms.DataGridView()
        Me.IdParceiro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbltt1 = New System.Windows.Forms.Label()
        Me.btOkParceiro = New System.Windows.Forms.Button()
        Me.textNomeParceiro = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dataValidade = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbltt4 = New System.Windows.Forms.Label()
        Me.textValorDesconto = New System.Windows.Forms.TextBox()
        Me.gdvDescontos = New System.Windows.Forms.DataGridView()
        Me.Excluir = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.NomeParceiro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ValorDesconto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodigoDesconto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataValidadeDesconto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataCadastro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdDesconto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbltt3 = New System.Windows.Forms.Label()
        Me.dropParceiro = New System.Windows.Forms.ComboBox()
        Me.lbltt2 = New System.Windows.Forms.Label()
        Me.btOkDesconto = New System.Windows.Forms.Button()
        Me.textCodigoParceiro = New System.Windows.Forms.TextBox()
        Me.btFechar = New System.Windows.Forms.Button()
        Me.lblTT = New System.Windows.Forms.Label()
        Me.TabControlParceiroDesconto.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.gdvParceiros, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.gdvDescontos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControlParceiroDesconto
        '
        Me.TabControlParceiroDesconto.Controls.Add(Me.TabPage1)
        Me.TabControlParceiroDesconto.Controls.Add(Me.TabPage2)
        Me.TabControlParceiroDesconto.Location = New System.Drawing.Point(7, 49)
        Me.TabControlParceiroDesconto.Name = "TabControlParceiroDesconto"
        Me.TabControlParceiroDesconto.SelectedIndex = 0
        Me.TabControlParceiroDesconto.Size = New System.Drawing.Size(640, 390)
        Me.TabControlParceiroDesconto.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.gdvParceiros)
        Me.TabPage1.Controls.Add(Me.lbltt1)
        Me.TabPage1.Controls.Add(Me.btOkParceiro)
        Me.TabPage1.Controls.Add(Me.textNomeParceiro)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(632, 364)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Parceiro"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'gdvParceiros
        '
        Me.gdvParceiros.AllowUserToAddRows = False
        Me.gdvParceiros.AllowUserToDeleteRows = False
        Me.gdvParceiros.AllowUserToResizeColumns = False
        Me.gdvParceiros.AllowUserToResizeRows = False
        Me.gdvParceiros.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gdvParceiros.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IdParceiro, Me.Nome})
        Me.gdvParceiros.Location = New System.Drawing.Point(8, 55)
        Me.gdvParceiros.Name = "gdvParceiros"
        Me.gdvParceiros.RowHeadersVisible = False
        Me.gdvParceiros.Size = New System.Drawing.Size(616, 303)
        Me.gdvParceiros.TabIndex = 3
        '
        'IdParceiro
        '
        Me.IdParceiro.DataPropertyName = "IdParceiro"
        Me.IdParceiro.HeaderText = "Código"
        Me.IdParceiro.Name = "IdParceiro"
        Me.IdParceiro.ReadOnly = True
        '
        'Nome
        '
        Me.Nome.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Nome.DataPropertyName = "Nome"
        Me.Nome.HeaderText = "Nome"
        Me.Nome.Name = "Nome"
        Me.Nome.ReadOnly = True
        '
        'lbltt1
        '
        Me.lbltt1.AutoSize = True
        Me.lbltt1.Location = New System.Drawing.Point(5, 18)
        Me.lbltt1.Name = "lbltt1"
        Me.lbltt1.Size = New System.Drawing.Size(35, 13)
        Me.lbltt1.TabIndex = 2
        Me.lbltt1.Text = "Nome"
        '
        'btOkParceiro
        '
        Me.btOkParceiro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btOkParceiro.Location = New System.Drawing.Point(571, 15)
        Me.btOkParceiro.Name = "btOkParceiro"
        Me.btOkParceiro.Size = New System.Drawing.Size(53, 20)
        Me.btOkParceiro.TabIndex = 1
        Me.btOkParceiro.Text = "Ok"
        Me.btOkParceiro.UseVisualStyleBackColor = True
        '
        'textNomeParceiro
        '
        Me.textNomeParceiro.Location = New System.Drawing.Point(64, 15)
        Me.textNomeParceiro.MaxLength = 50
        Me.textNomeParceiro.Name = "textNomeParceiro"
        Me.textNomeParceiro.Size = New System.Drawing.Size(501, 20)
        Me.textNomeParceiro.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dataValidade)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.lbltt4)
        Me.TabPage2.Controls.Add(Me.textValorDesconto)
        Me.TabPage2.Controls.Add(Me.gdvDescontos)
        Me.TabPage2.Controls.Add(Me.lbltt3)
        Me.TabPage2.Controls.Add(Me.dropParceiro)
        Me.TabPage2.Controls.Add(Me.lbltt2)
        Me.TabPage2.Controls.Add(Me.btOkDesconto)
        Me.TabPage2.Controls.Add(Me.textCodigoParceiro)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(632, 364)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Desconto"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dataValidade
        '
        Me.dataValidade.Location = New System.Drawing.Point(197, 72)
        Me.dataValidade.Name = "dataValidade"
        Me.dataValidade.Size = New System.Drawing.Size(367, 20)
        Me.dataValidade.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(143, 74)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Validade"
        '
        'lbltt4
        '
        Me.lbltt4.AutoSize = True
        Me.lbltt4.Location = New System.Drawing.Point(5, 74)
        Me.lbltt4.Name = "lbltt4"
        Me.lbltt4.Size = New System.Drawing.Size(31, 13)
        Me.lbltt4.TabIndex = 10
        Me.lbltt4.Text = "Valor"
        '
        'textValorDesconto
        '
        Me.textValorDesconto.Location = New System.Drawing.Point(51, 72)
        Me.textValorDesconto.MaxLength = 10
        Me.textValorDesconto.Name = "textValorDesconto"
        Me.textValorDesconto.Size = New System.Drawing.Size(86, 20)
        Me.textValorDesconto.TabIndex = 12
        '
        'gdvDescontos
        '
        Me.gdvDescontos.AllowUserToAddRows = False
        Me.gdvDescontos.AllowUserToDeleteRows = False
        Me.gdvDescontos.AllowUserToResizeColumns = False
        Me.gdvDescontos.AllowUserToResizeRows = False
        Me.gdvDescontos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gdvDescontos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Excluir, Me.NomeParceiro, Me.ValorDesconto, Me.CodigoDesconto, Me.DataValidadeDesconto, Me.DataCadastro, Me.IdDesconto})
        Me.gdvDescontos.Location = New System.Drawing.Point(8, 137)
        Me.gdvDescontos.Name = "gdvDescontos"
        Me.gdvDescontos.RowHeadersVisible = False
        Me.gdvDescontos.Size = New System.Drawing.Size(615, 221)
        Me.gdvDescontos.TabIndex = 15
        '
        'Excluir
        '
        Me.Excluir.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Excluir.HeaderText = "Excluir"
        Me.Excluir.Name = "Excluir"
        Me.Excluir.Width = 44
        '
        'NomeParceiro
        '
        Me.NomeParceiro.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.NomeParceiro.DataPropertyName = "NomeParceiro"
        Me.NomeParceiro.HeaderText = "Parceiro"
        Me.NomeParceiro.Name = "NomeParceiro"
        Me.NomeParceiro.ReadOnly = True
        '
        'ValorDesconto
        '
        Me.ValorDesconto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ValorDesconto.DataPropertyName = "ValorDesconto"
        Me.ValorDesconto.HeaderText = "Valor"
        Me.ValorDesconto.Name = "ValorDesconto"
        Me.ValorDesconto.ReadOnly = True
        Me.ValorDesconto.Width = 56
        '
        'CodigoDesconto
        '
        Me.CodigoDesconto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.CodigoDesconto.DataPropertyName = "CodigoDesconto"
        Me.CodigoDesconto.HeaderText = "Código"
        Me.CodigoDesconto.Name = "CodigoDesconto"
        Me.CodigoDesconto.ReadOnly = True
        Me.CodigoDesconto.Width = 65
        '
        'DataValidadeDesconto
        '
        Me.DataValidadeDesconto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataValidadeDesconto.DataPropertyName = "DataValidadeDesconto"
        Me.DataValidadeDesconto.HeaderText = "Validade"
        Me.DataValidadeDesconto.Name = "DataValidadeDesconto"
        Me.DataValidadeDesconto.ReadOnly = True
        Me.DataValidadeDesconto.Width = 73
        '
        'DataCadastro
        '
        Me.DataCadastro.DataPropertyName = "DataCadastro"
        Me.DataCadastro.HeaderText = "Data Cadastro"
        Me.DataCadastro.Name = "DataCadastro"
        Me.DataCadastro.ReadOnly = True
        '
        'IdDesconto
        '
        Me.IdDesconto.DataPropertyName = "IdDesconto"
        Me.IdDesconto.HeaderText = "IdDesconto"
        Me.IdDesconto.Name = "IdDesconto"
        Me.IdDesconto.ReadOnly = True
        Me.IdDesconto.Visible = False
        '
        'lbltt3
        '
        Me.lbltt3.AutoSize = True
        Me.lbltt3.Location = New System.Drawing.Point(5, 20)
        Me.lbltt3.Name = "lbltt3"
        Me.lbltt3.Size = New System.Drawing.Size(46, 13)
        Me.lbltt3.TabIndex = 7
        Me.lbltt3.Text = "Parceiro"
        '
        'dropParceiro
        '
        Me.dropParceiro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dropParceiro.FormattingEnabled = True
        Me.dropParceiro.Location = New System.Drawing.Point(51, 17)
        Me.dropParceiro.Name = "dropParceiro"
        Me.dropParceiro.Size = New System.Drawing.Size(572, 21)
        Me.dropParceiro.TabIndex = 10
        '
        'lbltt2
        '
        Me.lbltt2.AutoSize = True
        Me.lbltt2.Location = New System.Drawing.Point(5, 46)
        Me.lbltt2.Name = "lbltt2"
        Me.lbltt2.Size = New System.Drawing.Size(40, 13)
        Me.lbltt2.TabIndex = 5
        Me.lbltt2.Text = "Código"
        '
        'btOkDesconto
        '
        Me.btOkDesconto.Location = New System.Drawing.Point(570, 71)
        Me.btOkDesconto.Name = "btOkDesconto"
        Me.btOkDesconto.Size = New System.Drawing.Size(53, 22)
        Me.btOkDesconto.TabIndex = 14
        Me.btOkDesconto.Text = "Ok"
        Me.btOkDesconto.UseVisualStyleBackColor = True
        '
        'textCodigoParceiro
        '
        Me.textCodigoParceiro.Location = New System.Drawing.Point(51, 44)
        Me.textCodigoParceiro.MaxLength = 50
        Me.textCodigoParceiro.Name = "textCodigoParceiro"
        Me.textCodigoParceiro.Size = New System.Drawing.Size(572, 20)
        Me.textCodigoParceiro.TabIndex = 11
        '
        'btFechar
        '
        Me.btFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFechar.Image = My.Resources.Resources.close
        Me.btFechar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFechar.Location = New System.Drawing.Point(7, 445)
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(636, 44)
        Me.btFechar.TabIndex = 999
        Me.btFechar.Text = "Fechar"
        Me.btFechar.UseVisualStyleBackColor = True
        '
        'lblTT
        '
        Me.lblTT.AutoSize = True
        Me.lblTT.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTT.Location = New System.Drawing.Point(104, 4)
        Me.lblTT.Name = "lblTT"
        Me.lblTT.Size = New System.Drawing.Size(425, 25)
        Me.lblTT.TabIndex = 1000
        Me.lblTT.Text = "Cadastro de Parceiros e Códigos de Descontos"
        '
        'frm_cadastro_parceiros_desconto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(652, 503)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblTT)
        Me.Controls.Add(Me.btFechar)
        Me.Controls.Add(Me.TabControlParceiroDesconto)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_cadastro_parceiros_desconto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TabControlParceiroDesconto.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.gdvParceiros, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.gdvDescontos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TabControlParceiroDesconto As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents btOkParceiro As Button
    Friend WithEvents textNomeParceiro As TextBox
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents lbltt1 As Label
    Friend WithEvents lbltt2 As Label
    Friend WithEvents btOkDesconto As Button
    Friend WithEvents textCodigoParceiro As TextBox
    Friend WithEvents lbltt3 As Label
    Friend WithEvents dropParceiro As ComboBox
    Friend WithEvents gdvDescontos As DataGridView
    Friend WithEvents gdvParceiros As DataGridView
    Friend WithEvents lbltt4 As Label
    Friend WithEvents textValorDesconto As TextBox
    Friend WithEvents dataValidade As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents btFechar As Button
    Friend WithEvents IdParceiro As DataGridViewTextBoxColumn
    Friend WithEvents Nome As DataGridViewTextBoxColumn
    Friend WithEvents Excluir As DataGridViewButtonColumn
    Friend WithEvents NomeParceiro As DataGridViewTextBoxColumn
    Friend WithEvents ValorDesconto As DataGridViewTextBoxColumn
    Friend WithEvents CodigoDesconto As DataGridViewTextBoxColumn
    Friend WithEvents DataValidadeDesconto As DataGridViewTextBoxColumn
    Friend WithEvents DataCadastro As DataGridViewTextBoxColumn
    Friend WithEvents IdDesconto As DataGridViewTextBoxColumn
    Friend WithEvents lblTT As Label
End Class
