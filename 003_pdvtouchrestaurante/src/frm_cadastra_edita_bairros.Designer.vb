<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_cadastra_edita_bairros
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.BindingSourceBairros = New System.Windows.Forms.BindingSource(Me.components)
        Me.gdvBairros = New System.Windows.Forms.DataGridView()
        Me.NomeBairro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrecoDelivery = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodigoCidade = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.BindingSourceCidades = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataSetCidades = New pdv_touch_restaurante.DataSetCidades()
        Me.CodigoBairro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.textNovoBairro = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btExcluir = New System.Windows.Forms.Button()
        Me.btFechar = New System.Windows.Forms.Button()
        Me.btGravarNovoBairro = New System.Windows.Forms.Button()
        Me.textNovoPrecoNovoBairro = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PanelControles = New System.Windows.Forms.Panel()
        Me.dropCidades = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.btAlterarTodos = New System.Windows.Forms.Button()
        CType(Me.BindingSourceBairros, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gdvBairros, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSourceCidades, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSetCidades, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControles.SuspendLayout()
        Me.SuspendLayout()
        '
        'BindingSourceBairros
        '
        '
        'gdvBairros
        '
        Me.gdvBairros.AllowUserToAddRows = False
        Me.gdvBairros.AutoGenerateColumns = False
        Me.gdvBairros.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gdvBairros.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gdvBairros.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NomeBairro, Me.PrecoDelivery, Me.CodigoCidade, Me.CodigoBairro})
        Me.gdvBairros.DataSource = Me.BindingSourceBairros
        Me.gdvBairros.Location = New System.Drawing.Point(1, 119)
        Me.gdvBairros.MultiSelect = False
        Me.gdvBairros.Name = "gdvBairros"
        Me.gdvBairros.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gdvBairros.Size = New System.Drawing.Size(538, 344)
        Me.gdvBairros.TabIndex = 1
        '
        'NomeBairro
        '
        Me.NomeBairro.DataPropertyName = "NomeBairro"
        DataGridViewCellStyle6.Format = "C2"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.NomeBairro.DefaultCellStyle = DataGridViewCellStyle6
        Me.NomeBairro.HeaderText = "Bairro"
        Me.NomeBairro.Name = "NomeBairro"
        '
        'PrecoDelivery
        '
        Me.PrecoDelivery.DataPropertyName = "PrecoDelivery"
        DataGridViewCellStyle7.Format = "C2"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.PrecoDelivery.DefaultCellStyle = DataGridViewCellStyle7
        Me.PrecoDelivery.HeaderText = "Preço"
        Me.PrecoDelivery.Name = "PrecoDelivery"
        '
        'CodigoCidade
        '
        Me.CodigoCidade.DataPropertyName = "CodigoCidade"
        Me.CodigoCidade.DataSource = Me.BindingSourceCidades
        Me.CodigoCidade.DisplayMember = "NomeCidade"
        Me.CodigoCidade.HeaderText = "Cidade"
        Me.CodigoCidade.Name = "CodigoCidade"
        Me.CodigoCidade.ValueMember = "CodigoCidade"
        '
        'BindingSourceCidades
        '
        Me.BindingSourceCidades.DataMember = "Cidades"
        Me.BindingSourceCidades.DataSource = Me.DataSetCidades
        '
        'DataSetCidades
        '
        Me.DataSetCidades.DataSetName = "DataSetCidades"
        Me.DataSetCidades.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'CodigoBairro
        '
        Me.CodigoBairro.DataPropertyName = "CodigoBairro"
        Me.CodigoBairro.HeaderText = "IdBairro"
        Me.CodigoBairro.Name = "CodigoBairro"
        Me.CodigoBairro.ReadOnly = True
        Me.CodigoBairro.Visible = False
        '
        'textNovoBairro
        '
        Me.textNovoBairro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textNovoBairro.Location = New System.Drawing.Point(98, 5)
        Me.textNovoBairro.Name = "textNovoBairro"
        Me.textNovoBairro.Size = New System.Drawing.Size(271, 20)
        Me.textNovoBairro.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(1, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Novo Bairro"
        '
        'btExcluir
        '
        Me.btExcluir.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btExcluir.Image = Global.pdv_touch_restaurante.My.Resources.Resources.delete
        Me.btExcluir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btExcluir.Location = New System.Drawing.Point(375, 5)
        Me.btExcluir.Name = "btExcluir"
        Me.btExcluir.Size = New System.Drawing.Size(75, 71)
        Me.btExcluir.TabIndex = 4
        Me.btExcluir.Text = "Excluir"
        Me.btExcluir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btExcluir.UseVisualStyleBackColor = True
        '
        'btFechar
        '
        Me.btFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFechar.Image = Global.pdv_touch_restaurante.My.Resources.Resources.close
        Me.btFechar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btFechar.Location = New System.Drawing.Point(456, 5)
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(82, 71)
        Me.btFechar.TabIndex = 6
        Me.btFechar.Text = "Fechar"
        Me.btFechar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btFechar.UseVisualStyleBackColor = True
        '
        'btGravarNovoBairro
        '
        Me.btGravarNovoBairro.Location = New System.Drawing.Point(167, 53)
        Me.btGravarNovoBairro.Name = "btGravarNovoBairro"
        Me.btGravarNovoBairro.Size = New System.Drawing.Size(202, 23)
        Me.btGravarNovoBairro.TabIndex = 7
        Me.btGravarNovoBairro.Text = "Gravar Novo Bairro"
        Me.btGravarNovoBairro.UseVisualStyleBackColor = True
        '
        'textNovoPrecoNovoBairro
        '
        Me.textNovoPrecoNovoBairro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textNovoPrecoNovoBairro.Location = New System.Drawing.Point(98, 55)
        Me.textNovoPrecoNovoBairro.Name = "textNovoPrecoNovoBairro"
        Me.textNovoPrecoNovoBairro.Size = New System.Drawing.Size(62, 20)
        Me.textNovoPrecoNovoBairro.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(1, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 20)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Preço"
        '
        'PanelControles
        '
        Me.PanelControles.Controls.Add(Me.btExcluir)
        Me.PanelControles.Controls.Add(Me.dropCidades)
        Me.PanelControles.Controls.Add(Me.Label3)
        Me.PanelControles.Controls.Add(Me.Label2)
        Me.PanelControles.Controls.Add(Me.textNovoPrecoNovoBairro)
        Me.PanelControles.Controls.Add(Me.btFechar)
        Me.PanelControles.Controls.Add(Me.btGravarNovoBairro)
        Me.PanelControles.Controls.Add(Me.Label1)
        Me.PanelControles.Controls.Add(Me.textNovoBairro)
        Me.PanelControles.Location = New System.Drawing.Point(2, 37)
        Me.PanelControles.Name = "PanelControles"
        Me.PanelControles.Size = New System.Drawing.Size(538, 81)
        Me.PanelControles.TabIndex = 10
        '
        'dropCidades
        '
        Me.dropCidades.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dropCidades.FormattingEnabled = True
        Me.dropCidades.Location = New System.Drawing.Point(98, 29)
        Me.dropCidades.Name = "dropCidades"
        Me.dropCidades.Size = New System.Drawing.Size(271, 21)
        Me.dropCidades.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(1, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 20)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Cidade"
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.Location = New System.Drawing.Point(2, 6)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(350, 25)
        Me.lblTitulo.TabIndex = 11
        Me.lblTitulo.Text = "CADASTRO E EDIÇÃO DE BAIRROS"
        '
        'btAlterarTodos
        '
        Me.btAlterarTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btAlterarTodos.Image = Global.pdv_touch_restaurante.My.Resources.Resources.edit
        Me.btAlterarTodos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btAlterarTodos.Location = New System.Drawing.Point(1, 469)
        Me.btAlterarTodos.Name = "btAlterarTodos"
        Me.btAlterarTodos.Size = New System.Drawing.Size(539, 46)
        Me.btAlterarTodos.TabIndex = 5
        Me.btAlterarTodos.Text = "Alterar"
        Me.btAlterarTodos.UseVisualStyleBackColor = True
        '
        'frm_cadastra_edita_bairros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(543, 520)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblTitulo)
        Me.Controls.Add(Me.PanelControles)
        Me.Controls.Add(Me.gdvBairros)
        Me.Controls.Add(Me.btAlterarTodos)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_cadastra_edita_bairros"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.BindingSourceBairros, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gdvBairros, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSourceCidades, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSetCidades, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControles.ResumeLayout(False)
        Me.PanelControles.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BindingSourceBairros As BindingSource
    Friend WithEvents gdvBairros As DataGridView
    Friend WithEvents BindingSourceCidades As BindingSource
    Friend WithEvents DataSetCidades As pdv_touch_restaurante.DataSetCidades
    Friend WithEvents textNovoBairro As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents btExcluir As Button
    Friend WithEvents btFechar As Button
    Friend WithEvents btGravarNovoBairro As Button
    Friend WithEvents textNovoPrecoNovoBairro As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents PanelControles As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents dropCidades As ComboBox
    Friend WithEvents lblTitulo As Label
    Friend WithEvents NomeBairro As DataGridViewTextBoxColumn
    Friend WithEvents PrecoDelivery As DataGridViewTextBoxColumn
    Friend WithEvents CodigoCidade As DataGridViewComboBoxColumn
    Friend WithEvents CodigoBairro As DataGridViewTextBoxColumn
    Friend WithEvents btAlterarTodos As Button
End Class
