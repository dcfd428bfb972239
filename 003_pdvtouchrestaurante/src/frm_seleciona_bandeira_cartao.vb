' Shows a grid of card-brand buttons and reports the brand the user picks. The constructor stores
' the current selection, highlighted in orange, and builds one button per brand. Each button's
' Name carries the id and name joined by '#', which the click handler splits back into
' idBandeiraAdd and nomeNomeBandeiraAdd before closing. The close button instead copies the
' current selection into those fields.
Imports ClassLibrarySelleRioEvviVo

Public Class frm_seleciona_bandeira_cartao

    Public nomeNomeBandeiraAdd As String
    Public idBandeiraAdd As Integer

    Public idBanderiaSelecionada As Integer
    Public nomeBandeiraSeleciona As String

    Public Sub New(pIdBanderiaSelecionada As Integer, pNomeBandeiraSeleciona As String)
        InitializeComponent()
        idBanderiaSelecionada = pIdBanderiaSelecionada
        nomeBandeiraSeleciona = pNomeBandeiraSeleciona
        carregaBandeiras()
    End Sub
    Private Sub carregaBandeiras()


        Dim objBandeira As New BandeirasCartao()
        Dim listaBandeiras = objBandeira.listaBandeiras(0)
        ' Six buttons per row: left advances by 100, and after the sixth button the row resets, so
        ' button 7 lands at left 0, top 50.
        Dim nColunaAtualTemp As Integer = 1
        Dim nLeftATualTemp As Integer = 0
        Dim nTopAtualTemp As Integer = 0

        For Each B In listaBandeiras

            Dim cBanderia As New Button
            cBanderia.Name = B.IdBandeira & "#" & B.NomeBandeira
            If B.IdBandeira = idBanderiaSelecionada Then
                cBanderia.BackColor = System.Drawing.Color.Orange
            Else
                cBanderia.BackColor = System.Drawing.Color.Empty
            End If

            cBanderia.Width = 90
            cBanderia.Height = 40
            cBanderia.Text = B.NomeBandeira
            cBanderia.Left = nLeftATualTemp
            cBanderia.Top = nTopAtualTemp
            ' The lambda ignores the sender, so addCartao finds the clicked button as the one
            ' holding focus.
            AddHandler cBanderia.Click, Sub() addCartao()


            panelBandeiras.Controls.Add(cBanderia)

            nLeftATualTemp = nLeftATualTemp + 100

            If nColunaAtualTemp = 6 Then
                nLeftATualTemp = 0
                nTopAtualTemp = nTopAtualTemp + 50
                nColunaAtualTemp = 0
            End If

            nColunaAtualTemp = nColunaAtualTemp + 1

        Next


    End Sub

    Private Sub addCartao()

        For Each C In panelBandeiras.Controls
            ' Assumes the panel holds only buttons; if none is focused, the fields keep their
            ' prior values and the form still closes.
            Dim bt = CType(C, Button)

            If bt.Focused = True Then
                idBandeiraAdd = CInt(bt.Name.Split("#")(0))
                nomeNomeBandeiraAdd = bt.Name.Split("#")(1)
                Exit For
            End If
        Next

        Close()

    End Sub


    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        idBandeiraAdd = idBanderiaSelecionada
        nomeNomeBandeiraAdd = nomeBandeiraSeleciona
        Close()
    End Sub
End Class
