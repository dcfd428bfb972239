<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_disponibilidade_produto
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageProdutosPrincipais = New System.Windows.Forms.TabPage()
        Me.gdvProdutosPrincipais = New System.Windows.Forms.DataGridView()
        Me.TabPageProdutosAdicionais = New System.Windows.Forms.TabPage()
        Me.btFechar = New System.Windows.Forms.Button()
        Me.btConfirmar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CodigoBarras = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodigoProdutoRetaguarda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Disponivel = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Categoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NomeProduto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gdvProdutosAdicionais = New System.Windows.Forms.DataGridView()
        Me.CodigoBarrasAD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodigoProdutoRetaguardaAD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DisponivelAD = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.CategoriaAD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NomeProdutoAD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabControl1.SuspendLayout()
        Me.TabPageProdutosPrincipais.SuspendLayout()
        CType(Me.gdvProdutosPrincipais, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageProdutosAdicionais.SuspendLayout()
        CType(Me.gdvProdutosAdicionais, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPageProdutosPrincipais)
        Me.TabControl1.Controls.Add(Me.TabPageProdutosAdicionais)
        Me.TabControl1.Location = New System.Drawing.Point(4, 36)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(764, 418)
        Me.TabControl1.TabIndex = 0
        '
        'TabPageProdutosPrincipais
        '
        Me.TabPageProdutosPrincipais.Controls.Add(Me.gdvProdutosPrincipais)
        Me.TabPageProdutosPrincipais.Location = New System.Drawing.Point(4, 22)
        Me.TabPageProdutosPrincipais.Name = "TabPageProdutosPrincipais"
        Me.TabPageProdutosPrincipais.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageProdutosPrincipais.Size = New System.Drawing.Size(756, 392)
        Me.TabPageProdutosPrincipais.TabIndex = 0
        Me.TabPageProdutosPrincipais.Text = "Principais"
        Me.TabPageProdutosPrincipais.UseVisualStyleBackColor = True
        '
        'gdvProdutosPrincipais
        '
        Me.gdvProdutosPrincipais.AllowUserToAddRows = False
        Me.gdvProdutosPrincipais.AllowUserToDeleteRows = False
        Me.gdvProdutosPrincipais.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gdvProdutosPrincipais.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CodigoBarras, Me.CodigoProdutoRetaguarda, Me.Disponivel, Me.Categoria, Me.NomeProduto})
        Me.gdvProdutosPrincipais.Location = New System.Drawing.Point(6, 3)
        Me.gdvProdutosPrincipais.Name = "gdvProdutosPrincipais"
        Me.gdvProdutosPrincipais.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.gdvProdutosPrincipais.RowHeadersVisible = False
        Me.gdvProdutosPrincipais.Size = New System.Drawing.Size(744, 381)
        Me.gdvProdutosPrincipais.TabIndex = 0
        '
        'TabPageProdutosAdicionais
        '
        Me.TabPageProdutosAdicionais.Controls.Add(Me.gdvProdutosAdicionais)
        Me.TabPageProdutosAdicionais.Location = New System.Drawing.Point(4, 22)
        Me.TabPageProdutosAdicionais.Name = "TabPageProdutosAdicionais"
        Me.TabPageProdutosAdicionais.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageProdutosAdicionais.Size = New System.Drawing.Size(756, 392)
        Me.TabPageProdutosAdicionais.TabIndex = 1
        Me.TabPageProdutosAdicionais.Text = "Adicionais"
        Me.TabPageProdutosAdicionais.UseVisualStyleBackColor = True
        '
        'btFechar
        '
        Me.btFechar.Image = My.Resources.Resources.close
        Me.btFechar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFechar.Location = New System.Drawing.Point(574, 455)
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(193, 46)
        Me.btFechar.TabIndex = 4
        Me.btFechar.Text = "FECHAR"
        Me.btFechar.UseVisualStyleBackColor = True
        '
        'btConfirmar
        '
        Me.btConfirmar.Image = My.Resources.Resources.yes
        Me.btConfirmar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btConfirmar.Location = New System.Drawing.Point(4, 455)
        Me.btConfirmar.Name = "btConfirmar"
        Me.btConfirmar.Size = New System.Drawing.Size(193, 46)
        Me.btConfirmar.TabIndex = 3
        Me.btConfirmar.Text = "Confirmar"
        Me.btConfirmar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(155, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(464, 31)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Atualizar Disponibilidade de Produtos"
        '
        'CodigoBarras
        '
        Me.CodigoBarras.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.CodigoBarras.DataPropertyName = "CodigoBarras"
        Me.CodigoBarras.HeaderText = "Código"
        Me.CodigoBarras.Name = "CodigoBarras"
        Me.CodigoBarras.ReadOnly = True
        Me.CodigoBarras.Width = 65
        '
        'CodigoProdutoRetaguarda
        '
        Me.CodigoProdutoRetaguarda.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.CodigoProdutoRetaguarda.DataPropertyName = "CodigoProdutoRetaguarda"
        Me.CodigoProdutoRetaguarda.HeaderText = "SKU"
        Me.CodigoProdutoRetaguarda.Name = "CodigoProdutoRetaguarda"
        Me.CodigoProdutoRetaguarda.ReadOnly = True
        Me.CodigoProdutoRetaguarda.Width = 54
        '
        'Disponivel
        '
        Me.Disponivel.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Disponivel.DataPropertyName = "Disponivel"
        Me.Disponivel.FalseValue = "0"
        Me.Disponivel.HeaderText = "Disponivel"
        Me.Disponivel.IndeterminateValue = "1"
        Me.Disponivel.Name = "Disponivel"
        Me.Disponivel.TrueValue = "1"
        Me.Disponivel.Width = 62
        '
        'Categoria
        '
        Me.Categoria.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Categoria.DataPropertyName = "Categoria"
        Me.Categoria.HeaderText = "Departamento"
        Me.Categoria.Name = "Categoria"
        Me.Categoria.Width = 99
        '
        'NomeProduto
        '
        Me.NomeProduto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.NomeProduto.DataPropertyName = "NomeProduto"
        Me.NomeProduto.HeaderText = "Nome"
        Me.NomeProduto.Name = "NomeProduto"
        Me.NomeProduto.ReadOnly = True
        '
        'gdvProdutosAdicionais
        '
        Me.gdvProdutosAdicionais.AllowUserToAddRows = False
        Me.gdvProdutosAdicionais.AllowUserToDeleteRows = False
        Me.gdvProdutosAdicionais.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gdvProdutosAdicionais.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CodigoBarrasAD, Me.CodigoProdutoRetaguardaAD, Me.DisponivelAD, Me.CategoriaAD, Me.NomeProdutoAD})
        Me.gdvProdutosAdicionais.Location = New System.Drawing.Point(6, 3)
        Me.gdvProdutosAdicionais.Name = "gdvProdutosAdicionais"
        Me.gdvProdutosAdicionais.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.gdvProdutosAdicionais.RowHeadersVisible = False
        Me.gdvProdutosAdicionais.Size = New System.Drawing.Size(744, 381)
        Me.gdvProdutosAdicionais.TabIndex = 1
        '
        'CodigoBarrasAD
        '
        Me.CodigoBarrasAD.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.CodigoBarrasAD.DataPropertyName = "CodigoBarras"
        Me.CodigoBarrasAD.HeaderText = "Código"
        Me.CodigoBarrasAD.Name = "CodigoBarrasAD"
        Me.CodigoBarrasAD.ReadOnly = True
        Me.CodigoBarrasAD.Width = 65
        '
        'CodigoProdutoRetaguardaAD
        '
        Me.CodigoProdutoRetaguardaAD.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.CodigoProdutoRetaguardaAD.DataPropertyName = "CodigoProdutoRetaguarda"
        Me.CodigoProdutoRetaguardaAD.HeaderText = "SKU"
        Me.CodigoProdutoRetaguardaAD.Name = "CodigoProdutoRetaguardaAD"
        Me.CodigoProdutoRetaguardaAD.ReadOnly = True
        Me.CodigoProdutoRetaguardaAD.Width = 54
        '
        'DisponivelAD
        '
        Me.DisponivelAD.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DisponivelAD.DataPropertyName = "Disponivel"
        Me.DisponivelAD.FalseValue = "0"
        Me.DisponivelAD.HeaderText = "Disponivel"
        Me.DisponivelAD.IndeterminateValue = "1"
        Me.DisponivelAD.Name = "DisponivelAD"
        Me.DisponivelAD.TrueValue = "1"
        Me.DisponivelAD.Width = 62
        '
        'CategoriaAD
        '
        Me.CategoriaAD.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.CategoriaAD.DataPropertyName = "Categoria"
        Me.CategoriaAD.HeaderText = "Departamento"
        Me.CategoriaAD.Name = "CategoriaAD"
        Me.CategoriaAD.Width = 99
        '
        'NomeProdutoAD
        '
        Me.NomeProdutoAD.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.NomeProdutoAD.DataPropertyName = "NomeProduto"
        Me.NomeProdutoAD.HeaderText = "Nome"
        Me.NomeProdutoAD.Name = "NomeProdutoAD"
        Me.NomeProdutoAD.ReadOnly = True
        '
        'frm_disponibilidade_produto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(771, 505)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btFechar)
        Me.Controls.Add(Me.btConfirmar)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frm_disponibilidade_produto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageProdutosPrincipais.ResumeLayout(False)
        CType(Me.gdvProdutosPrincipais, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageProdutosAdicionais.ResumeLayout(False)
        CType(Me.gdvProdutosAdicionais, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPageProdutosPrincipais As TabPage
    Friend WithEvents gdvProdutosPrincipais As DataGridView
    Friend WithEvents TabPageProdutosAdicionais As TabPage
    Friend WithEvents btFechar As Button
    Friend WithEvents btConfirmar As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents CodigoBarras As DataGridViewTextBoxColumn
    Friend WithEvents CodigoProdutoRetaguarda As DataGridViewTextBoxColumn
    Friend WithEvents Disponivel As DataGridViewCheckBoxColumn
    Friend WithEvents Categoria As DataGridViewTextBoxColumn
    Friend WithEvents NomeProduto As DataGridViewTextBoxColumn
    Friend WithEvents gdvProdutosAdicionais As DataGridView
    Friend WithEvents CodigoBarrasAD As DataGridViewTextBoxColumn
    Friend WithEvents CodigoProdutoRetaguardaAD As DataGridViewTextBoxColumn
    Friend WithEvents DisponivelAD As DataGridViewCheckBoxColumn
    Friend WithEvents CategoriaAD As DataGridViewTextBoxColumn
    Friend WithEvents NomeProdutoAD As DataGridViewTextBoxColumn
End Class
