Imports System.Data.SqlClient

''' <summary>
''' Base of every class that reads or writes the database. Each instance has its own connection,
''' built from the configuration file the first time it is used and left closed: every method
''' opens and closes it.
''' </summary>
Public Class acessaDadosBD

    ' Key text of the configuration file's encryption (see configSistemaPDVSelleRioEvviVo).
    Protected Const chaveCriptografia As String = "pdv-touch-restaurante-config-xml"

    Private _conn As SqlConnection

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Built lazily: configSistemaPDVSelleRioEvviVo inherits this class and is itself built while
    ''' the configuration is read, so reading it in the constructor would never end.
    ''' </summary>
    Protected ReadOnly Property conn As SqlConnection
        Get
            If _conn Is Nothing Then
                _conn = New SqlConnection(stringConexao(New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC()))
            End If
            Return _conn
        End Get
    End Property

    ''' <summary>
    ''' The connection string of the configured database, built as testaConexaoBanco builds it.
    ''' </summary>
    Private Shared Function stringConexao(cfg As configSistemaPDVSelleRioEvviVo) As String

        If cfg.SQLLocalouRede = "LOCAL" Then
            Return "Data Source=(LocalDB)\MSSQLLocalDB;AttachDbFilename=" + AppDomain.CurrentDomain.BaseDirectory + "dados\dados.mdf"
        End If

        Return "Data Source=" + IIf(Trim(cfg.ServidorBanco) <> "", Trim(cfg.ServidorBanco), ".") + IIf(Trim(cfg.PortaSQLServer) <> "", "," + Trim(cfg.PortaSQLServer), "") + IIf(Trim(cfg.NomeInstanciaSqlServer) <> "", "\" + Trim(cfg.NomeInstanciaSqlServer), "") + ";Initial Catalog=sellerio_evvivo;Persist Security Info=True;User ID=" + Trim(cfg.UsuarioSqlServer) + ";Password=" + Trim(cfg.SenhaSqlServer)

    End Function

    Public Function gerarAquivoBackup(cfg As configSistemaPDVSelleRioEvviVo) As String()
        Return gerarAquivoBackupPrivate(cfg)
    End Function

    ''' <summary>
    ''' Backs the database up to a file beside the executable. Element 0 is the file's path (empty
    ''' on error), element 1 the computer's name, which goes into the backup's name.
    ''' </summary>
    Private Function gerarAquivoBackupPrivate(cfg As configSistemaPDVSelleRioEvviVo) As String()

        Dim diretorio As String = AppDomain.CurrentDomain.BaseDirectory + "BACKUP_BD\"
        Dim arquivo As String = diretorio + "sellerio_evvivo_" + Date.Now.ToString("yyyyMMddHHmmss") + ".bak"

        Dim conexao As New SqlConnection(stringConexao(cfg))
        Dim sqlcmd As SqlCommand = conexao.CreateCommand

        sqlcmd.Parameters.AddWithValue("@arquivo", arquivo)

        Try
            If Not IO.Directory.Exists(diretorio) Then
                IO.Directory.CreateDirectory(diretorio)
            End If
            conexao.Open()
            sqlcmd.CommandText = "BACKUP DATABASE sellerio_evvivo TO DISK = @arquivo WITH INIT"
            sqlcmd.ExecuteNonQuery()
        Catch ex As Exception
            arquivo = ""
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO GERAR BACKUP DO BANCO DE DADOS:" + vbNewLine + ex.ToString)
        Finally
            conexao.Close()
        End Try

        Return New String() {arquivo, Environment.MachineName}

    End Function

End Class
