' UI tests that drive the administration screens and check what they write through the data
' classes: the technician's settings behind the day's password, the registers' save, edit and
' delete paths, the resend-sales menu, the delivery reports and their thermal print, the backup
' download and the scale reading. Each test first sets the configuration with Tela.configura. It
' then queues answers for the dialogs a press will open (Tela.responde, Passos.quando,
' Passos.preenche) before making the press, because a dialog shown with ShowDialog does not return
' until it is closed. The texts shown are read back from Tela.mensagens. Names get a time-of-day
' suffix from unico, so rows left by earlier runs don't break the Single lookups.
Imports System.Reflection
Imports ClassLibrarySelleRioEvviVo
Imports Microsoft.Reporting.WinForms

' The technician's settings, the registers, the reports, the backups and the scale.
Public Class AdministracaoTests

    ''' <summary>Presses the button of f, answering the dialog it shows; returns the dialog's text.</summary>
    Private Shared Function aperta(f As Form, botao As String, Optional dialogo As String = "frm_success") As String
        ' Counting first lets the return tell a new message from an old one: if the press showed
        ' no dialog, the count is unchanged and "" comes back instead of a stale text.
        Dim antes = Tela.mensagens.Count
        ' The answer is queued before the press because the dialog is modal; frm_success is the
        ' default for the success paths, and the refusal checks pass frm_alert_exclamation.
        Tela.responde(dialogo, "btFechar")
        Passos.aperta(Tela.controle(Of Button)(f, botao))
        Return If(Tela.mensagens.Count > antes, Tela.mensagens.Last, "")
    End Function

    Private Shared Function unico(prefixo As String) As String
        ' HHmmssfff runs from hours down to milliseconds, so "CIDADE" becomes something like
        ' "CIDADE 143015123"; two calls in the same millisecond would give the same name.
        Return prefixo & " " & Date.Now.ToString("HHmmssfff")
    End Function

    ' A double click on the clock asks the system password; a wrong one is refused, the day's
    ' (ddMMyyyy and the organization) opens the settings, whose connection test passes against
    ' the database and whose SQL runner shows what the query returns.
    <Fact>
    Public Sub TecnicoAbreConfiguracoesComSenhaDoDia()
        ' With AtivaMovimento "1" the start warns that no business day is open (see CaixaTests);
        ' "0" keeps that warning out of this flow.
        Tela.configura(Sub(c) c.AtivaMovimento = "0")
        Dim nomeCidade = unico("CIDADE")
        ' A city with a known name gives the SQL runner a row whose value can be predicted; its id
        ' is then looked up by that unique name.
        Call New cidade().insereEditaCidade(nomeCidade, 0)
        Dim idCidade = New cidade().listaCidade(0, "").Single(Function(c) c.NomeCidade = nomeCidade).CodigoCidade
        Using frm As New frm_principal
            frm.Show()
            Tela.processa()
            ' Three answers are queued for the first double click: the wrong password 12345, the
            ' alert it raises, and then closing the password dialog, so the handler returns
            ' without opening frm_config.
            Passos.preenche("frm_pede_senha_gerente", "textSenhaGerente", "12345", "btOk")
            Tela.responde("frm_alert_exclamation", "btFechar")
            Passos.clica("frm_pede_senha_gerente", "btFechar")
            Passos.dispara(Tela.controle(Of Label)(frm, "lblHora"), "DoubleClick", EventArgs.Empty)
            ' Only the refusal is asserted here, which shows the wrong password did not reach the
            ' settings.
            Assert.Contains("Senha inválida!", Tela.mensagens.Last)

            Dim conexao As String = "", linhas As New List(Of String)
            ' The day's password is eight date digits followed by 1, the organization in this
            ' setup; once it is accepted, frm_config opens and the steps queued below run inside
            ' it.
            Passos.preenche("frm_pede_senha_gerente", "textSenhaGerente", Date.Now.ToString("ddMMyyyy") & "1", "btOk")
            Passos.clica("frm_config", "btTestaConexaoBD")
            ' The connection test reports through a form named MessageBoxForm; its text is read
            ' from the non-public msgbox_text field by reflection, and its first button closes it.
            Passos.quando("MessageBoxForm", Sub(f)
                                                conexao = CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                                                f.Controls.OfType(Of Button).First().PerformClick()
                                            End Sub)
            ' Filtering by the new city's id leaves exactly one expected value, so the first cell
            ' of the grid's first row must be the city name.
            Passos.preenche("frm_config", "textQuery", "SELECT Cidade FROM delivery_cidades WHERE IdCidade = " & idCidade, "btExecutaSQL")
            Passos.quando("frm_resultado_sql", Sub(f)
                                                   ' Collecting into a list, and not a single string,
                                                   ' lets the assert below also catch a result screen
                                                   ' that is shown twice or not at all.
                                                   linhas.Add(CStr(Tela.controle(Of DataGridView)(f, "gdvResultado").Rows(0).Cells(0).Value))
                                                   Tela.controle(Of Button)(f, "btFechar").PerformClick()
                                               End Sub)
            ' Closing frm_config ends the queued chain; without it the second double click would
            ' never return.
            Passos.clica("frm_config", "btFechar")
            ' The second double click plays the queued steps in order: password accepted,
            ' connection tested, query run, result read, settings closed.
            Passos.dispara(Tela.controle(Of Label)(frm, "lblHora"), "DoubleClick", EventArgs.Empty)
            Assert.Equal("Conexão Bem Sucedida", conexao)
            Assert.Equal({nomeCidade}, linhas)
        End Using
    End Sub

    ' The registers save, change and delete their rows and refuse an empty name; closing the
    ' waiters' register refreshes the main screen's waiters; a refusal's message reads whole.
    <Fact>
    Public Sub CadastrosGravamAlteramExcluemERecusamNomeVazio()
        ' No business day is required, so only the register dialogs queued below appear.
        Tela.configura(Sub(c) c.AtivaMovimento = "0")
        Dim nome = unico("CADASTRO")
        Using principal As New frm_principal
            principal.Show()
            Using f As New frm_cadastro_entregadores
                f.Show()
                ' An empty name must raise the exclamation alert and not the success dialog, so
                ' that is the form answered here.
                Assert.Contains("Informe o nome do entregador!", aperta(f, "btAdd", "frm_alert_exclamation"))
                Tela.controle(Of TextBox)(f, "textNomeEntregador").Text = nome
                Assert.Contains("Entregador OK!", aperta(f, "btAdd"))
                Dim id = New entregador().listaEntregador(0).Single(Function(x) x.NomeEntregador = nome).IdEntregador
                ' Choosing the row and double clicking it loads that driver into the editor, so
                ' the next add updates the same id instead of inserting; listaEntregador(id) then
                ' shows the new name under that id.
                Passos.escolheLinha(Tela.controle(Of DataGridView)(f, "gdvEntregadores"), "IdEntregadorC", id)
                Passos.dispara(Tela.controle(Of DataGridView)(f, "gdvEntregadores"), "DoubleClick", EventArgs.Empty)
                Tela.controle(Of TextBox)(f, "textNomeEntregador").Text = nome & " 2"
                Assert.Contains("Entregador OK!", aperta(f, "btAdd"))
                Assert.Equal(nome & " 2", New entregador().listaEntregador(id).Single().NomeEntregador)
                ' No confirmation is queued for this deletion, unlike the waiter, neighbourhood
                ' and manager deletions below.
                Assert.Contains("Entregador excluído com sucesso!", aperta(f, "btExcluir"))
                Assert.Empty(New entregador().listaEntregador(id))
            End Using

            Using f As New frm_cadastro_garcom
                f.Show()
                Assert.Contains("Informe o nome do garçom!", aperta(f, "btCadastrarGarcom", "frm_alert_exclamation"))
                Tela.controle(Of TextBox)(f, "textNomeGarcom").Text = nome
                Assert.Contains("Garçom cadastrado com sucesso!", aperta(f, "btCadastrarGarcom"))
                Dim cod = New garcom().listaGarcons(0).Single(Function(x) x.NomeGarcom = nome).CodigoGarcom
                Passos.escolheLinha(Tela.controle(Of DataGridView)(f, "gdvGarcom"), "CodigoGarcom", cod)
                Passos.dispara(Tela.controle(Of DataGridView)(f, "gdvGarcom"), "DoubleClick", EventArgs.Empty)
                Tela.controle(Of TextBox)(f, "textNomeGarcom").Text = nome & " 2"
                Assert.Contains("Garçom alterado com sucesso!", aperta(f, "btCadastrarGarcom"))
                ' The main screen stays open during the register, so its dropGargons can be
                ' checked right after the register is closed.
                Tela.controle(Of Button)(f, "btFechar").PerformClick()
                ' The combo's items are garcom objects, so they are cast before being matched on
                ' the new name.
                Assert.Contains(Tela.controle(Of ComboBox)(principal, "dropGargons").Items.Cast(Of garcom), Function(g) g.NomeGarcom = nome & " 2")
            End Using
            ' A third waiter is inserted outside the form, so the reopened register lists both and
            ' the deletion has two candidates to choose between.
            Call New garcom().insereEditaGarcom(New garcom With {.NomeGarcom = nome & " 3", .AtivoMobile = "False", .SenhaMobile = ""})
            Using f As New frm_cadastro_garcom
                f.Show()
                ' Pending UI work is processed before the grid is searched, so the rows loaded on
                ' showing are there.
                Tela.processa()
                Dim cod = New garcom().listaGarcons(0).Single(Function(x) x.NomeGarcom = nome & " 2").CodigoGarcom
                Passos.escolheLinha(Tela.controle(Of DataGridView)(f, "gdvGarcom"), "CodigoGarcom", cod)
                Passos.dispara(Tela.controle(Of DataGridView)(f, "gdvGarcom"), "DoubleClick", EventArgs.Empty)
                ' Another row picked in the list after the waiter was opened leaves that one to delete.
                Passos.escolheLinha(Tela.controle(Of DataGridView)(f, "gdvGarcom"), "CodigoGarcom", New garcom().listaGarcons(0).Single(Function(x) x.NomeGarcom = nome & " 3").CodigoGarcom)
                Tela.responde("frm_confirm_padrao_geral_mc", "btSim")
                Assert.Contains("excluído com sucesso!", aperta(f, "btExcluir"))
                ' Together these two checks tell the cases apart: deleting by the grid's current
                ' row would have removed the " 3" waiter instead.
                Assert.Empty(New garcom().listaGarcons(cod))
                Assert.Single(New garcom().listaGarcons(0), Function(x) x.NomeGarcom = nome & " 3")
            End Using

            Dim idCidade As Integer
            Using f As New frm_cadastro_cidades
                f.Show()
                Tela.processa()
                ' The same button both inserts and updates, so the empty-name refusal is checked
                ' on a blank editor.
                Assert.Contains("Informe o nome da cidade", aperta(f, "btCadastrarAlterar", "frm_alert_exclamation"))
                Tela.controle(Of TextBox)(f, "textNomeCidade").Text = nome
                Assert.Contains("Registro efetuado com sucesso!", aperta(f, "btCadastrarAlterar"))
                idCidade = New cidade().listaCidade(0, "").Single(Function(c) c.NomeCidade = nome).CodigoCidade
                Dim grade = Tela.controle(Of DataGridView)(f, "gdvCidades")
                ' The cell event carries column 1 and the row index returned by escolheLinha, so
                ' the handler reads the row as a real double click on that cell would.
                Passos.dispara(grade, "CellDoubleClick", New DataGridViewCellEventArgs(1, Passos.escolheLinha(grade, "CodigoCidade", idCidade)))
                Tela.controle(Of TextBox)(f, "textNomeCidade").Text = nome & " 2"
                ' The message is the same for an insert and an update; the update is proven by the
                ' same id now holding the new name.
                Assert.Contains("Registro efetuado com sucesso!", aperta(f, "btCadastrarAlterar"))
                Assert.Equal(nome & " 2", New cidade().listaCidade(idCidade, "").Single().NomeCidade)
            End Using

            Using f As New frm_cadastra_edita_bairros
                f.Show()
                ' The city is chosen first because the neighbourhood is created and listed under
                ' dropCidades' SelectedValue.
                Tela.controle(Of ComboBox)(f, "dropCidades").SelectedValue = idCidade
                Assert.Contains("Informe nome do bairro", aperta(f, "btGravarNovoBairro", "frm_alert_exclamation"))
                Tela.controle(Of TextBox)(f, "textNovoBairro").Text = nome
                ' The price uses a comma as the decimal separator, like the other amounts in these
                ' tests.
                Tela.controle(Of TextBox)(f, "textNovoPrecoNovoBairro").Text = "7,50"
                Assert.Contains("Bairros Cadastrado!", aperta(f, "btGravarNovoBairro"))
                Dim grade = Tela.controle(Of DataGridView)(f, "gdvBairros")
                ' btAlterarTodos saves what the grid holds, so changing the cell to 9 and pressing
                ' it must store 9; Single works because this new city has just this one
                ' neighbourhood.
                grade.Rows(Passos.escolheLinha(grade, "NomeBairro", nome)).Cells("PrecoDelivery").Value = 9
                Assert.Contains("Bairros Alterados", aperta(f, "btAlterarTodos"))
                Assert.Equal(9.0, CDbl(New bairroCidade().listaBairros(idCidade, 0, "").Single().PrecoDelivery))
                ' The row is selected again so the deletion targets it; the confirmation is
                ' answered Sim, and the city must be left with no neighbourhoods.
                Passos.escolheLinha(grade, "NomeBairro", nome)
                Tela.responde("frm_confirm_padrao_geral_mc", "btSim")
                Assert.Contains("Bairro excluído!", aperta(f, "btExcluir"))
                Assert.Empty(New bairroCidade().listaBairros(idCidade, 0, ""))
            End Using

            Using f As New frm_cadastro_parceiros_desconto
                f.Show()
                Tela.processa()
                Assert.Contains("Informe o nome do parceiro", aperta(f, "btOkParceiro", "frm_alert_exclamation"))
                Tela.controle(Of TextBox)(f, "textNomeParceiro").Text = nome
                Assert.Contains("Registro efetuado", aperta(f, "btOkParceiro"))
                ' Tab 1 holds the discount codes; the new partner is picked by the id found
                ' through its unique name.
                Tela.controle(Of TabControl)(f, "TabControlParceiroDesconto").SelectedIndex = 1
                Tela.controle(Of ComboBox)(f, "dropParceiro").SelectedValue = New Parceiro().listaParceiros(0).Single(Function(p) p.Nome = nome).IdParceiro
                ' The C prefix and the time suffix keep this code apart from codes of earlier
                ' runs, which listaDescontoParceiro(codigo) would also return.
                Dim codigo = "C" & Date.Now.ToString("HHmmssfff")
                Tela.controle(Of TextBox)(f, "textCodigoParceiro").Text = codigo
                Tela.controle(Of TextBox)(f, "textValorDesconto").Text = "10%"
                Assert.Contains("Código inserido", aperta(f, "btOkDesconto"))
                Dim grade = Tela.controle(Of DataGridView)(f, "gdvDescontos")
                Tela.responde("frm_confirm_padrao_geral_mc", "btSim")
                Tela.responde("frm_success", "btFechar")
                ' Column 0 of gdvDescontos deletes: a content click there asks for confirmation
                ' and then shows success, both answered just above, so the message is read from
                ' Tela.mensagens instead of through aperta.
                Passos.dispara(grade, "CellContentClick", New DataGridViewCellEventArgs(0, Passos.escolheLinha(grade, "CodigoDesconto", codigo)))
                Assert.Contains("Desconto excluido", Tela.mensagens.Last)
                Assert.Empty(New DescontoParceiro().listaDescontoParceiro(codigo))
            End Using

            Using f As New frm_cadastro_senhas_gerente
                f.Show()
                ' The refusal names all three fields, and nothing has been filled in yet.
                Assert.Contains("Informe o nome, senha e perfil do gerente", aperta(f, "btCadastrarGerente", "frm_alert_exclamation"))
                Tela.controle(Of TextBox)(f, "textNomeGerenteNovo").Text = nome
                Tela.controle(Of TextBox)(f, "textSenhaNovoGerente").Text = "S" & Date.Now.ToString("HHmmssfff")
                Tela.controle(Of ComboBox)(f, "dropPerfil").SelectedItem = "GERENTE"
                Assert.Contains("Gerente Cadastrado com Sucesso!", aperta(f, "btCadastrarGerente"))
                ' listaGerentes is cast to List(Of gerente) so the new manager can be found with
                ' Single on its unique name.
                Dim id = CType(New gerente().listaGerentes(), List(Of gerente)).Single(Function(g) g.NomeGerente = nome).IdGerente
                Dim grade = Tela.controle(Of DataGridView)(f, "gdvGerentes")
                Dim linha = Passos.escolheLinha(grade, "IdGerente", id)
                ' The new name is typed into the grid cell itself; a content click on column 0
                ' then saves the row's values, with no confirmation asked.
                grade.Rows(linha).Cells("NomeGerente").Value = nome & " 2"
                Tela.responde("frm_success", "btFechar")
                Passos.dispara(grade, "CellContentClick", New DataGridViewCellEventArgs(0, linha))
                Assert.Contains("Gerente alterado com Sucesso!", Tela.mensagens.Last)
                Tela.responde("frm_confirm_padrao_geral_mc", "btSim")
                Tela.responde("frm_success", "btFechar")
                ' Column 1 of the same row deletes, after the Sim queued just above.
                Passos.dispara(grade, "CellContentClick", New DataGridViewCellEventArgs(1, linha))
                Assert.Contains("Gerente excluído com sucesso!", Tela.mensagens.Last)
                Assert.DoesNotContain(CType(New gerente().listaGerentes(), List(Of gerente)), Function(g) g.IdGerente = id)
            End Using

            Dim idCliente As Integer
            ' Built with 0 the form starts a new customer; built with an id, below, it opens that
            ' customer for editing.
            Using f As New frm_cadastro_cliente(0, "")
                f.Show()
                Assert.Contains("Informe o nome do cliente", aperta(f, "btCadastrar", "frm_alert_exclamation"))
                Tela.controle(Of TextBox)(f, "textNome").Text = nome
                Assert.Contains("Registro efetuado com sucesso!", aperta(f, "btCadastrar"))
                idCliente = New cliente().listaClientes(0, "", "", "").Single(Function(c) c.Nome = nome).IdCliente
            End Using
            Using f As New frm_cadastro_cliente(idCliente, "")
                f.Show()
                Tela.controle(Of TextBox)(f, "textNome").Text = nome & " 2"
                Assert.Contains("Registro efetuado com sucesso!", aperta(f, "btCadastrar"))
                ' Filtering by the id shows the edit changed the same customer instead of adding
                ' one.
                Assert.Equal(nome & " 2", New cliente().listaClientes(idCliente, "", "", "").Single().Nome)
            End Using

            Using f As New frm_cadastro_desconto_maximo
                f.Show()
                ' Both kinds at once are refused, the message whole, wrapped at its panel's width.
                Tela.controle(Of TextBox)(f, "textValor").Text = "5"
                Tela.controle(Of TextBox)(f, "textDescontoPercentual").Text = "15"
                Dim inteira As Boolean
                ' inteira compares the label's height with its preferred height at its MaximumSize
                ' width; a label shorter than that would cut off the last lines of the wrapped
                ' message.
                Tela.responde("frm_error", "btFechar", Sub(e)
                                                          Dim rotulo = Tela.controle(Of Label)(e, "lblTTErro")
                                                          inteira = rotulo.Height >= rotulo.GetPreferredSize(New Drawing.Size(rotulo.MaximumSize.Width, 0)).Height
                                                      End Sub)
                Passos.aperta(Tela.controle(Of Button)(f, "btOk"))
                Assert.Contains("Informe apenas um tipo de desconto, valor ou percentual!", Tela.mensagens.Last)
                Assert.True(inteira)
                ' Only a percentage, with the value at 0, is accepted; DescontoMaximoEmPercentual
                ' must then read 15.
                Tela.controle(Of TextBox)(f, "textValor").Text = "0"
                Tela.controle(Of TextBox)(f, "textDescontoPercentual").Text = "15"
                Assert.Contains("Alteração Efetuada com Sucesso!", aperta(f, "btOk"))
                Assert.Equal(15.0, CDbl(New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC().DescontoMaximoEmPercentual))
            End Using
        End Using
        ' Any frm_funcoes still open is closed so it does not stay in OpenForms for later tests;
        ' ToList copies the list first, because closing a form changes OpenForms while it is being
        ' walked.
        Application.OpenForms.Cast(Of Form).Where(Function(f) f.Name = "frm_funcoes").ToList().ForEach(Sub(f) f.Close())
    End Sub

    ' REENVIAR VENDAS AO SERVIDOR, from the menu, with a date: "CONCLUIDO"; the dialog is
    ' disposed when it closes, as under Mono its finalizer, laying out the message it owned after
    ' its fonts were gone, ended the program.
    <Fact>
    Public Sub ReenviarVendasConcluiEDescartaODialogo()
        Tela.configura(Sub(c) c.AtivaMovimento = "0")
        ' Tela.principal gives the main screen; the Finally closes it even when an assert fails.
        Dim frm = Tela.principal()
        Try
            ' PerformClick returns while the menu stays open, so the menu can then be fetched from
            ' Application.OpenForms by name.
            Tela.controle(Of Button)(frm, "btFuncoes").PerformClick()
            Dim menu As Form = Application.OpenForms("frm_funcoes")
            Dim dialogo As Form = Nothing, mensagem As String = ""
            ' The date dialog is kept in dialogo so its disposal can be checked afterwards;
            ' today's date in dd/MM/yyyy fills the masked box before OK.
            Passos.quando("frm_data_inicio_integracao_ws", Sub(f)
                                                               dialogo = f
                                                               Tela.controle(Of MaskedTextBox)(f, "textDataInicioIntegracao").Text = Date.Today.ToString("dd/MM/yyyy")
                                                               Passos.aperta(Tela.controle(Of Button)(f, "btOK"))
                                                           End Sub)
            Passos.quando("MessageBoxForm", Sub(f)
                                                mensagem = CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                                                f.Controls.OfType(Of Button).First().PerformClick()
                                            End Sub)
            ' When the resend's message box has been answered, the date dialog is closed with its
            ' btFechar, which lets the menu's handler return.
            Passos.clica("frm_data_inicio_integracao_ws", "btFechar")
            Passos.aperta(Tela.controle(Of Button)(menu, "btIntegracaoWS"))
            ' The menu is closed before the asserts, so a failing check leaves no menu open.
            menu.Close()
            Assert.Equal("CONCLUIDO", mensagem)
            Assert.True(dialogo.IsDisposed)
        Finally
            Tela.fechaPrincipal()
        End Try
    End Sub

    ' The neighbourhoods' register: the last row of a city's grid, the current one, is deleted
    ' with no error shown, and the other row stays.
    <Fact>
    Public Sub BairroDaUltimaLinhaExcluidoSemErro()
        Tela.configura(Sub(c) c.AtivaMovimento = "0")
        Dim nome = unico("CIDADE")
        Call New cidade().insereEditaCidade(nome, 0)
        Dim idCidade = New cidade().listaCidade(0, "").Single(Function(c) c.NomeCidade = nome).CodigoCidade
        ' PRAIA is inserted after CENTRO, and the assert below checks that it sits at row index 1,
        ' the last row, before it is deleted.
        For Each bairro In {"CENTRO", "PRAIA"}
            Dim b As New bairroCidade With {.CodigoCidade = idCidade, .NomeBairro = bairro, .PrecoDelivery = 5}
            b.insereEditaBairro(b)
        Next
        Using f As New frm_cadastra_edita_bairros
            f.Show()
            Tela.controle(Of ComboBox)(f, "dropCidades").SelectedValue = idCidade
            Dim grade = Tela.controle(Of DataGridView)(f, "gdvBairros")
            Assert.Equal(1, Passos.escolheLinha(grade, "NomeBairro", "PRAIA"))
            Tela.responde("frm_confirm_padrao_geral_mc", "btSim")
            Assert.Contains("Bairro excluído!", aperta(f, "btExcluir"))
            ' The remaining names are compared as a sequence, so CENTRO alone must be left.
            Assert.Equal({"CENTRO"}, New bairroCidade().listaBairros(idCidade, 0, "").Select(Function(b) b.NomeBairro))
        End Using
    End Sub

    ' A partner's discount code typed in lower case, key by key, is stored as typed, in upper case.
    <Fact>
    Public Sub CodigoDeParceiroDigitadoEmMinusculasGravadoEmMaiusculas()
        Tela.configura(Sub(c) c.AtivaMovimento = "0")
        Dim p As New Parceiro With {.Nome = unico("PARCEIRO")}
        p.cadastraEditaParceiro(p)
        Dim codigo = "fit" & Date.Now.ToString("HHmmssfff")
        Using f As New frm_cadastro_parceiros_desconto
            f.Show()
            Tela.processa()
            Tela.controle(Of TabControl)(f, "TabControlParceiroDesconto").SelectedIndex = 1
            Tela.controle(Of ComboBox)(f, "dropParceiro").SelectedValue = New Parceiro().listaParceiros(0).Single(Function(x) x.Nome = p.Nome).IdParceiro
            ' Each SelectedText assignment inserts one character at the caret and raises the box's
            ' change events, as typing a key does; setting Text would insert the whole code in one
            ' event.
            For Each tecla In codigo
                Tela.controle(Of TextBox)(f, "textCodigoParceiro").SelectedText = tecla
            Next
            Tela.controle(Of TextBox)(f, "textValorDesconto").Text = "10"
            Assert.Contains("Código inserido", aperta(f, "btOkDesconto"))
            ' The code is looked up upper-cased, so for example "fit143015123" must be stored once
            ' as "FIT143015123".
            Assert.Single(New DescontoParceiro().listaDescontoParceiro(codigo.ToUpper))
            Tela.mostraValoresInteiros(Tela.controle(Of DataGridView)(f, "gdvDescontos"))
        End Using
    End Sub

    ' The customers' report lists the customers; the deliveries-by-driver report lists the
    ' driver's orders of the day, and its thermal version prints them.
    <Fact>
    Public Sub RelatoriosMostramLinhasEImprimemEntregas()
        Tela.configura(Sub(c) c.AtivaMovimento = "0")
        Dim nome = unico("RELATORIO")
        Dim cli As New cliente With {.Nome = nome, .Telefone = "", .Endereco = "RUA A", .Numero = "1", .CEP = "", .PontoReferencia = "", .Email = "", .OBS = "", .CPF = ""}
        Dim ent As New entregador With {.NomeEntregador = nome, .Telefone = ""}
        ent.insereEditaEntregador(ent)
        Dim idEntregador = New entregador().listaEntregador(0).Single(Function(e) e.NomeEntregador = nome).IdEntregador
        ' insereEditaCliente returns the new customer's id, which goes straight into the order;
        ' the order starts with no driver, IdEntregador 0.
        Dim ped As New pedidoDelivery With {.IdCliente = New cliente().insereEditaCliente(cli), .ValorTaxaEntrega = 6.5D, .PontoReferencia = "", .IdEntregador = 0, .Balcao = False, .FormaPagamentoNomePadrao = "DINHEIRO",
            .DataEntregaProgramada = "", .HoraEntregaProgramada = "", .TelefoneImpressao = ""}
        Dim idPedido = ped.insereEditaPedido(ped, 1, 1, 0, Nothing, 1, 0, 0, "")
        ' The driver is assigned afterwards, and the call must report 1.
        Assert.Equal(1, New pedidoDelivery().atualizaEntregadorDelivery(idPedido, idEntregador))

        Using f As New frm_relatorio_clientes_cadastrados
            f.Show()
            Passos.aperta(Tela.controle(Of Button)(f, "btGeraRelatorio"))
            ' Linhas gives each report row's values; the customer's name is looked for at position
            ' 1.
            Assert.Contains(Tela.controle(Of ReportViewer)(f, "ReportViewerClientesCadastrados").Linhas, Function(l) l(1) = nome)
        End Using
        Using f As New frm_delivery_entregador
            f.Show()
            Tela.controle(Of ComboBox)(f, "dropEntregador").SelectedValue = idEntregador
            Passos.aperta(Tela.controle(Of Button)(f, "btGeraRelatorio"))
            Dim linha = Tela.controle(Of ReportViewer)(f, "reportDeliveryEntregador").Linhas.Single()
            ' Positions 0, 2 and 7 of the only row hold the order id, the customer's name and the
            ' fee 6.5D, shown as 6,50.
            Assert.Equal({idPedido.ToString, nome, "6,50"}, {linha(0), linha(2), linha(7)})
            ' Prints are captured from inicio onward; Impressao.impresso finds a page printed
            ' since then that carries the driver's line, so older prints cannot match.
            Dim inicio = Date.Now
            Passos.aperta(Tela.controle(Of Button)(f, "btImprimirTermica"))
            Dim pagina = Impressao.impresso(inicio, "Entregador: " & nome)
            Assert.Contains("Nº " & idPedido & " Cliente: " & nome, pagina)
            ' The total is just 6,50 because this new driver has only this one order so far.
            Assert.Contains("Total em Taxas R$ 6,50", pagina)

            ' From yesterday at 23:00: an order of yesterday at 22:00 that went out with the
            ' driver today is listed with today's, on the screen and on the printed report.
            Dim idOntem = ped.insereEditaPedido(ped, 1, 1, 0, Nothing, 1, 0, 0, "")
            ' The same pedido object inserted again gives a second order id, which is assigned to
            ' the same driver.
            Assert.Equal(1, New pedidoDelivery().atualizaEntregadorDelivery(idOntem, idEntregador))
            ' The direct UPDATE backdates this order to 22:00 yesterday, an hour before the 23:00
            ' start set below.
            DeliveryTests.executa("UPDATE delivery_pedidos SET data_pedido = @p0 WHERE id_pedido_delivery = @p1", Date.Today.AddDays(-1).AddHours(22), idOntem)
            Tela.controle(Of DateTimePicker)(f, "DateTimePickerEmissaoDE").Value = Date.Today.AddDays(-1)
            Tela.controle(Of MaskedTextBox)(f, "textHoraEMISSAODe").Text = "23:00"
            Passos.aperta(Tela.controle(Of Button)(f, "btGeraRelatorio"))
            ' The ids are sorted before comparing, so the report's row order is not part of the
            ' check.
            Assert.Equal({idPedido, idOntem}, Tela.controle(Of ReportViewer)(f, "reportDeliveryEntregador").Linhas.Select(Function(l) CInt(l(0))).OrderBy(Function(n) n))
            inicio = Date.Now
            Passos.aperta(Tela.controle(Of Button)(f, "btImprimirTermica"))
            ' Both orders must be on one printed page: the page is found by the backdated order's
            ' line and then searched for today's order.
            Assert.Contains("Nº " & idPedido & " Cliente: " & nome, Impressao.impresso(inicio, "Nº " & idOntem & " Cliente: " & nome))
        End Using
    End Sub

    ' "Baixar Backups" saves the backups kept at the web services as backups.zip in the
    ' folder chosen.
    <Fact>
    Public Sub BaixarBackupsSalvaZipDoServidor()
        Tela.configura(Sub(c) c.AtivaMovimento = "0")
        ' A backup is made first so there is at least one to download.
        Call New configSistemaPDVSelleRioEvviVo().realizaBkp()
        ' A folder named with Ticks keeps runs apart; it is deleted with its contents at the end.
        Dim pasta = Path.Combine(Path.GetTempPath(), "backups-" & Date.Now.Ticks)
        Directory.CreateDirectory(pasta)
        Using f As New frm_config
            f.Show()
            ' The folder dialog's form is reached through its non-public owner field to set
            ' SelectedPath on the FolderBrowserDialog, and then its OK button is pressed.
            Passos.quando("DialogForm", Sub(d)
                                            CType(d.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(d), FolderBrowserDialog).SelectedPath = pasta
                                            d.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                                        End Sub)
            Passos.aperta(Tela.controle(Of Button)(f, "btnBaixarBackups"))
        End Using
        ' A zip stores its entry names uncompressed, so reading the bytes as text is enough to
        ' find the backup's name prefix.
        Assert.Contains("bk_sellerio_1_1_PDV01_", File.ReadAllText(Path.Combine(pasta, "backups.zip")))
        Directory.Delete(pasta, True)
    End Sub

    ' "Testar Balança" reads this PC's scale (the stand-in answering on the port the
    ' configuration names) and shows the weight; it lands in the item's quantity.
    <Fact>
    Public Sub TestarBalancaMostraPesoLido()
        Tela.configura(Sub(c)
                           c.AtivaMovimento = "0"
                           ' The scale port of the first fixed-settings entry comes from
                           ' PDV_BALANCA; the weight the scale answers with is written to the file
                           ' named by PDV_BALANCA_PESO.
                           c.ComputadorConfiguracoesFixas(0).BalancaPorta = Environment.GetEnvironmentVariable("PDV_BALANCA")
                       End Sub)
        File.WriteAllText(Environment.GetEnvironmentVariable("PDV_BALANCA_PESO"), "1,234")
        ' The main screen is open too, because the weight that is read lands in its textQtdItem.
        Using principal As New frm_principal, f As New frm_config
            principal.Show()
            f.Show()
            Tela.processa()
            ' The weight written as 1,234 shows as 01,234 in the message, while the quantity box
            ' gets 1,234.
            Assert.Contains("PESO LIDO: 01,234", aperta(f, "btLeDadosParaTratarCheckOut"))
            Assert.Equal("1,234", Tela.controle(Of TextBox)(principal, "textQtdItem").Text)
        End Using
    End Sub

End Class
