<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_efetua_sangria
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
        Me.textMotivo = New System.Windows.Forms.TextBox()
        Me.textValor = New System.Windows.Forms.TextBox()
        Me.lblMotivo = New System.Windows.Forms.Label()
        Me.lblValor = New System.Windows.Forms.Label()
        Me.btOk = New System.Windows.Forms.Button()
        Me.btFechar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'textMotivo
        '
        Me.textMotivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textMotivo.Location = New System.Drawing.Point(11, 35)
        Me.textMotivo.Name = "textMotivo"
        Me.textMotivo.Size = New System.Drawing.Size(261, 38)
        Me.textMotivo.TabIndex = 0
        '
        'textValor
        '
        Me.textValor.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textValor.Location = New System.Drawing.Point(11, 106)
        Me.textValor.Name = "textValor"
        Me.textValor.Size = New System.Drawing.Size(127, 38)
        Me.textValor.TabIndex = 1
        '
        'lblMotivo
        '
        Me.lblMotivo.AutoSize = True
        Me.lblMotivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMotivo.Location = New System.Drawing.Point(6, 7)
        Me.lblMotivo.Name = "lblMotivo"
        Me.lblMotivo.Size = New System.Drawing.Size(70, 25)
        Me.lblMotivo.TabIndex = 3
        Me.lblMotivo.Text = "Motivo"
        '
        'lblValor
        '
        Me.lblValor.AutoSize = True
        Me.lblValor.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValor.Location = New System.Drawing.Point(6, 78)
        Me.lblValor.Name = "lblValor"
        Me.lblValor.Size = New System.Drawing.Size(58, 25)
        Me.lblValor.TabIndex = 4
        Me.lblValor.Text = "Valor"
        '
        'btOk
        '
        Me.btOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btOk.Image = My.Resources.Resources.yes
        Me.btOk.Location = New System.Drawing.Point(142, 106)
        Me.btOk.Name = "btOk"
        Me.btOk.Size = New System.Drawing.Size(60, 38)
        Me.btOk.TabIndex = 2
        Me.btOk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btOk.UseVisualStyleBackColor = True
        '
        'btFechar
        '
        Me.btFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFechar.Image = My.Resources.Resources.close
        Me.btFechar.Location = New System.Drawing.Point(212, 106)
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(60, 38)
        Me.btFechar.TabIndex = 3
        Me.btFechar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btFechar.UseVisualStyleBackColor = True
        '
        'frm_efetua_sangria
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(282, 155)
        Me.ControlBox = False
        Me.Controls.Add(Me.btFechar)
        Me.Controls.Add(Me.lblValor)
        Me.Controls.Add(Me.lblMotivo)
        Me.Controls.Add(Me.textValor)
        Me.Controls.Add(Me.btOk)
        Me.Controls.Add(Me.textMotivo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frm_efetua_sangria"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Efetua Sangria"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents textMotivo As TextBox
    Friend WithEvents btOk As Button
    Friend WithEvents textValor As TextBox
    Friend WithEvents lblMotivo As Label
    Friend WithEvents lblValor As Label
    Friend WithEvents btFechar As Button
End Class
