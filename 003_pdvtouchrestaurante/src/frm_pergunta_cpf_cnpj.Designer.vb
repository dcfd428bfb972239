<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_pergunta_cpf_cnpj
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.textCPFouCNPJ = New System.Windows.Forms.TextBox()
        Me.btNao = New System.Windows.Forms.Button()
        Me.btSim = New System.Windows.Forms.Button()
        Me.btNumero1 = New System.Windows.Forms.Button()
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
        Me.panelNumeros = New System.Windows.Forms.Panel()
        Me.panelNumeros.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 48)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(341, 29)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Digite o CPF abaixo (opcional)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 3)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(374, 32)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "CUPOM FISCAL COM CPF?"
        '
        'textCPFouCNPJ
        '
        Me.textCPFouCNPJ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textCPFouCNPJ.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textCPFouCNPJ.Location = New System.Drawing.Point(23, 83)
        Me.textCPFouCNPJ.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.textCPFouCNPJ.Name = "textCPFouCNPJ"
        Me.textCPFouCNPJ.Size = New System.Drawing.Size(334, 41)
        Me.textCPFouCNPJ.TabIndex = 0
        '
        'btNao
        '
        Me.btNao.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNao.Image = My.Resources.Resources.close
        Me.btNao.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btNao.Location = New System.Drawing.Point(203, 132)
        Me.btNao.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btNao.Name = "btNao"
        Me.btNao.Size = New System.Drawing.Size(153, 88)
        Me.btNao.TabIndex = 2
        Me.btNao.Text = "NÃO"
        Me.btNao.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btNao.UseVisualStyleBackColor = True
        '
        'btSim
        '
        Me.btSim.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btSim.Image = My.Resources.Resources.yes
        Me.btSim.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btSim.Location = New System.Drawing.Point(24, 132)
        Me.btSim.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btSim.Name = "btSim"
        Me.btSim.Size = New System.Drawing.Size(129, 88)
        Me.btSim.TabIndex = 1
        Me.btSim.Text = "SIM"
        Me.btSim.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btSim.UseVisualStyleBackColor = True
        '
        'btNumero1
        '
        Me.btNumero1.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNumero1.Location = New System.Drawing.Point(4, 9)
        Me.btNumero1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btNumero1.Name = "btNumero1"
        Me.btNumero1.Size = New System.Drawing.Size(106, 85)
        Me.btNumero1.TabIndex = 3
        Me.btNumero1.Text = "1"
        Me.btNumero1.UseVisualStyleBackColor = True
        '
        'btNumero3
        '
        Me.btNumero3.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNumero3.Location = New System.Drawing.Point(228, 9)
        Me.btNumero3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btNumero3.Name = "btNumero3"
        Me.btNumero3.Size = New System.Drawing.Size(106, 85)
        Me.btNumero3.TabIndex = 5
        Me.btNumero3.Text = "3"
        Me.btNumero3.UseVisualStyleBackColor = True
        '
        'btLimpar
        '
        Me.btLimpar.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimpar.Location = New System.Drawing.Point(228, 291)
        Me.btLimpar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btLimpar.Name = "btLimpar"
        Me.btLimpar.Size = New System.Drawing.Size(106, 85)
        Me.btLimpar.TabIndex = 13
        Me.btLimpar.Text = "X"
        Me.btLimpar.UseVisualStyleBackColor = True
        '
        'btNumero2
        '
        Me.btNumero2.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNumero2.Location = New System.Drawing.Point(116, 9)
        Me.btNumero2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btNumero2.Name = "btNumero2"
        Me.btNumero2.Size = New System.Drawing.Size(106, 85)
        Me.btNumero2.TabIndex = 4
        Me.btNumero2.Text = "2"
        Me.btNumero2.UseVisualStyleBackColor = True
        '
        'btNumero0
        '
        Me.btNumero0.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNumero0.Location = New System.Drawing.Point(4, 291)
        Me.btNumero0.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btNumero0.Name = "btNumero0"
        Me.btNumero0.Size = New System.Drawing.Size(106, 85)
        Me.btNumero0.TabIndex = 12
        Me.btNumero0.Text = "0"
        Me.btNumero0.UseVisualStyleBackColor = True
        '
        'btNumero4
        '
        Me.btNumero4.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNumero4.Location = New System.Drawing.Point(4, 103)
        Me.btNumero4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btNumero4.Name = "btNumero4"
        Me.btNumero4.Size = New System.Drawing.Size(106, 85)
        Me.btNumero4.TabIndex = 6
        Me.btNumero4.Text = "4"
        Me.btNumero4.UseVisualStyleBackColor = True
        '
        'btNumero9
        '
        Me.btNumero9.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNumero9.Location = New System.Drawing.Point(228, 197)
        Me.btNumero9.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btNumero9.Name = "btNumero9"
        Me.btNumero9.Size = New System.Drawing.Size(106, 85)
        Me.btNumero9.TabIndex = 11
        Me.btNumero9.Text = "9"
        Me.btNumero9.UseVisualStyleBackColor = True
        '
        'btNumero6
        '
        Me.btNumero6.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNumero6.Location = New System.Drawing.Point(228, 103)
        Me.btNumero6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btNumero6.Name = "btNumero6"
        Me.btNumero6.Size = New System.Drawing.Size(106, 85)
        Me.btNumero6.TabIndex = 8
        Me.btNumero6.Text = "6"
        Me.btNumero6.UseVisualStyleBackColor = True
        '
        'btNumero8
        '
        Me.btNumero8.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNumero8.Location = New System.Drawing.Point(116, 197)
        Me.btNumero8.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btNumero8.Name = "btNumero8"
        Me.btNumero8.Size = New System.Drawing.Size(106, 85)
        Me.btNumero8.TabIndex = 10
        Me.btNumero8.Text = "8"
        Me.btNumero8.UseVisualStyleBackColor = True
        '
        'btNumero5
        '
        Me.btNumero5.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNumero5.Location = New System.Drawing.Point(116, 103)
        Me.btNumero5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btNumero5.Name = "btNumero5"
        Me.btNumero5.Size = New System.Drawing.Size(106, 85)
        Me.btNumero5.TabIndex = 7
        Me.btNumero5.Text = "5"
        Me.btNumero5.UseVisualStyleBackColor = True
        '
        'btNumero7
        '
        Me.btNumero7.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNumero7.Location = New System.Drawing.Point(4, 197)
        Me.btNumero7.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btNumero7.Name = "btNumero7"
        Me.btNumero7.Size = New System.Drawing.Size(106, 85)
        Me.btNumero7.TabIndex = 9
        Me.btNumero7.Text = "7"
        Me.btNumero7.UseVisualStyleBackColor = True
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
        Me.panelNumeros.Location = New System.Drawing.Point(19, 235)
        Me.panelNumeros.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.panelNumeros.Name = "panelNumeros"
        Me.panelNumeros.Size = New System.Drawing.Size(342, 383)
        Me.panelNumeros.TabIndex = 54
        '
        'frm_pergunta_cpf_cnpj
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(383, 629)
        Me.ControlBox = False
        Me.Controls.Add(Me.panelNumeros)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.textCPFouCNPJ)
        Me.Controls.Add(Me.btNao)
        Me.Controls.Add(Me.btSim)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frm_pergunta_cpf_cnpj"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "NFP"
        Me.panelNumeros.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btNao As System.Windows.Forms.Button
    Friend WithEvents btSim As System.Windows.Forms.Button
    Public WithEvents textCPFouCNPJ As TextBox
    Friend WithEvents btNumero1 As Button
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
    Friend WithEvents panelNumeros As Panel
End Class
