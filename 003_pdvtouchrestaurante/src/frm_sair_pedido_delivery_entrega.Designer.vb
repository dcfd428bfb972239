<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_sair_pedido_delivery_entrega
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
        Me.dropEntregadores = New System.Windows.Forms.ComboBox()
        Me.btConfirmar = New System.Windows.Forms.Button()
        Me.btFechar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.panelPedidosSelecionados = New System.Windows.Forms.Panel()
        Me.lblPedidosSelecionados = New System.Windows.Forms.Label()
        Me.panelPedidosSelecionados.SuspendLayout()
        Me.SuspendLayout()
        '
        'dropEntregadores
        '
        Me.dropEntregadores.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dropEntregadores.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dropEntregadores.FormattingEnabled = True
        Me.dropEntregadores.Location = New System.Drawing.Point(5, 44)
        Me.dropEntregadores.Name = "dropEntregadores"
        Me.dropEntregadores.Size = New System.Drawing.Size(384, 39)
        Me.dropEntregadores.TabIndex = 0
        '
        'btConfirmar
        '
        Me.btConfirmar.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btConfirmar.Image = Global.pdv_touch_restaurante.My.Resources.Resources.yes
        Me.btConfirmar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btConfirmar.Location = New System.Drawing.Point(5, 160)
        Me.btConfirmar.Name = "btConfirmar"
        Me.btConfirmar.Size = New System.Drawing.Size(384, 43)
        Me.btConfirmar.TabIndex = 1
        Me.btConfirmar.Text = "Confirmar"
        Me.btConfirmar.UseVisualStyleBackColor = True
        '
        'btFechar
        '
        Me.btFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFechar.Image = Global.pdv_touch_restaurante.My.Resources.Resources.close
        Me.btFechar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFechar.Location = New System.Drawing.Point(5, 209)
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(384, 43)
        Me.btFechar.TabIndex = 2
        Me.btFechar.Text = "Fechar"
        Me.btFechar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(347, 25)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Registrar saida do pedido para entrega"
        '
        'panelPedidosSelecionados
        '
        Me.panelPedidosSelecionados.AutoScroll = True
        Me.panelPedidosSelecionados.Controls.Add(Me.lblPedidosSelecionados)
        Me.panelPedidosSelecionados.Location = New System.Drawing.Point(5, 89)
        Me.panelPedidosSelecionados.Name = "panelPedidosSelecionados"
        Me.panelPedidosSelecionados.Size = New System.Drawing.Size(384, 65)
        Me.panelPedidosSelecionados.TabIndex = 4
        '
        'lblPedidosSelecionados
        '
        Me.lblPedidosSelecionados.AutoSize = True
        Me.lblPedidosSelecionados.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPedidosSelecionados.Location = New System.Drawing.Point(4, 4)
        Me.lblPedidosSelecionados.Name = "lblPedidosSelecionados"
        Me.lblPedidosSelecionados.Size = New System.Drawing.Size(221, 25)
        Me.lblPedidosSelecionados.TabIndex = 0
        Me.lblPedidosSelecionados.Text = "lblPedidosSelecionados"
        '
        'frm_sair_pedido_delivery_entrega
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(397, 261)
        Me.ControlBox = False
        Me.Controls.Add(Me.panelPedidosSelecionados)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btFechar)
        Me.Controls.Add(Me.btConfirmar)
        Me.Controls.Add(Me.dropEntregadores)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_sair_pedido_delivery_entrega"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Confirmar saida de entrega"
        Me.panelPedidosSelecionados.ResumeLayout(False)
        Me.panelPedidosSelecionados.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dropEntregadores As System.Windows.Forms.ComboBox
    Friend WithEvents btConfirmar As System.Windows.Forms.Button
    Friend WithEvents btFechar As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents panelPedidosSelecionados As System.Windows.Forms.Panel
    Friend WithEvents lblPedidosSelecionados As System.Windows.Forms.Label
End Class
