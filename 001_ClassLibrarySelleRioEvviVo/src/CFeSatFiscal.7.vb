' Queries a SAT fiscal device for its operational status through the vendor native library picked
' by the configured device name, and reduces the reply to raw text or a short verdict.
' ConsultarStatusOperacionalPrivate builds the library path under the application's base
' directory, loads it, takes a session number from the configuration, calls the vendor's status
' function with the activation code and copies the returned ANSI string.
' verificaComunicacaoSATPrivate and consultaStatusOperacional both call it, adding parsing, local
' logging and error text. The file also holds small value holders and a city class that lists,
' inserts and updates rows of delivery_cidades, opening and closing conn around each command.
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient

Partial Public Class CFeSatFiscal
    Inherits acessaDadosBD

    ''' <summary>
    ''' With no declared return type the result is an Object holding a String. The default "SEM
    ''' DADOS DO SAT" survives only when NomeImpressoraFiscal matches none of the cases. Every
    ''' branch repeats one sequence: build the path, load the library, draw a session number, call
    ''' ConsultarStatusOperacional, then marshal the pointer. A zero pointer from the native call
    ''' becomes Nothing through PtrToStringAnsi, and both callers handle that case.
    ''' </summary>
    Private Function ConsultarStatusOperacionalPrivate()
        Dim RetornoConsultaStatusOperacional As String = "SEM DADOS DO SAT"
        Dim numSessao As Integer
        Dim RetornoPonteiro As IntPtr
        Dim PonteiroNullable As IntPtr
        Dim RetornoEmAnsi As String
        Dim ObjRet As String
        Dim Caminho As String
        ' Configuration is read once per call. Each branch then draws a fresh session number from
        ' it through geraNumeroSessaoSatFiscal, so two status queries never share the value
        ' obtained here.
        Dim L As configSistemaPDVSelleRioEvviVo = (New configSistemaPDVSelleRioEvviVo).listaConfiguracoesMC()

        ' Matching is exact and case-sensitive on the configured name. A name such as "sat-elgin"
        ' falls through to the default text without loading any library.
        Select Case NomeImpressoraFiscal
            'CHAMA AS FUNÇOES DE ACORDO COM O ITEM SELECIONADO
            Case "SAT-BEMATECH"
                Dim DiretorioAtual As String = System.AppDomain.CurrentDomain.BaseDirectory
                ' The IIf adds a separator only when SATCaminho is non-empty. With SATCaminho "A",
                ' the path ends "DLL_IMPRESSORAS_FISCAIS\A\SAT_FISCAL\BemaSAT32.dll". With "" it
                ' ends "DLL_IMPRESSORAS_FISCAIS\SAT_FISCAL\BemaSAT32.dll". The other branches
                ' build their paths the same way and differ only in vendor folder and file name.
                Caminho = DiretorioAtual + "\DLL_IMPRESSORAS_FISCAIS\" + SATCaminho & IIf(SATCaminho <> "", "\", "") & "SAT_FISCAL\BemaSAT32.dll"
                ' The library at Caminho is loaded before its status function is called, so the
                ' call goes to the vendor DLL chosen by this path.
                BemaSatDLL.LoadLibrary(Caminho)
                numSessao = L.geraNumeroSessaoSatFiscal
                Dim codigoAtivacao As String = SatFiscalCodigoAtivacao
                RetornoPonteiro = BemaSatDLL.ConsultarStatusOperacional(numSessao, codigoAtivacao)
                ' The native function returns a pointer to an ANSI C string. PtrToStringAnsi
                ' copies it into a managed String, which is the whole device reply.
                RetornoEmAnsi = Marshal.PtrToStringAnsi(RetornoPonteiro)
                ObjRet = RetornoEmAnsi
                RetornoConsultaStatusOperacional = ObjRet
            ' Same steps as the branch above; only the library wrapper, subfolder and DLL name
            ' change. This holds for every case that follows.
            Case "SAT-ELGIN"
                Caminho = AppDomain.CurrentDomain.BaseDirectory + "\DLL_IMPRESSORAS_FISCAIS\" + SATCaminho & IIf(SATCaminho <> "", "\", "") & "SAT_ELGIN\dllsat.dll"
                ElginSAT.LoadLibrary(Caminho)
                Dim numSessaoelgin As Integer = L.geraNumeroSessaoSatFiscal
                Dim codigoAtivacaoelgin As String = SatFiscalCodigoAtivacao
                PonteiroNullable = ElginSAT.ConsultarStatusOperacional(numSessaoelgin, codigoAtivacaoelgin)
                Dim RetornoEmAnsi2 = Marshal.PtrToStringAnsi(PonteiroNullable)
                Dim ObjRet2 As String = RetornoEmAnsi2
                RetornoConsultaStatusOperacional = ObjRet2
            Case "SAT-DIMEP"
                Caminho = AppDomain.CurrentDomain.BaseDirectory + "\DLL_IMPRESSORAS_FISCAIS\" + SATCaminho & IIf(SATCaminho <> "", "\", "") & "SAT_DIMEP\dllsat.dll"
                DimepSAT.LoadLibrary(Caminho)
                Dim numSessaodimep As Integer = L.geraNumeroSessaoSatFiscal
                Dim codigoAtivacaodimep As String = SatFiscalCodigoAtivacao
                PonteiroNullable = DimepSAT.ConsultarStatusOperacional(numSessaodimep, codigoAtivacaodimep)
                Dim RetornoEmAnsi3 = Marshal.PtrToStringAnsi(PonteiroNullable)
                Dim ObjRet3 As String = RetornoEmAnsi3
                RetornoConsultaStatusOperacional = ObjRet3
            Case "SAT-KRYPTUS"
                Caminho = AppDomain.CurrentDomain.BaseDirectory + "\DLL_IMPRESSORAS_FISCAIS\" + SATCaminho & IIf(SATCaminho <> "", "\", "") & "SAT_KRYPTUS\SAT.dll"
                KryptusSAT.LoadLibrary(Caminho)
                Dim numSessao1 As Integer = L.geraNumeroSessaoSatFiscal
                Dim codigoAtivacao1 As String = SatFiscalCodigoAtivacao
                PonteiroNullable = KryptusSAT.ConsultarStatusOperacional(numSessao1, codigoAtivacao1)
                Dim RetornoEmAnsi4 = Marshal.PtrToStringAnsi(PonteiroNullable)
                Dim ObjRet4 As String = RetornoEmAnsi4
                RetornoConsultaStatusOperacional = ObjRet4

            Case "SAT-TANCA"
                Caminho = AppDomain.CurrentDomain.BaseDirectory + "\DLL_IMPRESSORAS_FISCAIS\" + SATCaminho & IIf(SATCaminho <> "", "\", "") & "SAT_TANCA\SAT.dll"
                TancaDLL.LoadLibrary(Caminho)
                Dim numSessao2 As Integer = L.geraNumeroSessaoSatFiscal
                Dim codigoAtivacao2 As String = SatFiscalCodigoAtivacao
                PonteiroNullable = TancaDLL.ConsultarStatusOperacional(numSessao2, codigoAtivacao2)
                Dim RetornoEmAnsi5 = Marshal.PtrToStringAnsi(PonteiroNullable)
                Dim ObjRet5 As String = RetornoEmAnsi5
                RetornoConsultaStatusOperacional = ObjRet5

            Case "SAT-CONTROLID"
                Caminho = AppDomain.CurrentDomain.BaseDirectory + "\DLL_IMPRESSORAS_FISCAIS\" + SATCaminho & IIf(SATCaminho <> "", "\", "") & "SAT_CONTROLID\libsatid.dll"
                ControlID.LoadLibrary(Caminho)
                Dim numSessao3 As Integer = L.geraNumeroSessaoSatFiscal
                Dim codigoAtivacao3 As String = SatFiscalCodigoAtivacao
                PonteiroNullable = ControlID.ConsultarStatusOperacional(numSessao3, codigoAtivacao3)
                Dim RetornoEmAnsi6 = Marshal.PtrToStringAnsi(PonteiroNullable)
                Dim ObjRet6 As String = RetornoEmAnsi6
                RetornoConsultaStatusOperacional = ObjRet6

            Case "SAT-SWEDA"
                Caminho = AppDomain.CurrentDomain.BaseDirectory + "\DLL_IMPRESSORAS_FISCAIS\" + SATCaminho & IIf(SATCaminho <> "", "\", "") & "SAT_SWEDA\SATDLL.dll"
                SwedaSAT.LoadLibrary(Caminho)
                Dim numSessao4 As Integer = L.geraNumeroSessaoSatFiscal
                Dim codigoAtivacao4 As String = SatFiscalCodigoAtivacao
                PonteiroNullable = SwedaSAT.ConsultarStatusOperacional(numSessao4, codigoAtivacao4)
                Dim RetornoEmAnsi7 = Marshal.PtrToStringAnsi(PonteiroNullable)
                Dim ObjRet7 As String = RetornoEmAnsi7
                RetornoConsultaStatusOperacional = ObjRet7

            Case "SAT-NITERE"
                Caminho = AppDomain.CurrentDomain.BaseDirectory + "\DLL_IMPRESSORAS_FISCAIS\" + SATCaminho & IIf(SATCaminho <> "", "\", "") & "SAT_NITERE\dllsat.dll"
                NitereSAT.LoadLibrary(Caminho)
                Dim numSessao5 As Integer = L.geraNumeroSessaoSatFiscal
                Dim codigoAtivacao5 As String = SatFiscalCodigoAtivacao
                PonteiroNullable = NitereSAT.ConsultarStatusOperacional(numSessao5, codigoAtivacao5)
                Dim RetornoEmAnsi8 = Marshal.PtrToStringAnsi(PonteiroNullable)
                Dim ObjRet8 As String = RetornoEmAnsi8
                RetornoConsultaStatusOperacional = ObjRet8

            Case "SAT-EPSON"
                Caminho = AppDomain.CurrentDomain.BaseDirectory + "\DLL_IMPRESSORAS_FISCAIS\" + SATCaminho & IIf(SATCaminho <> "", "\", "") & "SAT_EPSON\dllsat.dll"
                EpsonSAT.LoadLibrary(Caminho)
                Dim numSessao6 As Integer = L.geraNumeroSessaoSatFiscal
                Dim codigoAtivacao6 As String = SatFiscalCodigoAtivacao
                PonteiroNullable = EpsonSAT.ConsultarStatusOperacional(numSessao6, codigoAtivacao6)
                Dim RetornoEmAnsi9 = Marshal.PtrToStringAnsi(PonteiroNullable)
                Dim ObjRet9 As String = RetornoEmAnsi9
                RetornoConsultaStatusOperacional = ObjRet9

            Case "SAT-URANO"
                Caminho = AppDomain.CurrentDomain.BaseDirectory + "\DLL_IMPRESSORAS_FISCAIS\" + SATCaminho & IIf(SATCaminho <> "", "\", "") & "SAT_URANO\dllsat.dll"
                UranoSAT.LoadLibrary(Caminho)
                Dim numSessao7 As Integer = L.geraNumeroSessaoSatFiscal
                Dim codigoAtivacao7 As String = SatFiscalCodigoAtivacao
                PonteiroNullable = UranoSAT.ConsultarStatusOperacional(numSessao7, codigoAtivacao7)
                Dim RetornoEmAnsi10 = Marshal.PtrToStringAnsi(PonteiroNullable)
                Dim ObjRet10 As String = RetornoEmAnsi10
                RetornoConsultaStatusOperacional = ObjRet10

            Case "SAT-JETWAY"
                Caminho = AppDomain.CurrentDomain.BaseDirectory + "\DLL_IMPRESSORAS_FISCAIS\" + SATCaminho & IIf(SATCaminho <> "", "\", "") & "SAT_JETWAY\dllsat.dll"
                JetWaySAT.LoadLibrary(Caminho)
                Dim numSessao8 As Integer = L.geraNumeroSessaoSatFiscal
                Dim codigoAtivacao8 As String = SatFiscalCodigoAtivacao
                PonteiroNullable = JetWaySAT.ConsultarStatusOperacional(numSessao8, codigoAtivacao8)
                Dim RetornoEmAnsi11 = Marshal.PtrToStringAnsi(PonteiroNullable)
                Dim ObjRet11 As String = RetornoEmAnsi11
                RetornoConsultaStatusOperacional = ObjRet11

            Case "SAT-GERTEC"
                Caminho = AppDomain.CurrentDomain.BaseDirectory + "\DLL_IMPRESSORAS_FISCAIS\" + SATCaminho & IIf(SATCaminho <> "", "\", "") & "SAT_GERTEC\GERSAT.dll"
                GertecSAT.LoadLibrary(Caminho)
                Dim numSessao9 As Integer = L.geraNumeroSessaoSatFiscal
                Dim codigoAtivacao9 As String = SatFiscalCodigoAtivacao
                PonteiroNullable = GertecSAT.ConsultarStatusOperacional(numSessao9, codigoAtivacao9)
                Dim RetornoEmAnsi12 = Marshal.PtrToStringAnsi(PonteiroNullable)
                Dim ObjRet12 As String = RetornoEmAnsi12
                RetornoConsultaStatusOperacional = ObjRet12

        End Select

        ' Any branch whose native call returned a zero pointer leaves Nothing here instead of the
        ' default text.
        Return RetornoConsultaStatusOperacional
    End Function

    ''' <summary>
    ''' "OK" when the device answers its status query with code 10000; otherwise the device's
    ''' message, its raw reply, or the error that kept the driver from answering.
    ''' </summary>
    Private Function verificaComunicacaoSATPrivate() As String
        Try
            Dim retorno As String = ConsultarStatusOperacionalPrivate()
            ' A Nothing reply yields "" rather than an error, so callers that test for "OK" see a
            ' non-OK result.
            If retorno Is Nothing Then Return ""
            ' Fields are separated by "|". For a reply such as "123|10000|…" the second field is
            ' "10000", so the function returns "OK".
            Dim campos() As String = retorno.Split("|")
            If campos.Length > 1 AndAlso campos(1) = "10000" Then Return "OK"
            Return IIf(campos.Length > 3, campos(1) & " - " & campos(3), retorno)
        Catch ex As Exception
            ' The full exception text, with stack trace, goes to the local log. Only the short
            ' message is returned to the caller.
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO NA COMUNICAÇÃO COM O SAT: " & ex.ToString)
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Holds one coupon item. Quantity and price are kept as strings, while the SKU is an Integer
    ''' and the extras total is a Double.
    ''' </summary>
    Public Class ItensCupom
        Private _codigo As String
        Private _sku As Integer
        Private _qtd As String
        Private _preco As String
        Private _totalAdicionais As Double
        Public Sub New()

        End Sub
        ''' <summary>
        ''' Copies Codigo, SKU, Qtd and Preco only. The new item therefore starts with
        ''' TotalAdicionais at 0.
        ''' </summary>
        Public Sub New(ByVal ii As ItensCupom)
            Codigo = ii.Codigo
            SKU = ii.SKU
            Qtd = ii.Qtd
            Preco = ii.Preco
        End Sub
        Public Property Codigo() As String
            Get
                Return _codigo
            End Get
            Set(ByVal value As String)
                _codigo = value
            End Set
        End Property
        Public Property SKU() As Integer
            Get
                Return _sku
            End Get
            Set(ByVal value As Integer)
                _sku = value
            End Set
        End Property
        Public Property Qtd() As String
            Get
                Return _qtd
            End Get
            Set(ByVal value As String)
                _qtd = value
            End Set
        End Property
        Public Property Preco() As String
            Get
                Return _preco
            End Get
            Set(ByVal value As String)
                _preco = value
            End Set
        End Property
        Public Property TotalAdicionais() As Double
            Get
                Return _totalAdicionais
            End Get
            Set(ByVal value As Double)
                _totalAdicionais = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' By default numbering, CUPOMATIVO is 0 and CANCELAMENTO is 1.
    ''' </summary>
    Enum DestinoGeracaoIMAGESQRCODEEBAR
        CUPOMATIVO
        CANCELAMENTO
    End Enum

    ''' <summary>
    ''' The device's raw answer to its status query (ConsultarStatusOperacional, "|"-separated
    ''' fields); on error the error's text, logged.
    ''' </summary>
    Public Function consultaStatusOperacional() As String
        Try
            ' Concatenating with "" turns the Object result into a String and turns a Nothing
            ' reply into "".
            Return ConsultarStatusOperacionalPrivate() & ""
        Catch ex As Exception
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO NA COMUNICAÇÃO COM O SAT: " & ex.ToString)
            ' The caller receives a prefixed message, while the log keeps the full exception text
            ' with the same prefix.
            Return "ERRO NA COMUNICAÇÃO COM O SAT: " & ex.Message
        End Try
    End Function
