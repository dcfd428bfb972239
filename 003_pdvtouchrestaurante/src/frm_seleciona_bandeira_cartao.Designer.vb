<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_seleciona_bandeira_cartao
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
        Me.DataSetListaCuponsFiscaisEmitidos1 = New pdv_touch_restaurante.DataSetListaCuponsFiscaisEmitidos()
        Me.panelBandeiras = New System.Windows.Forms.Panel()
        Me.btFechar = New System.Windows.Forms.Button()
        CType(Me.DataSetListaCuponsFiscaisEmitidos1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataSetListaCuponsFiscaisEmitidos1
        '
        Me.DataSetListaCuponsFiscaisEmitidos1.DataSetName = "DataSetListaCuponsFiscaisEmitidos"
        Me.DataSetListaCuponsFiscaisEmitidos1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'panelBandeiras
        '
        Me.panelBandeiras.AutoScroll = True
        Me.panelBandeiras.Location = New System.Drawing.Point(3, 5)
        Me.panelBandeiras.Name = "panelBandeiras"
        Me.panelBandeiras.Size = New System.Drawing.Size(590, 255)
        Me.panelBandeiras.TabIndex = 4
        '
        'btFechar
        '
        Me.btFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFechar.Image = My.Resources.Resources.close
        Me.btFechar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFechar.Location = New System.Drawing.Point(3, 261)
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(590, 37)
        Me.btFechar.TabIndex = 5
        Me.btFechar.Text = "FECHAR"
        Me.btFechar.UseVisualStyleBackColor = True
        '
        'frm_seleciona_bandeira_cartao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(597, 301)
        Me.ControlBox = False
        Me.Controls.Add(Me.btFechar)
        Me.Controls.Add(Me.panelBandeiras)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_seleciona_bandeira_cartao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleciona a Bandeira do Cartão"
        CType(Me.DataSetListaCuponsFiscaisEmitidos1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DataSetListaCuponsFiscaisEmitidos1 As DataSetListaCuponsFiscaisEmitidos
    Friend WithEvents panelBandeiras As Panel
    Friend WithEvents btFechar As Button
End Class
