Imports System.Xml.Serialization
Imports ClassLibrarySelleRioEvviVo

' Every test shares the one configuration file beside the assembly.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Writes the configuration file that the library reads beside the test assembly.</summary>
Public Module ConfiguracaoTeste

    Public Sub grava(cfg As configSistemaPDVSelleRioEvviVo)
        Using w As New StreamWriter(AppDomain.CurrentDomain.BaseDirectory + "config_sellerio_evvivo.xml")
            Call New XmlSerializer(GetType(configSistemaPDVSelleRioEvviVo)).Serialize(w, cfg)
        End Using
    End Sub

    ''' <summary>
    ''' The settings of this machine: the database on the SQL Server stand-in; the web services'
    ''' user and the ERP API's address and key as stubs/WebServices/catalogo.json has them.
    ''' </summary>
    Public Function padrao() As configSistemaPDVSelleRioEvviVo
        Dim cfg As New configSistemaPDVSelleRioEvviVo
        cfg.IdOrganizacao = 1
        cfg.IdFilial = 1
        cfg.NumeroCaixa = 1
        cfg.SQLLocalouRede = "REDE"
        cfg.ServidorBanco = "127.0.0.1"
        cfg.NomeInstanciaSqlServer = "SQLEXPRESS"
        cfg.PortaSQLServer = ""
        cfg.UsuarioSqlServer = "sa"
        cfg.SenhaSqlServer = "sa"
        cfg.UsuarioWS = "pdv"
        cfg.SenhaWS = "pdv123"
        cfg.IntegraWS = 1
        cfg.URL_API_ERP = "http://127.0.0.1:8085"
        cfg.CLIENT_KEY_API_ERP = "chave-erp-teste"
        Return cfg
    End Function

    Private bancoCriado As Boolean

    ''' <summary>
    ''' Writes the default settings and, the first time, creates the database and its tables as the
    ''' program's settings screen does.
    ''' </summary>
    Public Sub preparaBanco()
        grava(padrao())
        If bancoCriado Then Return
        Dim c = padrao()
        Assert.Contains("Tabelas Atualizadas com Sucesso", criaBanco(c))
        bancoCriado = True
    End Sub

    Public Function criaBanco(c As configSistemaPDVSelleRioEvviVo) As String
        Return c.criaAtualiazaBancoDados("REDE", c.ServidorBanco, c.NomeInstanciaSqlServer, c.UsuarioSqlServer, c.SenhaSqlServer, c.PortaSQLServer)
    End Function

    ''' <summary>
    ''' Runs SQL on the database directly, for what the library never writes (the products, which
    ''' come with the sync) or never reads back; @p0, @p1... are the values. Returns the first
    ''' column of the first row.
    ''' </summary>
    Public Function executa(sql As String, ParamArray valores() As Object) As Object
        Dim c = padrao()
        Using conexao As New SqlClient.SqlConnection("Data Source=" & c.ServidorBanco & "\" & c.NomeInstanciaSqlServer & ";Initial Catalog=sellerio_evvivo;User ID=" & c.UsuarioSqlServer & ";Password=" & c.SenhaSqlServer)
            Dim cmd = conexao.CreateCommand()
            For i = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            cmd.CommandText = sql
            conexao.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ' Numbers and names that no other test, nor an earlier run on the same database, has used.
    Private ultimoNumero As Integer = CInt(DateTime.Now.Ticks \ TimeSpan.TicksPerSecond Mod 100000) * 1000

    Public Function numeroUnico() As Integer
        ultimoNumero += 1
        Return ultimoNumero
    End Function

    Public Function nomeUnico(prefixo As String) As String
        Return (prefixo & " " & Guid.NewGuid().ToString("N").Substring(0, 8)).ToUpper()
    End Function

End Module
