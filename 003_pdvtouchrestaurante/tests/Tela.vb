Imports ClassLibrarySelleRioEvviVo

' Every test shares the configuration file and the database.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
<Assembly: DialogoInesperado>

''' <summary>
''' Runs the program's screens as a user would: the configuration beside the program (the one it
''' ships, changed as a test needs), its database on the SQL Server stand-in, and the answers a
''' user gives to the modal dialogs.
''' </summary>
Public Module Tela

    Private ReadOnly original As String = File.ReadAllText(AppDomain.CurrentDomain.BaseDirectory & "config_original.xml")
    Private bancoCriado As Boolean

    ''' <summary>The shipped configuration, changed by ajuste, written beside the program.</summary>
    Public Function configura(Optional ajuste As Action(Of configSistemaPDVSelleRioEvviVo) = Nothing) As configSistemaPDVSelleRioEvviVo
        ' A test starts with no answers pending from another, and with no main screen that a dialog
        ' of another made after that test closed its own (made with the other test's settings).
        fechaPrincipal()
        respostas.Clear()
        mensagens.Clear()
        File.WriteAllText(AppDomain.CurrentDomain.BaseDirectory & "config_sellerio_evvivo.xml", original)
        Dim cfg = New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC()
        ' The screens are tested, not the timed sync (the library's tests run it): it waits an hour.
        cfg.TempoSincronizacaoWS = 3600000
        If ajuste IsNot Nothing Then ajuste(cfg)
        cfg.atualizaXml(cfg)
        If Not bancoCriado Then
            Assert.Contains("Tabelas Atualizadas com Sucesso", cfg.criaAtualiazaBancoDados(cfg.SQLLocalouRede, cfg.ServidorBanco, cfg.NomeInstanciaSqlServer, cfg.UsuarioSqlServer, cfg.SenhaSqlServer, cfg.PortaSQLServer))
            bancoCriado = True
        End If
        Return cfg
    End Function

    ''' <summary>
    ''' The main screen as the program opens it: frm_principal's default instance, the one the
    ''' other forms write to. Shown and ready.
    ''' </summary>
    Public Function principal() As Form
        ' A timer ticks on the thread that made it: one for each test's thread.
        If relogio Is Nothing OrElse threadRelogio <> Threading.Thread.CurrentThread.ManagedThreadId Then
            relogio = New Timer With {.Interval = 100}
            relogio.Start()
            threadRelogio = Threading.Thread.CurrentThread.ManagedThreadId
        End If
        Dim frm As Form = formsPadrao().GetValue(Nothing).frm_principal
        frm.Show()
        processa()
        Return frm
    End Function

    ''' <summary>Closes the main screen without asking, as the end of a test.</summary>
    Public Sub fechaPrincipal()
        formsPadrao().GetValue(Nothing).frm_principal = Nothing
    End Sub

    Private Function formsPadrao() As Reflection.PropertyInfo
        Return GetType(frm_principal).Assembly.GetType("pdv_touch_restaurante.My.MyProject").GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic)
    End Function

    Private respostas As New Queue(Of Object())
    Private WithEvents relogio As Timer
    Private threadRelogio As Integer
    Private desde As Date

    ''' <summary>The texts of the dialogs answered so far.</summary>
    Public ReadOnly mensagens As New List(Of String)

    ''' <summary>
    ''' When the dialog named nomeForm shows, the user fills it (preenche) and presses its button
    ''' nomeBotao.
    ''' </summary>
    Public Sub responde(nomeForm As String, nomeBotao As String, Optional preenche As Action(Of Form) = Nothing)
        If respostas.Count = 0 Then desde = Date.Now
        respostas.Enqueue({nomeForm, nomeBotao, preenche})
        ' A timer ticks on the thread that made it: one for each test's thread.
        If relogio Is Nothing OrElse threadRelogio <> Threading.Thread.CurrentThread.ManagedThreadId Then
            relogio = New Timer With {.Interval = 100}
            relogio.Start()
            threadRelogio = Threading.Thread.CurrentThread.ManagedThreadId
        End If
    End Sub

    Private Sub relogio_Tick(sender As Object, e As EventArgs) Handles relogio.Tick
        If respostas.Count = 0 Then Return
        If Date.Now > desde.AddSeconds(20) Then
            ' The dialog the test waits for never came: the ones open are closed, so the test ends
            ' and fails on what it finds.
            mensagens.Add("NÃO APARECEU: " & respostas.Peek()(0))
            respostas.Clear()
            For Each aberta In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList
                aberta.Close()
            Next
            Return
        End If
        Dim esperada = respostas.Peek()
        ' Only the dialog on top is answered, as a user can only reach that one.
        Dim f As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Visible)
        If f Is Nothing OrElse f.Name <> esperada(0) Then Return
        mensagens.Add(String.Join(" ", rotulos(f)))
        respostas.Dequeue()
        desde = Date.Now
        If esperada(2) IsNot Nothing Then CType(esperada(2), Action(Of Form))(f)
        ' Clicked from the message loop, not from inside this tick: a dialog the click opens
        ' then gets its own ticks.
        Dim botao = CType(f.Controls.Find(esperada(1), True)(0), Button)
        f.BeginInvoke(New MethodInvoker(AddressOf botao.PerformClick))
    End Sub

    ' The texts of a dialog's labels, those inside its panels too (frm_success, frm_error...).
    Friend Function rotulos(c As Control) As IEnumerable(Of String)
        Return c.Controls.OfType(Of Control).SelectMany(Function(x) If(TypeOf x Is Label, {x.Text}, rotulos(x)))
    End Function

    ''' <summary>A click on a cell of a grid, as the user's.</summary>
    Public Sub clicaCelula(grade As DataGridView, linha As Integer, coluna As Integer)
        Dim metodo = GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        metodo.Invoke(grade, {New DataGridViewCellEventArgs(coluna, linha)})
    End Sub

    ''' <summary>The grid's columns sized to their cells (DisplayedCells) show the values of the rows in view whole.</summary>
    Public Sub mostraValoresInteiros(grade As DataGridView)
        Dim vistas = grade.Rows.Cast(Of DataGridViewRow).Skip(grade.FirstDisplayedScrollingRowIndex).Take(grade.DisplayedRowCount(False)).ToList
        Assert.NotEmpty(vistas)
        Assert.All(grade.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible And c.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells),
                   Sub(c) Assert.True(vistas.All(Function(r) r.Cells(c.Index).PreferredSize.Width <= c.Width), c.Name))
    End Sub

    ''' <summary>A control of a form by its name.</summary>
    Public Function controle(Of T As Control)(f As Form, nome As String) As T
        Return CType(f.Controls.Find(nome, True)(0), T)
    End Function

    ''' <summary>Lets the screen handle what is pending (painting, timers, dialogs).</summary>
    Public Sub processa(Optional milissegundos As Integer = 300)
        Dim fim = Date.Now.AddMilliseconds(milissegundos)
        While Date.Now < fim
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

