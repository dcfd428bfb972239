<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_abertura_movimento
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
    'Ele pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btOK = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btFecharMovimento = New System.Windows.Forms.Button()
        Me.btFechar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btOK
        '
        Me.btOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btOK.Image = My.Resources.Resources.yes
        Me.btOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btOK.Location = New System.Drawing.Point(15, 68)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(346, 43)
        Me.btOK.TabIndex = 0
        Me.btOK.Text = "ABRIR MOVIMENTO"
        Me.btOK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btOK.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(76, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(226, 20)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "ABERTURA DE MOVIMENTO"
        '
        'btFecharMovimento
        '
        Me.btFecharMovimento.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFecharMovimento.Image = My.Resources.Resources.menos
        Me.btFecharMovimento.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFecharMovimento.Location = New System.Drawing.Point(15, 129)
        Me.btFecharMovimento.Name = "btFecharMovimento"
        Me.btFecharMovimento.Size = New System.Drawing.Size(346, 43)
        Me.btFecharMovimento.TabIndex = 8
        Me.btFecharMovimento.Text = "FECHAR MOVIMENTO"
        Me.btFecharMovimento.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btFecharMovimento.UseVisualStyleBackColor = True
        '
        'btFechar
        '
        Me.btFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFechar.Image = My.Resources.Resources.close
        Me.btFechar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFechar.Location = New System.Drawing.Point(15, 228)
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(346, 43)
        Me.btFechar.TabIndex = 9
        Me.btFechar.Text = "FECHAR TELA"
        Me.btFechar.UseVisualStyleBackColor = True
        '
        'frm_abertura_movimento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(378, 298)
        Me.ControlBox = False
        Me.Controls.Add(Me.btFechar)
        Me.Controls.Add(Me.btFecharMovimento)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_abertura_movimento"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btOK As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents btFecharMovimento As Button
    Friend WithEvents btFechar As Button
End Class
