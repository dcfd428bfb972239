<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_pede_senha_gerente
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
        Me.btOk = New System.Windows.Forms.Button()
        Me.textSenhaGerente = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btFechar = New System.Windows.Forms.Button()
        Me.panelNumeros = New System.Windows.Forms.Panel()
        Me.btNumero1 = New System.Windows.Forms.Button()
        Me.btNumero7 = New System.Windows.Forms.Button()
        Me.btNumero3 = New System.Windows.Forms.Button()
        Me.btNumero5 = New System.Windows.Forms.Button()
        Me.btLimpar = New System.Windows.Forms.Button()
        Me.btNumero8 = New System.Windows.Forms.Button()
        Me.btNumero2 = New System.Windows.Forms.Button()
        Me.btNumero6 = New System.Windows.Forms.Button()
        Me.btNumero0 = New System.Windows.Forms.Button()
        Me.btNumero9 = New System.Windows.Forms.Button()
        Me.btNumero4 = New System.Windows.Forms.Button()
        Me.panelNumeros.SuspendLayout()
        Me.SuspendLayout()
        '
        'btOk
        '
        Me.btOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btOk.Image = My.Resources.Resources.yes
        Me.btOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btOk.Location = New System.Drawing.Point(6, 66)
        Me.btOk.Name = "btOk"
        Me.btOk.Size = New System.Drawing.Size(91, 59)
        Me.btOk.TabIndex = 3
        Me.btOk.Text = "OK"
        Me.btOk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btOk.UseVisualStyleBackColor = True
        '
        'textSenhaGerente
        '
        Me.textSenhaGerente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textSenhaGerente.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textSenhaGerente.Location = New System.Drawing.Point(6, 25)
        Me.textSenhaGerente.MaxLength = 14
        Me.textSenhaGerente.Name = "textSenhaGerente"
        Me.textSenhaGerente.Size = New System.Drawing.Size(223, 38)
        Me.textSenhaGerente.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, -2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 25)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Senha"
        '
        'btFechar
        '
        Me.btFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFechar.Image = My.Resources.Resources.close
        Me.btFechar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFechar.Location = New System.Drawing.Point(139, 66)
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(90, 59)
        Me.btFechar.TabIndex = 4
        Me.btFechar.Text = "Fechar"
        Me.btFechar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btFechar.UseVisualStyleBackColor = True
        '
        'panelNumeros
        '
        Me.panelNumeros.Controls.Add(Me.btNumero1)
        Me.panelNumeros.Controls.Add(Me.btNumero7)
        Me.panelNumeros.Controls.Add(Me.btNumero3)
        Me.panelNumeros.Controls.Add(Me.btNumero5)
        Me.panelNumeros.Controls.Add(Me.btLimpar)
        Me.panelNumeros.Controls.Add(Me.btNumero8)
        Me.panelNumeros.Controls.Add(Me.btNumero2)
        Me.panelNumeros.Controls.Add(Me.btNumero6)
        Me.panelNumeros.Controls.Add(Me.btNumero0)
        Me.panelNumeros.Controls.Add(Me.btNumero9)
        Me.panelNumeros.Controls.Add(Me.btNumero4)
        Me.panelNumeros.Location = New System.Drawing.Point(3, 155)
        Me.panelNumeros.Name = "panelNumeros"
        Me.panelNumeros.Size = New System.Drawing.Size(228, 249)
        Me.panelNumeros.TabIndex = 55
        '
        'btNumero1
        '
        Me.btNumero1.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNumero1.Location = New System.Drawing.Point(3, 6)
        Me.btNumero1.Name = "btNumero1"
        Me.btNumero1.Size = New System.Drawing.Size(71, 55)
        Me.btNumero1.TabIndex = 5
        Me.btNumero1.Text = "1"
        Me.btNumero1.UseVisualStyleBackColor = True
        '
        'btNumero7
        '
        Me.btNumero7.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNumero7.Location = New System.Drawing.Point(3, 128)
        Me.btNumero7.Name = "btNumero7"
        Me.btNumero7.Size = New System.Drawing.Size(71, 55)
        Me.btNumero7.TabIndex = 11
        Me.btNumero7.Text = "7"
        Me.btNumero7.UseVisualStyleBackColor = True
        '
        'btNumero3
        '
        Me.btNumero3.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNumero3.Location = New System.Drawing.Point(152, 6)
        Me.btNumero3.Name = "btNumero3"
        Me.btNumero3.Size = New System.Drawing.Size(71, 55)
        Me.btNumero3.TabIndex = 7
        Me.btNumero3.Text = "3"
        Me.btNumero3.UseVisualStyleBackColor = True
        '
        'btNumero5
        '
        Me.btNumero5.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNumero5.Location = New System.Drawing.Point(77, 67)
        Me.btNumero5.Name = "btNumero5"
        Me.btNumero5.Size = New System.Drawing.Size(71, 55)
        Me.btNumero5.TabIndex = 9
        Me.btNumero5.Text = "5"
        Me.btNumero5.UseVisualStyleBackColor = True
        '
        'btLimpar
        '
        Me.btLimpar.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimpar.Location = New System.Drawing.Point(152, 189)
        Me.btLimpar.Name = "btLimpar"
        Me.btLimpar.Size = New System.Drawing.Size(71, 55)
        Me.btLimpar.TabIndex = 15
        Me.btLimpar.Text = "X"
        Me.btLimpar.UseVisualStyleBackColor = True
        '
        'btNumero8
        '
        Me.btNumero8.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNumero8.Location = New System.Drawing.Point(77, 128)
        Me.btNumero8.Name = "btNumero8"
        Me.btNumero8.Size = New System.Drawing.Size(71, 55)
        Me.btNumero8.TabIndex = 12
        Me.btNumero8.Text = "8"
        Me.btNumero8.UseVisualStyleBackColor = True
        '
        'btNumero2
        '
        Me.btNumero2.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNumero2.Location = New System.Drawing.Point(77, 6)
        Me.btNumero2.Name = "btNumero2"
        Me.btNumero2.Size = New System.Drawing.Size(71, 55)
        Me.btNumero2.TabIndex = 6
        Me.btNumero2.Text = "2"
        Me.btNumero2.UseVisualStyleBackColor = True
        '
        'btNumero6
        '
        Me.btNumero6.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNumero6.Location = New System.Drawing.Point(152, 67)
        Me.btNumero6.Name = "btNumero6"
        Me.btNumero6.Size = New System.Drawing.Size(71, 55)
        Me.btNumero6.TabIndex = 10
        Me.btNumero6.Text = "6"
        Me.btNumero6.UseVisualStyleBackColor = True
        '
        'btNumero0
        '
        Me.btNumero0.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNumero0.Location = New System.Drawing.Point(3, 189)
        Me.btNumero0.Name = "btNumero0"
        Me.btNumero0.Size = New System.Drawing.Size(71, 55)
        Me.btNumero0.TabIndex = 14
        Me.btNumero0.Text = "0"
        Me.btNumero0.UseVisualStyleBackColor = True
        '
        'btNumero9
        '
        Me.btNumero9.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNumero9.Location = New System.Drawing.Point(152, 128)
        Me.btNumero9.Name = "btNumero9"
        Me.btNumero9.Size = New System.Drawing.Size(71, 55)
        Me.btNumero9.TabIndex = 13
        Me.btNumero9.Text = "9"
        Me.btNumero9.UseVisualStyleBackColor = True
        '
        'btNumero4
        '
        Me.btNumero4.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNumero4.Location = New System.Drawing.Point(3, 67)
        Me.btNumero4.Name = "btNumero4"
        Me.btNumero4.Size = New System.Drawing.Size(71, 55)
        Me.btNumero4.TabIndex = 8
        Me.btNumero4.Text = "4"
        Me.btNumero4.UseVisualStyleBackColor = True
        '
        'frm_pede_senha_gerente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(236, 406)
        Me.ControlBox = False
        Me.Controls.Add(Me.panelNumeros)
        Me.Controls.Add(Me.btFechar)
        Me.Controls.Add(Me.btOk)
        Me.Controls.Add(Me.textSenhaGerente)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_pede_senha_gerente"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.panelNumeros.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btFechar As Button
    Friend WithEvents btOk As Button
    Friend WithEvents textSenhaGerente As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents panelNumeros As Panel
    Friend WithEvents btNumero1 As Button
    Friend WithEvents btNumero7 As Button
    Friend WithEvents btNumero3 As Button
    Friend WithEvents btNumero5 As Button
    Friend WithEvents btLimpar As Button
    Friend WithEvents btNumero8 As Button
    Friend WithEvents btNumero2 As Button
    Friend WithEvents btNumero6 As Button
    Friend WithEvents btNumero0 As Button
    Friend WithEvents btNumero9 As Button
    Friend WithEvents btNumero4 As Button
End Class
