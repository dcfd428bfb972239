''' <summary>
''' Builds a window of add-on buttons for the product group passed to the constructor, using the
''' list returned by Adicionais.listaAdicionais and the button sizes in the open main form's
''' configuration. Each button's Name packs the add-on's fields, separated by "#", and a click hands
''' the button to the main form's addAdicional. The main form must therefore already be open when
''' this form is constructed. qtdAdicionais tells the caller how many add-ons were loaded.
''' </summary>
Public Class frm_adicionais_segunda_tela
    Dim pGrupo As Integer
    Public qtdAdicionais As Integer

    Public Sub New(ByVal grupo As Integer, ByVal nomeProduto As String)
        Me.InitializeComponent()
        pGrupo = grupo
        lblNomePrincipal.Text = nomeProduto
        carregaAdicionais()
    End Sub

    Private Sub carregaAdicionais()
        Dim formPrincipal As frm_principal = Application.OpenForms("frm_principal")
        ' A configured size of zero or less falls back to 90 wide and 40 tall.
        Dim largura As Integer = IIf(formPrincipal.configSistema.LarguraBotoes > 0, formPrincipal.configSistema.LarguraBotoes, 90)
        Dim altura As Integer = IIf(formPrincipal.configSistema.AlturaBotoes > 0, formPrincipal.configSistema.AlturaBotoes, 40)

        Dim modeloAdicionais = New ClassLibrarySelleRioEvviVo.Adicionais
        Dim listaAdicionais = modeloAdicionais.listaAdicionais(0, pGrupo, 1)
        ' When the group has no add-ons, this is zero and no buttons are created.
        qtdAdicionais = listaAdicionais.Count

        If listaAdicionais.Count > 0 Then
            Dim colunaAdicionais As Integer = 1
            Dim espacoLeft As Integer = 0
            Dim espacoTop As Integer = 0
            For Each item In listaAdicionais

                ' Bloco de código que será repetido para cada controle
                Dim button As New Button
                'btAddAdicionais#Sku#Ean#PrecoAdicional#PermiteQtdAdicional#NomeAdicional#AdicionalObrigatorio#{2|1}#1|2|3   < - modelo de como fica o nome do botão com todas as propriedades para onclick
                button.Name = "btAddAdicionais#" & item.Sku & "#" & item.EAN & "#" & item.PrecoAdicional & "#" & item.PermiteQtdAdicional & "#" & item.NomeAdicional & "#" & item.AdicionalObrigatorio & "#" & item.IdsDepartamentoItemAdicionalSelleRio
                button.Width = largura
                button.Height = altura
                button.Text = item.NomeAdicional
                ' The price is shown on a second line only when it is positive.
                If item.PrecoAdicional > 0 Then
                    With button
                        .Text += vbNewLine & item.PrecoAdicional.ToString
                    End With
                End If

                button.Left = espacoLeft
                button.Top = espacoTop

                Dim frmPrincipal As frm_principal = Application.OpenForms("frm_principal")
                ' The lambda captures this iteration's button, so each click sends its own button,
                ' and with it the data in its Name.
                AddHandler button.Click, Sub(sender, e) frmPrincipal.addAdicional(button)

                panelAdicionaisDisponiveis.Controls.Add(button)
                espacoLeft += largura + 10

                ' Eight buttons fit per row. With a width of 90, Left runs 0, 100, …, 700. After
                ' the eighth button, Left returns to 0 and Top grows by the height plus 10. The
                ' counter is reset to 0 here so that the increment below makes it 1 for the next
                ' row.
                If colunaAdicionais = 8 Then
                    espacoLeft = 0
                    espacoTop += altura + 10
                    colunaAdicionais = 0
                End If
                colunaAdicionais += 1
            Next
        End If
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub
End Class
