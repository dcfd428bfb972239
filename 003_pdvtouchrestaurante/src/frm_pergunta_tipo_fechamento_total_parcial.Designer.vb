<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_pergunta_tipo_fechamento_total_parcial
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btFecharePagar = New System.Windows.Forms.Button()
        Me.btFechar = New System.Windows.Forms.Button()
        Me.btParcial = New System.Windows.Forms.Button()
        Me.btTotal = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(44, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(345, 25)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Selecione o TIPO DE FECHAMENTO"
        '
        'btFecharePagar
        '
        Me.btFecharePagar.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFecharePagar.Image = My.Resources.Resources.pagar_botao
        Me.btFecharePagar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFecharePagar.Location = New System.Drawing.Point(5, 85)
        Me.btFecharePagar.Name = "btFecharePagar"
        Me.btFecharePagar.Size = New System.Drawing.Size(223, 38)
        Me.btFecharePagar.TabIndex = 2
        Me.btFecharePagar.Text = "FECHAR E PAGAR"
        Me.btFecharePagar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btFecharePagar.UseVisualStyleBackColor = True
        '
        'btFechar
        '
        Me.btFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFechar.Image = My.Resources.Resources.close
        Me.btFechar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFechar.Location = New System.Drawing.Point(250, 85)
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(223, 38)
        Me.btFechar.TabIndex = 4
        Me.btFechar.Text = "Fechar"
        Me.btFechar.UseVisualStyleBackColor = True
        '
        'btParcial
        '
        Me.btParcial.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btParcial.Image = My.Resources.Resources.metade
        Me.btParcial.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btParcial.Location = New System.Drawing.Point(250, 41)
        Me.btParcial.Name = "btParcial"
        Me.btParcial.Size = New System.Drawing.Size(223, 38)
        Me.btParcial.TabIndex = 3
        Me.btParcial.Text = "PARCIAL"
        Me.btParcial.UseVisualStyleBackColor = True
        '
        'btTotal
        '
        Me.btTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btTotal.Image = My.Resources.Resources.total
        Me.btTotal.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btTotal.Location = New System.Drawing.Point(5, 41)
        Me.btTotal.Name = "btTotal"
        Me.btTotal.Size = New System.Drawing.Size(223, 38)
        Me.btTotal.TabIndex = 1
        Me.btTotal.Text = "TOTAL"
        Me.btTotal.UseVisualStyleBackColor = True
        '
        'frm_pergunta_tipo_fechamento_total_parcial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 132)
        Me.ControlBox = False
        Me.Controls.Add(Me.btFecharePagar)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btFechar)
        Me.Controls.Add(Me.btParcial)
        Me.Controls.Add(Me.btTotal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_pergunta_tipo_fechamento_total_parcial"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btTotal As Button
    Friend WithEvents btParcial As Button
    Friend WithEvents btFechar As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents btFecharePagar As Button
End Class
