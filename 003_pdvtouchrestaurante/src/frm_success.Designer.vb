<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_success
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.lblTTSucesso = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btFechar = New System.Windows.Forms.Button()
        Me.panelMsg = New System.Windows.Forms.Panel()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelMsg.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTTSucesso
        '
        Me.lblTTSucesso.AutoSize = True
        Me.lblTTSucesso.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTTSucesso.Location = New System.Drawing.Point(4, 3)
        Me.lblTTSucesso.Name = "lblTTSucesso"
        Me.lblTTSucesso.Size = New System.Drawing.Size(134, 25)
        Me.lblTTSucesso.TabIndex = 6
        Me.lblTTSucesso.Text = "lblTTSucesso"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.success
        Me.PictureBox1.Location = New System.Drawing.Point(12, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 50)
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'btFechar
        '
        Me.btFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFechar.Image = My.Resources.Resources.close
        Me.btFechar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFechar.Location = New System.Drawing.Point(12, 88)
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(431, 43)
        Me.btFechar.TabIndex = 4
        Me.btFechar.Text = "Fechar"
        Me.btFechar.UseVisualStyleBackColor = True
        '
        'panelMsg
        '
        Me.panelMsg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelMsg.Controls.Add(Me.lblTTSucesso)
        Me.panelMsg.Location = New System.Drawing.Point(66, 2)
        Me.panelMsg.Name = "panelMsg"
        Me.panelMsg.Size = New System.Drawing.Size(377, 80)
        Me.panelMsg.TabIndex = 7
        '
        'frm_success
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(455, 137)
        Me.ControlBox = False
        Me.Controls.Add(Me.panelMsg)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btFechar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_success"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sucesso"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelMsg.ResumeLayout(False)
        Me.panelMsg.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTTSucesso As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents btFechar As Button
    Friend WithEvents panelMsg As Panel
End Class
