<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_define_banco_dados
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        dropBancoLocalOuRede = New ComboBox()
        btConfirmar = New Button()
        btFechar = New Button()
        lblTT = New Label()
        SuspendLayout()
        ' 
        ' dropBancoLocalOuRede
        ' 
        dropBancoLocalOuRede.DropDownStyle = ComboBoxStyle.DropDownList
        dropBancoLocalOuRede.FormattingEnabled = True
        dropBancoLocalOuRede.Location = New Point(55, 41)
        dropBancoLocalOuRede.Name = "dropBancoLocalOuRede"
        dropBancoLocalOuRede.Size = New Size(159, 21)
        dropBancoLocalOuRede.TabIndex = 0
        ' 
        ' btConfirmar
        ' 
        btConfirmar.Location = New Point(55, 82)
        btConfirmar.Name = "btConfirmar"
        btConfirmar.Size = New Size(159, 23)
        btConfirmar.TabIndex = 1
        btConfirmar.Text = "Confirmar"
        btConfirmar.UseVisualStyleBackColor = True
        ' 
        ' btFechar
        ' 
        btFechar.Location = New Point(55, 124)
        btFechar.Name = "btFechar"
        btFechar.Size = New Size(159, 23)
        btFechar.TabIndex = 2
        btFechar.Text = "Fechar"
        btFechar.UseVisualStyleBackColor = True
        ' 
        ' lblTT
        ' 
        lblTT.AutoSize = True
        lblTT.Location = New Point(63, 11)
        lblTT.Name = "lblTT"
        lblTT.Size = New Size(143, 13)
        lblTT.TabIndex = 3
        lblTT.Text = "Selecione o banco de dados"
        ' 
        ' frm_define_banco_dados
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(269, 170)
        ControlBox = False
        Controls.Add(lblTT)
        Controls.Add(btFechar)
        Controls.Add(btConfirmar)
        Controls.Add(dropBancoLocalOuRede)
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        Name = "frm_define_banco_dados"
        StartPosition = FormStartPosition.CenterScreen
        Text = "Definir Banco de Dados"
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents dropBancoLocalOuRede As ComboBox
    Friend WithEvents btConfirmar As Button
    Friend WithEvents btFechar As Button
    Friend WithEvents lblTT As Label
End Class
