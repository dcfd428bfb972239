Imports System.Drawing.Text
Imports System.Windows.Forms
Imports ClassLibrarySelleRioEvviVo.configSistemaPDVSelleRioEvviVo

Public Class frm_error

    Private ReadOnly _msg As String
    Public Sub New(msg As String)

        InitializeComponent()
        _msg = msg
        AtivaFocuApp(Me)
    End Sub
    Private Sub frm_error_Load(sender As Object, e As EventArgs) Handles Me.Load
        lblTTErro.AutoSize = True 'essa para treta funcionar
        lblTTErro.AutoEllipsis = False
        ' Shows any & in the message as text instead of an access key.
        lblTTErro.UseMnemonic = False
        lblTTErro.TextAlign = ContentAlignment.TopLeft
        ' Height 0 leaves height unlimited, so AutoSize wraps at this width; client width 378
        ' gives 358.
        lblTTErro.MaximumSize = New Size(panelMsg.ClientSize.Width - 20, 0)
        lblTTErro.Text = _msg
        ' Mono's AutoSize keeps the label one line high: it takes the size of the text wrapped at
        ' MaximumSize's width, and a long message scrolls in the panel.
        lblTTErro.AutoSize = False
        lblTTErro.Size = lblTTErro.GetPreferredSize(lblTTErro.MaximumSize)
        panelMsg.AutoScroll = True
        lblTTErro.BringToFront()


    End Sub
    Private Sub Panel1_SizeChanged(sender As Object, e As EventArgs) Handles panelMsg.SizeChanged
        lblTTErro.MaximumSize = New Size(panelMsg.ClientSize.Width - 20, 0)
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub
End Class