End Class

''' <summary>
''' Holds a single text value, with a copy constructor that duplicates it.
''' </summary>
Public Class DadosConsultaStatusOperacionalSAT
    Private _valor As String
    Public Sub New()

    End Sub
    Public Sub New(ByVal d As DadosConsultaStatusOperacionalSAT)
        Valor = d.Valor
    End Sub
    Public Property Valor() As String
        Get
            Return _valor
        End Get
        Set(ByVal value As String)
            _valor = value
        End Set
    End Property
End Class

''' <summary>
''' Serves both as one row of delivery_cidades (code and name) and as the data access for that
''' table.
''' </summary>
Public Class cidade
    Inherits acessaDadosBD
    Private _codigoCidade As Integer
    Private _nomeCidade As String
    Public Sub New()

    End Sub
    Public Sub New(ByVal cid As cidade)
        CodigoCidade = cid.CodigoCidade
        NomeCidade = cid.NomeCidade
    End Sub
    Public Property CodigoCidade() As Integer
        Get
            Return _codigoCidade
        End Get
        Set(ByVal value As Integer)
            _codigoCidade = value
        End Set
    End Property
    Public Property NomeCidade() As String
        Get
            Return _nomeCidade
        End Get
        Set(ByVal value As String)
            _nomeCidade = value
        End Set
    End Property
    ''' <summary>
    ''' The value that comparaCidade compares against. No member in this class assigns it.
    ''' </summary>
    Private codCidade As Integer
    ''' <summary>
    ''' The public entry point; it only forwards to listaCidadePrivate.
    ''' </summary>
    Public Function listaCidade(ByVal codigoCidade As Integer, ByVal cidadeIfood As String) As List(Of cidade)
        Return listaCidadePrivate(codigoCidade, cidadeIfood)
    End Function
    Private Function listaCidadePrivate(ByVal codigoCidade As Integer, ByVal cidadeIfood As String) As List(Of cidade)
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim p As SqlDataReader
        Dim listacidades As New List(Of cidade)
        Dim sql As String
        ' "WHERE 1=1" lets each optional filter be appended as "AND …" no matter which filters
        ' apply. With cidadeIfood "" and codigoCidade 0, every city is returned, ordered by name;
        ' with both given, a row must match both.
        sql = "SELECT * FROM delivery_cidades WHERE 1=1 "
        If cidadeIfood <> "" Then
            ' The city name is sent as a parameter and is not spliced into the SQL text. An empty
            ' string disables this filter.
            cmd.Parameters.AddWithValue("@cidadeIfood", cidadeIfood)
            sql += "AND Cidade =@cidadeIfood "
        End If
        ' Zero or a negative code disables the id filter.
        If codigoCidade > 0 Then
            cmd.Parameters.AddWithValue("@codigoCidade", codigoCidade)
            sql += "AND IdCidade =@codigoCidade "
        End If
        sql += "ORDER BY Cidade ASC"
        Try
            ' The connection is opened per call and closed in Finally, so a failed query still
            ' releases it.
            conn.Open()
            cmd.CommandText = (sql)
            p = cmd.ExecuteReader()
            While p.Read
                Dim c As New cidade
                ' Names are upper-cased on read. The id is parsed from its text form, so a
                ' non-numeric value would raise and land in the Catch.
                c.NomeCidade = p.Item("Cidade").ToString.ToUpper
                c.CodigoCidade = CInt(p.Item("IdCidade").ToString)
                listacidades.Add(c)
            End While
        Catch ex As Exception
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(ex.ToString)
            ' On any error the partially filled list is cleared. The caller then gets an empty
            ' list, which looks the same as "no match".
            listacidades.Clear()
        Finally
            conn.Close()
        End Try
        Return listacidades
    End Function
    Public Function insereEditaCidade(ByVal nomeCidade As String, ByVal idCidade As Integer) As Integer
        Return insereEditaCidadePrivate(nomeCidade, idCidade)
    End Function
    ''' <summary>
    ''' Returns rows affected, or -1 when the command fails, so callers can tell a failure from an
    ''' update that touched nothing.
    ''' </summary>
    Private Function insereEditaCidadePrivate(ByVal nomeCidade As String, ByVal idCidade As Integer) As Integer
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim i As Integer
        cmd.Parameters.AddWithValue("@nomeCidade", nomeCidade)
        ' Both parameters are added every time. The INSERT text never refers to @idCidade, so it
        ' is simply unused there.
        cmd.Parameters.AddWithValue("@idCidade", idCidade)
        Dim sql As String
        ' A positive id selects an UPDATE of that row. Zero or a negative id inserts a new row,
        ' whose id the database assigns.
        If idCidade > 0 Then
            sql = "UPDATE delivery_cidades SET Cidade =@nomeCidade WHERE IdCidade =@idCidade"
        Else
            sql = "INSERT INTO delivery_cidades(Cidade) values(@nomeCidade)"
        End If
        Try
            conn.Open()
            cmd.CommandText = (sql)
            ' An insert normally reports 1. An update reports 1, or 0 when no row has that
            ' IdCidade.
            i = cmd.ExecuteNonQuery
        Catch ex As Exception
            ' The exception text is appended twice to the log entry.
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO CADASTRAR/ALTERAR CIDADE " + ex.ToString + ex.ToString)
            i = -1
        Finally
            conn.Close()
        End Try
        Return i
    End Function
    ''' <summary>
    ''' Returns True only when the given city's code equals codCidade.
    ''' </summary>
    Private Function comparaCidade(ByVal cc As cidade) As Boolean
        If cc.CodigoCidade = codCidade Then
            Return True
        Else
            Return False
        End If
    End Function
End Class
