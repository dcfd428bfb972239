Imports ClassLibrarySelleRioEvviVo

Public Class frm_alert_exclamation

    Private ReadOnly _msg As String

    Sub New(msg As String)
        InitializeComponent()
        _msg = msg
        configSistemaPDVSelleRioEvviVo.AtivaFocuApp(Me)
    End Sub

    Private Sub frm_error_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'configura label

        lblTTAlert.AutoSize = True
        lblTTAlert.AutoEllipsis = False
        ' Shows "&" in the message literally instead of as an access-key underline.
        lblTTAlert.UseMnemonic = False
        lblTTAlert.TextAlign = ContentAlignment.TopLeft
        ' Height 0 leaves the height unbounded, so the AutoSize label wraps at the panel width
        ' minus 20 and grows downward; the panel's AutoScroll then scrolls long messages.
        lblTTAlert.MaximumSize = New Size(panelMsg.ClientSize.Width - 20, 0)

        'coloca o texto
        lblTTAlert.Text = _msg
        ' Mono's AutoSize keeps the label one line high: it takes the size of the text wrapped at
        ' MaximumSize's width, and a long message scrolls in the panel.
        lblTTAlert.AutoSize = False
        lblTTAlert.Size = lblTTAlert.GetPreferredSize(lblTTAlert.MaximumSize)
        lblTTAlert.BringToFront()
    End Sub

    Private Sub Panel1_SizeChanged(sender As Object, e As EventArgs) Handles panelMsg.SizeChanged
        lblTTAlert.MaximumSize = New Size(panelMsg.ClientSize.Width - 20, 0)
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Close()
    End Sub

End Class
