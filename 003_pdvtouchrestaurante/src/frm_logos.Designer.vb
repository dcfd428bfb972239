<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_logos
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
        Me.PictureBoxLOGOSAT = New System.Windows.Forms.PictureBox()
        Me.btLOGOSAT = New System.Windows.Forms.Button()
        Me.btSalvarLOGOComandas = New System.Windows.Forms.Button()
        Me.PictureBoxLOGOCOMANDAS = New System.Windows.Forms.PictureBox()
        Me.btFechar = New System.Windows.Forms.Button()
        Me.lbltt = New System.Windows.Forms.Label()
        Me.btRemoverLogo = New System.Windows.Forms.Button()
        CType(Me.PictureBoxLOGOSAT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxLOGOCOMANDAS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBoxLOGOSAT
        '
        Me.PictureBoxLOGOSAT.Location = New System.Drawing.Point(8, 48)
        Me.PictureBoxLOGOSAT.Name = "PictureBoxLOGOSAT"
        Me.PictureBoxLOGOSAT.Size = New System.Drawing.Size(200, 150)
        Me.PictureBoxLOGOSAT.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBoxLOGOSAT.TabIndex = 0
        Me.PictureBoxLOGOSAT.TabStop = False
        '
        'btLOGOSAT
        '
        Me.btLOGOSAT.Location = New System.Drawing.Point(8, 207)
        Me.btLOGOSAT.Name = "btLOGOSAT"
        Me.btLOGOSAT.Size = New System.Drawing.Size(200, 37)
        Me.btLOGOSAT.TabIndex = 1
        Me.btLOGOSAT.Text = "SELECIONA LOGO PARA O SAT"
        Me.btLOGOSAT.UseVisualStyleBackColor = True
        '
        'btSalvarLOGOComandas
        '
        Me.btSalvarLOGOComandas.Location = New System.Drawing.Point(243, 207)
        Me.btSalvarLOGOComandas.Name = "btSalvarLOGOComandas"
        Me.btSalvarLOGOComandas.Size = New System.Drawing.Size(200, 37)
        Me.btSalvarLOGOComandas.TabIndex = 2
        Me.btSalvarLOGOComandas.Text = "SALVA LOGO PARA COMANDAS"
        Me.btSalvarLOGOComandas.UseVisualStyleBackColor = True
        '
        'PictureBoxLOGOCOMANDAS
        '
        Me.PictureBoxLOGOCOMANDAS.Location = New System.Drawing.Point(243, 48)
        Me.PictureBoxLOGOCOMANDAS.Name = "PictureBoxLOGOCOMANDAS"
        Me.PictureBoxLOGOCOMANDAS.Size = New System.Drawing.Size(200, 150)
        Me.PictureBoxLOGOCOMANDAS.TabIndex = 2
        Me.PictureBoxLOGOCOMANDAS.TabStop = False
        '
        'btFechar
        '
        Me.btFechar.Image = My.Resources.Resources.close
        Me.btFechar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFechar.Location = New System.Drawing.Point(8, 294)
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(435, 40)
        Me.btFechar.TabIndex = 0
        Me.btFechar.Text = "FECHAR"
        Me.btFechar.UseVisualStyleBackColor = True
        '
        'lbltt
        '
        Me.lbltt.AutoSize = True
        Me.lbltt.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltt.Location = New System.Drawing.Point(12, 15)
        Me.lbltt.Name = "lbltt"
        Me.lbltt.Size = New System.Drawing.Size(433, 18)
        Me.lbltt.TabIndex = 5
        Me.lbltt.Text = "LOGO PARA IMPRESSÃO NO CUPOM FISCAL E COMANDAS"
        '
        'btRemoverLogo
        '
        Me.btRemoverLogo.Location = New System.Drawing.Point(8, 253)
        Me.btRemoverLogo.Name = "btRemoverLogo"
        Me.btRemoverLogo.Size = New System.Drawing.Size(435, 24)
        Me.btRemoverLogo.TabIndex = 6
        Me.btRemoverLogo.Text = "REMOVER LOGOS"
        Me.btRemoverLogo.UseVisualStyleBackColor = True
        '
        'frm_logos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(455, 342)
        Me.ControlBox = False
        Me.Controls.Add(Me.btRemoverLogo)
        Me.Controls.Add(Me.lbltt)
        Me.Controls.Add(Me.btFechar)
        Me.Controls.Add(Me.btSalvarLOGOComandas)
        Me.Controls.Add(Me.PictureBoxLOGOCOMANDAS)
        Me.Controls.Add(Me.btLOGOSAT)
        Me.Controls.Add(Me.PictureBoxLOGOSAT)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_logos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.PictureBoxLOGOSAT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxLOGOCOMANDAS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PictureBoxLOGOSAT As PictureBox
    Friend WithEvents btLOGOSAT As Button
    Friend WithEvents btSalvarLOGOComandas As Button
    Friend WithEvents PictureBoxLOGOCOMANDAS As PictureBox
    Friend WithEvents btFechar As Button
    Friend WithEvents lbltt As Label
    Friend WithEvents btRemoverLogo As Button
End Class
