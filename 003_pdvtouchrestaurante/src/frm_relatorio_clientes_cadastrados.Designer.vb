<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_relatorio_clientes_cadastrados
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
        Me.btFechar = New System.Windows.Forms.Button()
        Me.btGeraRelatorio = New System.Windows.Forms.Button()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.ReportViewerClientesCadastrados = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.SuspendLayout()
        '
        'btFechar
        '
        Me.btFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFechar.Image = Global.pdv_touch_restaurante.My.Resources.Resources.close
        Me.btFechar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFechar.Location = New System.Drawing.Point(9, 414)
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(727, 48)
        Me.btFechar.TabIndex = 26
        Me.btFechar.Text = "Fechar"
        Me.btFechar.UseVisualStyleBackColor = True
        '
        'btGeraRelatorio
        '
        Me.btGeraRelatorio.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btGeraRelatorio.Image = Global.pdv_touch_restaurante.My.Resources.Resources.reporting
        Me.btGeraRelatorio.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btGeraRelatorio.Location = New System.Drawing.Point(645, 9)
        Me.btGeraRelatorio.Name = "btGeraRelatorio"
        Me.btGeraRelatorio.Size = New System.Drawing.Size(91, 49)
        Me.btGeraRelatorio.TabIndex = 25
        Me.btGeraRelatorio.Text = "Ok"
        Me.btGeraRelatorio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btGeraRelatorio.UseVisualStyleBackColor = True
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.Location = New System.Drawing.Point(199, 9)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(308, 25)
        Me.lblTitulo.TabIndex = 24
        Me.lblTitulo.Text = "Relatório de Clientes Cadastrados"
        '
        'ReportViewerClientesCadastrados
        '
        Me.ReportViewerClientesCadastrados.Location = New System.Drawing.Point(9, 65)
        Me.ReportViewerClientesCadastrados.Name = "ReportViewerClientesCadastrados"
        Me.ReportViewerClientesCadastrados.Size = New System.Drawing.Size(727, 343)
        Me.ReportViewerClientesCadastrados.TabIndex = 23
        '
        'frm_relatorio_clientes_cadastrados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(744, 466)
        Me.ControlBox = False
        Me.Controls.Add(Me.btFechar)
        Me.Controls.Add(Me.btGeraRelatorio)
        Me.Controls.Add(Me.lblTitulo)
        Me.Controls.Add(Me.ReportViewerClientesCadastrados)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_relatorio_clientes_cadastrados"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btFechar As Button
    Friend WithEvents btGeraRelatorio As Button
    Friend WithEvents lblTitulo As Label
    Private WithEvents ReportViewerClientesCadastrados As Microsoft.Reporting.WinForms.ReportViewer
End Class
