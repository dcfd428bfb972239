' Builds and fills the per-computer tabs of the configuration form. carregaComputadores reads the
' saved configuration once and calls montaTabs so that a tab exists for every computer in the
' list. It then walks the list in order, writing each computer's fields, printers, scale settings
' and permission flags into the controls of its tab. Every control is found by a name string built
' from "PC" plus a position number, so the names given in addPC, the form's existing PC1 controls
' and the lookups in carregaComputadores must stay in step. btAddPC_Click adds one empty tab on
' demand and numbers it from the current page count.
Imports ClassLibrarySelleRioEvviVo

Partial Public Class frm_config
    Inherits Form


#Region "computadores"

    ''' <summary>
    ''' Fills the tabs from the stored configuration. The PC1 tab and its controls must already
    ''' exist on the form, because montaTabs creates tabs only from the second computer on. Tab n
    ''' receives the n-th computer of the list, whatever that computer's own NumeroPC field holds.
    ''' </summary>
    Private Sub carregaComputadores()
        ' One configuration object feeds the whole method: the fixed computer list, the printer
        ' records and the five name lists behind the permission checkboxes all come from it.
        Dim configuracoesMC As configSistemaPDVSelleRioEvviVo = New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC()
        Dim computadores As List(Of ComputadorConfiguracoesFixas) = configuracoesMC.ComputadorConfiguracoesFixas.ToList()
        ' Position counter that picks the tab. It starts at 1 and advances once per computer at
        ' the end of the loop, so the third computer in the list fills TabPagePC3.
        Dim numeroPC As Integer = 1
        ' Tabs are created before the loop because each pass looks up its page and controls by
        ' name. A name that does not exist makes Controls(...) return Nothing, and the next
        ' property access on it throws.
        montaTabs(computadores)

        For Each computador As ClassLibrarySelleRioEvviVo.ComputadorConfiguracoesFixas In computadores
            Dim lblPC As String = "PC" & numeroPC
            ' Example: numeroPC 2 gives lblPC "PC2" and looks up "TabPagePC2", the name addPC(2)
            ' gave the page.
            Dim abaPC As Control = TabControlConfiguracoes.Controls("TabPage" & lblPC)
            ' The name is stored upper-cased in the box, and the same upper-cased form is what the
            ' permission lists are compared against further down. A Nothing name would throw at
            ' ToUpper.
            abaPC.Controls("text" & lblPC & "Nome").Text = computador.NomeCumputador.ToUpper()
            ' These values are assigned straight to Text; nothing here parses or validates them.
            abaPC.Controls("text" & lblPC & "CodigoGarcomFixo").Text = computador.CodigoGarcom
            abaPC.Controls("text" & lblPC & "NumeroCaixa").Text = computador.NumeroCaixa
            abaPC.Controls("text" & lblPC & "NumeroComandaRapida").Text = computador.NumeroComandaComandaDireta

            ' Flags are stored as strings, and only the exact value "1" ticks the box. "0", any
            ' other text or Nothing (which VB compares as an empty string) leaves it unticked.
            ' Both branches set Checked, so the box ends in a known state whatever it held before.
            If computador.AtivaTouch = "1" Then
                CType(abaPC.Controls("CheckBox" & lblPC & "AtivaTouch"), CheckBox).Checked = True
            Else
                CType(abaPC.Controls("CheckBox" & lblPC & "AtivaTouch"), CheckBox).Checked = False
            End If

            ' Same "1"-only rule. Here a ticked box means the follow-up question is switched off,
            ' since the flag itself is a "Desativa" setting.
            If computador.DesativaPerguntaAdicionarProximoItem = "1" Then
                CType(abaPC.Controls("CheckBox" & lblPC & "DesativaPerguntaAdicionaProximoItem"), CheckBox).Checked = True
            Else
                CType(abaPC.Controls("CheckBox" & lblPC & "DesativaPerguntaAdicionaProximoItem"), CheckBox).Checked = False
            End If

            ' Same "1"-only rule for the fiscal flag. The SAT selector near the end of the loop is
            ' filled independently of this box.
            If computador.AtivaFiscal = "1" Then
                CType(abaPC.Controls("CheckBox" & lblPC & "AtivaFiscal"), CheckBox).Checked = True
            Else
                CType(abaPC.Controls("CheckBox" & lblPC & "AtivaFiscal"), CheckBox).Checked = False
            End If

            ' The stored field and the checkbox have different names:
            ' SeparaComandaPraRetiradaNoPagamento feeds SeparaPagamentosPorTicketQtdxItem.
            ' Renaming either side means updating this pairing.
            If computador.SeparaComandaPraRetiradaNoPagamento = "1" Then
                CType(abaPC.Controls("CheckBox" & lblPC & "SeparaPagamentosPorTicketQtdxItem"), CheckBox).Checked = True
            Else
                CType(abaPC.Controls("CheckBox" & lblPC & "SeparaPagamentosPorTicketQtdxItem"), CheckBox).Checked = False
            End If

            ' Same "1"-only rule for automatic comanda number generation. The random variant
            ' further down comes from a name list instead of a field.
            If computador.AtivaGeracaoNumeroComandaAutomatica = "1" Then
                CType(abaPC.Controls("CheckBox" & lblPC & "AtivaGeracaoComandaAutomatica"), CheckBox).Checked = True
            Else
                CType(abaPC.Controls("CheckBox" & lblPC & "AtivaGeracaoComandaAutomatica"), CheckBox).Checked = False
            End If

            ' The field is plural (AtivaDepartamentosTelaInicial) while the checkbox suffix is
            ' singular (AtivaDepartamentoTelaInicial). Both spellings must be kept exactly as they
            ' are.
            If computador.AtivaDepartamentosTelaInicial = "1" Then
                CType(abaPC.Controls("CheckBox" & lblPC & "AtivaDepartamentoTelaInicial"), CheckBox).Checked = True
            Else
                CType(abaPC.Controls("CheckBox" & lblPC & "AtivaDepartamentoTelaInicial"), CheckBox).Checked = False
            End If

            ' Same "1"-only rule for the scale flag. The scale settings themselves are copied
            ' below whether or not the box ends up ticked.
            If computador.BalancaAtiva = "1" Then
                CType(abaPC.Controls("CheckBox" & lblPC & "AtivaBalanca"), CheckBox).Checked = True
            Else
                CType(abaPC.Controls("CheckBox" & lblPC & "AtivaBalanca"), CheckBox).Checked = False
            End If

            ' Production printers 1 to 5 come from the ImpressoraCozinha1..5 fields of the
            ' computer record itself. The printers handled further down come from a separate
            ' collection.
            abaPC.Controls("text" & lblPC & "ImpressoraProducao1").Text = computador.ImpressoraCozinha1
            abaPC.Controls("text" & lblPC & "ImpressoraProducao2").Text = computador.ImpressoraCozinha2
            abaPC.Controls("text" & lblPC & "ImpressoraProducao3").Text = computador.ImpressoraCozinha3
            abaPC.Controls("text" & lblPC & "ImpressoraProducao4").Text = computador.ImpressoraCozinha4
            abaPC.Controls("text" & lblPC & "ImpressoraProducao5").Text = computador.ImpressoraCozinha5

            Dim computadorImpressao As List(Of ComputadorImpressao) = New List(Of ComputadorImpressao)
            ' Printer records are matched by the computer's NumeroPC field, not by the tab
            ' position. A list whose NumeroPC values are not 1, 2, 3... in order still gets the
            ' printers recorded for that computer.
            computadorImpressao = configuracoesMC.ComputadoreImpressao.Where(Function(i) i.NumeroPC = computador.NumeroPC).ToList()

            ' With no matching record these six boxes are left as they were, which is empty on a
            ' fresh tab. With several matches, only the first is shown.
            If computadorImpressao.Count > 0 Then
                abaPC.Controls("text" & lblPC & "ImpressoraFechamento").Text = computadorImpressao(0).ImpressoraFechamentoPedidoMC
                abaPC.Controls("text" & lblPC & "ImpressoraDelivery").Text = computadorImpressao(0).ImpressoraDelivery
                abaPC.Controls("text" & lblPC & "ImpressoraDelivery2").Text = computadorImpressao(0).ImpressoraDeliverySegundaVia
                abaPC.Controls("text" & lblPC & "ImpressoraRelatorios").Text = computadorImpressao(0).ImpressoraRelatoriosTermicos
                abaPC.Controls("text" & lblPC & "ImpressoraPedidos").Text = computadorImpressao(0).ImpressoraPedidosCozinha
                abaPC.Controls("text" & lblPC & "ImpressoraPagamentos").Text = computadorImpressao(0).ImpressoraImpressaoDemonstrativoPagamentos
            End If

            ' Scale settings are copied as text. BalancaPorta, BalancaBoundRate, the read speed,
            ' the bit count and the default weighing SKU are not parsed or range-checked here.
            abaPC.Controls("text" & lblPC & "BalancaPorta").Text = computador.BalancaPorta
            abaPC.Controls("text" & lblPC & "BalancaBoundRate").Text = computador.BalancaBoundRate
            abaPC.Controls("text" & lblPC & "BalancaVelocidadeLeitura").Text = computador.BalancaVelocidadeLeitura
            abaPC.Controls("text" & lblPC & "BalancaQtdBits").Text = computador.BalancaQtdBits
            abaPC.Controls("text" & lblPC & "SKUPesagem").Text = computador.BalancaSKUPadraoPesagem
            ' A checkbox is ticked only when the computer's name appears exactly once in the list.
            ' A name that is missing, listed twice or spelled with another case leaves the box
            ' unchecked. The same rule applies to the four permission lists below.
            If configuracoesMC.ComputadoresCaixa.FindAll(Function(i) i = computador.NomeCumputador.ToUpper()).Count = 1 Then
                CType(abaPC.Controls("CheckBox" & lblPC & "LiberaCaixa"), CheckBox).Checked = True
            Else
                CType(abaPC.Controls("CheckBox" & lblPC & "LiberaCaixa"), CheckBox).Checked = False
            End If

            ' Same exactly-once test as the caixa list above, against the list of computers
            ' allowed to issue table/comanda orders.
            If configuracoesMC.ComputadoresEmissaoComandaMesa.FindAll(Function(i) i = computador.NomeCumputador.ToUpper()).Count = 1 Then
                CType(abaPC.Controls("CheckBox" & lblPC & "LiberaMesaComanda"), CheckBox).Checked = True
            Else
                CType(abaPC.Controls("CheckBox" & lblPC & "LiberaMesaComanda"), CheckBox).Checked = False
            End If

            ' Same exactly-once test against the delivery list.
            If configuracoesMC.ComputadoresEmissaoDelivery.FindAll(Function(i) i = computador.NomeCumputador.ToUpper()).Count = 1 Then
                CType(abaPC.Controls("CheckBox" & lblPC & "LiberaDelivery"), CheckBox).Checked = True
            Else
                CType(abaPC.Controls("CheckBox" & lblPC & "LiberaDelivery"), CheckBox).Checked = False
            End If

            ' Same exactly-once test against the list that unlocks administrative functions.
            If configuracoesMC.ComputadoresFuncaoLiberada.FindAll(Function(i) i = computador.NomeCumputador.ToUpper()).Count = 1 Then
                CType(abaPC.Controls("CheckBox" & lblPC & "LiberaFuncoesAdministrativas"), CheckBox).Checked = True
            Else
                CType(abaPC.Controls("CheckBox" & lblPC & "LiberaFuncoesAdministrativas"), CheckBox).Checked = False
            End If

            ' Same exactly-once test. Unlike the AtivaGeracaoComandaAutomatica box above, this
            ' setting comes from a name list rather than a field of the computer record.
            If configuracoesMC.ComputadoresAtivaComandaAutomaticaAleatoria.FindAll(Function(i) i = computador.NomeCumputador.ToUpper()).Count = 1 Then
                CType(abaPC.Controls("CheckBox" & lblPC & "AtivaComandaAutomaticaAleatoria"), CheckBox).Checked = True
            Else
                CType(abaPC.Controls("CheckBox" & lblPC & "AtivaComandaAutomaticaAleatoria"), CheckBox).Checked = False
            End If

            ' With a stored SAT path, the combo box is set to that value; tabs built by addPC
            ' offer only SAT1, SAT2 and SAT3. With Nothing, "SAT1" is written to the record object
            ' only. The combo box then keeps its previous selection, which is none on a fresh tab.
            If computador.SATCaminho IsNot Nothing Then
                CType(abaPC.Controls("dropCAIXA" & lblPC & "SATCAMINHO"), ComboBox).SelectedItem = computador.SATCaminho
            Else
                computador.SATCaminho = "SAT1"
            End If

            ' Advances to the next tab. The numbering depends only on list order, so reordering
            ' the list moves computers between tabs.
            numeroPC += 1
        Next
    End Sub

    ''' <summary>
    ''' Creates tabs PC2 to PCn for a list of n computers; the PC1 tab is never created here.
    ''' Example: three computers run addPC(2) and addPC(3). With zero or one computer, the loop body
    ''' never runs.
    ''' </summary>
    Private Sub montaTabs(ByVal computadores As List(Of ClassLibrarySelleRioEvviVo.ComputadorConfiguracoesFixas))
        Dim numComputadores As Integer = computadores.Count()
        For x As Integer = 2 To numComputadores
            addPC(x)
        Next
    End Sub

    ''' <summary>
    ''' Builds one complete tab for computer numeroPC by cloning the PC1 tab's layout. Each new
    ''' label, text box, checkbox and combo box copies Location and Size, and for labels and
    ''' checkboxes also Text, from its PC1 counterpart. Changing the PC1 controls therefore changes
    ''' every copy made afterwards. Input controls are named "text", "CheckBox" or "dropCAIXA" +
    ''' "PCn" + suffix, exactly what carregaComputadores searches for.
    ''' </summary>
    Private Sub addPC(ByVal numeroPC As Integer)

        ' Example: numeroPC 4 gives "PC4", which becomes the tab caption and the middle part of
        ' every control name below.
        Dim lblPC As String = "PC" & numeroPC

        Dim novaTabPage As TabPage
        Dim novaLabelNome As Label
        Dim novaLabelCodigoGarcom As Label
        Dim novaLabelNumeroCaixa As Label
        Dim novaLabelComandaRapida As Label
        Dim novaLabelBalancaPorta As Label
        Dim novaLabelBalancaBoundRate As Label
        Dim novaLabelBalancaQtdBits As Label
        Dim novaLabelBalancaVelocidadeLeitura As Label
        Dim novaButtonLeDados As Button

        Dim novaLabelImpressoraFechamento As Label
        Dim novaLabelImpressoraDelivery As Label
        Dim novaLabelComandaRelatorios As Label
        Dim novaLabelImpressoraPedidos As Label
        Dim novaLabelImpressoraPagamento As Label
        Dim novaLabelImpressoraSegundaViaDelivery As Label
        Dim novaLabelImpressoraProducao1 As Label
        Dim novaLabelImpressoraProducao2 As Label
        Dim novaLabelImpressoraProducao3 As Label
        Dim novaLabelImpressoraProducao4 As Label
        Dim novaLabelImpressoraProducao5 As Label
        Dim novaLabelInfoImpressoras As Label

        Dim novoTextNome As TextBox
        Dim novoTextCodigoGarcom As TextBox
        Dim novoTextNumeroCaixa As TextBox
        Dim novoTextNumeroComandaRapida As TextBox

        Dim novoTextImpressoraFechamento As TextBox
        Dim novoTextImpressoraDelivery As TextBox
        Dim novoTextImpressoraDelivery2 As TextBox
        Dim novoTextImpressoraRelatorios As TextBox
        Dim novoTextImpressoraPedidos As TextBox
        Dim novoTextImpressoraPagamentos As TextBox
        Dim novoTextImpressoraProducao1 As TextBox
        Dim novoTextImpressoraProducao2 As TextBox
        Dim novoTextImpressoraProducao3 As TextBox
        Dim novoTextImpressoraProducao4 As TextBox
        Dim novoTextImpressoraProducao5 As TextBox

        Dim novoTextBalancaPorta As TextBox
        Dim novoTextBalancaBoundRate As TextBox
        Dim novoTextBalancaQtdBits As TextBox
        Dim novoTextBalancaVelocidadeLeitura As TextBox
        Dim novoTextSKUPesagem As TextBox

        Dim novoCheckBoxAtivaTouch As CheckBox
        Dim novoCheckBoxDesativaPerguntaAdicionaProximoItem As CheckBox
        Dim novoCheckBoxAtivaFiscal As CheckBox
        Dim novoDropSAT As ComboBox
        Dim novoCheckBoxSeparaPagamentosPorTicketQtdxItem As CheckBox
        Dim novoCheckBoxAtivaGeracaoComandaAutomatica As CheckBox
        Dim novoCheckBoxAtivaDepartamentoTelaInicial As CheckBox
        Dim novoCheckBoxAtivaBalanca As CheckBox

        Dim novoCheckBoxLiberaCaixa As CheckBox
        Dim novoCheckBoxLiberaMesaComanda As CheckBox
        Dim novoCheckBoxLiberaDelivery As CheckBox
        Dim novoCheckBoxLiberaFuncoesAdministrativas As CheckBox
        Dim novoCheckBoxAtivaComandaAutomaticaAleatoria As CheckBox

        novaTabPage = New TabPage()
        ' "TabPagePCn" is the key carregaComputadores uses to find this page, so this format must
        ' match the lookup there.
        novaTabPage.Name = "TabPage" & lblPC
        novaTabPage.Text = lblPC

        Dim novoButton As New Button
        ' The remove button takes the page's name, so removeButton, which receives this button as
        ' sender, can read which page it belongs to from its Name.
        novoButton.Name = novaTabPage.Name
        AddHandler novoButton.Click, AddressOf removeButton

        novoButton.Text = "Remover PC"
        novoButton.Size = New Size(75, 23)
        ' Fixed size and position; this is the one control in the page that is not copied from a
        ' PC1 counterpart.
        novoButton.Location = New Point(655, 8)

        'novaLabel
        novaLabelNome = New Label
        ' Labels copy only text, size and position from the PC1 labels. In this method only this
        ' label also receives a Name; the others are never looked up by name here.
        novaLabelNome.Text = lblNomePC.Text
        novaLabelNome.Size = lblNomePC.Size
        novaLabelNome.Location = lblNomePC.Location
        novaLabelNome.Name = "lblNomePC" & lblPC & ""

        novaLabelCodigoGarcom = New Label
        novaLabelCodigoGarcom.Text = lblCodigoGarcom.Text
        novaLabelCodigoGarcom.Size = lblCodigoGarcom.Size
        novaLabelCodigoGarcom.Location = lblCodigoGarcom.Location

        novaLabelNumeroCaixa = New Label
        novaLabelNumeroCaixa.Text = lblNumeroCaixa.Text
        novaLabelNumeroCaixa.Size = lblNumeroCaixa.Size
        novaLabelNumeroCaixa.Location = lblNumeroCaixa.Location

        novaLabelComandaRapida = New Label
        novaLabelComandaRapida.Text = lblComandaRapida.Text
        novaLabelComandaRapida.Size = lblComandaRapida.Size
        novaLabelComandaRapida.Location = lblComandaRapida.Location

        novaLabelBalancaPorta = New Label
        novaLabelBalancaPorta.Text = lblBalancaPorta.Text
        novaLabelBalancaPorta.Size = lblBalancaPorta.Size
        novaLabelBalancaPorta.Location = lblBalancaPorta.Location

        novaLabelBalancaBoundRate = New Label
        novaLabelBalancaBoundRate.Text = lblBalancaBoundRate.Text
        novaLabelBalancaBoundRate.Size = lblBalancaBoundRate.Size
        novaLabelBalancaBoundRate.Location = lblBalancaBoundRate.Location

        novaLabelBalancaQtdBits = New Label
        novaLabelBalancaQtdBits.Text = lblBalancaQtdBits.Text
        novaLabelBalancaQtdBits.Size = lblBalancaQtdBits.Size
        novaLabelBalancaQtdBits.Location = lblBalancaQtdBits.Location

        novaLabelBalancaVelocidadeLeitura = New Label
        novaLabelBalancaVelocidadeLeitura.Text = lblBalancaVelocidadeLeitura.Text
        novaLabelBalancaVelocidadeLeitura.Size = lblBalancaVelocidadeLeitura.Size
        novaLabelBalancaVelocidadeLeitura.Location = lblBalancaVelocidadeLeitura.Location

        novaButtonLeDados = New Button
        ' Copies the PC1 button's text, size and position; no Name is set for it.
        novaButtonLeDados.Text = btLeDadosParaTratarCheckOut.Text
        novaButtonLeDados.Size = btLeDadosParaTratarCheckOut.Size
        novaButtonLeDados.Location = btLeDadosParaTratarCheckOut.Location


        novaLabelImpressoraFechamento = New Label
        novaLabelImpressoraFechamento.Text = lblImpressoraFechamento.Text
        novaLabelImpressoraFechamento.Size = lblImpressoraFechamento.Size
        novaLabelImpressoraFechamento.Location = lblImpressoraFechamento.Location

        novaLabelImpressoraDelivery = New Label
        novaLabelImpressoraDelivery.Text = lblImpressoraDelivery.Text
        novaLabelImpressoraDelivery.Size = lblImpressoraDelivery.Size
        novaLabelImpressoraDelivery.Location = lblImpressoraDelivery.Location

        novaLabelImpressoraSegundaViaDelivery = New Label
        ' This label is modelled on lblImpressoraPC1SegundaViaDelivery, a PC1-specific label,
        ' while the neighbouring printer labels copy generically named ones.
        novaLabelImpressoraSegundaViaDelivery.Text = lblImpressoraPC1SegundaViaDelivery.Text
        novaLabelImpressoraSegundaViaDelivery.Size = lblImpressoraPC1SegundaViaDelivery.Size
        novaLabelImpressoraSegundaViaDelivery.Location = lblImpressoraPC1SegundaViaDelivery.Location

        novaLabelComandaRelatorios = New Label
        novaLabelComandaRelatorios.Text = lblImpressoraRelatorios.Text
        novaLabelComandaRelatorios.Size = lblImpressoraRelatorios.Size
        novaLabelComandaRelatorios.Location = lblImpressoraRelatorios.Location

        novaLabelImpressoraPedidos = New Label
        novaLabelImpressoraPedidos.Text = lblImpressoraPedidos.Text
        novaLabelImpressoraPedidos.Size = lblImpressoraPedidos.Size
        novaLabelImpressoraPedidos.Location = lblImpressoraPedidos.Location

        novaLabelImpressoraPagamento = New Label
        novaLabelImpressoraPagamento.Text = lblImpressoraPagamento.Text
        novaLabelImpressoraPagamento.Size = lblImpressoraPagamento.Size
        novaLabelImpressoraPagamento.Location = lblImpressoraPagamento.Location

        novaLabelImpressoraProducao1 = New Label
        ' Production printer labels copy lblImpressoraPraca1..5 and sit beside text boxes named
        ' ImpressoraProducao1..5.
        novaLabelImpressoraProducao1.Text = lblImpressoraPraca1.Text
        novaLabelImpressoraProducao1.Size = lblImpressoraPraca1.Size
        novaLabelImpressoraProducao1.Location = lblImpressoraPraca1.Location

        novaLabelImpressoraProducao2 = New Label
        novaLabelImpressoraProducao2.Text = lblImpressoraPraca2.Text
        novaLabelImpressoraProducao2.Size = lblImpressoraPraca2.Size
        novaLabelImpressoraProducao2.Location = lblImpressoraPraca2.Location

        novaLabelImpressoraProducao3 = New Label
        novaLabelImpressoraProducao3.Text = lblImpressoraPraca3.Text
        novaLabelImpressoraProducao3.Size = lblImpressoraPraca3.Size
        novaLabelImpressoraProducao3.Location = lblImpressoraPraca3.Location

        novaLabelImpressoraProducao4 = New Label
        novaLabelImpressoraProducao4.Text = lblImpressoraPraca4.Text
        novaLabelImpressoraProducao4.Size = lblImpressoraPraca4.Size
        novaLabelImpressoraProducao4.Location = lblImpressoraPraca4.Location

        novaLabelImpressoraProducao5 = New Label
        novaLabelImpressoraProducao5.Text = lblImpressoraPraca5.Text
        novaLabelImpressoraProducao5.Size = lblImpressoraPraca5.Size
        novaLabelImpressoraProducao5.Location = lblImpressoraPraca5.Location

        novaLabelInfoImpressoras = New Label
        ' Informational label copied as is; it carries no name and holds no per-computer data.
        novaLabelInfoImpressoras.Text = lblInfoImpressorasProducaoPedidos.Text
        novaLabelInfoImpressoras.Size = lblInfoImpressorasProducaoPedidos.Size
        novaLabelInfoImpressoras.Location = lblInfoImpressorasProducaoPedidos.Location


        novoTextNome = New TextBox
        ' Text boxes copy position and size only and start empty. Their names must match the
        ' lookups in carregaComputadores, for example "textPC4Nome" for computer 4.
        novoTextNome.Location = textPC1Nome.Location
        novoTextNome.Size = textPC1Nome.Size
        novoTextNome.Name = "text" & lblPC & "Nome"

        novoTextCodigoGarcom = New TextBox
        novoTextCodigoGarcom.Location = textPC1CodigoGarcomFixo.Location
        novoTextCodigoGarcom.Size = textPC1CodigoGarcomFixo.Size
        novoTextCodigoGarcom.Name = "text" & lblPC & "CodigoGarcomFixo"

        novoTextNumeroCaixa = New TextBox
        novoTextNumeroCaixa.Location = textPC1NumeroCaixa.Location
        novoTextNumeroCaixa.Size = textPC1NumeroCaixa.Size
        novoTextNumeroCaixa.Name = "text" & lblPC & "NumeroCaixa"

        novoTextNumeroComandaRapida = New TextBox
        novoTextNumeroComandaRapida.Location = textPC1NumeroComandaRapida.Location
        novoTextNumeroComandaRapida.Size = textPC1NumeroComandaRapida.Size
        novoTextNumeroComandaRapida.Name = "text" & lblPC & "NumeroComandaRapida"

        novoCheckBoxAtivaTouch = New CheckBox
        ' Checkboxes also copy Text, so the caption follows the PC1 checkbox. Checked starts False
        ' until carregaComputadores sets it from the stored flags.
        novoCheckBoxAtivaTouch.Location = CheckBoxPC1AtivaTouch.Location
        novoCheckBoxAtivaTouch.Size = CheckBoxPC1AtivaTouch.Size
        novoCheckBoxAtivaTouch.Text = CheckBoxPC1AtivaTouch.Text
        novoCheckBoxAtivaTouch.Name = "CheckBox" & lblPC & "AtivaTouch"

        novoCheckBoxDesativaPerguntaAdicionaProximoItem = New CheckBox
        novoCheckBoxDesativaPerguntaAdicionaProximoItem.Location = CheckBoxPC1DesativaPerguntaAdicionaProximoItem.Location
        novoCheckBoxDesativaPerguntaAdicionaProximoItem.Size = CheckBoxPC1DesativaPerguntaAdicionaProximoItem.Size
        novoCheckBoxDesativaPerguntaAdicionaProximoItem.Text = CheckBoxPC1DesativaPerguntaAdicionaProximoItem.Text
        novoCheckBoxDesativaPerguntaAdicionaProximoItem.Name = "CheckBox" & lblPC & "DesativaPerguntaAdicionaProximoItem"

        novoCheckBoxAtivaFiscal = New CheckBox
        novoCheckBoxAtivaFiscal.Location = CheckBoxPC1AtivaFiscal.Location
        novoCheckBoxAtivaFiscal.Size = CheckBoxPC1AtivaFiscal.Size
        novoCheckBoxAtivaFiscal.Text = CheckBoxPC1AtivaFiscal.Text
        novoCheckBoxAtivaFiscal.Name = "CheckBox" & lblPC & "AtivaFiscal"

        novoDropSAT = New ComboBox
        ' The SAT selector copies only Location and Width. DropDownList style blocks typed values,
        ' so the three items added here are the only choices. Its name uses the "dropCAIXA" prefix
        ' and the upper-case "SATCAMINHO" suffix, matching the lookup in carregaComputadores.
        novoDropSAT.Location = dropCAIXAPC1SATCAMINHO.Location
        novoDropSAT.Name = "dropCAIXA" & lblPC & "SATCAMINHO"
        novoDropSAT.DropDownStyle = ComboBoxStyle.DropDownList
        novoDropSAT.Width = dropCAIXAPC1SATCAMINHO.Width
        novoDropSAT.Items.Add("SAT1")
        novoDropSAT.Items.Add("SAT2")
        novoDropSAT.Items.Add("SAT3")

        novoCheckBoxSeparaPagamentosPorTicketQtdxItem = New CheckBox
        novoCheckBoxSeparaPagamentosPorTicketQtdxItem.Location = CheckBoxPC1SeparaPagamentosPorTicketQtdxItem.Location
        novoCheckBoxSeparaPagamentosPorTicketQtdxItem.Size = CheckBoxPC1SeparaPagamentosPorTicketQtdxItem.Size
        novoCheckBoxSeparaPagamentosPorTicketQtdxItem.Text = CheckBoxPC1SeparaPagamentosPorTicketQtdxItem.Text
        novoCheckBoxSeparaPagamentosPorTicketQtdxItem.Name = "CheckBox" & lblPC & "SeparaPagamentosPorTicketQtdxItem"

        novoCheckBoxAtivaGeracaoComandaAutomatica = New CheckBox
        novoCheckBoxAtivaGeracaoComandaAutomatica.Location = CheckBoxPC1AtivaGeracaoComandaAutomatica.Location
        novoCheckBoxAtivaGeracaoComandaAutomatica.Size = CheckBoxPC1AtivaGeracaoComandaAutomatica.Size
        novoCheckBoxAtivaGeracaoComandaAutomatica.Text = CheckBoxPC1AtivaGeracaoComandaAutomatica.Text
        novoCheckBoxAtivaGeracaoComandaAutomatica.Name = "CheckBox" & lblPC & "AtivaGeracaoComandaAutomatica"

        novoCheckBoxAtivaDepartamentoTelaInicial = New CheckBox
        novoCheckBoxAtivaDepartamentoTelaInicial.Location = CheckBoxPC1AtivaDepartamentoTelaInicial.Location
        novoCheckBoxAtivaDepartamentoTelaInicial.Size = CheckBoxPC1AtivaDepartamentoTelaInicial.Size
        novoCheckBoxAtivaDepartamentoTelaInicial.Text = CheckBoxPC1AtivaDepartamentoTelaInicial.Text
        novoCheckBoxAtivaDepartamentoTelaInicial.Name = "CheckBox" & lblPC & "AtivaDepartamentoTelaInicial"

        novoCheckBoxAtivaBalanca = New CheckBox
        novoCheckBoxAtivaBalanca.Location = CheckBoxPC1AtivaBalanca.Location
        novoCheckBoxAtivaBalanca.Size = CheckBoxPC1AtivaBalanca.Size
        novoCheckBoxAtivaBalanca.Text = CheckBoxPC1AtivaBalanca.Text
        novoCheckBoxAtivaBalanca.Name = "CheckBox" & lblPC & "AtivaBalanca"

        novoTextImpressoraProducao1 = New TextBox
        ' The five production printer boxes are filled from the computer record's
        ' ImpressoraCozinha1..5 fields.
        novoTextImpressoraProducao1.Location = textPC1ImpressoraProducao1.Location
        novoTextImpressoraProducao1.Size = textPC1ImpressoraProducao1.Size
        novoTextImpressoraProducao1.Name = "text" & lblPC & "ImpressoraProducao1"

        novoTextImpressoraProducao2 = New TextBox
        novoTextImpressoraProducao2.Location = textPC1ImpressoraProducao2.Location
        novoTextImpressoraProducao2.Size = textPC1ImpressoraProducao2.Size
        novoTextImpressoraProducao2.Name = "text" & lblPC & "ImpressoraProducao2"

        novoTextImpressoraProducao3 = New TextBox
        novoTextImpressoraProducao3.Location = textPC1ImpressoraProducao3.Location
        novoTextImpressoraProducao3.Size = textPC1ImpressoraProducao3.Size
        novoTextImpressoraProducao3.Name = "text" & lblPC & "ImpressoraProducao3"

        novoTextImpressoraProducao4 = New TextBox
        novoTextImpressoraProducao4.Location = textPC1ImpressoraProducao4.Location
        novoTextImpressoraProducao4.Size = textPC1ImpressoraProducao4.Size
        novoTextImpressoraProducao4.Name = "text" & lblPC & "ImpressoraProducao4"

        novoTextImpressoraProducao5 = New TextBox
        novoTextImpressoraProducao5.Location = textPC1ImpressoraProducao5.Location
        novoTextImpressoraProducao5.Size = textPC1ImpressoraProducao5.Size
        novoTextImpressoraProducao5.Name = "text" & lblPC & "ImpressoraProducao5"

        novoTextBalancaPorta = New TextBox
        ' The scale boxes and the weighing SKU box below take their values from the Balanca fields
        ' of the computer record.
        novoTextBalancaPorta.Location = textPC1BalancaPorta.Location
        novoTextBalancaPorta.Size = textPC1BalancaPorta.Size
        novoTextBalancaPorta.Name = "text" & lblPC & "BalancaPorta"

        novoTextBalancaBoundRate = New TextBox
        novoTextBalancaBoundRate.Location = textPC1BalancaBoundRate.Location
        novoTextBalancaBoundRate.Size = textPC1BalancaBoundRate.Size
        novoTextBalancaBoundRate.Name = "text" & lblPC & "BalancaBoundRate"

        novoTextBalancaQtdBits = New TextBox
        novoTextBalancaQtdBits.Location = textPC1BalancaQtdBits.Location
        novoTextBalancaQtdBits.Size = textPC1BalancaQtdBits.Size
        novoTextBalancaQtdBits.Name = "text" & lblPC & "BalancaQtdBits"

        novoTextSKUPesagem = New TextBox
        novoTextSKUPesagem.Location = textPC1SKUPesagem.Location
        novoTextSKUPesagem.Size = textPC1SKUPesagem.Size
        novoTextSKUPesagem.Name = "text" & lblPC & "SKUPesagem"

        novoTextBalancaVelocidadeLeitura = New TextBox
        novoTextBalancaVelocidadeLeitura.Location = textPC1BalancaVelocidadeLeitura.Location
        novoTextBalancaVelocidadeLeitura.Size = textPC1BalancaVelocidadeLeitura.Size
        novoTextBalancaVelocidadeLeitura.Name = "text" & lblPC & "BalancaVelocidadeLeitura"

        novoCheckBoxLiberaCaixa = New CheckBox
        ' The five permission checkboxes are ticked by carregaComputadores only when the computer
        ' name appears exactly once in the matching list.
        novoCheckBoxLiberaCaixa.Location = CheckBoxPC1LiberaCaixa.Location
        novoCheckBoxLiberaCaixa.Size = CheckBoxPC1LiberaCaixa.Size
        novoCheckBoxLiberaCaixa.Text = CheckBoxPC1LiberaCaixa.Text
        novoCheckBoxLiberaCaixa.Name = "CheckBox" & lblPC & "LiberaCaixa"

        novoCheckBoxLiberaMesaComanda = New CheckBox
        novoCheckBoxLiberaMesaComanda.Location = CheckBoxPC1LiberaMesaComanda.Location
        novoCheckBoxLiberaMesaComanda.Size = CheckBoxPC1LiberaMesaComanda.Size
        novoCheckBoxLiberaMesaComanda.Text = CheckBoxPC1LiberaMesaComanda.Text
        novoCheckBoxLiberaMesaComanda.Name = "CheckBox" & lblPC & "LiberaMesaComanda"

        novoCheckBoxLiberaDelivery = New CheckBox
        novoCheckBoxLiberaDelivery.Location = CheckBoxPC1LiberaDelivery.Location
        novoCheckBoxLiberaDelivery.Size = CheckBoxPC1LiberaDelivery.Size
        novoCheckBoxLiberaDelivery.Text = CheckBoxPC1LiberaDelivery.Text
        novoCheckBoxLiberaDelivery.Name = "CheckBox" & lblPC & "LiberaDelivery"

        novoCheckBoxLiberaFuncoesAdministrativas = New CheckBox
        novoCheckBoxLiberaFuncoesAdministrativas.Location = CheckBoxPC1LiberaFuncoesAdministrativas.Location
        novoCheckBoxLiberaFuncoesAdministrativas.Size = CheckBoxPC1LiberaFuncoesAdministrativas.Size
        novoCheckBoxLiberaFuncoesAdministrativas.Text = CheckBoxPC1LiberaFuncoesAdministrativas.Text
        novoCheckBoxLiberaFuncoesAdministrativas.Name = "CheckBox" & lblPC & "LiberaFuncoesAdministrativas"

        novoCheckBoxAtivaComandaAutomaticaAleatoria = New CheckBox
        novoCheckBoxAtivaComandaAutomaticaAleatoria.Location = CheckBoxPC1AtivaComandaAutomaticaAleatoria.Location
        novoCheckBoxAtivaComandaAutomaticaAleatoria.Size = CheckBoxPC1AtivaComandaAutomaticaAleatoria.Size
        novoCheckBoxAtivaComandaAutomaticaAleatoria.Text = CheckBoxPC1AtivaComandaAutomaticaAleatoria.Text
        novoCheckBoxAtivaComandaAutomaticaAleatoria.Name = "CheckBox" & lblPC & "AtivaComandaAutomaticaAleatoria"

        novoTextImpressoraFechamento = New TextBox
        ' These six printer boxes are filled from the separate ComputadorImpressao records,
        ' matched by NumeroPC.
        novoTextImpressoraFechamento.Location = textPC1ImpressoraFechamento.Location
        novoTextImpressoraFechamento.Size = textPC1ImpressoraFechamento.Size
        novoTextImpressoraFechamento.Name = "text" & lblPC & "ImpressoraFechamento"

        novoTextImpressoraDelivery = New TextBox
        novoTextImpressoraDelivery.Location = textPC1ImpressoraDelivery.Location
        novoTextImpressoraDelivery.Size = textPC1ImpressoraDelivery.Size
        novoTextImpressoraDelivery.Name = "text" & lblPC & "ImpressoraDelivery"

        novoTextImpressoraDelivery2 = New TextBox
        novoTextImpressoraDelivery2.Location = textPC1ImpressoraDelivery2.Location
        novoTextImpressoraDelivery2.Size = textPC1ImpressoraDelivery2.Size
        novoTextImpressoraDelivery2.Name = "text" & lblPC & "ImpressoraDelivery2"

        novoTextImpressoraRelatorios = New TextBox
        novoTextImpressoraRelatorios.Location = textPC1ImpressoraRelatorios.Location
        novoTextImpressoraRelatorios.Size = textPC1ImpressoraRelatorios.Size
        novoTextImpressoraRelatorios.Name = "text" & lblPC & "ImpressoraRelatorios"

        novoTextImpressoraPedidos = New TextBox
        novoTextImpressoraPedidos.Location = textPC1ImpressoraPedidos.Location
        novoTextImpressoraPedidos.Size = textPC1ImpressoraPedidos.Size
        novoTextImpressoraPedidos.Name = "text" & lblPC & "ImpressoraPedidos"

        novoTextImpressoraPagamentos = New TextBox
        novoTextImpressoraPagamentos.Location = textPC1ImpressoraPagamentos.Location
        novoTextImpressoraPagamentos.Size = textPC1ImpressoraPagamentos.Size
        novoTextImpressoraPagamentos.Name = "text" & lblPC & "ImpressoraPagamentos"

        ' A control can be found by the name lookups in carregaComputadores only once it is in the
        ' page's Controls collection. Each named control created above is added here.
        novaTabPage.Controls.Add(novoTextNome)
        novaTabPage.Controls.Add(novoTextCodigoGarcom)
        novaTabPage.Controls.Add(novoTextNumeroCaixa)
        novaTabPage.Controls.Add(novoTextNumeroComandaRapida)

        novaTabPage.Controls.Add(novoCheckBoxAtivaTouch)
        novaTabPage.Controls.Add(novoCheckBoxDesativaPerguntaAdicionaProximoItem)
        novaTabPage.Controls.Add(novoCheckBoxAtivaFiscal)
        novaTabPage.Controls.Add(novoDropSAT)
        novaTabPage.Controls.Add(novoCheckBoxSeparaPagamentosPorTicketQtdxItem)
        novaTabPage.Controls.Add(novoCheckBoxAtivaGeracaoComandaAutomatica)
        novaTabPage.Controls.Add(novoCheckBoxAtivaDepartamentoTelaInicial)
        novaTabPage.Controls.Add(novoCheckBoxAtivaBalanca)

        novaTabPage.Controls.Add(novoTextImpressoraProducao1)
        novaTabPage.Controls.Add(novoTextImpressoraProducao2)
        novaTabPage.Controls.Add(novoTextImpressoraProducao3)
        novaTabPage.Controls.Add(novoTextImpressoraProducao4)
        novaTabPage.Controls.Add(novoTextImpressoraProducao5)

        novaTabPage.Controls.Add(novoTextBalancaPorta)
        novaTabPage.Controls.Add(novoTextBalancaBoundRate)
        novaTabPage.Controls.Add(novoTextBalancaQtdBits)
        novaTabPage.Controls.Add(novoTextSKUPesagem)
        novaTabPage.Controls.Add(novoTextBalancaVelocidadeLeitura)

        novaTabPage.Controls.Add(novoCheckBoxLiberaCaixa)
        novaTabPage.Controls.Add(novoCheckBoxLiberaMesaComanda)
        novaTabPage.Controls.Add(novoCheckBoxLiberaDelivery)
        novaTabPage.Controls.Add(novoCheckBoxLiberaFuncoesAdministrativas)
        novaTabPage.Controls.Add(novoCheckBoxAtivaComandaAutomaticaAleatoria)

        ' The button and labels are added after the input controls. Their placement comes from the
        ' copied Location values, not from the order of addition.
        novaTabPage.Controls.Add(novoButton)
        novaTabPage.Controls.Add(novaLabelNome)
        novaTabPage.Controls.Add(novaLabelCodigoGarcom)
        novaTabPage.Controls.Add(novaLabelNumeroCaixa)
        novaTabPage.Controls.Add(novaLabelComandaRapida)
        novaTabPage.Controls.Add(novaLabelBalancaPorta)
        novaTabPage.Controls.Add(novaLabelBalancaBoundRate)
        novaTabPage.Controls.Add(novaLabelBalancaQtdBits)
        novaTabPage.Controls.Add(novaLabelBalancaVelocidadeLeitura)

        novaTabPage.Controls.Add(novaButtonLeDados)

        novaTabPage.Controls.Add(novaLabelImpressoraFechamento)
        novaTabPage.Controls.Add(novaLabelImpressoraDelivery)
        novaTabPage.Controls.Add(novaLabelImpressoraSegundaViaDelivery)
        novaTabPage.Controls.Add(novaLabelComandaRelatorios)
        novaTabPage.Controls.Add(novaLabelImpressoraPedidos)
        novaTabPage.Controls.Add(novaLabelImpressoraPagamento)

        novaTabPage.Controls.Add(novaLabelImpressoraProducao1)
        novaTabPage.Controls.Add(novaLabelImpressoraProducao2)
        novaTabPage.Controls.Add(novaLabelImpressoraProducao3)
        novaTabPage.Controls.Add(novaLabelImpressoraProducao4)
        novaTabPage.Controls.Add(novaLabelImpressoraProducao5)

        novaTabPage.Controls.Add(novaLabelInfoImpressoras)

        novaTabPage.Controls.Add(novoTextImpressoraFechamento)
        novaTabPage.Controls.Add(novoTextImpressoraDelivery)
        novaTabPage.Controls.Add(novoTextImpressoraDelivery2)
        novaTabPage.Controls.Add(novoTextImpressoraRelatorios)
        novaTabPage.Controls.Add(novoTextImpressoraPedidos)
        novaTabPage.Controls.Add(novoTextImpressoraPagamentos)

        ' The page joins the TabControl only when it is fully populated. Selecting it brings the
        ' newest page to the front, so after montaTabs the last computer's tab is the one shown.
        TabControlConfiguracoes.TabPages.Add(novaTabPage)
        TabControlConfiguracoes.SelectTab(novaTabPage) 'open current pc as starting
    End Sub

    Private Sub btAddPC_Click(sender As Object, e As EventArgs) Handles btAddPC.Click
        'PONTO DE ENTRADA
        Dim numeroPC As Integer = TabControlConfiguracoes.TabPages.Count - 3
        numeroPC += 1
        ' The new tab starts empty and becomes the selected one. Its values come only from what
        ' the user types, since carregaComputadores is not called here.
        Me.addPC(numeroPC)
    End Sub

#End Region


End Class
