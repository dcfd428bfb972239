<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_cadastro_cliente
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
        Me.Label18 = New System.Windows.Forms.Label()
        Me.textEmail = New System.Windows.Forms.TextBox()
        Me.textNumero = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.textOBS = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.textNome = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.textEndereco = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dropBairros = New System.Windows.Forms.ComboBox()
        Me.dropCidades = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btCadastrar = New System.Windows.Forms.Button()
        Me.btFechar = New System.Windows.Forms.Button()
        Me.textPontoReferencias = New System.Windows.Forms.TextBox()
        Me.lblPontoReferencia = New System.Windows.Forms.Label()
        Me.btBuscar = New System.Windows.Forms.Button()
        Me.textFone = New System.Windows.Forms.MaskedTextBox()
        Me.textCEP = New System.Windows.Forms.MaskedTextBox()
        Me.textCPF = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.textFone2 = New System.Windows.Forms.MaskedTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.textFone3 = New System.Windows.Forms.MaskedTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.textFone4 = New System.Windows.Forms.MaskedTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.textFone5 = New System.Windows.Forms.MaskedTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.textFone6 = New System.Windows.Forms.MaskedTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(301, 310)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(53, 20)
        Me.Label18.TabIndex = 68
        Me.Label18.Text = "E-mail"
        '
        'textEmail
        '
        Me.textEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textEmail.Location = New System.Drawing.Point(305, 333)
        Me.textEmail.MaxLength = 250
        Me.textEmail.Name = "textEmail"
        Me.textEmail.Size = New System.Drawing.Size(432, 26)
        Me.textEmail.TabIndex = 15
        '
        'textNumero
        '
        Me.textNumero.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textNumero.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textNumero.Location = New System.Drawing.Point(227, 226)
        Me.textNumero.MaxLength = 30
        Me.textNumero.Name = "textNumero"
        Me.textNumero.Size = New System.Drawing.Size(69, 26)
        Me.textNumero.TabIndex = 9
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(223, 201)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 20)
        Me.Label15.TabIndex = 67
        Me.Label15.Text = "Número"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(1, 310)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 20)
        Me.Label9.TabIndex = 66
        Me.Label9.Text = "Obs"
        '
        'textOBS
        '
        Me.textOBS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textOBS.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textOBS.Location = New System.Drawing.Point(5, 333)
        Me.textOBS.MaxLength = 200
        Me.textOBS.Name = "textOBS"
        Me.textOBS.Size = New System.Drawing.Size(291, 26)
        Me.textOBS.TabIndex = 14
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(1, 149)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(51, 20)
        Me.Label8.TabIndex = 64
        Me.Label8.Text = "Nome"
        '
        'textNome
        '
        Me.textNome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textNome.Location = New System.Drawing.Point(5, 172)
        Me.textNome.MaxLength = 100
        Me.textNome.Name = "textNome"
        Me.textNome.Size = New System.Drawing.Size(597, 26)
        Me.textNome.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(1, 201)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 20)
        Me.Label3.TabIndex = 62
        Me.Label3.Text = "Endereço"
        '
        'textEndereco
        '
        Me.textEndereco.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textEndereco.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textEndereco.Location = New System.Drawing.Point(5, 226)
        Me.textEndereco.MaxLength = 100
        Me.textEndereco.Name = "textEndereco"
        Me.textEndereco.Size = New System.Drawing.Size(216, 26)
        Me.textEndereco.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(1, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 20)
        Me.Label1.TabIndex = 55
        Me.Label1.Text = "Telefone 1"
        '
        'dropBairros
        '
        Me.dropBairros.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dropBairros.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dropBairros.FormattingEnabled = True
        Me.dropBairros.Location = New System.Drawing.Point(485, 224)
        Me.dropBairros.Name = "dropBairros"
        Me.dropBairros.Size = New System.Drawing.Size(252, 28)
        Me.dropBairros.TabIndex = 11
        '
        'dropCidades
        '
        Me.dropCidades.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dropCidades.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dropCidades.FormattingEnabled = True
        Me.dropCidades.Location = New System.Drawing.Point(305, 224)
        Me.dropCidades.Name = "dropCidades"
        Me.dropCidades.Size = New System.Drawing.Size(174, 28)
        Me.dropCidades.TabIndex = 10
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(1, 255)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(41, 20)
        Me.Label19.TabIndex = 74
        Me.Label19.Text = "CEP"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(301, 201)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 20)
        Me.Label6.TabIndex = 73
        Me.Label6.Text = "Cidade"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(481, 201)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 20)
        Me.Label4.TabIndex = 69
        Me.Label4.Text = "Bairro"
        '
        'btCadastrar
        '
        Me.btCadastrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btCadastrar.Image = My.Resources.Resources.yes
        Me.btCadastrar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btCadastrar.Location = New System.Drawing.Point(5, 365)
        Me.btCadastrar.Name = "btCadastrar"
        Me.btCadastrar.Size = New System.Drawing.Size(177, 39)
        Me.btCadastrar.TabIndex = 16
        Me.btCadastrar.Text = "Cadastrar"
        Me.btCadastrar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btCadastrar.UseVisualStyleBackColor = True
        '
        'btFechar
        '
        Me.btFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFechar.Image = My.Resources.Resources.close
        Me.btFechar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btFechar.Location = New System.Drawing.Point(601, 365)
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(136, 39)
        Me.btFechar.TabIndex = 18
        Me.btFechar.Text = "Fechar"
        Me.btFechar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btFechar.UseVisualStyleBackColor = True
        '
        'textPontoReferencias
        '
        Me.textPontoReferencias.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textPontoReferencias.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textPontoReferencias.Location = New System.Drawing.Point(305, 281)
        Me.textPontoReferencias.MaxLength = 250
        Me.textPontoReferencias.Name = "textPontoReferencias"
        Me.textPontoReferencias.Size = New System.Drawing.Size(432, 26)
        Me.textPontoReferencias.TabIndex = 13
        '
        'lblPontoReferencia
        '
        Me.lblPontoReferencia.AutoSize = True
        Me.lblPontoReferencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPontoReferencia.Location = New System.Drawing.Point(301, 255)
        Me.lblPontoReferencia.Name = "lblPontoReferencia"
        Me.lblPontoReferencia.Size = New System.Drawing.Size(155, 20)
        Me.lblPontoReferencia.TabIndex = 80
        Me.lblPontoReferencia.Text = "Ponto de Referência"
        '
        'btBuscar
        '
        Me.btBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btBuscar.Image = My.Resources.Resources.search_cliente
        Me.btBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btBuscar.Location = New System.Drawing.Point(195, 365)
        Me.btBuscar.Name = "btBuscar"
        Me.btBuscar.Size = New System.Drawing.Size(136, 39)
        Me.btBuscar.TabIndex = 17
        Me.btBuscar.Text = "Buscar"
        Me.btBuscar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btBuscar.UseVisualStyleBackColor = True
        '
        'textFone
        '
        Me.textFone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textFone.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textFone.Location = New System.Drawing.Point(5, 30)
        Me.textFone.Mask = "(00)0000-00009"
        Me.textFone.Name = "textFone"
        Me.textFone.Size = New System.Drawing.Size(216, 38)
        Me.textFone.TabIndex = 0
        '
        'textCEP
        '
        Me.textCEP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textCEP.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.textCEP.Location = New System.Drawing.Point(5, 281)
        Me.textCEP.Mask = "00000-000"
        Me.textCEP.Name = "textCEP"
        Me.textCEP.Size = New System.Drawing.Size(88, 26)
        Me.textCEP.TabIndex = 12
        '
        'textCPF
        '
        Me.textCPF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textCPF.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textCPF.Location = New System.Drawing.Point(608, 172)
        Me.textCPF.Mask = "000.000.000-00"
        Me.textCPF.Name = "textCPF"
        Me.textCPF.Size = New System.Drawing.Size(129, 26)
        Me.textCPF.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(604, 149)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 20)
        Me.Label2.TabIndex = 1002
        Me.Label2.Text = "CPF"
        '
        'textFone2
        '
        Me.textFone2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textFone2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textFone2.Location = New System.Drawing.Point(261, 30)
        Me.textFone2.Mask = "(00)0000-00009"
        Me.textFone2.Name = "textFone2"
        Me.textFone2.Size = New System.Drawing.Size(216, 38)
        Me.textFone2.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(257, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(94, 20)
        Me.Label5.TabIndex = 1004
        Me.Label5.Text = "Telefone 2"
        '
        'textFone3
        '
        Me.textFone3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textFone3.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textFone3.Location = New System.Drawing.Point(521, 30)
        Me.textFone3.Mask = "(00)0000-00009"
        Me.textFone3.Name = "textFone3"
        Me.textFone3.Size = New System.Drawing.Size(216, 38)
        Me.textFone3.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(517, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(94, 20)
        Me.Label7.TabIndex = 1006
        Me.Label7.Text = "Telefone 3"
        '
        'textFone4
        '
        Me.textFone4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textFone4.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textFone4.Location = New System.Drawing.Point(5, 95)
        Me.textFone4.Mask = "(00)0000-00009"
        Me.textFone4.Name = "textFone4"
        Me.textFone4.Size = New System.Drawing.Size(216, 38)
        Me.textFone4.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(1, 71)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(94, 20)
        Me.Label10.TabIndex = 1008
        Me.Label10.Text = "Telefone 4"
        '
        'textFone5
        '
        Me.textFone5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textFone5.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textFone5.Location = New System.Drawing.Point(261, 95)
        Me.textFone5.Mask = "(00)0000-00009"
        Me.textFone5.Name = "textFone5"
        Me.textFone5.Size = New System.Drawing.Size(216, 38)
        Me.textFone5.TabIndex = 4
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(257, 71)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(94, 20)
        Me.Label11.TabIndex = 1010
        Me.Label11.Text = "Telefone 5"
        '
        'textFone6
        '
        Me.textFone6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textFone6.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textFone6.Location = New System.Drawing.Point(521, 95)
        Me.textFone6.Mask = "(00)0000-00009"
        Me.textFone6.Name = "textFone6"
        Me.textFone6.Size = New System.Drawing.Size(216, 38)
        Me.textFone6.TabIndex = 5
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(517, 71)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(94, 20)
        Me.Label12.TabIndex = 1012
        Me.Label12.Text = "Telefone 6"
        '
        'frm_cadastro_cliente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(743, 409)
        Me.ControlBox = False
        Me.Controls.Add(Me.textFone6)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.textFone5)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.textFone4)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.textFone3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.textFone2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.textCPF)
        Me.Controls.Add(Me.textCEP)
        Me.Controls.Add(Me.textFone)
        Me.Controls.Add(Me.btBuscar)
        Me.Controls.Add(Me.lblPontoReferencia)
        Me.Controls.Add(Me.textPontoReferencias)
        Me.Controls.Add(Me.btFechar)
        Me.Controls.Add(Me.btCadastrar)
        Me.Controls.Add(Me.dropBairros)
        Me.Controls.Add(Me.dropCidades)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.textEmail)
        Me.Controls.Add(Me.textNumero)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.textOBS)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.textNome)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.textEndereco)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_cadastro_cliente"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cadastro / Edição de Cliente"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label18 As Label
    Friend WithEvents textEmail As TextBox
    Friend WithEvents textNumero As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents textOBS As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents textNome As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents textEndereco As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents dropBairros As ComboBox
    Friend WithEvents dropCidades As ComboBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents btCadastrar As Button
    Friend WithEvents btFechar As Button
    Friend WithEvents textPontoReferencias As TextBox
    Friend WithEvents lblPontoReferencia As Label
    Friend WithEvents btBuscar As Button
    Friend WithEvents textFone As MaskedTextBox
    Friend WithEvents textCEP As MaskedTextBox
    Friend WithEvents textCPF As MaskedTextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents textFone2 As MaskedTextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents textFone3 As MaskedTextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents textFone4 As MaskedTextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents textFone5 As MaskedTextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents textFone6 As MaskedTextBox
    Friend WithEvents Label12 As Label
End Class
