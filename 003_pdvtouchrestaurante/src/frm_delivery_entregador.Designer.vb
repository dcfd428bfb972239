<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_delivery_entregador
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dropEntregador = New System.Windows.Forms.ComboBox()
        Me.GroupBoxDataEmissao = New System.Windows.Forms.GroupBox()
        Me.textHoraEMISSAOATE = New System.Windows.Forms.MaskedTextBox()
        Me.textHoraEMISSAODe = New System.Windows.Forms.MaskedTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DateTimePickerEmissaoATE = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePickerEmissaoDE = New System.Windows.Forms.DateTimePicker()
        Me.btGeraRelatorio = New System.Windows.Forms.Button()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.reportDeliveryEntregador = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.btFechar = New System.Windows.Forms.Button()
        Me.btImprimirTermica = New System.Windows.Forms.Button()
        Me.GroupBoxDataEmissao.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(384, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 13)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = "Entregador"
        '
        'dropEntregador
        '
        Me.dropEntregador.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dropEntregador.FormattingEnabled = True
        Me.dropEntregador.Location = New System.Drawing.Point(387, 61)
        Me.dropEntregador.Name = "dropEntregador"
        Me.dropEntregador.Size = New System.Drawing.Size(162, 21)
        Me.dropEntregador.TabIndex = 39
        '
        'GroupBoxDataEmissao
        '
        Me.GroupBoxDataEmissao.Controls.Add(Me.textHoraEMISSAOATE)
        Me.GroupBoxDataEmissao.Controls.Add(Me.textHoraEMISSAODe)
        Me.GroupBoxDataEmissao.Controls.Add(Me.Label5)
        Me.GroupBoxDataEmissao.Controls.Add(Me.Label6)
        Me.GroupBoxDataEmissao.Controls.Add(Me.DateTimePickerEmissaoATE)
        Me.GroupBoxDataEmissao.Controls.Add(Me.DateTimePickerEmissaoDE)
        Me.GroupBoxDataEmissao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxDataEmissao.Location = New System.Drawing.Point(5, 45)
        Me.GroupBoxDataEmissao.Name = "GroupBoxDataEmissao"
        Me.GroupBoxDataEmissao.Size = New System.Drawing.Size(373, 71)
        Me.GroupBoxDataEmissao.TabIndex = 38
        Me.GroupBoxDataEmissao.TabStop = False
        Me.GroupBoxDataEmissao.Text = "Data de EMISSÃO DO PEDIDO"
        '
        'textHoraEMISSAOATE
        '
        Me.textHoraEMISSAOATE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textHoraEMISSAOATE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textHoraEMISSAOATE.Location = New System.Drawing.Point(312, 45)
        Me.textHoraEMISSAOATE.Mask = "00:00"
        Me.textHoraEMISSAOATE.Name = "textHoraEMISSAOATE"
        Me.textHoraEMISSAOATE.Size = New System.Drawing.Size(53, 20)
        Me.textHoraEMISSAOATE.TabIndex = 21
        '
        'textHoraEMISSAODe
        '
        Me.textHoraEMISSAODe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textHoraEMISSAODe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textHoraEMISSAODe.Location = New System.Drawing.Point(312, 19)
        Me.textHoraEMISSAODe.Mask = "00:00"
        Me.textHoraEMISSAODe.Name = "textHoraEMISSAODe"
        Me.textHoraEMISSAODe.Size = New System.Drawing.Size(53, 20)
        Me.textHoraEMISSAODe.TabIndex = 20
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 47)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Data Final"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Data Inicial"
        '
        'DateTimePickerEmissaoATE
        '
        Me.DateTimePickerEmissaoATE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePickerEmissaoATE.Location = New System.Drawing.Point(64, 45)
        Me.DateTimePickerEmissaoATE.Name = "DateTimePickerEmissaoATE"
        Me.DateTimePickerEmissaoATE.Size = New System.Drawing.Size(244, 20)
        Me.DateTimePickerEmissaoATE.TabIndex = 17
        '
        'DateTimePickerEmissaoDE
        '
        Me.DateTimePickerEmissaoDE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePickerEmissaoDE.Location = New System.Drawing.Point(64, 19)
        Me.DateTimePickerEmissaoDE.Name = "DateTimePickerEmissaoDE"
        Me.DateTimePickerEmissaoDE.Size = New System.Drawing.Size(244, 20)
        Me.DateTimePickerEmissaoDE.TabIndex = 16
        '
        'btGeraRelatorio
        '
        Me.btGeraRelatorio.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btGeraRelatorio.Image = My.Resources.Resources.reporting
        Me.btGeraRelatorio.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btGeraRelatorio.Location = New System.Drawing.Point(552, 34)
        Me.btGeraRelatorio.Name = "btGeraRelatorio"
        Me.btGeraRelatorio.Size = New System.Drawing.Size(91, 48)
        Me.btGeraRelatorio.TabIndex = 37
        Me.btGeraRelatorio.Text = "Ok"
        Me.btGeraRelatorio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btGeraRelatorio.UseVisualStyleBackColor = True
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.Location = New System.Drawing.Point(210, 5)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(220, 25)
        Me.lblTitulo.TabIndex = 41
        Me.lblTitulo.Text = "Deliverys por Entegador"
        '
        'reportDeliveryEntregador
        '
        Me.reportDeliveryEntregador.Location = New System.Drawing.Point(5, 122)
        Me.reportDeliveryEntregador.Name = "reportDeliveryEntregador"
        Me.reportDeliveryEntregador.Size = New System.Drawing.Size(638, 288)
        Me.reportDeliveryEntregador.TabIndex = 42
        '
        'btFechar
        '
        Me.btFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFechar.Image = My.Resources.Resources.close
        Me.btFechar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFechar.Location = New System.Drawing.Point(5, 416)
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(638, 38)
        Me.btFechar.TabIndex = 43
        Me.btFechar.Text = "Fechar"
        Me.btFechar.UseVisualStyleBackColor = True
        '
        'btImprimirTermica
        '
        Me.btImprimirTermica.Location = New System.Drawing.Point(550, 5)
        Me.btImprimirTermica.Name = "btImprimirTermica"
        Me.btImprimirTermica.Size = New System.Drawing.Size(93, 23)
        Me.btImprimirTermica.TabIndex = 44
        Me.btImprimirTermica.Text = "Imprimir Térmica"
        Me.btImprimirTermica.UseVisualStyleBackColor = True
        '
        'frm_delivery_entregador
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(650, 460)
        Me.ControlBox = False
        Me.Controls.Add(Me.btImprimirTermica)
        Me.Controls.Add(Me.btFechar)
        Me.Controls.Add(Me.reportDeliveryEntregador)
        Me.Controls.Add(Me.lblTitulo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dropEntregador)
        Me.Controls.Add(Me.GroupBoxDataEmissao)
        Me.Controls.Add(Me.btGeraRelatorio)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_delivery_entregador"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.GroupBoxDataEmissao.ResumeLayout(False)
        Me.GroupBoxDataEmissao.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As Label
    Friend WithEvents dropEntregador As ComboBox
    Friend WithEvents GroupBoxDataEmissao As GroupBox
    Friend WithEvents textHoraEMISSAOATE As MaskedTextBox
    Friend WithEvents textHoraEMISSAODe As MaskedTextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents DateTimePickerEmissaoATE As DateTimePicker
    Friend WithEvents DateTimePickerEmissaoDE As DateTimePicker
    Friend WithEvents btGeraRelatorio As Button
    Friend WithEvents lblTitulo As Label
    Friend WithEvents reportDeliveryEntregador As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents btFechar As Button
    Friend WithEvents btImprimirTermica As Button
End Class
