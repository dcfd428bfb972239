' Lets the user pick a JPEG and re-save it under a fixed name in a LOGO folder beside the
' executable: logo_cupom_sat.jpg for the SAT button, logo.jpg for the comanda button. Both files
' are previewed in two picture boxes. salvaImg writes a file and then calls carregaLogos to
' refresh both previews. removeLogos deletes the folder's files and refreshes them too. Removal
' only runs if the public confirmaExclusaoLogos flag is True once the confirmation dialog closes.
Imports System.IO
Public Class frm_logos

    ''' <summary>
    ''' This form never assigns the flag, so it can only become True from outside.
    ''' </summary>
    Public confirmaExclusaoLogos As Boolean = False
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        carregaLogos()
    End Sub
    Private Sub btLOGOSAT_Click(sender As Object, e As EventArgs) Handles btLOGOSAT.Click
        salvaImg("SAT")
    End Sub

    Private Sub salvaImg(ByVal tipologo As String)

        Dim txl As String
        Dim open As FileDialog = New OpenFileDialog

        'limita a seleção de imagens
        open.Filter = "Image File (*.jpg*)|*.jpg"

        Try
            'abre o file dialog
            If open.ShowDialog() = DialogResult.OK Then 'mostra a image na localizada no picture box
                txl = open.FileName.ToString

                'verifica se existe o diretório LOGO
                Dim existeDiretorioLOGO = Directory.Exists(System.AppDomain.CurrentDomain.BaseDirectory + "\LOGO")

                If Not existeDiretorioLOGO Then
                    Directory.CreateDirectory(System.AppDomain.CurrentDomain.BaseDirectory + "\LOGO")
                End If

                If tipologo = "SAT" Then

                    'nome da logo para o sat
                    Dim pathLogoSAT = System.AppDomain.CurrentDomain.BaseDirectory + "\LOGO\logo_cupom_sat.jpg"
                    ' Going through a Bitmap instead of copying the file decodes the image, so a
                    ' file that is not an image raises ArgumentException and reaches the Catch
                    ' below.
                    Using bmp As Bitmap = New Bitmap(txl)
                        bmp.Save(pathLogoSAT)
                    End Using

                ElseIf tipologo = "COMANDA" Then

                    'nome da logo de comanda
                    Dim pathLogo = System.AppDomain.CurrentDomain.BaseDirectory + "\LOGO\logo.jpg"
                    Using bmp As Bitmap = New Bitmap(txl)
                        bmp.Save(pathLogo)
                    End Using

                End If

                ' Both previews are reloaded so the box shows the file that was just written.
                carregaLogos()

            End If
        Catch ex As ArgumentException
            MessageBox.Show(ex.Message.ToString())
        End Try
    End Sub


    Private Sub btSalvarLOGOComandas_Click(sender As Object, e As EventArgs) Handles btSalvarLOGOComandas.Click
        salvaImg("COMANDA")
    End Sub

    Private Sub carregaLogos()
        Dim pathLogoSat = System.AppDomain.CurrentDomain.BaseDirectory + "\LOGO\logo_cupom_sat.jpg"
        Dim pathLogoCmd = System.AppDomain.CurrentDomain.BaseDirectory + "\LOGO\logo.jpg"

        'carrega logo sat
        Dim antigaSAT As Image = PictureBoxLOGOSAT.Image
        If File.Exists(pathLogoSat) Then
            Dim logoSAT As New Bitmap(pathLogoSat)
            ' A Bitmap built from a path keeps that file locked. Copying it and disposing the
            ' original lets salvaImg overwrite the file and removeLogos delete it later.
            Dim bt As New Bitmap(logoSAT)
            logoSAT.Dispose()

            PictureBoxLOGOSAT.Image = bt
            PictureBoxLOGOSAT.SizeMode = PictureBoxSizeMode.StretchImage
        Else
            PictureBoxLOGOSAT.Image = Nothing
        End If
        If antigaSAT IsNot Nothing Then antigaSAT.Dispose()

        'carrega logo comanda
        Dim antigaCmd As Image = PictureBoxLOGOCOMANDAS.Image
        If File.Exists(pathLogoCmd) Then
            Dim logo As New Bitmap(pathLogoCmd)
            Dim bt As New Bitmap(logo)
            logo.Dispose()

            PictureBoxLOGOCOMANDAS.Image = bt
            PictureBoxLOGOCOMANDAS.SizeMode = PictureBoxSizeMode.StretchImage
        Else
            PictureBoxLOGOCOMANDAS.Image = Nothing
        End If
        If antigaCmd IsNot Nothing Then antigaCmd.Dispose()
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btRemoverLogo_Click(sender As Object, e As EventArgs) Handles btRemoverLogo.Click
        ' ShowDialog blocks, so the flag is read only after the confirmation form has closed.
        Dim frm As New frm_confirm_padrao_geral("Confirma remover logos?", "EXCLUIR_LOGOS")
        frm.ShowDialog()

        If confirmaExclusaoLogos Then
            removeLogos()
        End If
    End Sub

    Private Sub removeLogos()

        Dim pathDiretorioLOGO As String = System.AppDomain.CurrentDomain.BaseDirectory + "\LOGO\"

        ' The empty default makes the loop do nothing when the folder is missing; carregaLogos
        ' still runs and clears both boxes.
        Dim arquivos() As String = {}
        If Directory.Exists(pathDiretorioLOGO) Then
            arquivos = Directory.GetFiles(pathDiretorioLOGO)
        End If

        Try
            ' Every file in the folder is deleted, not only the two logo names.
            For Each arq In arquivos
                File.Delete(arq)
            Next
            carregaLogos()
        Catch ex As Exception
            Dim frm2 As frm_principal = Application.OpenForms("frm_principal")
            frm_principal.idMovimento = 0
            ' Files deleted before a failure stay deleted.
            Dim frm As New frm_error("ERRO AO EXCLUIR LOGOS")
            frm.ShowDialog()
        End Try
    End Sub

End Class
