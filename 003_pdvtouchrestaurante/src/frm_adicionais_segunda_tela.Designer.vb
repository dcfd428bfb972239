<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_adicionais_segunda_tela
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
        Me.panelAdicionaisDisponiveis = New System.Windows.Forms.Panel()
        Me.btFechar = New System.Windows.Forms.Button()
        Me.lblNomePrincipal = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'panelAdicionaisDisponiveis
        '
        Me.panelAdicionaisDisponiveis.Location = New System.Drawing.Point(0, 24)
        Me.panelAdicionaisDisponiveis.Name = "panelAdicionaisDisponiveis"
        Me.panelAdicionaisDisponiveis.Size = New System.Drawing.Size(819, 515)
        Me.panelAdicionaisDisponiveis.TabIndex = 0
        '
        'btFechar
        '
        Me.btFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFechar.Image = Global.pdv_touch_restaurante.My.Resources.Resources.close
        Me.btFechar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFechar.Location = New System.Drawing.Point(0, 542)
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(833, 41)
        Me.btFechar.TabIndex = 1
        Me.btFechar.Text = "FECHAR"
        Me.btFechar.UseVisualStyleBackColor = True
        '
        'lblNomePrincipal
        '
        Me.lblNomePrincipal.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblNomePrincipal.AutoSize = True
        Me.lblNomePrincipal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomePrincipal.Location = New System.Drawing.Point(298, 1)
        Me.lblNomePrincipal.Name = "lblNomePrincipal"
        Me.lblNomePrincipal.Size = New System.Drawing.Size(141, 20)
        Me.lblNomePrincipal.TabIndex = 2
        Me.lblNomePrincipal.Text = "lblNomePrincipal"
        '
        'frm_adicionais_segunda_tela
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(819, 584)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblNomePrincipal)
        Me.Controls.Add(Me.btFechar)
        Me.Controls.Add(Me.panelAdicionaisDisponiveis)
        Me.Name = "frm_adicionais_segunda_tela"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents panelAdicionaisDisponiveis As System.Windows.Forms.Panel
    Friend WithEvents btFechar As System.Windows.Forms.Button
    Friend WithEvents lblNomePrincipal As System.Windows.Forms.Label
End Class
