<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_error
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
        Me.lblTTErro = New System.Windows.Forms.Label()
        Me.btFechar = New System.Windows.Forms.Button()
        Me.PictureBoxError = New System.Windows.Forms.PictureBox()
        Me.panelMsg = New System.Windows.Forms.Panel()
        CType(Me.PictureBoxError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelMsg.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTTErro
        '
        Me.lblTTErro.AutoSize = True
        Me.lblTTErro.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTTErro.Location = New System.Drawing.Point(4, 4)
        Me.lblTTErro.Name = "lblTTErro"
        Me.lblTTErro.Size = New System.Drawing.Size(76, 17)
        Me.lblTTErro.TabIndex = 4
        Me.lblTTErro.Text = "lblTTErro"
        '
        'btFechar
        '
        Me.btFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFechar.Image = My.Resources.Resources.close
        Me.btFechar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFechar.Location = New System.Drawing.Point(6, 90)
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(436, 43)
        Me.btFechar.TabIndex = 3
        Me.btFechar.Text = "Fechar"
        Me.btFechar.UseVisualStyleBackColor = True
        '
        'PictureBoxError
        '
        Me.PictureBoxError.Image = My.Resources.Resources._error
        Me.PictureBoxError.Location = New System.Drawing.Point(6, 6)
        Me.PictureBoxError.Name = "PictureBoxError"
        Me.PictureBoxError.Size = New System.Drawing.Size(50, 50)
        Me.PictureBoxError.TabIndex = 5
        Me.PictureBoxError.TabStop = False
        '
        'panelMsg
        '
        Me.panelMsg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelMsg.Controls.Add(Me.lblTTErro)
        Me.panelMsg.Location = New System.Drawing.Point(62, 6)
        Me.panelMsg.Name = "panelMsg"
        Me.panelMsg.Size = New System.Drawing.Size(380, 78)
        Me.panelMsg.TabIndex = 6
        '
        'frm_error
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(454, 137)
        Me.Controls.Add(Me.panelMsg)
        Me.Controls.Add(Me.PictureBoxError)
        Me.Controls.Add(Me.btFechar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_error"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ERRO"
        CType(Me.PictureBoxError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelMsg.ResumeLayout(False)
        Me.panelMsg.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTTErro As Label
    Friend WithEvents PictureBoxError As PictureBox
    Friend WithEvents btFechar As Button
    Friend WithEvents panelMsg As Panel
End Class
