<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_confirm_padrao_geral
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
        Me.btNao = New System.Windows.Forms.Button()
        Me.btSim = New System.Windows.Forms.Button()
        Me.lblTT = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btNao
        '
        Me.btNao.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNao.Image = My.Resources.Resources._not
        Me.btNao.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btNao.Location = New System.Drawing.Point(223, 92)
        Me.btNao.Name = "btNao"
        Me.btNao.Size = New System.Drawing.Size(184, 95)
        Me.btNao.TabIndex = 1
        Me.btNao.Text = "NÃO"
        Me.btNao.UseVisualStyleBackColor = True
        '
        'btSim
        '
        Me.btSim.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btSim.Image = My.Resources.Resources.yes
        Me.btSim.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btSim.Location = New System.Drawing.Point(12, 92)
        Me.btSim.Name = "btSim"
        Me.btSim.Size = New System.Drawing.Size(180, 95)
        Me.btSim.TabIndex = 0
        Me.btSim.Text = "SIM"
        Me.btSim.UseVisualStyleBackColor = True
        '
        'lblTT
        '
        Me.lblTT.AutoSize = True
        Me.lblTT.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTT.Location = New System.Drawing.Point(8, 9)
        Me.lblTT.Name = "lblTT"
        Me.lblTT.Size = New System.Drawing.Size(52, 22)
        Me.lblTT.TabIndex = 2
        Me.lblTT.Text = "lblTT"
        '
        'frm_confirm_padrao_geral
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(419, 201)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblTT)
        Me.Controls.Add(Me.btNao)
        Me.Controls.Add(Me.btSim)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_confirm_padrao_geral_mc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SelleRio"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btSim As Button
    Friend WithEvents btNao As Button
    Friend WithEvents lblTT As Label
End Class
