<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_efetua_abertura_caixa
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
        Me.textSuprimento = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btOk = New System.Windows.Forms.Button()
        Me.btFechar = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.textSenhaOperador = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.textCodigoOperador = New System.Windows.Forms.TextBox()
        Me.lblTransporte = New System.Windows.Forms.Label()
        Me.btSangria = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'textSuprimento
        '
        Me.textSuprimento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textSuprimento.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textSuprimento.Location = New System.Drawing.Point(4, 191)
        Me.textSuprimento.Name = "textSuprimento"
        Me.textSuprimento.Size = New System.Drawing.Size(306, 53)
        Me.textSuprimento.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(1, 175)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Suprimento (Troco)"
        '
        'btOk
        '
        Me.btOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btOk.Image = My.Resources.Resources.yes
        Me.btOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btOk.Location = New System.Drawing.Point(4, 249)
        Me.btOk.Name = "btOk"
        Me.btOk.Size = New System.Drawing.Size(100, 54)
        Me.btOk.TabIndex = 4
        Me.btOk.Text = "OK"
        Me.btOk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btOk.UseVisualStyleBackColor = True
        '
        'btFechar
        '
        Me.btFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFechar.Image = My.Resources.Resources.close
        Me.btFechar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFechar.Location = New System.Drawing.Point(211, 249)
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(100, 53)
        Me.btFechar.TabIndex = 5
        Me.btFechar.Text = "Fechar"
        Me.btFechar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btFechar.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Senha do Operador"
        '
        'textSenhaOperador
        '
        Me.textSenhaOperador.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textSenhaOperador.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textSenhaOperador.Location = New System.Drawing.Point(6, 99)
        Me.textSenhaOperador.Name = "textSenhaOperador"
        Me.textSenhaOperador.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.textSenhaOperador.Size = New System.Drawing.Size(306, 53)
        Me.textSenhaOperador.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(102, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Código do Operador"
        '
        'textCodigoOperador
        '
        Me.textCodigoOperador.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textCodigoOperador.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textCodigoOperador.Location = New System.Drawing.Point(6, 27)
        Me.textCodigoOperador.Name = "textCodigoOperador"
        Me.textCodigoOperador.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.textCodigoOperador.Size = New System.Drawing.Size(306, 53)
        Me.textCodigoOperador.TabIndex = 0
        '
        'lblTransporte
        '
        Me.lblTransporte.AutoSize = True
        Me.lblTransporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTransporte.Location = New System.Drawing.Point(104, 155)
        Me.lblTransporte.Name = "lblTransporte"
        Me.lblTransporte.Size = New System.Drawing.Size(116, 22)
        Me.lblTransporte.TabIndex = 8
        Me.lblTransporte.Text = "lblTransporte"
        '
        'btSangria
        '
        Me.btSangria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btSangria.Location = New System.Drawing.Point(128, 250)
        Me.btSangria.Name = "btSangria"
        Me.btSangria.Size = New System.Drawing.Size(58, 52)
        Me.btSangria.TabIndex = 6
        Me.btSangria.Text = "Sangria"
        Me.btSangria.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btSangria.UseVisualStyleBackColor = True
        '
        'frm_efetua_abertura_caixa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(317, 307)
        Me.ControlBox = False
        Me.Controls.Add(Me.btSangria)
        Me.Controls.Add(Me.lblTransporte)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.textCodigoOperador)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.textSenhaOperador)
        Me.Controls.Add(Me.btFechar)
        Me.Controls.Add(Me.btOk)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.textSuprimento)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_efetua_abertura_caixa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EFETUA ABERTURA"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents textSuprimento As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents btOk As Button
    Friend WithEvents btFechar As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents textSenhaOperador As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents textCodigoOperador As TextBox
    Friend WithEvents lblTransporte As Label
    Friend WithEvents btSangria As Button
End Class
