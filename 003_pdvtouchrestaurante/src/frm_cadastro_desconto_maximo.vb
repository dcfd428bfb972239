' Edits the maximum discount a sale may receive, either as a value or as a percentage, stored in
' the system configuration. The constructor loads the current configuration and shows both limits.
' On confirmation the configuration is reloaded, the two fields are copied in and checked, and the
' whole object is written back through atualizaXml. Clicking either field opens frm_numeros when
' touch mode is on.
Imports ClassLibrarySelleRioEvviVo

Public Class frm_cadastro_desconto_maximo
    Public Sub New()

        ' Esta chamada é exigida pelo Windows Form Designer.
        InitializeComponent()

        ' Adicione qualquer inicialização após a chamada InitializeComponent().
        Dim obj_configSistemaPDVSelleRioEvviVo As configSistemaPDVSelleRioEvviVo = New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC()
        ' FormatNumber with 2 decimals renders a stored 5 as "5.00", following the machine's
        ' number format.
        textValor.Text = FormatNumber(obj_configSistemaPDVSelleRioEvviVo.DescontoMaximoEmValor, 2)
        textDescontoPercentual.Text = FormatNumber(obj_configSistemaPDVSelleRioEvviVo.DescontoMaximoEmPercentual, 2)

    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Close()
        frm_funcoes.focaFrmFuncoes()
    End Sub

    Private Sub btOk_Click(sender As Object, e As EventArgs) Handles btOk.Click


        ' Reloading the configuration here means the other settings keep their current values when
        ' the object is written back.
        Dim obj_configSistemaPDVSelleRioEvviVo As configSistemaPDVSelleRioEvviVo = New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC()
        ' Empty or non-numeric text is stored as 0.
        obj_configSistemaPDVSelleRioEvviVo.DescontoMaximoEmValor = IIf(IsNumeric(textValor.Text), textValor.Text, 0)
        obj_configSistemaPDVSelleRioEvviVo.DescontoMaximoEmPercentual = IIf(IsNumeric(textDescontoPercentual.Text), textDescontoPercentual.Text, 0)

        ' Only one kind of limit may be positive: value 10 with percent 5 is rejected, while both
        ' at 0 passes and is saved.
        If obj_configSistemaPDVSelleRioEvviVo.DescontoMaximoEmPercentual > 0 And obj_configSistemaPDVSelleRioEvviVo.DescontoMaximoEmValor > 0 Then

            Dim frm_erro = New frm_error("Informe apenas um tipo de desconto, valor ou percentual!")
            frm_erro.ShowDialog()
            Exit Sub

        ElseIf obj_configSistemaPDVSelleRioEvviVo.DescontoMaximoEmPercentual > 0 And obj_configSistemaPDVSelleRioEvviVo.DescontoMaximoEmPercentual >= 100 Then

            ' Reached for a percentage of 100 or more; 99.99 passes and 100 is rejected.
            Dim frm_erro = New frm_error("Percentual de Desconto Máximo Inválido!")
            frm_erro.ShowDialog()
            Exit Sub

        Else
            ' A nonzero return from atualizaXml counts as success. On failure the form stays open
            ' so the user can try again.
            If obj_configSistemaPDVSelleRioEvviVo.atualizaXml(obj_configSistemaPDVSelleRioEvviVo) <> 0 Then
                Close()
                Dim sucesso = New frm_success("Alteração Efetuada com Sucesso!")
                sucesso.ShowDialog()
            Else
                Dim frm_erro = New frm_error("Erro ao atualizar!")
                frm_erro.ShowDialog()
            End If
        End If

    End Sub

    Private Sub textValor_Click(sender As Object, e As EventArgs) Handles textValor.Click
        ' Requires the form named frm_principal to be open.
        Dim frmPrincipal = CType(Application.OpenForms("frm_principal"), frm_principal)

        ' With AtivaTouch set to 1, frm_numeros opens modally with this text box. Otherwise the
        ' click does nothing.
        If frmPrincipal.configSistema.AtivaTouch = 1 Then
            Dim numeros = New frm_numeros(textValor, "DIGITE O VALOR", True)
            numeros.ShowDialog()
        End If
    End Sub

    Private Sub textDescontoPercentual_Click(sender As Object, e As EventArgs) Handles textDescontoPercentual.Click
        Dim frmPrincipal = CType(Application.OpenForms("frm_principal"), frm_principal)

        If frmPrincipal.configSistema.AtivaTouch = 1 Then
            Dim numeros = New frm_numeros(textDescontoPercentual, "DIGITE O PERCENTUAL", True)
            numeros.ShowDialog()
        End If
    End Sub
End Class
