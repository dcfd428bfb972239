<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_data_inicio_integracao_ws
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
        btOK = New System.Windows.Forms.Button()
        lblTT = New System.Windows.Forms.Label()
        textDataInicioIntegracao = New System.Windows.Forms.MaskedTextBox()
        btFechar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        ' 
        ' btOK
        ' 
        btOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        btOK.Image = My.Resources.Resources.yes
        btOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        btOK.Location = New System.Drawing.Point(215, 35)
        btOK.Name = "btOK"
        btOK.Size = New System.Drawing.Size(112, 38)
        btOK.TabIndex = 0
        btOK.Text = "Confirmar"
        btOK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        btOK.UseVisualStyleBackColor = True
        ' 
        ' lblTT
        ' 
        lblTT.AutoSize = True
        lblTT.Font = New System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        lblTT.Location = New System.Drawing.Point(6, 6)
        lblTT.Name = "lblTT"
        lblTT.Size = New System.Drawing.Size(393, 17)
        lblTT.TabIndex = 1
        lblTT.Text = "A partir de qual data a integração de estoque deve ser feita?"
        ' 
        ' textDataInicioIntegracao
        ' 
        textDataInicioIntegracao.Font = New System.Drawing.Font("Microsoft Sans Serif", 20F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        textDataInicioIntegracao.Location = New System.Drawing.Point(64, 35)
        textDataInicioIntegracao.Mask = "00/00/0000"
        textDataInicioIntegracao.Name = "textDataInicioIntegracao"
        textDataInicioIntegracao.Size = New System.Drawing.Size(145, 38)
        textDataInicioIntegracao.TabIndex = 2
        textDataInicioIntegracao.ValidatingType = GetType(Date)
        ' 
        ' btFechar
        ' 
        btFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        btFechar.Image = My.Resources.Resources.close
        btFechar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        btFechar.Location = New System.Drawing.Point(64, 87)
        btFechar.Name = "btFechar"
        btFechar.Size = New System.Drawing.Size(263, 38)
        btFechar.TabIndex = 3
        btFechar.Text = "Fechar"
        btFechar.UseVisualStyleBackColor = True
        ' 
        ' frm_data_inicio_integracao_ws
        ' 
        AutoScaleDimensions = New System.Drawing.SizeF(6F, 13F)
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        ClientSize = New System.Drawing.Size(402, 138)
        ControlBox = False
        Controls.Add(btFechar)
        Controls.Add(textDataInicioIntegracao)
        Controls.Add(lblTT)
        Controls.Add(btOK)
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_data_inicio_integracao_ws"
        StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents lblTT As Label
    Friend WithEvents textDataInicioIntegracao As MaskedTextBox
    Friend WithEvents btFechar As Button
End Class
