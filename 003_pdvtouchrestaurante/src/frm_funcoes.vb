Imports ClassLibrarySelleRioEvviVo

''' <summary>
''' The administrative menu (btFuncoes, on the computers of ComputadoresFuncaoLiberada): one button
''' a form. The registers and reports hide the menu and bring it back through focaFrmFuncoes when
''' they close; the others open over it.
''' </summary>
Public Class frm_funcoes
    Inherits Form

    ' Set by frm_confirm_padrao_geral, which finds this form by its Name.
    Public confirmaCarregarArquivoBalanca As Boolean

    Private ReadOnly painel As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .Padding = New Padding(8)}

    Public Sub New()
        InitializeComponent()
        ' Forms that call focaFrmFuncoes when they close.
        adiciona("btClientes", "CLIENTES", Function() New frm_cadastro_cliente(0, ""), False)
        adiciona("btEntregadores", "ENTREGADORES", Function() New frm_cadastro_entregadores, True)
        adiciona("btGarcons", "GARÇONS", Function() New frm_cadastro_garcom, True)
        adiciona("btBairros", "BAIRROS E TAXAS", Function() New frm_cadastra_edita_bairros, True)
        adiciona("btCidades", "CIDADES", Function() New frm_cadastro_cidades, True)
        adiciona("btParceiros", "PARCEIROS E DESCONTOS", Function() New frm_cadastro_parceiros_desconto, True)
        adiciona("btSenhasGerentes", "SENHAS DE GERENTES", Function() New frm_cadastro_senhas_gerente, True)
        adiciona("btDescontoMaximo", "DESCONTO MÁXIMO", Function() New frm_cadastro_desconto_maximo, True)
        adiciona("btDeliveryEntregador", "DELIVERY POR ENTREGADOR", Function() New frm_delivery_entregador, True)
        adiciona("btRelatorioClientes", "RELATÓRIO DE CLIENTES", Function() New frm_relatorio_clientes_cadastrados, True)
        adiciona("btAberturasFechamentos", "ABERTURAS E FECHAMENTOS", Function() New frm_lista_aberturas_fechamentos, True)
        ' Forms that open over the menu.
        adiciona("btMovimento", "MOVIMENTO (ABRIR/FECHAR)", Function() New frm_abertura_movimento, False)
        adiciona("btDisponibilidade", "DISPONIBILIDADE DE PRODUTOS", Function() New frm_disponibilidade_produto, False)
        adiciona("btPagamentos", "PAGAMENTOS", Function() New frm_lista_finalizadoras, False)
        adiciona("btIntegracaoWS", "REENVIAR VENDAS AO SERVIDOR", Function() New frm_data_inicio_integracao_ws, False)
        Dim btFechar As New Button With {.Name = "btFechar", .Text = "FECHAR (F4)", .Size = New Size(200, 60), .BackColor = Color.LightCoral}
        AddHandler btFechar.Click, Sub() Me.Close()
        painel.Controls.Add(btFechar)
    End Sub

    ''' <summary>A button of the menu opening the form that abre makes.</summary>
    Private Sub adiciona(nome As String, texto As String, abre As Func(Of Form), voltaAoMenu As Boolean)
        Dim bt As New Button With {.Name = nome, .Text = texto, .Size = New Size(200, 60), .Font = New Font("Arial", 10, FontStyle.Bold)}
        AddHandler bt.Click, Sub()
                                 Dim frm As Form = abre()
                                 If voltaAoMenu Then
                                     Me.Hide()
                                     frm.Show()
                                 Else
                                     ' Disposed once closed: under Mono a message it showed is its owned
                                     ' form, and its finalizer would lay it out again after its fonts are gone.
                                     frm.ShowDialog()
                                     frm.Dispose()
                                 End If
                             End Sub
        painel.Controls.Add(bt)
    End Sub

    ''' <summary>Shows the menu again when a form opened from it closes.</summary>
    Public Sub focaFrmFuncoes()
        Me.Show()
        Me.Activate()
    End Sub

    Private Sub frm_funcoes_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F4 Then Me.Close()
    End Sub

    Private Sub InitializeComponent()
        Me.Name = "frm_funcoes"
        Me.Text = "FUNÇÕES ADMINISTRATIVAS"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.KeyPreview = True
        Me.ClientSize = New Size(4 * 206 + 16, 5 * 66 + 16)
        Me.Controls.Add(painel)
    End Sub

End Class
