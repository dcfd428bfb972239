Imports System.Reflection

''' <summary>
''' What a user does on a form once it is the one on top: types and clicks, in the order given.
''' Each step is posted to the message loop, so a step still inside a dialog it opened doesn't hold
''' back the next one (Tela.responde answers plain dialogs).
''' </summary>
Public Module Passos

    Private ReadOnly fila As New Queue(Of KeyValuePair(Of String, Action(Of Form)))
    Private WithEvents relogio As Timer
    Private threadRelogio As Integer

    ''' <summary>When the form named nome (or of that type) is on top and enabled, acao runs on it.</summary>
    Public Sub quando(nome As String, acao As Action(Of Form))
        fila.Enqueue(New KeyValuePair(Of String, Action(Of Form))(nome, acao))
        If relogio Is Nothing OrElse threadRelogio <> Threading.Thread.CurrentThread.ManagedThreadId Then
            relogio = New Timer With {.Interval = 100}
            relogio.Start()
            threadRelogio = Threading.Thread.CurrentThread.ManagedThreadId
        End If
    End Sub

    ''' <summary>Types texto into the field and presses the button.</summary>
    Public Sub preenche(nomeForm As String, campo As String, texto As String, botao As String)
        quando(nomeForm, Sub(f)
                             Tela.controle(Of Control)(f, campo).Text = texto
                             aperta(Tela.controle(Of Button)(f, botao))
                         End Sub)
    End Sub

    Public Sub clica(nomeForm As String, botao As String)
        quando(nomeForm, Sub(f) aperta(Tela.controle(Of Button)(f, botao)))
    End Sub

    ''' <summary>Shows the tab the button is on, as a user goes there first, and presses it.</summary>
    Public Sub aperta(bt As Button)
        Dim c As Control = bt
        While c IsNot Nothing
            If TypeOf c Is TabPage Then CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
            c = c.Parent
        End While
        bt.PerformClick()
    End Sub

    Private Sub relogio_Tick(sender As Object, e As EventArgs) Handles relogio.Tick
        If fila.Count = 0 Then Return
        Dim topo = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Visible)
        If topo Is Nothing OrElse Not topo.Enabled OrElse (topo.Name <> fila.Peek().Key And topo.GetType().Name <> fila.Peek().Key) Then Return
        topo.BeginInvoke(fila.Dequeue().Value, topo)
    End Sub

    ''' <summary>Raises a control's event through its protected On... method (double clicks).</summary>
    Public Sub dispara(c As Control, evento As String, args As EventArgs)
        c.GetType().GetMethod("On" & evento, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(c, {args})
    End Sub

    ''' <summary>Makes the grid's row whose column has that value the current one.</summary>
    Public Function escolheLinha(grade As DataGridView, coluna As String, valor As Object) As Integer
        Dim linha = grade.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(coluna).Value) = CStr(valor))
        grade.CurrentCell = linha.Cells(coluna)
        Return linha.Index
    End Function

End Module
