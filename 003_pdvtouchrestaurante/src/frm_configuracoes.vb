' Turns the settings form's per-computer tab pages into configuration records, and wires the
' buttons that test or create the database, read the scale, decrypt the settings, download backups
' and run typed SQL. atualizaPC walks every tab page whose name contains "TabPagePC" and derives a
' suffix such as "PC2". It uses that suffix to find controls named "text"+suffix+field or
' "CheckBox"+suffix+field. It then appends the results to lists on the configuration object it was
' given. The database handlers disable the form for the length of the call, and the SAT text
' fields are passed through ExtractNumbers on every edit.
Imports ClassLibrarySelleRioEvviVo
Partial Public Class frm_config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only for buttons attached with AddHandler,
    ''' and the button's Name must equal the key of the tab it removes. The index is read before the
    ''' page is removed so the tab to its left can be selected afterwards.
    ''' </summary>
    Private Sub removeButton(sender As Object, e As EventArgs)
        Dim resp As MsgBoxResult

        resp = MsgBox("Confirma remover o PC?", MsgBoxStyle.YesNo, "")

        If resp = MsgBoxResult.Yes Then
            ' The sender is the clicked button, so a tab key is taken from its Name rather than
            ' from the currently selected tab.
            Dim bt As System.Windows.Forms.Button = CType(sender, System.Windows.Forms.Button)
            Dim tabName As String = bt.Name

            'pega o index da tab
            Dim index As Integer = TabControlConfiguracoes.TabPages.IndexOfKey(tabName)

            TabControlConfiguracoes.TabPages.RemoveByKey(tabName)
            'agora ativa o index
            TabControlConfiguracoes.SelectTab(index - 1)


        End If
    End Sub
    ''' <summary>
    ''' Builds one ComputadorConfiguracoesFixas and one ComputadorImpressao per filled-in computer
    ''' tab and adds them, plus the computer's name in each enabled permission list, to the object
    ''' passed in. For example, page "TabPagePC3" gives suffix "PC3", so the name is read from
    ''' control "textPC3Nome".
    ''' </summary>
    Private Function atualizaPC(ByVal config As configSistemaPDVSelleRioEvviVo)


        For Each tPage As TabPage In TabControlConfiguracoes.TabPages
            ' Contains rather than starts-with: any page whose name has "TabPagePC" anywhere in it
            ' is treated as a computer page.
            Dim query As Integer = tPage.Name.ToString.IndexOf("TabPagePC")
            If query >= 0 Then
                Dim configComp As New ComputadorConfiguracoesFixas()
                ' Replace drops every "TabPage" occurrence, so "TabPagePC3" becomes "PC3", the
                ' infix shared by all of that page's controls.
                Dim compNumero As String = tPage.Name.Replace("TabPage", "")

                'nome
                configComp.NomeCumputador = Trim(tPage.Controls("text" & compNumero & "Nome").Text.ToUpper)
                ' A blank name after trimming skips the whole page: no fixed config, no printer
                ' record and no permission entries are added for it.
                If configComp.NomeCumputador = "" Then
                    'não tem pc
                    Continue For
                End If
                'codigo garcom
                configComp.CodigoGarcom = Trim(IIf(IsNumeric(tPage.Controls("text" & compNumero & "CodigoGarcomFixo").Text), tPage.Controls("text" & compNumero & "CodigoGarcomFixo").Text, 0))
                'numero caixa
                configComp.NumeroCaixa = Trim(IIf(IsNumeric(tPage.Controls("text" & compNumero & "NumeroCaixa").Text), tPage.Controls("text" & compNumero & "NumeroCaixa").Text, 0))
                'numero comanda direta
                configComp.NumeroComandaComandaDireta = Trim(IIf(IsNumeric(tPage.Controls("text" & compNumero & "NumeroComandaRapida").Text), tPage.Controls("text" & compNumero & "NumeroComandaRapida").Text, 0))
                'AtivaTouch
                Dim checkboxTouch As CheckBox = CType(tPage.Controls("CheckBox" & compNumero & "AtivaTouch"), CheckBox)
                ' The numeric fields above fall back to 0 when their text isn't numeric (for
                ' example "12a" gives 0), and each check box below is stored as 1 or 0.
                If checkboxTouch.Checked Then
                    'atualiza config
                    configComp.AtivaTouch = 1
                Else
                    configComp.AtivaTouch = 0
                End If
                'DesativaPergunta

                Dim CheckboxDesativaP As CheckBox = CType(tPage.Controls("CheckBox" & compNumero & "DesativaPerguntaAdicionaProximoItem"), CheckBox)
                If CheckboxDesativaP.Checked Then
                    'atualiza config
                    configComp.DesativaPerguntaAdicionarProximoItem = 1
                Else
                    configComp.DesativaPerguntaAdicionarProximoItem = 0
                End If
                'ativa FISCAL
                Dim CheckboxFiscal As CheckBox = CType(tPage.Controls("CheckBox" & compNumero & "AtivaFiscal"), CheckBox)
                If CheckboxFiscal.Checked Then
                    'atualiza config
                    configComp.AtivaFiscal = 1
                Else
                    configComp.AtivaFiscal = 0
                End If

                'ativa Separa Comanda Pra retirada no pagamento
                Dim Checkbox3 As CheckBox = CType(tPage.Controls("CheckBox" & compNumero & "SeparaPagamentosPorTicketQtdxItem"), CheckBox)
                If Checkbox3.Checked Then
                    'atualiza config
                    configComp.SeparaComandaPraRetiradaNoPagamento = 1
                Else
                    configComp.SeparaComandaPraRetiradaNoPagamento = 0
                End If

                'ativa AtivaGeracaoComandaAutomatica

                Dim Checkbox4 As CheckBox = CType(tPage.Controls("CheckBox" & compNumero & "AtivaGeracaoComandaAutomatica"), CheckBox)
                If Checkbox4.Checked Then
                    'atualiza config
                    configComp.AtivaGeracaoNumeroComandaAutomatica = 1
                Else
                    configComp.AtivaGeracaoNumeroComandaAutomatica = 0
                End If

                'ativa AtivaDepartamentosTelaInicial
                Dim Checkbox5 As CheckBox = CType(tPage.Controls("CheckBox" & compNumero & "AtivaDepartamentoTelaInicial"), CheckBox)
                If Checkbox5.Checked Then
                    'atualiza config
                    configComp.AtivaDepartamentosTelaInicial = 1
                Else
                    configComp.AtivaDepartamentosTelaInicial = 0
                End If

                'ativa Balanca
                Dim ativaBalanca As CheckBox = CType(tPage.Controls("CheckBox" & compNumero & "AtivaBalanca"), CheckBox)
                If ativaBalanca.Checked Then
                    'atualiza config
                    configComp.BalancaAtiva = 1
                Else
                    configComp.BalancaAtiva = 0
                End If

                'ativaImpressorasProducao

                configComp.ImpressoraCozinha1 = CType(tPage.Controls("text" & compNumero & "ImpressoraProducao1"), TextBox).Text
                ' The five production printer names are stored exactly as typed, without trimming,
                ' and whether any is non-empty decides below whether the order printer is kept.
                configComp.ImpressoraCozinha2 = CType(tPage.Controls("text" & compNumero & "ImpressoraProducao2"), TextBox).Text
                configComp.ImpressoraCozinha3 = CType(tPage.Controls("text" & compNumero & "ImpressoraProducao3"), TextBox).Text
                configComp.ImpressoraCozinha4 = CType(tPage.Controls("text" & compNumero & "ImpressoraProducao4"), TextBox).Text
                configComp.ImpressoraCozinha5 = CType(tPage.Controls("text" & compNumero & "ImpressoraProducao5"), TextBox).Text


                'Balanca
                configComp.BalancaPorta = Trim(tPage.Controls("text" & compNumero & "BalancaPorta").Text.ToUpper)
                ' Only the scale port is uppercased; baud rate, reading speed and bit count are
                ' just trimmed.
                configComp.BalancaBoundRate = Trim(tPage.Controls("text" & compNumero & "BalancaBoundRate").Text)
                configComp.BalancaVelocidadeLeitura = Trim(tPage.Controls("text" & compNumero & "BalancaVelocidadeLeitura").Text)
                configComp.BalancaQtdBits = Trim(tPage.Controls("text" & compNumero & "BalancaQtdBits").Text)
                ' The default weighing SKU is stored as the string "0" when the field is empty or
                ' not numeric.
                If IsNumeric(Trim(tPage.Controls("text" & compNumero & "SKUPesagem").Text)) Then
                    configComp.BalancaSKUPadraoPesagem = Trim(tPage.Controls("text" & compNumero & "SKUPesagem").Text)
                Else
                    configComp.BalancaSKUPadraoPesagem = "0"
                End If

                ' The printer record is linked to the computer only by name, so it carries the
                ' same trimmed, uppercased name as the fixed config.
                Dim computadorImprime As New ClassLibrarySelleRioEvviVo.ComputadorImpressao()
                computadorImprime.NomeComputador = configComp.NomeCumputador 'associa nome
                'impressoras:

                computadorImprime.ImpressoraFechamentoPedidoMC = CType(tPage.Controls("text" & compNumero & "ImpressoraFechamento"), TextBox).Text

                ' These printer names are copied from their text boxes untrimmed, and an empty box
                ' gives an empty name.
                computadorImprime.ImpressoraDelivery = CType(tPage.Controls("text" & compNumero & "ImpressoraDelivery"), TextBox).Text

                computadorImprime.ImpressoraDeliverySegundaVia = CType(tPage.Controls("text" & compNumero & "ImpressoraDelivery2"), TextBox).Text


                computadorImprime.ImpressoraRelatoriosTermicos = CType(tPage.Controls("text" & compNumero & "ImpressoraRelatorios"), TextBox).Text

                computadorImprime.ImpressoraPedidosCozinha = CType(tPage.Controls("text" & compNumero & "ImpressoraPedidos"), TextBox).Text

                computadorImprime.ImpressoraImpressaoDemonstrativoPagamentos = CType(tPage.Controls("text" & compNumero & "ImpressoraPagamentos"), TextBox).Text

                'caso exista uma impressora da produção, ela sobressaepedidosCozinha

                If configComp.ImpressoraCozinha1 <> "" Or configComp.ImpressoraCozinha2 <> "" Or configComp.ImpressoraCozinha3 <> "" Or configComp.ImpressoraCozinha4 <> "" Or configComp.ImpressoraCozinha5 <> "" Then
                    ' Any non-empty production printer, even one holding only a space, clears the
                    ' order printer. For example, if only ImpressoraCozinha3 is "COZ",
                    ' ImpressoraPedidosCozinha becomes "" and kitchen orders are left to the
                    ' production printers.
                    computadorImprime.ImpressoraPedidosCozinha = ""
                End If

                'associação de impressoras ao computador finalizado

                config.ComputadoreImpressao.Add(computadorImprime)


                'AtivaLiberaCaixa
                Dim Checkbox6 As CheckBox = CType(tPage.Controls("CheckBox" & compNumero & "LiberaCaixa"), CheckBox)
                ' The permission lists below hold computer names, not config objects, so a
                ' computer is allowed a function only by being listed there under its name.
                If Checkbox6.Checked Then
                    'atualiza config
                    config.ComputadoresCaixa.Add(configComp.NomeCumputador)
                End If

                'LiberaComandaMesa
                Dim Checkbox7 As CheckBox = CType(tPage.Controls("CheckBox" & compNumero & "LiberaMesaComanda"), CheckBox)
                If Checkbox7.Checked Then
                    'atualiza config
                    config.ComputadoresEmissaoComandaMesa.Add(configComp.NomeCumputador)
                End If
                'Delivery
                Dim Checkbox11 As CheckBox = CType(tPage.Controls("CheckBox" & compNumero & "LiberaDelivery"), CheckBox)
                If Checkbox11.Checked Then
                    'atualiza config
                    config.ComputadoresEmissaoDelivery.Add(configComp.NomeCumputador)
                End If

                'LiberaFuncoesAdm
                Dim Checkbox8 As CheckBox = CType(tPage.Controls("CheckBox" & compNumero & "LiberaFuncoesAdministrativas"), CheckBox)
                If Checkbox8.Checked Then
                    'atualiza config
                    config.ComputadoresFuncaoLiberada.Add(configComp.NomeCumputador)
                End If

                'AtivaGeracaoComandaAutomaticaAleatoria
                Dim Checkbox12 As CheckBox = CType(tPage.Controls("CheckBox" & compNumero & "AtivaComandaAutomaticaAleatoria"), CheckBox)
                If Checkbox12.Checked Then
                    'atualiza config
                    config.ComputadoresAtivaComandaAutomaticaAleatoria.Add(configComp.NomeCumputador)
                End If


                'SAT
                Dim dropCamSAT As ComboBox = CType(tPage.Controls("dropCAIXA" & compNumero & "SATCAMINHO"), ComboBox)
                ' With no SAT path selected, the computer defaults to "SAT1".
                If dropCamSAT.SelectedItem IsNot Nothing Then
                    configComp.SATCaminho = dropCamSAT.SelectedItem
                Else
                    configComp.SATCaminho = "SAT1"
                End If

                ' The fixed config is appended last, after its printer record and permission
                ' entries have already been added.
                config.ComputadorConfiguracoesFixas.Add(configComp)

            End If
        Next

        ' Returns the same instance it was given, with its lists extended; calling it twice on one
        ' object adds every computer twice.
        Return config

    End Function

    ''' <summary>
    ''' The form is disabled for the duration of the test so it can't be clicked again while the
    ''' connection is attempted.
    ''' </summary>
    Private Sub btTestaConexaoBD_Click(sender As Object, e As EventArgs) Handles btTestaConexaoBD.Click
        Me.Enabled = False
        Dim config As New configSistemaPDVSelleRioEvviVo
        Dim resultadoTeste As String = config.testaConexaoBanco(dropBancoLocalOuRede.SelectedItem, textServidorNome.Text.Trim, textServidorIntancia.Text.Trim, textServidorUsuarioSQL.Text.Trim, textServidorSenhaSQL.Text.Trim, textServidorPorta.Text.Trim)
        ' The test returns the literal "OK" on success; any other text is the error, shown in full
        ' to the user.
        If resultadoTeste = "OK" Then
            MsgBox("Conexão Bem Sucedida")
        Else
            MsgBox("ERRO NA CONEXÃO:" & vbCrLf & resultadoTeste, MsgBoxStyle.Critical)
        End If
        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' The form is re-enabled before the message box, so the result text is shown with the form
    ''' already usable again.
    ''' </summary>
    Private Sub btCriaBD_Click(sender As Object, e As EventArgs) Handles btCriaBD.Click
        Me.Enabled = False
        Dim config As New configSistemaPDVSelleRioEvviVo
        Dim resultadoCriaBD As String = config.criaAtualiazaBancoDados(dropBancoLocalOuRede.SelectedItem, textServidorNome.Text.Trim, textServidorIntancia.Text.Trim, textServidorUsuarioSQL.Text.Trim, textServidorSenhaSQL.Text.Trim, textServidorPorta.Text.Trim)

        Me.Enabled = True
        MsgBox(resultadoCriaBD, MsgBoxStyle.Exclamation)

    End Sub

    Private Sub btProcurarDiretorioBalanca_Click(sender As Object, e As EventArgs) Handles btProcurarDiretorioBalanca.Click
        'localiza diretorio
        Dim FileDialog3 As New FolderBrowserDialog
        Dim resultdleg As DialogResult = FileDialog3.ShowDialog()

        ' The path is written only when the user confirms; cancelling leaves the existing
        ' directory text untouched.
        If resultdleg = Windows.Forms.DialogResult.OK Then
            textDiretorioBalanca.Text = FileDialog3.SelectedPath

        End If


    End Sub

    Private Sub btLeDadosParaTratarCheckOut_Click(sender As Object, e As EventArgs) Handles btLeDadosParaTratarCheckOut.Click

        ' preciso ler balança do computador atual
        Dim frmPrin As frm_principal = CType(Application.OpenForms("frm_principal"), frm_principal)
        ' The tab index and the control suffix are the same number, so the page at Count-3 must be
        ' the one named for PCn. For example, with 5 pages this picks page 2 and looks for
        ' "textPC2BalancaPorta".
        Dim testNumero As Integer = Me.TabControlConfiguracoes.TabPages.Count - 3
        Dim textPortaName As String = "textPC" & testNumero.ToString & "BalancaPorta"
        Dim textMarcaBalancaName As String = "textPC" & testNumero.ToString & "BalancaBoundRate"
        Dim textKLabelName As String = "textPC" & testNumero.ToString & "BalancaQtdBits"

        'Find the control in the TabPage. The search is recursive: it will also look inside containers. 
        Dim theTab As TabPage = TabControlConfiguracoes.TabPages(testNumero)
        ' Find with True searches nested containers too; TryCast yields Nothing when no control or
        ' a non-TextBox matches.
        Dim textPorta As TextBox = TryCast(theTab.Controls.Find(textPortaName, True).FirstOrDefault(), TextBox)
        Dim textMarcaBalanca As TextBox = TryCast(theTab.Controls.Find(textMarcaBalancaName, True).FirstOrDefault(), TextBox)
        Dim textQtdBits As TextBox = TryCast(theTab.Controls.Find(textKLabelName, True).FirstOrDefault(), TextBox)

        ' The reading comes from the main form, so frm_principal must be open; an empty string is
        ' taken as the scale not answering.
        Dim lido As String = frmPrin.leBalanca()
        If lido <> "" Then
            ' Control characters are stripped from the raw reading before display, so framing
            ' bytes around the weight don't show.
            Dim frmPeso As New frm_success("PESO LIDO: " & New String(lido.Where(Function(c) Not Char.IsControl(c)).ToArray))
            frmPeso.ShowDialog()
        Else
            Dim frmPeso As New frm_alert_exclamation("A balança não respondeu!")
            frmPeso.ShowDialog()
        End If


    End Sub

    ''' <summary>
    ''' These eight handlers, for the first and second SAT equipment sets, each rewrite their field
    ''' through ExtractNumbers on every change, so whatever the user types or pastes is replaced by
    ''' that method's result.
    ''' </summary>
    Private Sub textSATClienteCNPJ_TextChanged(sender As Object, e As EventArgs) Handles textSATClienteCNPJ.TextChanged
        textSATClienteCNPJ.Text = configSistemaPDVSelleRioEvviVo.ExtractNumbers(textSATClienteCNPJ.Text)
    End Sub
    Private Sub textSATClienteIE_TextChanged(sender As Object, e As EventArgs) Handles textSATClienteIE.TextChanged
        textSATClienteIE.Text = configSistemaPDVSelleRioEvviVo.ExtractNumbers(textSATClienteIE.Text)
    End Sub
    Private Sub textSATCNPJAC_TextChanged(sender As Object, e As EventArgs) Handles textSATCNPJAC.TextChanged
        textSATCNPJAC.Text = configSistemaPDVSelleRioEvviVo.ExtractNumbers(textSATCNPJAC.Text)
    End Sub
    Private Sub textSATSerieEquipamento_TextChanged(sender As Object, e As EventArgs) Handles textSATSerieEquipamento.TextChanged
        textSATSerieEquipamento.Text = configSistemaPDVSelleRioEvviVo.ExtractNumbers(textSATSerieEquipamento.Text)
    End Sub
    Private Sub textSATClienteCNPJ2_TextChanged(sender As Object, e As EventArgs) Handles textSATClienteCNPJ2.TextChanged
        textSATClienteCNPJ2.Text = configSistemaPDVSelleRioEvviVo.ExtractNumbers(textSATClienteCNPJ2.Text)
    End Sub
    Private Sub textSATClienteIE2_TextChanged(sender As Object, e As EventArgs) Handles textSATClienteIE2.TextChanged
        textSATClienteIE2.Text = configSistemaPDVSelleRioEvviVo.ExtractNumbers(textSATClienteIE2.Text)
    End Sub
    Private Sub textSATCNPJAC2_TextChanged(sender As Object, e As EventArgs) Handles textSATCNPJAC2.TextChanged
        textSATCNPJAC2.Text = configSistemaPDVSelleRioEvviVo.ExtractNumbers(textSATCNPJAC2.Text)
    End Sub
    Private Sub textSATSerieEquipamento2_TextChanged(sender As Object, e As EventArgs) Handles textSATSerieEquipamento2.TextChanged
        textSATSerieEquipamento2.Text = configSistemaPDVSelleRioEvviVo.ExtractNumbers(textSATSerieEquipamento2.Text)
    End Sub

    ''' <summary>
    ''' Loads the current settings and asks them to decrypt themselves. On success the application
    ''' ends immediately with exit code 0: Close only releases the Process object, and
    ''' Environment.Exit is what stops the program.
    ''' </summary>
    Private Sub btDescriptografar_Click(sender As Object, e As EventArgs) Handles btnDescriptografa.Click
        Dim config As New configSistemaPDVSelleRioEvviVo()
        config = config.listaConfiguracoesMC()
        If config.descriptografaXml(config) Then
            System.Diagnostics.Process.GetCurrentProcess().Close()
            Environment.Exit(0)
        Else
            Dim msg As New frm_error("Erro ao Descriptografar configurações!")
            msg.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' The client is declared outside the Try so the Catch can still reach it and abort it.
    ''' </summary>
    Private Sub btnBaixarBackups_Click_1(sender As Object, e As EventArgs) Handles btnBaixarBackups.Click

        Dim Client As ServiceReferenceIntegracaoBucket.IntegracaoBucketAWSSoapClient = Nothing
        Try
            Dim config As New configSistemaPDVSelleRioEvviVo
            config = config.listaConfiguracoesMC
            ' "IntegracaoBucketAWSSoap12" selects the endpoint by its configuration name.
            Client = New ServiceReferenceIntegracaoBucket.IntegracaoBucketAWSSoapClient("IntegracaoBucketAWSSoap12")
            Dim xmlBytes As Byte() = Client.BaixarBackups(config.IdOrganizacao, config.IdFilial)
            ' The client is closed as soon as the bytes arrive, before the folder dialog opens, so
            ' the connection isn't held while the user browses.
            Client.Close()
            Dim folderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
            If folderBrowserDialog.ShowDialog() = DialogResult.OK Then
                ' The file is always named backups.zip and overwrites any file of that name in the
                ' chosen folder; if the dialog is cancelled, the downloaded bytes are discarded.
                System.IO.File.WriteAllBytes(folderBrowserDialog.SelectedPath & "\backups.zip", xmlBytes)
            End If


        Catch ex As Exception
            ' Abort rather than Close in the error path, since Close on a faulted client can
            ' itself throw.
            If Client IsNot Nothing Then Client.Abort()
            MsgBox("Erro ao baixar backups:" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub



    ''' <summary>
    ''' Runs the SQL typed below the button on the configured database and shows what came back:
    ''' the rows, or the number of rows changed.
    ''' </summary>
    Private Sub btExecutaSQL_Click(sender As Object, e As EventArgs) Handles btExecutaSQL.Click
        ' Text that is empty or only whitespace is ignored without a message.
        If Trim(textQuery.Text) = "" Then Return
        Dim resultado As DataTable = New configSistemaPDVSelleRioEvviVo().executaSQL(textQuery.Text)
        ' Nothing from executaSQL signals failure; the detail is in the log, not in this message.
        If resultado Is Nothing Then
            Dim frmErro As New frm_error("Erro ao executar a query!" & vbCrLf & "Erro gravado no log")
            frmErro.ShowDialog()
            Return
        End If
        ' Using disposes the temporary result window and its grid once the dialog closes.
        Using frmResultado As New Form With {.Name = "frm_resultado_sql", .Text = "RESULTADO DA QUERY", .Size = New Size(700, 400), .StartPosition = FormStartPosition.CenterParent}
            frmResultado.Controls.Add(New DataGridView With {.Name = "gdvResultado", .Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .DataSource = resultado})
            ' Setting CancelButton lets Esc close the window; the button is added after the grid
            ' so it claims the bottom edge and the grid fills the rest.
            frmResultado.CancelButton = New Button With {.Name = "btFechar", .Text = "Fechar", .Dock = DockStyle.Bottom, .Height = 40, .DialogResult = DialogResult.Cancel}
            frmResultado.Controls.Add(frmResultado.CancelButton)
            frmResultado.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' With NFC-e on, saving prints the coupon as a ticket (both fiscal printers "TICKET"), so the
    ''' SAT models can't be chosen; the e-mail and WhatsApp questions belong to NFC-e.
    ''' </summary>
    Private Sub rdbAtivado_CheckedChanged(sender As Object, e As EventArgs) Handles rdbAtivado.CheckedChanged, rdbDesativado.CheckedChanged
        ' Both radio buttons raise this handler, but every value is read from rdbAtivado alone, so
        ' either event gives the same state.
        dropImpressoraFiscal.Enabled = Not rdbAtivado.Checked
        dropImpressoraFiscal2.Enabled = Not rdbAtivado.Checked
        ckbPerguntaEnvioEmail.Enabled = rdbAtivado.Checked
        ckbPerguntaEnvioWpp.Enabled = rdbAtivado.Checked
    End Sub

End Class
