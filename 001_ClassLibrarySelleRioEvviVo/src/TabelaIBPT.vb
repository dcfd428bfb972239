' Holds one IBPT row, an NCM code with four tax rates kept as strings, and keeps the local
' TabelaIBPT table in step with the web service. importaTabelaIBPTWS fetches the rates and
' normalizes them with formataAliquota. It then hands the list to atualizaTabelaIBTP, which
' empties the table and reinserts every row in one transaction. listaNCM reads rows back,
' optionally for a single NCM. The data methods use the inherited conn, opening and closing it per
' call. Errors become -1 or an empty list rather than exceptions.
Imports Newtonsoft.Json
Imports System.Linq
Imports System.Data.SqlClient

Public Class TabelaIBPT
    Inherits acessaDadosBD

    Private _NCM As String
    Private _AliquotaFederal As String
    Private _AliquotaEstadual As String
    Private _AliquotaImportado As String
    Private _AliquotaMunicipal As String

    Public Sub New()

    End Sub
    ''' <summary>
    ''' Copies the NCM and all four rates from another instance.
    ''' </summary>
    Public Sub New(tab As TabelaIBPT)
        Me.NCM = tab.NCM
        Me.AliquotaFederal = tab.AliquotaFederal
        Me.AliquotaEstadual = tab.AliquotaEstadual
        Me.AliquotaImportado = tab.AliquotaImportado
        Me.AliquotaMunicipal = tab.AliquotaMunicipal

    End Sub
    Public Property NCM As String
        Get
            Return Me._NCM
        End Get

        Set(ByVal value As String)
            Me._NCM = value
        End Set

    End Property
    Public Property AliquotaFederal As String
        Get
            Return Me._AliquotaFederal
        End Get

        Set(ByVal value As String)
            Me._AliquotaFederal = value
        End Set

    End Property
    Public Property AliquotaEstadual As String
        Get
            Return Me._AliquotaEstadual
        End Get

        Set(ByVal value As String)
            Me._AliquotaEstadual = value
        End Set

    End Property
    Public Property AliquotaImportado As String
        Get
            Return Me._AliquotaImportado
        End Get

        Set(ByVal value As String)
            Me._AliquotaImportado = value
        End Set

    End Property
    Public Property AliquotaMunicipal As String
        Get
            Return Me._AliquotaMunicipal
        End Get

        Set(ByVal value As String)
            Me._AliquotaMunicipal = value
        End Set

    End Property

    ''' <summary>
    ''' Returns the count from the last INSERT only, normally 1, not a total. For example, three
    ''' rows imported successfully return 1. An empty list returns 0, and any exception returns -1.
    ''' </summary>
    Public Function atualizaTabelaIBTP(listaIBTP As List(Of TabelaIBPT)) As Integer

        Return atualizaTabelaIBTPPrivate(listaIBTP)

    End Function

    Private Function atualizaTabelaIBTPPrivate(listaIBTP As List(Of TabelaIBPT)) As Integer

        Dim qtRegistrosAfetados As Integer
        Dim transacao As SqlTransaction = Nothing
        ' The delete and the inserts share one open connection and one transaction. If an insert
        ' throws, the transaction is rolled back and the previous rows remain.
        Try
            conn.Open()
            transacao = conn.BeginTransaction()
            ' When the delete reports -1, the inserts and the Commit are skipped and 0 is
            ' returned. Closing conn in Finally then ends the uncommitted transaction.
            If deletaTabelaIBTP(transacao) >= 0 Then

                For Each tab As TabelaIBPT In listaIBTP


                    Dim sqlcmd As SqlCommand = conn.CreateCommand
                    ' SqlClient refuses to run a command on a connection with a pending
                    ' transaction unless the command's Transaction is set. Every insert therefore
                    ' has to join transacao.
                    sqlcmd.Transaction = transacao

                    sqlcmd.Parameters.AddWithValue("@ncm", tab.NCM)

                    Dim aliq_Federal As String
                    ' A rate that fails IsNumeric becomes "0", because the Integer 0 assigned to a
                    ' String gives "0". An empty rate is stored as "0". IsNumeric follows the
                    ' current culture.
                    If IsNumeric(tab.AliquotaFederal) Then
                        aliq_Federal = tab.AliquotaFederal
                    Else
                        aliq_Federal = 0
                    End If

                    Dim aliq_Estadual As String
                    If IsNumeric(tab.AliquotaEstadual) Then
                        aliq_Estadual = tab.AliquotaEstadual
                    Else
                        aliq_Estadual = 0
                    End If

                    Dim aliq_Importacao As String
                    If IsNumeric(tab.AliquotaImportado) Then
                        aliq_Importacao = tab.AliquotaImportado
                    Else
                        aliq_Importacao = 0
                    End If

                    Dim aliq_Municipal As String
                    If IsNumeric(tab.AliquotaMunicipal) Then
                        aliq_Municipal = tab.AliquotaMunicipal
                    Else
                        aliq_Municipal = 0
                    End If

                    Dim strInsert As String
                    ' Between the quotes goes either a string that passed IsNumeric or "0". SQL
                    ' Server converts the quoted text to the column's type. NCM is the only value
                    ' sent as a parameter.
                    strInsert = "INSERT INTO TabelaIBPT(NCM, AliquotaFederal, AliquotaEstadual, AliquotaImportado, AliquotaMunicipal) values(@ncm,'" & aliq_Federal & "','" & aliq_Estadual & "','" & aliq_Importacao & "','" & aliq_Municipal & "')"

                    sqlcmd.CommandText = strInsert
                    ' Overwritten on every pass, so after the loop it holds only the last row's
                    ' count.
                    qtRegistrosAfetados = sqlcmd.ExecuteNonQuery()
                Next
                transacao.Commit()
            End If
        Catch ex As Exception
            qtRegistrosAfetados = -1
            Try
                ' Rollback has its own Try because it can throw too, for example when the
                ' connection is already broken. The -1 result stands either way.
                If transacao IsNot Nothing Then transacao.Rollback()
            Catch
            End Try
        Finally
            conn.Close()
        End Try


        Return qtRegistrosAfetados

    End Function
    ''' <summary>
    ''' Returns the number of rows deleted, or -1 on failure. Zero, meaning the table was already
    ''' empty, still counts as success for the caller. It runs in the caller's transaction, on its
    ''' open connection.
    ''' </summary>
    Private Function deletaTabelaIBTP(transacao As SqlTransaction)


        Dim qtRegistrosAfetados As Integer
        ' No Open here: the command uses the connection that atualizaTabelaIBTPPrivate has already
        ' opened.
        Dim sqlcmd As SqlCommand = conn.CreateCommand
        Dim strDeleta As String

        strDeleta = "DELETE FROM TabelaIBPT"

        Try
            sqlcmd.Transaction = transacao
            sqlcmd.CommandText = strDeleta
            qtRegistrosAfetados = sqlcmd.ExecuteNonQuery()
        Catch ex As Exception
            qtRegistrosAfetados = -1
        End Try

        Return qtRegistrosAfetados

    End Function

    Public Function listaNCM(ncm As String) As List(Of TabelaIBPT)

        Return listaNCMPrivate(ncm)

    End Function

    Private Function listaNCMPrivate(ncm As String) As List(Of TabelaIBPT)

        Dim sqlcmd As SqlCommand = conn.CreateCommand
        Dim sQuery As String

        Dim TBIPT As TabelaIBPT
        Dim listaTBIPT As New List(Of TabelaIBPT)

        ' WHERE 1=1 lets the NCM filter begin with AND. An empty ncm returns every row.
        sQuery = "SELECT * FROM TabelaIBPT WHERE 1=1 "
        If ncm <> "" Then
            sqlcmd.Parameters.AddWithValue("@ncm", ncm)
            sQuery += "AND NCM =@ncm "
        End If

        Try
            conn.Open()
            sqlcmd.CommandText = sQuery

            Dim dtrReader As SqlDataReader = sqlcmd.ExecuteReader

            While dtrReader.Read

                TBIPT = New TabelaIBPT
                ' ToString keeps each rate as the text the database returns, and a NULL becomes an
                ' empty string.
                TBIPT.NCM = dtrReader("NCM").ToString
                TBIPT.AliquotaFederal = dtrReader("AliquotaFederal").ToString
                TBIPT.AliquotaEstadual = dtrReader("AliquotaEstadual").ToString
                TBIPT.AliquotaImportado = dtrReader("AliquotaImportado").ToString
                TBIPT.AliquotaMunicipal = dtrReader("AliquotaMunicipal").ToString

                listaTBIPT.Add(TBIPT)

            End While

        Catch ex As Exception
            listaTBIPT.Clear()
        Finally
            conn.Close()
        End Try

        Return listaTBIPT

    End Function

    ''' <summary>
    ''' The IBPT rates from the web service (listaNCMTabelaIBPT) replace the local table. The
    ''' result of atualizaTabelaIBTP, or -1 when the service can't be read.
    ''' </summary>
    Public Function importaTabelaIBPTWS() As Integer
        ' Configuration is read once. Unless both ids are above 0, the method returns 0 without
        ' calling the service, the same value as a successful import of an empty list.
        Dim cfg = New configSistemaPDVSelleRioEvviVo().listaConfiguracoesMC()
        If Not (cfg.IdOrganizacao > 0 And cfg.IdFilial > 0) Then Return 0
        Try
            Dim ws As New ServiceReferenceProdutos.produtosSoapClient
            ' The reply is parsed as a JSON array of TabelaIBPT. A reply of null gives Nothing,
            ' the For Each below then throws into the Catch, and the method returns -1.
            Dim lista = JsonConvert.DeserializeObject(Of List(Of TabelaIBPT))(ws.listaNCMTabelaIBPT(cfg.IdOrganizacao, cfg.UsuarioWS, cfg.SenhaWS))
            ws.Close()
            For Each t In lista
                ' The rates are written into the SQL as text in the current culture, as the code
                ' has always read them (e.g. '4,20').
                t.AliquotaFederal = formataAliquota(t.AliquotaFederal)
                t.AliquotaEstadual = formataAliquota(t.AliquotaEstadual)
                t.AliquotaImportado = formataAliquota(t.AliquotaImportado)
                t.AliquotaMunicipal = formataAliquota(t.AliquotaMunicipal)
            Next
            ' The table is replaced only after every rate is normalized, so a parsing failure
            ' above leaves the old rows untouched.
            Return atualizaTabelaIBTP(lista)
        Catch ex As Exception
            configSistemaPDVSelleRioEvviVo.gravaLogLocal("ERRO AO IMPORTAR TABELA IBPT: " & ex.ToString)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' The input is parsed with InvariantCulture, so a dot is the decimal separator, and
    ''' re-rendered with the current culture. NumberStyles.Any allows thousands separators, so an
    ''' input of "4,20" parses as 420. Text that does not parse comes back unchanged, and the insert
    ''' later stores it as "0" if it fails IsNumeric.
    ''' </summary>
    Private Shared Function formataAliquota(aliquota As String) As String
        Dim valor As Decimal
        If Decimal.TryParse(aliquota, Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, valor) Then Return valor.ToString
        Return aliquota
    End Function

End Class
