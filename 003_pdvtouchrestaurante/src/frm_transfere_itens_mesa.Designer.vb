<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_transfere_itens_mesa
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.textNumeroMesaComanda = New System.Windows.Forms.TextBox()
        Me.btFechar = New System.Windows.Forms.Button()
        Me.btConfirmar = New System.Windows.Forms.Button()
        Me.textMotivo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(499, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Número da Mesa/Comanda para Onde será Transferido"
        '
        'textNumeroMesaComanda
        '
        Me.textNumeroMesaComanda.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textNumeroMesaComanda.Location = New System.Drawing.Point(197, 75)
        Me.textNumeroMesaComanda.Name = "textNumeroMesaComanda"
        Me.textNumeroMesaComanda.Size = New System.Drawing.Size(100, 45)
        Me.textNumeroMesaComanda.TabIndex = 0
        Me.textNumeroMesaComanda.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btFechar
        '
        Me.btFechar.Image = My.Resources.Resources.close
        Me.btFechar.Location = New System.Drawing.Point(401, 221)
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(100, 45)
        Me.btFechar.TabIndex = 3
        Me.btFechar.UseVisualStyleBackColor = True
        '
        'btConfirmar
        '
        Me.btConfirmar.Image = My.Resources.Resources.yes
        Me.btConfirmar.Location = New System.Drawing.Point(11, 220)
        Me.btConfirmar.Name = "btConfirmar"
        Me.btConfirmar.Size = New System.Drawing.Size(100, 45)
        Me.btConfirmar.TabIndex = 2
        Me.btConfirmar.UseVisualStyleBackColor = True
        '
        'textMotivo
        '
        Me.textMotivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textMotivo.Location = New System.Drawing.Point(134, 153)
        Me.textMotivo.MaxLength = 50
        Me.textMotivo.Name = "textMotivo"
        Me.textMotivo.Size = New System.Drawing.Size(239, 45)
        Me.textMotivo.TabIndex = 1
        Me.textMotivo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(130, 128)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(251, 20)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Motivo da Transferência (opcional)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(158, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(200, 25)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "TRANSFERIR ITENS"
        '
        'frm_transfere_itens_mesa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(510, 267)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.textMotivo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btFechar)
        Me.Controls.Add(Me.textNumeroMesaComanda)
        Me.Controls.Add(Me.btConfirmar)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_transfere_itens_mesa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents btConfirmar As Button
    Friend WithEvents textNumeroMesaComanda As TextBox
    Friend WithEvents btFechar As Button
    Friend WithEvents textMotivo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
