<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_retorno_consulta_sat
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btFechar = New System.Windows.Forms.Button()
        Me.gdvRetornoSAT = New System.Windows.Forms.DataGridView()
        Me.Valor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.gdvRetornoSAT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btFechar
        '
        Me.btFechar.Image = Global.pdv_touch_restaurante.My.Resources.Resources.close
        Me.btFechar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFechar.Location = New System.Drawing.Point(2, 431)
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(222, 39)
        Me.btFechar.TabIndex = 0
        Me.btFechar.Text = "FECHAR"
        Me.btFechar.UseVisualStyleBackColor = True
        '
        'gdvRetornoSAT
        '
        Me.gdvRetornoSAT.AllowUserToAddRows = False
        Me.gdvRetornoSAT.AllowUserToDeleteRows = False
        Me.gdvRetornoSAT.AllowUserToResizeColumns = False
        Me.gdvRetornoSAT.AllowUserToResizeRows = False
        Me.gdvRetornoSAT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gdvRetornoSAT.ColumnHeadersVisible = False
        Me.gdvRetornoSAT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Valor})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gdvRetornoSAT.DefaultCellStyle = DataGridViewCellStyle7
        Me.gdvRetornoSAT.Location = New System.Drawing.Point(2, 3)
        Me.gdvRetornoSAT.Name = "gdvRetornoSAT"
        Me.gdvRetornoSAT.ReadOnly = True
        Me.gdvRetornoSAT.RowHeadersVisible = False
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gdvRetornoSAT.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.gdvRetornoSAT.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gdvRetornoSAT.Size = New System.Drawing.Size(222, 422)
        Me.gdvRetornoSAT.TabIndex = 1
        '
        'Valor
        '
        Me.Valor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Valor.DataPropertyName = "Valor"
        Me.Valor.HeaderText = "Valor"
        Me.Valor.Name = "Valor"
        Me.Valor.ReadOnly = True
        '
        'frm_retorno_consulta_sat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(226, 473)
        Me.ControlBox = False
        Me.Controls.Add(Me.gdvRetornoSAT)
        Me.Controls.Add(Me.btFechar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frm_retorno_consulta_sat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RETORNO CONSULTA SAT"
        CType(Me.gdvRetornoSAT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btFechar As System.Windows.Forms.Button
    Public WithEvents gdvRetornoSAT As System.Windows.Forms.DataGridView
    Friend WithEvents Valor As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
