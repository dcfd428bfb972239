<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_nome_cliente_para_chamada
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
        Me.textDescricao = New System.Windows.Forms.TextBox()
        Me.btAdicional = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'textDescricao
        '
        Me.textDescricao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textDescricao.Location = New System.Drawing.Point(6, 8)
        Me.textDescricao.Multiline = True
        Me.textDescricao.Name = "textDescricao"
        Me.textDescricao.Size = New System.Drawing.Size(298, 81)
        Me.textDescricao.TabIndex = 0
        '
        'btAdicional
        '
        Me.btAdicional.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btAdicional.Image = My.Resources.Resources.yes
        Me.btAdicional.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btAdicional.Location = New System.Drawing.Point(310, 8)
        Me.btAdicional.Name = "btAdicional"
        Me.btAdicional.Size = New System.Drawing.Size(91, 81)
        Me.btAdicional.TabIndex = 1
        Me.btAdicional.Text = "OK"
        Me.btAdicional.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btAdicional.UseVisualStyleBackColor = True
        '
        'frm_nome_cliente_para_chamada
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(406, 96)
        Me.ControlBox = False
        Me.Controls.Add(Me.btAdicional)
        Me.Controls.Add(Me.textDescricao)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "frm_nome_cliente_para_chamada"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Nome do Cliente para Chamada ou Observações para Mesa/Comanda"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btAdicional As Button
    Public WithEvents textDescricao As TextBox
End Class
