''' <summary>
''' Shows a yes/no question and passes the operator's answer back to whichever open form asked it.
''' The constructor puts the question on the label and stores an action key. Each button handler
''' switches on that key, fetches the matching form from Application.OpenForms by its name, writes
''' True (Sim) or False (Não) into a public field of that form, and closes the dialog. The two
''' handlers must stay in step: every key appears in both, pointing at the same form and field, and
''' only the value written differs. No DialogResult is assigned, so those fields are the only way
''' the answer leaves this dialog.
''' </summary>
Public Class frm_confirm_padrao_geral
    Dim sim As Boolean
    ''' <summary>
    ''' Action key supplied by the caller; it decides which form is looked up and which of its
    ''' fields gets the answer. A key that matches no Case leaves every form untouched, and the
    ''' dialog simply closes.
    ''' </summary>
    Dim pAcao As String
    ''' <summary>
    ''' pergunta is the text shown to the operator and acaoRealizar becomes pAcao.
    ''' InitializeComponent has to run before lblTT is touched, because the designer code is what
    ''' creates the label.
    ''' </summary>
    Public Sub New(ByVal pergunta As String, ByVal acaoRealizar As String)
        InitializeComponent()
        Me.lblTT.Text = ""
        Me.lblTT.Text = pergunta
        pAcao = acaoRealizar
    End Sub
    ''' <summary>
    ''' Não handler: writes False into the requesting form's flag. Example: with pAcao
    ''' "CONFIRMA_SANGRIA", the form named "frm_efetua_sangria" is fetched, its confirmaSangria
    ''' becomes False, and the dialog closes.
    ''' </summary>
    Private Sub btNao_Click(sender As Object, e As EventArgs) Handles btNao.Click
        ' Application.OpenForms is indexed by each form's Name property, so a lookup finds its
        ' form only while that form is open under exactly the name given. Otherwise the indexer
        ' returns Nothing, and the field assignment on the next line throws
        ' NullReferenceException.
        Select Case pAcao
            Case "PERGUNTA_ADD_MAIS_PEDIDOS"
                ' The Form returned by OpenForms is assigned to a typed variable through an
                ' implicit narrowing conversion. If the form found under that name is of a
                ' different type, the conversion throws InvalidCastException before any field is
                ' written.
                Dim tela_principal As frm_principal = Application.OpenForms("frm_principal")
                tela_principal.addMaisPedidos = False
                Me.Close()
            ' frm_fechamento_parcial is the target of two keys, each with its own field:
            ' confirmPagamento here and confirmPagamentoPedido for
            ' CONFIRMAR_PAGAMENTOS_PEDIDOS_PARCIAL. The answers to the two questions therefore
            ' never overwrite each other.
            Case "CONFIRM_FECHAMENTO_PARCIAL"
                Dim tela_fechamento_parcial As frm_fechamento_parcial = Application.OpenForms("frm_fechamento_parcial")
                tela_fechamento_parcial.confirmPagamento = False
                Me.Close()
            Case "CONFIRMA_PAGAMENTO_MESA_COMANDA"
                Dim tela_principal As frm_principal = Application.OpenForms("frm_principal")
                frm_principal.confirmPagamentoFinalizadoras = False
                Me.Close()
            Case "REMOVE_TAXA_SERVICO_PAGAMENTO"
                Dim tela_fp As frm_finalizadoras_pagamento = Application.OpenForms("frm_finalizadoras_pagamento")
                tela_fp.confirmRetirarTaxaServico = False
                Me.Close()
            Case "CONFIRMAR_PAGAMENTOS_PEDIDOS_PARCIAL"
                Dim tela_fechamento_parcial As frm_fechamento_parcial = Application.OpenForms("frm_fechamento_parcial")
                tela_fechamento_parcial.confirmPagamentoPedido = False
                Me.Close()
            Case "CONFIRMA_REIMPRESSAO_CUPOM_FISCAL"
                Dim tela As frm_lista_finalizadoras = Application.OpenForms("frm_lista_finalizadoras")
                tela.confirmaReimpressaoCupomFiscal = False
                Me.Close()
            ' frm_finalizadoras_pagamento answers three keys: REMOVE_TAXA_SERVICO_PAGAMENTO,
            ' EMITE_CUPOM_FISCAL and EXCLUIR_PEDIDOS_NO_PAGAMENTO. Each writes a separate field,
            ' so one open payment form can hold all three answers at once.
            Case "EMITE_CUPOM_FISCAL"
                Dim tela_fp As frm_finalizadoras_pagamento = Application.OpenForms("frm_finalizadoras_pagamento")
                tela_fp.confirmaEmissaoCupomFiscal = False
                Me.Close()
            Case "CONFIRMA_EMISSAO_Z"
                Dim tela As frm_funcoes_extras_impressora_fiscal = Application.OpenForms("frm_funcoes_impressora_fiscal")
                tela.confirmEmissaoZ = False
                Me.Close()
            Case "CONFIRMA_EXCLUIR_GARCOM"
                Dim tela As frm_cadastro_garcom = Application.OpenForms("frm_cadastro_garcom")
                tela.confirmExcluirGarcom = False
                Me.Close()
            Case "EXCLUIR_PEDIDOS_NO_PAGAMENTO"
                Dim fp As frm_finalizadoras_pagamento = Application.OpenForms("frm_finalizadoras_pagamento")
                fp.confirmExclusaoItensPagamento = False
                Me.Close()
            ' This Case writes the flag without closing the dialog itself. The Me.Close after End
            ' Select still closes it, so the operator sees the same behaviour as for the other
            ' keys.
            Case "CONFIRMA_BUSCA_PORTA_VELOCIDADE_DARUMA"
                Dim fp As frm_funcoes_extras_impressora_fiscal = Application.OpenForms("frm_funcoes_impressora_fiscal")
                fp.rBuscaDaruma = False
            Case "UNIR_MESAS_COMANDAS"
                Dim tel As frm_pagar_multi_comandas = Application.OpenForms("frm_pagar_multi_comandas")
                tel.confirma = False
                Me.Close()
            Case "FECHAR_SELLERIO"
                Dim tela As frm_principal = Application.OpenForms("frm_principal")
                tela.confirmFecharSelleRio = False
                Me.Close()
            Case "CONFIRM_NFP_PAGAMENTO"
                Dim tela As frm_pagamento_delivery = Application.OpenForms("frm_pagamento_delivery")
                tela.confirmEmissaoNFP = False
                Me.Close()
            Case "CONFIRMA_DELIVERY_SEM_TAXA_ENTREGA"
                Dim tela As frm_novo_delivery_principal = Application.OpenForms("frm_novo_delivery_principal")
                tela.rt = False
                Me.Close()
            Case "CONFIRMASAIDAENTREGADORDELIVERY"
                Dim tela As frm_sair_pedido_delivery_entrega = Application.OpenForms("frm_sair_pedido_delivery_entrega")
                tela.confirmaSaidaEntregadorDelivery = False
                Me.Close()
            Case "EXCLUIR_BAIRRO_DELIVERY"
                Dim tela As frm_cadastra_edita_bairros = Application.OpenForms("frm_cadastra_edita_bairros")
                tela.confirmaExcluirBairro = False
                Me.Close()
            ' frm_estorna_mesa_comanda is the target of three keys, which write
            ' confirmaAlterarStatusMC, confirmaExcluirPagamentoMC and confirmaExcluirTudoMC. Each
            ' key has its own field, so one answer never lands in another question's flag.
            Case "CONFIRMA_ALTERAR_STATUS_MC"
                Dim tela As frm_estorna_mesa_comanda = Application.OpenForms("frm_estorna_mesa_comanda")
                tela.confirmaAlterarStatusMC = False
                Me.Close()
            Case "CONFIRMA_EXCLUIR_PAGAMENTO_MC"
                Dim tela As frm_estorna_mesa_comanda = Application.OpenForms("frm_estorna_mesa_comanda")
                tela.confirmaExcluirPagamentoMC = False
                Me.Close()
            Case "CONFIRMA_EXCLUIR_PAGAMENTO_DL"
                Dim tela As frm_estorna_pagamento_delivery = Application.OpenForms("frm_estorna_pagamento_delivery")
                tela.confirmaExcluirPagamentoDL = False
                Me.Close()
            Case "PERGUNTA_CANCELA_CUPOM_FISCAL"
                Dim tela As frm_lista_cupom_sat_fiscal = Application.OpenForms("frm_lista_cupom_sat_fiscal")
                tela.confirmaCancelamentoCupom = False
                Me.Close()
            Case "CONFIRMA_EXCLUIR_TUDO_MC"
                Dim tela As frm_estorna_mesa_comanda = Application.OpenForms("frm_estorna_mesa_comanda")
                tela.confirmaExcluirTudoMC = False
                Me.Close()
            Case "CONFIRMA_FECHAMENTO_CAIXA"
                Dim tela As frm_efetua_fechamento_operador = Application.OpenForms("frm_efetua_fechamento_operador")
                tela.confirmaFechamentoCaixa = False
                Me.Close()
            Case "EXCLUIR_GERENTE"
                Dim tela As frm_cadastro_senhas_gerente = Application.OpenForms("frm_cadastro_senhas_gerente")
                tela.confirmaExclusaoGerente = False
                Me.Close()
            Case "CONFIRMACHEGADADELIVERY"
                Dim tela As frm_lista_delivery_ativos = Application.OpenForms("frm_lista_delivery_ativos")
                tela.CONFIRMACHEGADADELIVERY = False
                Me.Close()
            ' A new key must be added here and in btSim_Click, using the same form name and field.
            ' If it is added to only one handler, that handler's answer never reaches the caller,
            ' because the other handler just closes the dialog.
            Case "CARREGA_ARQUIVO_BALANCA"
                Dim tela As frm_funcoes = Application.OpenForms("frm_funcoes")
                tela.confirmaCarregarArquivoBalanca = False
                Me.Close()
            Case "CONFIRMA_SANGRIA"
                Dim tela As frm_efetua_sangria = Application.OpenForms("frm_efetua_sangria")
                tela.confirmaSangria = False
                Me.Close()
            Case "EXCLUIR_ITENS_TODOS_MC"
                Dim tela As frm_principal = Application.OpenForms("frm_principal")
                tela.confirmExcluirTodosItensMC = False
                Me.Close()
            Case "EXCLUIR_LOGOS"
                Dim tela As frm_logos = Application.OpenForms("frm_logos")
                tela.confirmaExclusaoLogos = False
                Me.Close()
            Case "EXCLUIR_DESCONTO_PARCEIRO"
                Dim tela As frm_cadastro_parceiros_desconto = Application.OpenForms("frm_cadastro_parceiros_desconto")
                tela.excluiDesconto = False
                Me.Close()
            Case "UNIR_MESAS_COMANDAS_MANUAL"
                Dim tela As frm_agrupo_mesas_manual = Application.OpenForms("frm_agrupo_mesas_manual")
                tela.confirma = False
                Me.Close()
        End Select
        ' Me.Close inside a Case does not leave the method. This assignment and the Close below
        ' therefore run for every key, including keys that matched no Case.
        sim = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sim handler: mirrors btNao_Click but writes True. Example: with pAcao "EXCLUIR_GERENTE", the
    ''' form named "frm_cadastro_senhas_gerente" is fetched, its confirmaExclusaoGerente becomes
    ''' True, and the dialog closes.
    ''' </summary>
    Private Sub btSim_Click(sender As Object, e As EventArgs) Handles btSim.Click
        ' Uses the same keys, form names and fields as btNao_Click, with the same lookup
        ' preconditions. The lists in the two handlers must stay identical apart from the value
        ' written.
        Select Case pAcao
            Case "PERGUNTA_ADD_MAIS_PEDIDOS"
                Dim tela_principal As frm_principal = Application.OpenForms("frm_principal")
                tela_principal.addMaisPedidos = True
                Me.Close()
            Case "CONFIRM_FECHAMENTO_PARCIAL"
                Dim tela_fechamento_parcial As frm_fechamento_parcial = Application.OpenForms("frm_fechamento_parcial")
                tela_fechamento_parcial.confirmPagamento = True
                Me.Close()
            Case "CONFIRMA_PAGAMENTO_MESA_COMANDA"
                Dim tela_principal As frm_principal = Application.OpenForms("frm_principal")
                frm_principal.confirmPagamentoFinalizadoras = True
                Me.Close()
            Case "REMOVE_TAXA_SERVICO_PAGAMENTO"
                Dim tela_fp As frm_finalizadoras_pagamento = Application.OpenForms("frm_finalizadoras_pagamento")
                tela_fp.confirmRetirarTaxaServico = True
                Me.Close()
            Case "CONFIRMAR_PAGAMENTOS_PEDIDOS_PARCIAL"
                Dim tela_fechamento_parcial As frm_fechamento_parcial = Application.OpenForms("frm_fechamento_parcial")
                tela_fechamento_parcial.confirmPagamentoPedido = True
                Me.Close()
            Case "CONFIRMA_REIMPRESSAO_CUPOM_FISCAL"
                Dim tela As frm_lista_finalizadoras = Application.OpenForms("frm_lista_finalizadoras")
                tela.confirmaReimpressaoCupomFiscal = True
                Me.Close()
            Case "EMITE_CUPOM_FISCAL"
                Dim tela_fp As frm_finalizadoras_pagamento = Application.OpenForms("frm_finalizadoras_pagamento")
                tela_fp.confirmaEmissaoCupomFiscal = True
                Me.Close()
            Case "CONFIRMA_EMISSAO_Z"
                Dim tela As frm_funcoes_extras_impressora_fiscal = Application.OpenForms("frm_funcoes_impressora_fiscal")
                tela.confirmEmissaoZ = True
                Me.Close()
            Case "CONFIRMA_EXCLUIR_GARCOM"
                Dim tela As frm_cadastro_garcom = Application.OpenForms("frm_cadastro_garcom")
                tela.confirmExcluirGarcom = True
                Me.Close()
            Case "EXCLUIR_PEDIDOS_NO_PAGAMENTO"
                Dim fp As frm_finalizadoras_pagamento = Application.OpenForms("frm_finalizadoras_pagamento")
                fp.confirmExclusaoItensPagamento = True
                Me.Close()
            Case "CONFIRMA_BUSCA_PORTA_VELOCIDADE_DARUMA"
                Dim fp As frm_funcoes_extras_impressora_fiscal = Application.OpenForms("frm_funcoes_impressora_fiscal")
                fp.rBuscaDaruma = True
                Me.Close()
            Case "UNIR_MESAS_COMANDAS"
                Dim tel As frm_pagar_multi_comandas = Application.OpenForms("frm_pagar_multi_comandas")
                tel.confirma = True
                Me.Close()
            ' frm_principal is the target of several keys, each writing its own field:
            ' addMaisPedidos, confirmFecharSelleRio and confirmExcluirTodosItensMC. Separate
            ' fields keep the answer to one question from being read as the answer to another.
            Case "FECHAR_SELLERIO"
                Dim tela As frm_principal = Application.OpenForms("frm_principal")
                tela.confirmFecharSelleRio = True
                Me.Close()
            Case "CONFIRM_NFP_PAGAMENTO"
                Dim tela As frm_pagamento_delivery = Application.OpenForms("frm_pagamento_delivery")
                tela.confirmEmissaoNFP = True
                Me.Close()
            Case "CONFIRMA_DELIVERY_SEM_TAXA_ENTREGA"
                Dim tela As frm_novo_delivery_principal = Application.OpenForms("frm_novo_delivery_principal")
                tela.rt = True
                Me.Close()
            Case "CONFIRMASAIDAENTREGADORDELIVERY"
                Dim tela As frm_sair_pedido_delivery_entrega = Application.OpenForms("frm_sair_pedido_delivery_entrega")
                tela.confirmaSaidaEntregadorDelivery = True
                Me.Close()
            Case "EXCLUIR_BAIRRO_DELIVERY"
                Dim tela As frm_cadastra_edita_bairros = Application.OpenForms("frm_cadastra_edita_bairros")
                tela.confirmaExcluirBairro = True
                Me.Close()
            Case "CONFIRMA_ALTERAR_STATUS_MC"
                Dim tela As frm_estorna_mesa_comanda = Application.OpenForms("frm_estorna_mesa_comanda")
                tela.confirmaAlterarStatusMC = True
                Me.Close()
            Case "CONFIRMA_EXCLUIR_PAGAMENTO_MC"
                Dim tela As frm_estorna_mesa_comanda = Application.OpenForms("frm_estorna_mesa_comanda")
                tela.confirmaExcluirPagamentoMC = True
                Me.Close()
            Case "CONFIRMA_EXCLUIR_PAGAMENTO_DL"
                Dim tela As frm_estorna_pagamento_delivery = Application.OpenForms("frm_estorna_pagamento_delivery")
                tela.confirmaExcluirPagamentoDL = True
                Me.Close()
            ' The form looked up here is named "frm_lista_cupom_sat_fiscal", and its
            ' confirmaCancelamentoCupom receives the answer. As with every Case, that form must
            ' already be open under this name when Sim is pressed.
            Case "PERGUNTA_CANCELA_CUPOM_FISCAL"
                Dim tela As frm_lista_cupom_sat_fiscal = Application.OpenForms("frm_lista_cupom_sat_fiscal")
                tela.confirmaCancelamentoCupom = True
                Me.Close()
            Case "CONFIRMA_EXCLUIR_TUDO_MC"
                Dim tela As frm_estorna_mesa_comanda = Application.OpenForms("frm_estorna_mesa_comanda")
                tela.confirmaExcluirTudoMC = True
                Me.Close()
            Case "CONFIRMA_FECHAMENTO_CAIXA"
                Dim tela As frm_efetua_fechamento_operador = Application.OpenForms("frm_efetua_fechamento_operador")
                tela.confirmaFechamentoCaixa = True
                Me.Close()
            Case "EXCLUIR_GERENTE"
                Dim tela As frm_cadastro_senhas_gerente = Application.OpenForms("frm_cadastro_senhas_gerente")
                tela.confirmaExclusaoGerente = True
                Me.Close()
            Case "CONFIRMACHEGADADELIVERY"
                Dim tela As frm_lista_delivery_ativos = Application.OpenForms("frm_lista_delivery_ativos")
                tela.CONFIRMACHEGADADELIVERY = True
                Me.Close()
            Case "CARREGA_ARQUIVO_BALANCA"
                Dim tela As frm_funcoes = Application.OpenForms("frm_funcoes")
                tela.confirmaCarregarArquivoBalanca = True
                Me.Close()
            Case "CONFIRMA_SANGRIA"
                Dim tela As frm_efetua_sangria = Application.OpenForms("frm_efetua_sangria")
                tela.confirmaSangria = True
                Me.Close()
            Case "EXCLUIR_ITENS_TODOS_MC"
                Dim tela As frm_principal = Application.OpenForms("frm_principal")
                tela.confirmExcluirTodosItensMC = True
                Me.Close()
            Case "EXCLUIR_LOGOS"
                Dim tela As frm_logos = Application.OpenForms("frm_logos")
                tela.confirmaExclusaoLogos = True
                Me.Close()
            Case "EXCLUIR_DESCONTO_PARCEIRO"
                Dim tela As frm_cadastro_parceiros_desconto = Application.OpenForms("frm_cadastro_parceiros_desconto")
                tela.excluiDesconto = True
                Me.Close()
            ' frm_agrupo_mesas_manual and frm_pagar_multi_comandas each have a field called
            ' confirma. They are separate open forms, so each keeps its own value, and the key
            ' chosen decides which one is written.
            Case "UNIR_MESAS_COMANDAS_MANUAL"
                Dim tela As frm_agrupo_mesas_manual = Application.OpenForms("frm_agrupo_mesas_manual")
                tela.confirma = True
                Me.Close()
        End Select
        ' As in the Não handler, this line runs after any Close inside the Select. The final Close
        ' also closes the dialog for keys that matched no Case.
        sim = False
        Me.Close()
    End Sub
End Class
