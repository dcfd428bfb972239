<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_altera_preco_touch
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
        Me.textPrecoTouch = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btOk = New System.Windows.Forms.Button()
        Me.btNumero1 = New System.Windows.Forms.Button()
        Me.btVirgula = New System.Windows.Forms.Button()
        Me.btNumero3 = New System.Windows.Forms.Button()
        Me.btLimpar = New System.Windows.Forms.Button()
        Me.btNumero2 = New System.Windows.Forms.Button()
        Me.btNumero0 = New System.Windows.Forms.Button()
        Me.btNumero4 = New System.Windows.Forms.Button()
        Me.btNumero9 = New System.Windows.Forms.Button()
        Me.btNumero6 = New System.Windows.Forms.Button()
        Me.btNumero8 = New System.Windows.Forms.Button()
        Me.btNumero5 = New System.Windows.Forms.Button()
        Me.btNumero7 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'textPrecoTouch
        '
        Me.textPrecoTouch.Font = New System.Drawing.Font("Microsoft Sans Serif", 40.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textPrecoTouch.Location = New System.Drawing.Point(11, 40)
        Me.textPrecoTouch.Name = "textPrecoTouch"
        Me.textPrecoTouch.Size = New System.Drawing.Size(220, 68)
        Me.textPrecoTouch.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 25)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Preço"
        '
        'btOk
        '
        Me.btOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btOk.Image = Global.pdv_touch_restaurante.My.Resources.Resources.select_product
        Me.btOk.Location = New System.Drawing.Point(11, 358)
        Me.btOk.Name = "btOk"
        Me.btOk.Size = New System.Drawing.Size(220, 39)
        Me.btOk.TabIndex = 3
        Me.btOk.UseVisualStyleBackColor = True
        '
        'btNumero1
        '
        Me.btNumero1.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNumero1.Location = New System.Drawing.Point(11, 114)
        Me.btNumero1.Name = "btNumero1"
        Me.btNumero1.Size = New System.Drawing.Size(71, 55)
        Me.btNumero1.TabIndex = 31
        Me.btNumero1.Text = "1"
        Me.btNumero1.UseVisualStyleBackColor = True
        '
        'btVirgula
        '
        Me.btVirgula.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btVirgula.Location = New System.Drawing.Point(85, 297)
        Me.btVirgula.Name = "btVirgula"
        Me.btVirgula.Size = New System.Drawing.Size(71, 55)
        Me.btVirgula.TabIndex = 43
        Me.btVirgula.Text = ","
        Me.btVirgula.UseVisualStyleBackColor = True
        '
        'btNumero3
        '
        Me.btNumero3.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNumero3.Location = New System.Drawing.Point(160, 114)
        Me.btNumero3.Name = "btNumero3"
        Me.btNumero3.Size = New System.Drawing.Size(71, 55)
        Me.btNumero3.TabIndex = 33
        Me.btNumero3.Text = "3"
        Me.btNumero3.UseVisualStyleBackColor = True
        '
        'btLimpar
        '
        Me.btLimpar.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimpar.Location = New System.Drawing.Point(160, 297)
        Me.btLimpar.Name = "btLimpar"
        Me.btLimpar.Size = New System.Drawing.Size(71, 55)
        Me.btLimpar.TabIndex = 42
        Me.btLimpar.Text = "X"
        Me.btLimpar.UseVisualStyleBackColor = True
        '
        'btNumero2
        '
        Me.btNumero2.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNumero2.Location = New System.Drawing.Point(85, 114)
        Me.btNumero2.Name = "btNumero2"
        Me.btNumero2.Size = New System.Drawing.Size(71, 55)
        Me.btNumero2.TabIndex = 34
        Me.btNumero2.Text = "2"
        Me.btNumero2.UseVisualStyleBackColor = True
        '
        'btNumero0
        '
        Me.btNumero0.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNumero0.Location = New System.Drawing.Point(11, 297)
        Me.btNumero0.Name = "btNumero0"
        Me.btNumero0.Size = New System.Drawing.Size(71, 55)
        Me.btNumero0.TabIndex = 41
        Me.btNumero0.Text = "0"
        Me.btNumero0.UseVisualStyleBackColor = True
        '
        'btNumero4
        '
        Me.btNumero4.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNumero4.Location = New System.Drawing.Point(11, 175)
        Me.btNumero4.Name = "btNumero4"
        Me.btNumero4.Size = New System.Drawing.Size(71, 55)
        Me.btNumero4.TabIndex = 35
        Me.btNumero4.Text = "4"
        Me.btNumero4.UseVisualStyleBackColor = True
        '
        'btNumero9
        '
        Me.btNumero9.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNumero9.Location = New System.Drawing.Point(160, 236)
        Me.btNumero9.Name = "btNumero9"
        Me.btNumero9.Size = New System.Drawing.Size(71, 55)
        Me.btNumero9.TabIndex = 40
        Me.btNumero9.Text = "9"
        Me.btNumero9.UseVisualStyleBackColor = True
        '
        'btNumero6
        '
        Me.btNumero6.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNumero6.Location = New System.Drawing.Point(160, 175)
        Me.btNumero6.Name = "btNumero6"
        Me.btNumero6.Size = New System.Drawing.Size(71, 55)
        Me.btNumero6.TabIndex = 36
        Me.btNumero6.Text = "6"
        Me.btNumero6.UseVisualStyleBackColor = True
        '
        'btNumero8
        '
        Me.btNumero8.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNumero8.Location = New System.Drawing.Point(85, 236)
        Me.btNumero8.Name = "btNumero8"
        Me.btNumero8.Size = New System.Drawing.Size(71, 55)
        Me.btNumero8.TabIndex = 39
        Me.btNumero8.Text = "8"
        Me.btNumero8.UseVisualStyleBackColor = True
        '
        'btNumero5
        '
        Me.btNumero5.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNumero5.Location = New System.Drawing.Point(85, 175)
        Me.btNumero5.Name = "btNumero5"
        Me.btNumero5.Size = New System.Drawing.Size(71, 55)
        Me.btNumero5.TabIndex = 37
        Me.btNumero5.Text = "5"
        Me.btNumero5.UseVisualStyleBackColor = True
        '
        'btNumero7
        '
        Me.btNumero7.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNumero7.Location = New System.Drawing.Point(11, 236)
        Me.btNumero7.Name = "btNumero7"
        Me.btNumero7.Size = New System.Drawing.Size(71, 55)
        Me.btNumero7.TabIndex = 38
        Me.btNumero7.Text = "7"
        Me.btNumero7.UseVisualStyleBackColor = True
        '
        'frm_altera_preco_touch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(241, 404)
        Me.ControlBox = False
        Me.Controls.Add(Me.btNumero1)
        Me.Controls.Add(Me.btVirgula)
        Me.Controls.Add(Me.btNumero3)
        Me.Controls.Add(Me.btOk)
        Me.Controls.Add(Me.btLimpar)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btNumero2)
        Me.Controls.Add(Me.textPrecoTouch)
        Me.Controls.Add(Me.btNumero0)
        Me.Controls.Add(Me.btNumero7)
        Me.Controls.Add(Me.btNumero4)
        Me.Controls.Add(Me.btNumero5)
        Me.Controls.Add(Me.btNumero9)
        Me.Controls.Add(Me.btNumero8)
        Me.Controls.Add(Me.btNumero6)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(10, 0)
        Me.Name = "frm_altera_preco_touch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents btOk As Button
    Public WithEvents textPrecoTouch As TextBox
    Friend WithEvents btNumero1 As Button
    Friend WithEvents btVirgula As Button
    Friend WithEvents btNumero3 As Button
    Friend WithEvents btLimpar As Button
    Friend WithEvents btNumero2 As Button
    Friend WithEvents btNumero0 As Button
    Friend WithEvents btNumero4 As Button
    Friend WithEvents btNumero9 As Button
    Friend WithEvents btNumero6 As Button
    Friend WithEvents btNumero8 As Button
    Friend WithEvents btNumero5 As Button
    Friend WithEvents btNumero7 As Button
End Class
