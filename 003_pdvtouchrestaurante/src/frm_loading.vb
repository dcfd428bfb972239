' Builds the loading form, then passes it straight to AtivaFocuApp.
Imports ClassLibrarySelleRioEvviVo.configSistemaPDVSelleRioEvviVo
Public Class frm_loading

    Public Sub New()
        InitializeComponent()
        AtivaFocuApp(Me)
    End Sub

End Class
