<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_alert_exclamation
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
        Me.lblTTAlert = New System.Windows.Forms.Label()
        Me.btFechar = New System.Windows.Forms.Button()
        Me.PictureBoxAlert = New System.Windows.Forms.PictureBox()
        Me.panelMsg = New System.Windows.Forms.Panel()
        CType(Me.PictureBoxAlert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelMsg.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTTAlert
        '
        Me.lblTTAlert.AutoSize = True
        Me.lblTTAlert.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTTAlert.Location = New System.Drawing.Point(4, 4)
        Me.lblTTAlert.Name = "lblTTAlert"
        Me.lblTTAlert.Size = New System.Drawing.Size(89, 22)
        Me.lblTTAlert.TabIndex = 7
        Me.lblTTAlert.Text = "lblTTAlert"
        '
        'btFechar
        '
        Me.btFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFechar.Image = My.Resources.Resources.close
        Me.btFechar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFechar.Location = New System.Drawing.Point(4, 101)
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(449, 48)
        Me.btFechar.TabIndex = 6
        Me.btFechar.Text = "Fechar"
        Me.btFechar.UseVisualStyleBackColor = True
        '
        'PictureBoxAlert
        '
        Me.PictureBoxAlert.Image = My.Resources.Resources.alert
        Me.PictureBoxAlert.Location = New System.Drawing.Point(4, 6)
        Me.PictureBoxAlert.Name = "PictureBoxAlert"
        Me.PictureBoxAlert.Size = New System.Drawing.Size(50, 50)
        Me.PictureBoxAlert.TabIndex = 8
        Me.PictureBoxAlert.TabStop = False
        '
        'panelMsg
        '
        Me.panelMsg.AutoScroll = True
        Me.panelMsg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelMsg.Controls.Add(Me.lblTTAlert)
        Me.panelMsg.Location = New System.Drawing.Point(60, 6)
        Me.panelMsg.Name = "panelMsg"
        Me.panelMsg.Size = New System.Drawing.Size(393, 93)
        Me.panelMsg.TabIndex = 9
        '
        'frm_alert_exclamation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(459, 155)
        Me.ControlBox = False
        Me.Controls.Add(Me.PictureBoxAlert)
        Me.Controls.Add(Me.btFechar)
        Me.Controls.Add(Me.panelMsg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_alert_exclamation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Atenção!"
        CType(Me.PictureBoxAlert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelMsg.ResumeLayout(False)
        Me.panelMsg.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PictureBoxAlert As PictureBox
    Friend WithEvents lblTTAlert As Label
    Friend WithEvents btFechar As Button
    Friend WithEvents panelMsg As Panel
End Class
