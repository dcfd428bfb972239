' Windows Forms screen for registering, editing and deleting waiters, and for enforcing a cap on
' how many waiters may be active on mobile. Double-clicking a grid row loads that waiter and
' switches the form into edit mode. The field idGarcom carries that mode: 0 means a new waiter and
' a positive value means the loaded one. Saving first runs validaMobile, which counts
' mobile-active waiters against a limit taken from the main form's configuration. Close and
' field-clearing handlers bring the form back to new-entry mode.
Imports ClassLibrarySelleRioEvviVo

Public Class frm_cadastro_garcom


    ''' <summary>
    ''' Mode flag shared by every handler: 0 means a new waiter and a positive value is the code of
    ''' the waiter loaded by double-click. Clear and delete set it back to 0.
    ''' </summary>
    Private idGarcom As Integer
    ''' <summary>
    ''' This class only reads it, right after the confirmation dialog closes, and never assigns it.
    ''' </summary>
    Public confirmExcluirGarcom As Boolean = False

    Dim frm As Object

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        btExcluir.Visible = False
        btLimpar.Visible = False
    End Sub

    Private Sub frm_cadastro_garcom_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        listaGarcons()

    End Sub

    Private Sub bindEdicaoGarcom(ByVal idGarcom As Integer)

        Dim lista As List(Of garcom) = New garcom().listaGarcons(idGarcom)

        ' Fields are filled only when exactly one waiter comes back. Otherwise they keep whatever
        ' they held before.
        If lista.Count = 1 Then
            textNomeGarcom.Text = lista(0).NomeGarcom
            textSenhaMobile.Text = lista(0).SenhaMobile
            CheckBoxAtivoMobile.Checked = lista(0).AtivoMobile
        End If

    End Sub

    Private Sub listaGarcons()
        Dim garcom As New garcom()
        ' Only the designer's columns are shown. They must include one named CodigoGarcom, which
        ' the double-click handler reads, and keep the mobile flag at index 2, which
        ' CellFormatting expects.
        gdvGarcom.AutoGenerateColumns = False
        ' validaMobile counts over this same call with 0.
        gdvGarcom.DataSource = garcom.listaGarcons(0)
    End Sub

    Private Sub btCadastrarGarcom_Click(sender As Object, e As EventArgs) Handles btCadastrarGarcom.Click

        If textNomeGarcom.Text = "" Then
            Dim frm As New frm_alert_exclamation("Informe o nome do garçom!")
            frm.ShowDialog()
            textNomeGarcom.Focus()

            Return
        End If

        Dim codGarcomInserido As Integer
        Dim _garcom As New garcom()

        _garcom.NomeGarcom = textNomeGarcom.Text.ToUpper
        ' The current mode goes with the record, and idGarcom below picks the success message.
        _garcom.CodigoGarcom = idGarcom
        _garcom.AtivoMobile = CheckBoxAtivoMobile.Checked
        _garcom.SenhaMobile = textSenhaMobile.Text

        ' The limit is checked before anything is saved, so going over it saves nothing.
        Dim isPermitidoAdicionarGarcom As Boolean = validaMobile()

        If isPermitidoAdicionarGarcom Then
            codGarcomInserido = _garcom.insereEditaGarcom(_garcom)

            If codGarcomInserido > 0 Then
                If idGarcom = 0 Then

                    ' After an insert the fields are cleared for the next entry. After an edit
                    ' they stay filled and the form stays in edit mode.
                    textNomeGarcom.Text = ""
                    textSenhaMobile.Text = ""
                    CheckBoxAtivoMobile.Checked = False
                    idGarcom = 0
                    Dim frm As New frm_success("Garçom cadastrado com sucesso!")
                    frm.ShowDialog()

                ElseIf idGarcom > 0 Then

                    Dim frm As New frm_success("Garçom alterado com sucesso!")
                    frm.ShowDialog()
                End If

                textNomeGarcom.Focus()
                listaGarcons()
            Else

                Dim frm As New frm_error("Houve um erro")
                frm.ShowDialog()

            End If

        Else
            Dim frm As New frm_error("Qtd de dispositivos mobile permitida foi excedida!")
            frm.ShowDialog()

        End If

    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click

        Dim frmpri As frm_principal
        ' Depends on frm_principal being open, so that its waiter list can be refreshed before
        ' this form closes.
        frmpri = CType(Application.OpenForms("frm_principal"), frm_principal)
        frmpri.bindGargons()

        Me.Close()
        frm_funcoes.focaFrmFuncoes()

    End Sub

    Private Sub btExcluir_Click(sender As Object, e As EventArgs) Handles btExcluir.Click

        Dim frmExcluiGarcom = New frm_confirm_padrao_geral("Confirma excluir este garçom?", "CONFIRMA_EXCLUIR_GARCOM")
        frmExcluiGarcom.ShowDialog()

        If confirmExcluirGarcom = True Then

            Dim _garcom As New garcom()
            ' The waiter being edited is deleted, whichever row the list shows as current.
            Dim rowsAffected As Integer = _garcom.excluiGarcon(idGarcom)

            ' On success the form returns to new-entry mode and shows tab 1.
            If rowsAffected > 0 Then
                listaGarcons()
                idGarcom = 0
                btExcluir.Visible = False
                textNomeGarcom.Text = ""
                btCadastrarGarcom.Text = "Cadastrar"
                btLimpar.Visible = False
                TabControlEdicao.SelectTab(1)
                Dim frm As New frm_success("Gaçom excluído com sucesso!")
                frm.ShowDialog()
            Else
                Dim frm As New frm_error("Houve um erro")
                frm.ShowDialog()

            End If
        End If

    End Sub

    Private Sub gdvGarcom_DoubleClick(sender As Object, e As EventArgs) Handles gdvGarcom.DoubleClick
        If gdvGarcom.CurrentRow Is Nothing Then Return
        ' Cell values are compared and assigned late-bound. A code that is not positive leaves the
        ' form in new-entry mode.
        If gdvGarcom.CurrentRow.Cells("CodigoGarcom").Value > 0 Then
            idGarcom = gdvGarcom.CurrentRow.Cells("CodigoGarcom").Value
            bindEdicaoGarcom(gdvGarcom.CurrentRow.Cells("CodigoGarcom").Value)
            TabControlEdicao.SelectTab(0)
            btExcluir.Visible = True
            btLimpar.Visible = True
            btCadastrarGarcom.Text = "ALTERAR"
        Else
            TabControlEdicao.SelectTab(1)
            btExcluir.Visible = False
            btLimpar.Visible = False
            btCadastrarGarcom.Text = "Cadastrar"
        End If
    End Sub

    Private Sub btLimpar_Click(sender As Object, e As EventArgs) Handles btLimpar.Click
        idGarcom = 0
        btExcluir.Visible = False
        textNomeGarcom.Text = ""
        btCadastrarGarcom.Text = "Cadastrar"
        btLimpar.Visible = False
        CheckBoxAtivoMobile.Checked = False
        textSenhaMobile.Text = ""
        ' Tab 0 holds the entry fields, so the user can start a new waiter straight away.
        TabControlEdicao.SelectTab(0)
    End Sub

    ''' <summary>
    ''' Returns whether the count of mobile-active waiters after this save would be within the
    ''' limit. For example, with a limit of 3 and 3 active waiters, a new checked waiter gives 4 and
    ''' is refused. Editing an active waiter and unchecking gives 2. Editing an active waiter that
    ''' stays checked keeps 3 and passes. The stored count is always included, so if it is already
    ''' over the limit, every save is refused, even one for an unchecked waiter.
    ''' </summary>
    Private Function validaMobile() As Boolean

        Dim qtdGarcomsAtivoMobile As Integer = 0
        Dim garcomClass As New garcom()
        Dim listGargonsAtivoMobile As List(Of garcom) = garcomClass.listaGarcons(0)
        Dim listGargonsAtivoMobileFaind As List(Of garcom) = listGargonsAtivoMobile.FindAll(Function(i) i.AtivoMobile = "True").ToList()

        qtdGarcomsAtivoMobile = listGargonsAtivoMobileFaind.Count()

        'verifica se esta editando
        If idGarcom > 0 Then

            ' Finds whether the waiter being edited is already counted among the active ones. This
            ' decides between subtracting (when unchecked) and adding (when newly checked).
            Dim garcomSendoEditadoListFind As List(Of garcom) = listGargonsAtivoMobileFaind.FindAll(Function(i) i.CodigoGarcom = idGarcom)

            'garcom sendo editado consta com ativo no mobile
            If garcomSendoEditadoListFind.Count > 0 Then

                'a edição desmarcou o ativo mobile
                If Not CheckBoxAtivoMobile.Checked Then

                    qtdGarcomsAtivoMobile -= 1

                End If

            ElseIf CheckBoxAtivoMobile.Checked Then

                qtdGarcomsAtivoMobile += 1

            End If

        Else

            If CheckBoxAtivoMobile.Checked Then

                qtdGarcomsAtivoMobile += 1

            End If

        End If

        Dim limiteGarcoMobile As Integer = retornaLimiteDispositivosMobile()

        If qtdGarcomsAtivoMobile <= limiteGarcoMobile Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Searches the main form's LiberacaoMobile setting for fixed marker substrings, in the order
    ''' listed. The first match sets the limit.
    ''' </summary>
    Private Function retornaLimiteDispositivosMobile() As Integer

        Dim limiteDispositivo As Integer = 0

        Dim formPrinc As frm_principal
        formPrinc = CType(Application.OpenForms("frm_principal"), frm_principal)

        Dim config As String = formPrinc.configSistema.LiberacaoMobile

        'um
        If config.IndexOf("ABC23321223426513AAB098DQW23&%") >= 0 Then
            limiteDispositivo = 1
            'dois 
        ElseIf config.IndexOf("DKFJSDF877565365WE&&3") >= 0 Then
            limiteDispositivo = 2
            'tres
        ElseIf config.IndexOf("98896765%&*%%$%DFSDS7654") >= 0 Then
            limiteDispositivo = 3
            'quatro
        ElseIf config.IndexOf("JSDSSDJESUS654$##SFASSAQW12KLF") >= 0 Then
            limiteDispositivo = 4
            'cinco
        ElseIf config.IndexOf("UFHSDFJHSFH&&&DSFKDSFDSDSA") >= 0 Then
            limiteDispositivo = 5
            'seis
        ElseIf config.IndexOf("SDKFJKLFJSD%$$#$##$@$#") >= 0 Then
            limiteDispositivo = 6
            'sete 
        ElseIf config.IndexOf("ÇALDFJSDFSDSFDAFAAASF09@#$%") >= 0 Then
            limiteDispositivo = 7
            'oito
        ElseIf config.IndexOf("564453//ÇPKPO&%$#@12@#") >= 0 Then
            limiteDispositivo = 8

            'nove
        ElseIf config.IndexOf("0909093//ÇPKPO&%$#@@@@") >= 0 Then
            limiteDispositivo = 9
            'dez 
        ElseIf config.IndexOf("090909882KJÇPKPO&%$#@$$$") >= 0 Then
            limiteDispositivo = 10

            'quinze
        ElseIf config.IndexOf("09090988WWFA15O&%$#@$$$") >= 0 Then
            limiteDispositivo = 15

            'vinte
        ElseIf config.IndexOf("0909098JAI20O&%$#@$$$") >= 0 Then
            limiteDispositivo = 20

        End If

        ' When no marker matches, the result is 0. validaMobile then refuses any save that would
        ' leave one or more waiters active on mobile.
        Return limiteDispositivo

    End Function


    Private Sub gdvGarcom_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles gdvGarcom.CellFormatting

        ' Tied to the column position, not its name. Reordering the grid columns would relabel the
        ' wrong column.
        If e.ColumnIndex = 2 Then

            Dim value As String
            value = e.Value

            ' Any value other than "True", including an empty cell, is shown as "Não".
            If value = "True" Then
                e.Value = "Sim"
            Else
                e.Value = "Não"
            End If

        End If

    End Sub

End Class
