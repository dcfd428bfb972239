' A customer registration and edit form. The constructor fills the city and neighborhood
' dropdowns, loads an existing customer when given an id above zero, and can prefill the main
' phone. Saving first runs a duplicate check: it looks up other customers that share any fully
' typed phone number. It then sends the form values to insereEditaCliente and clears the form on
' success. The city dropdown drives the neighborhood list through bindBairros, and the idCliente
' field is the shared state that decides between insert (0) and edit.
Imports System.ComponentModel
Imports ClassLibrarySelleRioEvviVo

Public Class frm_cadastro_cliente
    ''' <summary>
    ''' Zero means the next save inserts a new customer. The constructor sets it, validaCadastro
    ''' excludes it from the duplicate check, and limpaControles resets it to 0.
    ''' </summary>
    Public idCliente As Integer
    Public Sub New(ByVal idClienteEditar As Integer, ByVal fone As String)

        ' This call is required by the designer.
        InitializeComponent()

        If idClienteEditar > 0 Then
            btCadastrar.Text = "Alterar"
        End If

        ' Cities must be bound first because bindBairros reads dropCidades.SelectedValue. With
        ' "Sem cidade" (0) selected, the neighborhood list holds only "Sem bairro".
        bindCidades(0, 0)
        bindBairros(dropCidades.SelectedValue, 0)

        idCliente = idClienteEditar
        ' Runs after both dropdowns are bound, so setting their SelectedValue finds matching
        ' items.
        bindCliente(idClienteEditar)

        ' Runs after bindCliente, so a phone passed in overrides the phone loaded from the stored
        ' customer.
        If fone <> "" Then
            textFone.Text = fone
        End If

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Fills the fields only when the id lookup returns exactly one customer. Zero or several
    ''' results leave the controls as they were.
    ''' </summary>
    Public Sub bindCliente(ByVal idC As Integer)
        If idC > 0 Then
            Dim cliente As New List(Of ClassLibrarySelleRioEvviVo.cliente)
            cliente = New cliente().listaClientes(idC, "", "", "")
            If cliente.Count = 1 Then
                textNome.Text = cliente(0).Nome
                textFone.Text = cliente(0).Telefone
                textEndereco.Text = cliente(0).Endereco
                textNumero.Text = cliente(0).Numero
                textEmail.Text = cliente(0).Email
                textOBS.Text = cliente(0).OBS
                textPontoReferencias.Text = cliente(0).PontoReferencia
                textCEP.Text = cliente(0).CEP
                textCPF.Text = cliente(0).CPF
                dropCidades.SelectedValue = cliente(0).IdCidade
                ' Setting the city can fire dropCidades_SelectedValueChanged, which rebinds
                ' neighborhoods with 0. This call afterwards restores the customer's own
                ' neighborhood.
                bindBairros(cliente(0).IdCidade, cliente(0).IdBairro)
                textFone2.Text = cliente(0).Telefone2
                textFone3.Text = cliente(0).Telefone3
                textFone4.Text = cliente(0).Telefone4
                textFone5.Text = cliente(0).Telefone5
                textFone6.Text = cliente(0).Telefone6
            End If
        End If
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
        ' The open form is looked up by its Name, and only if one is already open. The search form
        ' is focused after this form is closed.
        If System.Windows.Forms.Application.OpenForms().OfType(Of frm_busca_cliente).Any Then
            Dim frm_busca_cliente As frm_busca_cliente = System.Windows.Forms.Application.OpenForms("frm_busca_cliente")
            frm_busca_cliente.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Saves only after validaCadastro passes. Name, address, notes and reference are stored
    ''' upper-cased and email lower-cased. IdCliente 0 goes as a new record, otherwise as an edit.
    ''' </summary>
    Private Sub btCadastrar_Click(sender As Object, e As EventArgs) Handles btCadastrar.Click
        If validaCadastro() = True Then
            Dim usuario As New cliente
            usuario.IdCliente = idCliente
            usuario.Nome = textNome.Text.ToUpper
            usuario.Telefone = textFone.Text
            usuario.Telefone2 = textFone2.Text
            usuario.Telefone3 = textFone3.Text
            usuario.Telefone4 = textFone4.Text
            usuario.Telefone5 = textFone5.Text
            usuario.Telefone6 = textFone6.Text
            usuario.Endereco = textEndereco.Text.ToUpper
            usuario.Numero = textNumero.Text
            usuario.IdCidade = dropCidades.SelectedValue
            usuario.IdBairro = dropBairros.SelectedValue
            usuario.CEP = textCEP.Text
            usuario.OBS = textOBS.Text.ToUpper
            usuario.Email = textEmail.Text.ToLower
            usuario.PontoReferencia = textPontoReferencias.Text.ToUpper
            usuario.CPF = textCPF.Text
            Dim resultado As Integer = New cliente().insereEditaCliente(usuario)
            ' Any result above zero counts as success. On failure the typed values stay in place
            ' so the user can retry.
            If resultado > 0 Then
                limpaControles()
                Dim frm_success As New frm_success("Registro efetuado com sucesso!")
                frm_success.ShowDialog()
            Else
                Dim frm_error As New frm_error("Houve um erro!")
                frm_error.ShowDialog()
            End If
        End If
    End Sub
    Private Sub limpaControles()
        idCliente = 0
        textNome.Text = ""
        textFone.Text = ""
        textFone2.Text = ""
        textFone3.Text = ""
        textFone4.Text = ""
        textFone5.Text = ""
        textFone6.Text = ""
        textEndereco.Text = ""
        textNumero.Text = ""
        textEmail.Text = "'"
        textCPF.Text = ""
        textCEP.Text = ""
        textPontoReferencias.Text = ""
        textEmail.Text = ""
        textOBS.Text = ""
        btCadastrar.Text = "Cadastrar"
        ' Rebinds cities and then neighborhoods in the same order as the constructor, and returns
        ' both dropdowns to their 0 entries.
        bindCidades(0, 0)
        bindBairros(dropCidades.SelectedValue, 0)
        dropCidades.SelectedValue = 0
        dropBairros.SelectedValue = 0
    End Sub

    ''' <summary>
    ''' Merges the lookups for every phone box whose mask is complete, drops the customer being
    ''' edited, and collapses repeats by id. Example: editing customer 5 while fone and fone3 both
    ''' match customer 7 gives [7, 7], then [7], so the count is 1 and "already registered" is
    ''' shown.
    ''' </summary>
    Private Function validaCadastro()
        Dim returnConsulta As Boolean = True
        Dim cliente As New List(Of ClassLibrarySelleRioEvviVo.cliente)
        Dim clienteMundo As New cliente()
        ' If the first phone is incomplete the list starts empty, and the other phones are still
        ' checked.
        If textFone.MaskCompleted Then
            cliente = clienteMundo.listaClientes(0, IIf(textFone.MaskCompleted, textFone.Text, ""), "", "")
        End If
        If textFone2.MaskCompleted Then
            cliente.AddRange(clienteMundo.listaClientes(0, textFone2.Text, "", ""))
        End If
        If textFone3.MaskCompleted Then
            cliente.AddRange(clienteMundo.listaClientes(0, textFone3.Text, "", ""))
        End If
        If textFone4.MaskCompleted Then
            cliente.AddRange(clienteMundo.listaClientes(0, textFone4.Text, "", ""))
        End If
        If textFone5.MaskCompleted Then
            cliente.AddRange(clienteMundo.listaClientes(0, textFone5.Text, "", ""))
        End If
        If textFone6.MaskCompleted Then
            cliente.AddRange(clienteMundo.listaClientes(0, textFone6.Text, "", ""))
        End If
        ' Without this, saving an edit would always collide with the customer's own stored phones.
        cliente.RemoveAll(Function(i) i.IdCliente = idCliente)
        ' A customer matched by more than one number counts once.
        cliente = cliente.GroupBy(Function(i) i.IdCliente).Select(Function(g) g.First()).ToList()
        If cliente.Count = 0 Then
            ' The empty-name check runs only when there is no phone conflict, so a conflict is
            ' reported before a missing name.
            If textNome.Text = "" Then
                returnConsulta = False
                Dim frm_alert_exclamation As New frm_alert_exclamation("Informe o nome do cliente")
                frm_alert_exclamation.ShowDialog()
                textFone.Focus()
            End If
        ElseIf cliente.Count = 1 Then
            returnConsulta = False
            Dim frm_alert_exclamation As New frm_alert_exclamation("Já existe um cliente cadastrado com este" & Chr(13) & Chr(10) & "telefone!")
            frm_alert_exclamation.ShowDialog()
            textFone.Focus()
        ElseIf cliente.Count > 1 Then
            returnConsulta = False
            Dim frm_alert_exclamation As New frm_alert_exclamation("Avise o suporte, duplicidade" & Chr(13) & Chr(10) & "de cadastro!")
            frm_alert_exclamation.ShowDialog()
        Else
            returnConsulta = False
            Dim frm_alert_exclamation As New frm_alert_exclamation("Avise o suporte," & Chr(13) & Chr(10) & "houve um erro na busca!")
            frm_alert_exclamation.ShowDialog()
        End If
        Return returnConsulta
    End Function


    Private Sub dropCidades_SelectedValueChanged(sender As Object, e As EventArgs) Handles dropCidades.SelectedValueChanged
        bindBairros(dropCidades.SelectedValue, 0)
    End Sub

    ''' <summary>
    ''' Always puts "Sem bairro" (code 0) first, then appends the city's neighborhoods when idCidade
    ''' is above 0. A requested neighborhood not in that city falls back to 0. Example: city 3 holds
    ''' neighborhoods 10 and 11, and a request for 12 selects "Sem bairro".
    ''' </summary>
    Private Sub bindBairros(ByVal idCidade As Integer, ByVal idBairro As Integer)
        Dim codigoBairro As Integer = idBairro
        Dim listaBairros As New List(Of bairroCidade)
        Dim bairro As New bairroCidade
        bairro.CodigoBairro = 0
        bairro.NomeBairro = "Sem bairro"
        listaBairros.Add(bairro)
        If idCidade > 0 Then
            Dim listaBairrosCidade As List(Of bairroCidade) = New bairroCidade().listaBairros(idCidade, 0, "")
            listaBairros.AddRange(listaBairrosCidade)
            Dim returnBairro As List(Of bairroCidade) = listaBairrosCidade.FindAll(Function(i) i.CodigoBairro = codigoBairro)
            If returnBairro.Count = 0 Then
                codigoBairro = 0
            End If
        End If
        ' DisplayMember and ValueMember are set before DataSource, so SelectedValue refers to
        ' CodigoBairro.
        dropBairros.DisplayMember = "NomeBairro"
        dropBairros.ValueMember = "CodigoBairro"
        dropBairros.DataSource = listaBairros
        dropBairros.SelectedValue = codigoBairro
    End Sub

    Public Sub bindCidades(ByVal codCidade As Integer, ByVal codBairro As Integer)
        bindCidadesPrivate(codCidade, codBairro)
    End Sub

    ''' <summary>
    ''' Loads all cities and adds "Sem cidade" (code 0) at the end of the list. A requested city is
    ''' selected only if its own lookup returns exactly one match. Otherwise the selection is left
    ''' as the binding set it.
    ''' </summary>
    Private Sub bindCidadesPrivate(ByVal codCidade As Integer, ByVal codBairro As Integer)
        Dim listaCidades As List(Of cidade) = New cidade().listaCidade(0, "")
        Dim cidade As New cidade
        cidade.CodigoCidade = 0
        cidade.NomeCidade = "Sem cidade"
        listaCidades.Add(cidade)
        dropCidades.DisplayMember = "NomeCidade"
        dropCidades.ValueMember = "CodigoCidade"
        ' Binding can fire SelectedValueChanged, which rebinds neighborhoods for whichever city is
        ' selected.
        dropCidades.DataSource = listaCidades
        If codCidade > 0 Then
            Dim returnCidades As List(Of cidade) = New cidade().listaCidade(codCidade, "")
            If returnCidades.Count = 1 Then
                dropCidades.SelectedValue = returnCidades(0).CodigoCidade
            End If
        Else
            dropCidades.SelectedValue = 0
        End If
    End Sub

    ''' <summary>
    ''' Reuses an already open search form instead of opening a second one. A new one is shown
    ''' modeless, so this form stays usable.
    ''' </summary>
    Private Sub btBuscar_Click(sender As Object, e As EventArgs) Handles btBuscar.Click
        If System.Windows.Forms.Application.OpenForms().OfType(Of frm_busca_cliente).Any Then
            Dim frm As Form = System.Windows.Forms.Application.OpenForms("frm_busca_cliente")
            frm.Focus()
        Else
            Dim frm_busca_cliente As New frm_busca_cliente()
            frm_busca_cliente.Show()
        End If
    End Sub

End Class