End Module

''' <summary>
''' A dialog that no step of the test answers would hold the whole run: one left open on top for
''' 30 seconds is closed, and the test fails with its text.
''' </summary>
<AttributeUsage(AttributeTargets.Assembly)>
Public Class DialogoInesperado
    Inherits Xunit.Sdk.BeforeAfterTestAttribute

    Private vigia As Threading.Timer
    Private aberto As Form
    Private desde As Date
    Private ReadOnly inesperados As New List(Of String)

    Public Overrides Sub Before(metodo As Reflection.MethodInfo)
        inesperados.Clear()
        aberto = Nothing
        vigia = New Threading.Timer(AddressOf confere, Nothing, 1000, 1000)
    End Sub

    Public Overrides Sub After(metodo As Reflection.MethodInfo)
        vigia.Dispose()
        SyncLock inesperados
            If inesperados.Count > 0 Then Assert.Fail("Diálogo inesperado: " & String.Join(vbNewLine, inesperados))
        End SyncLock
    End Sub

    ' Runs beside the test's thread, which is inside the dialog's message loop.
    Private Sub confere(estado As Object)
        Dim topo As Form
        Try
            topo = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Visible AndAlso f.Modal)
        Catch ex As InvalidOperationException
            Return ' the list changed meanwhile
        End Try
        If topo IsNot aberto Then
            aberto = topo
            desde = Date.Now
        ElseIf topo IsNot Nothing AndAlso Date.Now > desde.AddSeconds(30) Then
            SyncLock inesperados
                ' A MsgBox (Mono's MessageBoxForm) draws its text itself, from msgbox_text.
                Dim mensagem = topo.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(topo)
                inesperados.Add(topo.Name & " " & topo.Text & ": " & String.Join(" ", Tela.rotulos(topo)) & mensagem)
            End SyncLock
            aberto = Nothing
            topo.BeginInvoke(New MethodInvoker(AddressOf topo.Close))
        End If
    End Sub

End Class
