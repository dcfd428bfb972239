<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_descricao_adicional_item
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.textDescricao = New System.Windows.Forms.TextBox()
        Me.btAdicional = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'textDescricao
        '
        Me.textDescricao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textDescricao.Location = New System.Drawing.Point(6, 8)
        Me.textDescricao.Multiline = True
        Me.textDescricao.Name = "textDescricao"
        Me.textDescricao.Size = New System.Drawing.Size(298, 81)
        Me.textDescricao.TabIndex = 0
        '
        'btAdicional
        '
        Me.btAdicional.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btAdicional.Image = My.Resources.Resources.yes
        Me.btAdicional.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btAdicional.Location = New System.Drawing.Point(310, 8)
        Me.btAdicional.Name = "btAdicional"
        Me.btAdicional.Size = New System.Drawing.Size(91, 81)
        Me.btAdicional.TabIndex = 1
        Me.btAdicional.Text = "OK"
        Me.btAdicional.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btAdicional.UseVisualStyleBackColor = True
        '
        'frm_descricao_adicional_item
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(406, 96)
        Me.ControlBox = False
        Me.Controls.Add(Me.btAdicional)
        Me.Controls.Add(Me.textDescricao)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "frm_descricao_adicional_item"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Descrição Adicional"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btAdicional As Button
    Public WithEvents textDescricao As TextBox
End Class
