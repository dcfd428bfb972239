<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_pizza_seleciona_meio_meio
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.gdvItens = New System.Windows.Forms.DataGridView()
        Me.NomeProduto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QtdProdutoMeioMeio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodigoProdutoRetaguarda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodigoBarras = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btOk = New System.Windows.Forms.Button()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.btFechar = New System.Windows.Forms.Button()
        Me.lblQtd = New System.Windows.Forms.Label()
        Me.lblQtdSelecionada = New System.Windows.Forms.Label()
        Me.textBoxBuscaItens = New System.Windows.Forms.TextBox()
        CType(Me.gdvItens, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gdvItens
        '
        Me.gdvItens.AllowUserToAddRows = False
        Me.gdvItens.AllowUserToDeleteRows = False
        Me.gdvItens.AllowUserToResizeColumns = False
        Me.gdvItens.AllowUserToResizeRows = False
        Me.gdvItens.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.gdvItens.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gdvItens.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NomeProduto, Me.QtdProdutoMeioMeio, Me.CodigoProdutoRetaguarda, Me.CodigoBarras})
        Me.gdvItens.Cursor = System.Windows.Forms.Cursors.Default
        Me.gdvItens.EnableHeadersVisualStyles = False
        Me.gdvItens.Location = New System.Drawing.Point(4, 76)
        Me.gdvItens.Name = "gdvItens"
        Me.gdvItens.RowHeadersVisible = False
        Me.gdvItens.RowTemplate.Height = 30
        Me.gdvItens.Size = New System.Drawing.Size(485, 403)
        Me.gdvItens.TabIndex = 1
        '
        'NomeProduto
        '
        Me.NomeProduto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.NomeProduto.DataPropertyName = "NomeProduto"
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NomeProduto.DefaultCellStyle = DataGridViewCellStyle1
        Me.NomeProduto.HeaderText = "Produto"
        Me.NomeProduto.Name = "NomeProduto"
        Me.NomeProduto.ReadOnly = True
        '
        'QtdProdutoMeioMeio
        '
        Me.QtdProdutoMeioMeio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.QtdProdutoMeioMeio.DataPropertyName = "QtdProdutoMeioMeio"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QtdProdutoMeioMeio.DefaultCellStyle = DataGridViewCellStyle2
        Me.QtdProdutoMeioMeio.HeaderText = "Quantidade"
        Me.QtdProdutoMeioMeio.MaxInputLength = 3
        Me.QtdProdutoMeioMeio.Name = "QtdProdutoMeioMeio"
        Me.QtdProdutoMeioMeio.Width = 87
        '
        'CodigoProdutoRetaguarda
        '
        Me.CodigoProdutoRetaguarda.DataPropertyName = "CodigoProdutoRetaguarda"
        Me.CodigoProdutoRetaguarda.HeaderText = "CodigoProdutoRetaguarda"
        Me.CodigoProdutoRetaguarda.Name = "CodigoProdutoRetaguarda"
        Me.CodigoProdutoRetaguarda.ReadOnly = True
        Me.CodigoProdutoRetaguarda.Visible = False
        '
        'CodigoBarras
        '
        Me.CodigoBarras.DataPropertyName = "CodigoBarras"
        Me.CodigoBarras.HeaderText = "CodigoBarras"
        Me.CodigoBarras.Name = "CodigoBarras"
        Me.CodigoBarras.ReadOnly = True
        Me.CodigoBarras.Visible = False
        '
        'btOk
        '
        Me.btOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btOk.Image = Global.pdv_touch_restaurante.My.Resources.Resources.yes
        Me.btOk.Location = New System.Drawing.Point(394, 482)
        Me.btOk.Name = "btOk"
        Me.btOk.Size = New System.Drawing.Size(95, 40)
        Me.btOk.TabIndex = 2
        Me.btOk.Text = "F5"
        Me.btOk.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btOk.UseVisualStyleBackColor = True
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.Location = New System.Drawing.Point(106, 4)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(270, 25)
        Me.lblTitulo.TabIndex = 2
        Me.lblTitulo.Text = "Selecionar Pizza Meio a Meio"
        '
        'btFechar
        '
        Me.btFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFechar.Image = Global.pdv_touch_restaurante.My.Resources.Resources.close
        Me.btFechar.Location = New System.Drawing.Point(4, 482)
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(95, 40)
        Me.btFechar.TabIndex = 3
        Me.btFechar.Text = "F4"
        Me.btFechar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFechar.UseVisualStyleBackColor = True
        '
        'lblQtd
        '
        Me.lblQtd.AutoSize = True
        Me.lblQtd.Font = New System.Drawing.Font("Microsoft Sans Serif", 17.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQtd.Location = New System.Drawing.Point(273, 487)
        Me.lblQtd.Name = "lblQtd"
        Me.lblQtd.Size = New System.Drawing.Size(78, 29)
        Me.lblQtd.TabIndex = 4
        Me.lblQtd.Text = "lblQtd"
        '
        'lblQtdSelecionada
        '
        Me.lblQtdSelecionada.AutoSize = True
        Me.lblQtdSelecionada.Font = New System.Drawing.Font("Microsoft Sans Serif", 17.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQtdSelecionada.Location = New System.Drawing.Point(118, 487)
        Me.lblQtdSelecionada.Name = "lblQtdSelecionada"
        Me.lblQtdSelecionada.Size = New System.Drawing.Size(159, 29)
        Me.lblQtdSelecionada.TabIndex = 5
        Me.lblQtdSelecionada.Text = "Qtd Pedaços:"
        '
        'textBoxBuscaItens
        '
        Me.textBoxBuscaItens.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textBoxBuscaItens.Location = New System.Drawing.Point(4, 32)
        Me.textBoxBuscaItens.Name = "textBoxBuscaItens"
        Me.textBoxBuscaItens.Size = New System.Drawing.Size(485, 38)
        Me.textBoxBuscaItens.TabIndex = 0
        '
        'frm_pizza_seleciona_meio_meio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(493, 525)
        Me.ControlBox = False
        Me.Controls.Add(Me.textBoxBuscaItens)
        Me.Controls.Add(Me.lblQtdSelecionada)
        Me.Controls.Add(Me.lblQtd)
        Me.Controls.Add(Me.btFechar)
        Me.Controls.Add(Me.lblTitulo)
        Me.Controls.Add(Me.btOk)
        Me.Controls.Add(Me.gdvItens)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "frm_pizza_seleciona_meio_meio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.gdvItens, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents gdvItens As DataGridView
    Friend WithEvents btOk As Button
    Friend WithEvents lblTitulo As Label
    Friend WithEvents btFechar As Button
    Friend WithEvents lblQtd As Label
    Friend WithEvents lblQtdSelecionada As Label
    Friend WithEvents textBoxBuscaItens As TextBox
    Friend WithEvents NomeProduto As DataGridViewTextBoxColumn
    Friend WithEvents QtdProdutoMeioMeio As DataGridViewTextBoxColumn
    Friend WithEvents CodigoProdutoRetaguarda As DataGridViewTextBoxColumn
    Friend WithEvents CodigoBarras As DataGridViewTextBoxColumn
End Class
