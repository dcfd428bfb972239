Public Class frm_success
    Private ReadOnly _msg As String
    Public Sub New(msg As String)

        ' Esta chamada é exigida pelo designer.
        InitializeComponent()
        _msg = msg
        ClassLibrarySelleRioEvviVo.configSistemaPDVSelleRioEvviVo.AtivaFocuApp(Me)
        ' Adicione quaisquer inicializações após a chamada InitializeComponent().

    End Sub
    Private Sub frm_error_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblTTSucesso.AutoSize = True
        lblTTSucesso.AutoEllipsis = False
        lblTTSucesso.UseMnemonic = False         ' ignora “C&E” etc.
        lblTTSucesso.TextAlign = ContentAlignment.TopLeft
        ' Height 0 leaves the height unlimited, so AutoSize wraps the text at this width. For
        ' example, a 375-pixel client area gives 355.
        lblTTSucesso.MaximumSize = New Size(panelMsg.ClientSize.Width - 20, 0)
        lblTTSucesso.Text = _msg
        ' Mono's AutoSize keeps the label one line high: it takes the size of the text wrapped at
        ' MaximumSize's width, and a long message scrolls in the panel.
        lblTTSucesso.AutoSize = False
        lblTTSucesso.Size = lblTTSucesso.GetPreferredSize(lblTTSucesso.MaximumSize)
        panelMsg.AutoScroll = True
        lblTTSucesso.BringToFront()
    End Sub

    ''' <summary>
    ''' Keeps the wrap width matched to the panel after any resize.
    ''' </summary>
    Private Sub Panel1_SizeChanged(sender As Object, e As EventArgs) Handles panelMsg.SizeChanged
        lblTTSucesso.MaximumSize = New Size(panelMsg.ClientSize.Width - 20, 0)
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()

    End Sub
End Class
