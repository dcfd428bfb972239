''' <summary>
''' Reads and writes delivery customers in the delivery_clientes table through the connection conn
''' inherited from acessaDadosBD, and also serves as the record type those queries fill. Each public
''' method forwards to a private twin, which builds one parameterized SqlCommand, opens conn, runs
''' the command and closes conn in Finally, so calls that share conn must not overlap. Failures are
''' written with configSistemaPDVSelleRioEvviVo.gravaLogLocal and reported as -1 or an empty list
''' instead of an exception. Deleting only sets status to 0, and listaClientes returns only status 1
''' rows, so deleted customers drop out of lists but stay in the table.
''' </summary>
Public Class cliente

    Inherits acessaDadosBD

    Private _idCliente As Integer
    Private _nome As String
    Private _telefone As String
    Private _telefone2 As String
    Private _telefone3 As String
    Private _telefone4 As String
    Private _telefone5 As String
    Private _telefone6 As String
    Private _endereco As String
    Private _numero As String
    Private _cep As String
    Private _idBairro As Integer
    Private _idCidade As Integer
    Private _pontoReferencia As String
    Private _email As String
    Private _status As String
    Private _obs As String
    Private _cidade As String
    Private _bairro As String
    Private _DataUlimaCompra As String
    Private _cpf As String
    Private _delivery_codigo_cliente As String

    ''' <summary>
    ''' Leaves every String property as Nothing and every Integer property at 0. Fill Nome,
    ''' Endereco, Numero, PontoReferencia, Email and OBS before passing the object to
    ''' insereEditaCliente, which upper-cases them.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies the listed properties one by one through their setters. listaClientesPrivate uses
    ''' this constructor so that each list entry is a separate object from the one the reader
    ''' filled.
    ''' </summary>
    Public Sub New(cli As cliente)
        Me.IdCliente = cli.IdCliente
        Me.CPF = cli.CPF
        Me.Nome = cli.Nome
        Me.Endereco = cli.Endereco
        Me.Numero = cli.Numero
        Me.IdBairro = cli.IdBairro
        Me.CEP = cli.CEP
        Me.IdCidade = cli.IdCidade
        Me.Telefone = cli.Telefone
        Me.PontoReferencia = cli.PontoReferencia
        Me.Status = cli.Status
        Me.Email = cli.Email
        Me.OBS = cli.OBS
        Me.Cidade = cli.Cidade
        Me.Bairro = cli.Bairro
        Me.DataUlimaCompra = cli.DataUlimaCompra
        Me.Telefone2 = cli.Telefone2
        Me.Telefone3 = cli.Telefone3
        Me.Telefone4 = cli.Telefone4
        Me.Telefone5 = cli.Telefone5
        Me.Telefone6 = cli.Telefone6
    End Sub

    Public Property IdCliente() As Integer

        Get
            Return _idCliente
        End Get
        Set(ByVal value As Integer)
            _idCliente = value
        End Set
    End Property

    Public Property Nome() As String
        Get
            Return _nome
        End Get
        Set(ByVal value As String)
            _nome = value
        End Set
    End Property

    Public Property Telefone() As String
        Get
            Return _telefone
        End Get
        Set(ByVal value As String)
            _telefone = value
        End Set
    End Property

    Public Property Telefone2() As String
        Get
            Return _telefone2
        End Get
        Set(ByVal value As String)
            _telefone2 = value
        End Set
    End Property

    Public Property Telefone3() As String
        Get
            Return _telefone3
        End Get
        Set(ByVal value As String)
            _telefone3 = value
        End Set
    End Property

    Public Property Telefone4() As String
        Get
            Return _telefone4
        End Get
        Set(ByVal value As String)
            _telefone4 = value
        End Set
    End Property

    Public Property Telefone5() As String
        Get
            Return _telefone5
        End Get
        Set(ByVal value As String)
            _telefone5 = value
        End Set
    End Property

    Public Property Telefone6() As String
        Get
            Return _telefone6
        End Get
        Set(ByVal value As String)
            _telefone6 = value
        End Set
    End Property

    Public Property Endereco() As String
        Get
            Return _endereco
        End Get
        Set(ByVal value As String)
            _endereco = value
        End Set
    End Property

    Public Property Numero() As String
        Get
            Return _numero
        End Get
        Set(ByVal value As String)
            _numero = value
        End Set
    End Property

    Public Property CEP() As String
        Get
            Return _cep
        End Get
        Set(ByVal value As String)
            _cep = value
        End Set
    End Property

    Public Property IdBairro() As Integer

        Get
            Return _idBairro
        End Get
        Set(ByVal value As Integer)
            _idBairro = value
        End Set

    End Property

    Public Property IdCidade() As Integer
        Get
            Return _idCidade
        End Get
        Set(ByVal value As Integer)
            _idCidade = value
        End Set
    End Property

    Public Property PontoReferencia() As String
        Get
            Return _pontoReferencia
        End Get
        Set(ByVal value As String)
            _pontoReferencia = value
        End Set
    End Property

    Public Property Email() As String
        Get
            Return _email
        End Get
        Set(ByVal value As String)
            _email = value
        End Set
    End Property

    Public Property Status() As String
        Get
            Return _status
        End Get
        Set(ByVal value As String)
            _status = value
        End Set
    End Property

    Public Property OBS() As String
        Get
            Return _obs
        End Get
        Set(ByVal value As String)
            _obs = value
        End Set
    End Property

    Public Property Cidade() As String
        Get
            Return _cidade
        End Get
        Set(ByVal value As String)
            _cidade = value
        End Set
    End Property

    Public Property Bairro() As String
        Get
            Return _bairro
        End Get
        Set(ByVal value As String)
            _bairro = value
        End Set
    End Property

    Public Property DataUlimaCompra() As String
        Get
            Return _DataUlimaCompra
        End Get
        Set(ByVal value As String)
            _DataUlimaCompra = value
        End Set
    End Property

    Public Property CPF() As String
        Get
            Return _cpf
        End Get
        Set(ByVal value As String)
            _cpf = value
        End Set
    End Property

    Public Property Delivery_codigo_cliente() As String
        Get
            Return _delivery_codigo_cliente
        End Get
        Set(ByVal value As String)
            _delivery_codigo_cliente = value
        End Set
    End Property


    ''' <summary>
    ''' Inserts when IdCliente is 0 and updates when it is above 0. It returns the new id, the same
    ''' IdCliente, or -1 on error. A negative IdCliente builds no SQL, so the command runs with
    ''' empty text, fails inside the Try, and also returns -1.
    ''' </summary>
    Public Function insereEditaCliente(objCliente As cliente) As Integer
        Return insereEditaClientePrivate(objCliente)
    End Function

    Private Function insereEditaClientePrivate(objCliente As cliente) As Integer
        Dim cmd2 As SqlClient.SqlCommand = conn.CreateCommand
        Dim sqlquery As String = ""

        cmd2.Parameters.AddWithValue("@idCliente", objCliente.IdCliente)
        ' ToUpper is called before the Try, so a Nothing in Nome, Endereco, Numero,
        ' PontoReferencia, Email or OBS throws NullReferenceException to the caller instead of
        ' being logged and returned as -1.
        cmd2.Parameters.AddWithValue("@nome", objCliente.Nome.ToUpper)
        ' Telefone and CEP are saved as given, while the free-text fields around them are
        ' upper-cased.
        cmd2.Parameters.AddWithValue("@telefone", objCliente.Telefone)
        cmd2.Parameters.AddWithValue("@endereco", objCliente.Endereco.ToUpper)
        cmd2.Parameters.AddWithValue("@numero", objCliente.Numero.ToUpper)
        cmd2.Parameters.AddWithValue("@cep", objCliente.CEP)
        ' The parameters are named @bairro and @cidade but carry the Integer ids, bound to
        ' id_bairro and id_cidade in both statements.
        cmd2.Parameters.AddWithValue("@bairro", objCliente.IdBairro)
        cmd2.Parameters.AddWithValue("@cidade", objCliente.IdCidade)
        cmd2.Parameters.AddWithValue("@pontoReferencia", objCliente.PontoReferencia.ToUpper)
        cmd2.Parameters.AddWithValue("@email", objCliente.Email.ToUpper)
        cmd2.Parameters.AddWithValue("@obs", objCliente.OBS.ToUpper)
        Dim identificador As Integer
        Dim cpf As String
        cpf = ""

        ' A Nothing or empty CPF is saved as an empty string. Any other CPF is first passed
        ' through configSistemaPDVSelleRioEvviVo.ExtractNumbers, and listaClientes applies the
        ' same call when reading it back.
        If Not (objCliente.CPF Is Nothing) Then
            If objCliente.CPF <> "" Then
                cpf = configSistemaPDVSelleRioEvviVo.ExtractNumbers(objCliente.CPF)
            End If
        End If

        cmd2.Parameters.AddWithValue("@cpf", cpf)
        ' Output parameter that receives SCOPE_IDENTITY() after an insert. The update statement
        ' never assigns it.
        cmd2.Parameters.AddWithValue("@id", 0).Direction = ParameterDirection.Output

        If objCliente.IdCliente = 0 Then
            sqlquery = "INSERT INTO delivery_clientes(nome, telefone, endereco, numero, cep, id_bairro, id_cidade, ponto_referencia, email, status, obs, data_cadastro, cpf "
            ' Optional phones are added only when non-empty, and because a Nothing string equals
            ' "" in VB, Nothing is skipped too. The column list here and the value list below use
            ' the same conditions in the same order, so they must stay aligned.
            If objCliente.Telefone2 <> "" Then
                sqlquery += ", telefone2 "
            End If

            If objCliente.Telefone3 <> "" Then
                sqlquery += ", telefone3 "
            End If

            If objCliente.Telefone4 <> "" Then
                sqlquery += ", telefone4 "
            End If

            If objCliente.Telefone5 <> "" Then
                sqlquery += ", telefone5 "
            End If

            If objCliente.Telefone6 <> "" Then
                sqlquery += ", telefone6 "
            End If

            sqlquery += ") values("

            ' status is fixed at 1 and data_cadastro at the server time, so every new customer
            ' starts active and shows up in listaClientes.
            sqlquery += "@nome, @telefone, @endereco, @numero, @cep, @bairro, @cidade, @pontoReferencia, @email, 1, @obs, GETDATE(), @cpf "

            If objCliente.Telefone2 <> "" Then
                cmd2.Parameters.AddWithValue("@telefone2", objCliente.Telefone2)
                sqlquery += ", @telefone2 "
            End If

            If objCliente.Telefone3 <> "" Then
                cmd2.Parameters.AddWithValue("@telefone3", objCliente.Telefone3)
                sqlquery += ", @telefone3 "
            End If

            If objCliente.Telefone4 <> "" Then
                cmd2.Parameters.AddWithValue("@telefone4", objCliente.Telefone4)
                sqlquery += ", @telefone4 "
            End If

            If objCliente.Telefone5 <> "" Then
                cmd2.Parameters.AddWithValue("@telefone5", objCliente.Telefone5)
                sqlquery += ", @telefone5 "
            End If

            If objCliente.Telefone6 <> "" Then
                cmd2.Parameters.AddWithValue("@telefone6", objCliente.Telefone6)
                sqlquery += ", @telefone6 "
            End If

            ' SCOPE_IDENTITY() returns the identity generated by this INSERT in this batch, for
            ' example 57, which then comes back as the method's result.
            sqlquery += ") SET @id = SCOPE_IDENTITY()"

        ElseIf objCliente.IdCliente > 0 Then
            ' Every update fragment ends in a space, so the optional phone parts (each starting
            ' with a comma) and the final WHERE join correctly.
            sqlquery = "UPDATE delivery_clientes SET nome =@nome, telefone =@telefone, endereco =@endereco, "
            sqlquery += "numero =@numero, cep =@cep, id_bairro =@bairro, id_cidade =@cidade, ponto_referencia =@pontoReferencia, email =@email, obs =@obs, "
            sqlquery += "cpf =@cpf, ultima_data_alteracao =GETDATE() "

            ' An empty Telefone2 to Telefone6 is left out of the SET list, so a phone the user
            ' clears keeps its old value in the table.
            If objCliente.Telefone2 <> "" Then
                cmd2.Parameters.AddWithValue("@telefone2", objCliente.Telefone2)
                sqlquery += ", telefone2 =@telefone2 "
            End If

            If objCliente.Telefone3 <> "" Then
                cmd2.Parameters.AddWithValue("@telefone3", objCliente.Telefone3)
                sqlquery += ", telefone3 =@telefone3 "
            End If

            If objCliente.Telefone4 <> "" Then
                cmd2.Parameters.AddWithValue("@telefone4", objCliente.Telefone4)
                sqlquery += ", telefone4 =@telefone4 "
            End If

            If objCliente.Telefone5 <> "" Then
                cmd2.Parameters.AddWithValue("@telefone5", objCliente.Telefone5)
                sqlquery += ", telefone5 =@telefone5 "
            End If

            If objCliente.Telefone6 <> "" Then
                cmd2.Parameters.AddWithValue("@telefone6", objCliente.Telefone6)
                sqlquery += ", telefone6 =@telefone6 "
            End If

            sqlquery += "WHERE id_cliente_delivery =@idCliente"
        End If

        Try

            conn.Open()
            cmd2.CommandText = sqlquery
            ' The affected-row count is overwritten straight after, so it never reaches the
            ' caller.
            identificador = cmd2.ExecuteNonQuery()
            ' After an update, @id was never set and comes back as DBNull, so the caller's
            ' IdCliente is returned. After an insert, @id holds the new id.
            If Not IsDBNull(cmd2.Parameters.Item("@id").Value) Then
                identificador = cmd2.Parameters.Item("@id").Value
            Else
                identificador = objCliente.IdCliente
            End If

        Catch ex As Exception
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(ex.ToString)
            ' The full exception text goes to the local log while the caller only sees -1, and
            ' Finally still closes conn.
            identificador = -1
        Finally
            conn.Close()
        End Try

        Return identificador
    End Function

    ''' <summary>
    ''' Every result has status = 1, and the filters combine with AND. An idCliente of 0 or below,
    ''' or a Nothing or empty string, switches its filter off. For example, listaClientes(0, "9988",
    ''' "", "") returns active customers whose name or any of the six phones contains 9988.
    ''' </summary>
    Public Function listaClientes(idCliente As Integer, buscarTelefoneClienteEfetuaDelivery As String, nomeCliente As String, deliveryCodigoCliente As String) As List(Of cliente)
        Return listaClientesPrivate(idCliente, buscarTelefoneClienteEfetuaDelivery, nomeCliente, deliveryCodigoCliente)
    End Function

    Private Function listaClientesPrivate(idCliente As Integer, buscarTelefoneClienteEfetuaDelivery As String, nomeCliente As String, deliveryCodigoCliente As String) As List(Of cliente)

        Dim cmd As SqlClient.SqlCommand = conn.CreateCommand
        Dim sqlquery As String
        Dim reader As SqlClient.SqlDataReader
        Dim lista As New List(Of cliente)

        sqlquery = "SELECT *, "
        ' Correlated subquery that takes the newest data_pedido from delivery_pedidos for each
        ' customer. A customer with no orders gets NULL, which ToString turns into an empty
        ' DataUlimaCompra.
        sqlquery += "(SELECT TOP 1 tabPedido.data_pedido FROM delivery_pedidos tabPedido WHERE tabPedido.id_cliente =tab1.id_cliente_delivery ORDER BY tabPedido.data_pedido DESC) AS DATAULTIMACOMPRA "
        sqlquery += "FROM delivery_clientes tab1 WHERE 1=1 And tab1.status = 1 "

        ' VB's And evaluates both sides, but comparing Nothing with "" gives False rather than
        ' throwing, so a Nothing code simply skips this filter.
        If Not IsNothing(deliveryCodigoCliente) And deliveryCodigoCliente <> "" Then
            cmd.Parameters.AddWithValue("@deliveryCodigoCliente", deliveryCodigoCliente)
            sqlquery += "And tab1.delivery_codigo_cliente =@deliveryCodigoCliente "
        End If

        If idCliente > 0 Then
            cmd.Parameters.AddWithValue("@idCliente", idCliente)
            sqlquery += "And tab1.id_cliente_delivery =@idCliente "
        End If

        If buscarTelefoneClienteEfetuaDelivery <> "" Then
            cmd.Parameters.AddWithValue("@busca", buscarTelefoneClienteEfetuaDelivery)
            ' The search text is placed inside a LIKE pattern, so any % or _ it contains acts as a
            ' wildcard rather than a literal character.
            sqlquery += "And (tab1.nome Like '%' + @busca + '%' "
            sqlquery += "OR tab1.telefone LIKE '%' + @busca + '%' "
            sqlquery += "OR tab1.telefone2 LIKE '%' + @busca + '%' "
            sqlquery += "OR tab1.telefone3 LIKE '%' + @busca + '%' "
            sqlquery += "OR tab1.telefone4 LIKE '%' + @busca + '%' "
            sqlquery += "OR tab1.telefone5 LIKE '%' + @busca + '%' "
            sqlquery += "OR tab1.telefone6 LIKE '%' + @busca + '%' "
            sqlquery += ") "
        End If

        ' This filter is applied in addition to the free search above, so passing both returns
        ' only rows that match each.
        If nomeCliente <> "" Then
            cmd.Parameters.AddWithValue("@nomeCliente", nomeCliente)
            sqlquery += "And tab1.nome Like '%' + @nomeCliente + '%' "
        End If

        Try
            conn.Open()
            cmd.CommandText = sqlquery
            reader = cmd.ExecuteReader()

            While reader.Read()

                Dim clienteBanco As New cliente
                ' Integer properties are filled from strings by implicit conversion. A NULL
                ' id_bairro or id_cidade becomes "" and cannot convert, so control lands in the
                ' Catch and the whole list is emptied.
                clienteBanco.IdCliente = reader.Item("id_cliente_delivery").ToString
                clienteBanco.Nome = reader.Item("nome").ToString.ToUpper
                clienteBanco.Endereco = reader.Item("endereco").ToString.ToUpper
                clienteBanco.Numero = reader.Item("numero").ToString.ToUpper
                clienteBanco.IdBairro = reader.Item("id_bairro").ToString
                clienteBanco.CEP = reader.Item("cep").ToString
                clienteBanco.IdCidade = reader.Item("id_cidade").ToString
                clienteBanco.Email = reader.Item("email").ToString.ToUpper
                ' A phone is kept as stored, formatting included, only when ExtractNumbers returns
                ' something non-empty from it. Otherwise the property is set to "".
                clienteBanco.Telefone = IIf(configSistemaPDVSelleRioEvviVo.ExtractNumbers(reader.Item("telefone").ToString()) <> "", reader.Item("telefone").ToString(), "")
                clienteBanco.Telefone2 = IIf(configSistemaPDVSelleRioEvviVo.ExtractNumbers(reader.Item("telefone2").ToString()) <> "", reader.Item("telefone2").ToString(), "")
                clienteBanco.Telefone3 = IIf(configSistemaPDVSelleRioEvviVo.ExtractNumbers(reader.Item("telefone3").ToString()) <> "", reader.Item("telefone3").ToString(), "")
                clienteBanco.Telefone4 = IIf(configSistemaPDVSelleRioEvviVo.ExtractNumbers(reader.Item("telefone4").ToString()) <> "", reader.Item("telefone4").ToString(), "")
                clienteBanco.Telefone5 = IIf(configSistemaPDVSelleRioEvviVo.ExtractNumbers(reader.Item("telefone5").ToString()) <> "", reader.Item("telefone5").ToString(), "")
                clienteBanco.Telefone6 = IIf(configSistemaPDVSelleRioEvviVo.ExtractNumbers(reader.Item("telefone6").ToString()) <> "", reader.Item("telefone6").ToString(), "")
                clienteBanco.PontoReferencia = reader.Item("ponto_referencia").ToString.ToUpper
                clienteBanco.Status = reader.Item("status").ToString
                clienteBanco.OBS = reader.Item("obs").ToString.ToUpper
                clienteBanco.DataUlimaCompra = reader.Item("DATAULTIMACOMPRA").ToString
                clienteBanco.CPF = configSistemaPDVSelleRioEvviVo.ExtractNumbers(reader.Item("cpf").ToString)

                ' City and neighbourhood names each take a separate query per row and are set only
                ' when exactly one match comes back. Otherwise Cidade or Bairro stays Nothing.
                If IsNumeric(reader.Item("id_cidade").ToString) Then
                    Dim listacidade As List(Of cidade)
                    listacidade = New cidade().listaCidade(reader.Item("id_cidade").ToString, "")
                    If listacidade.Count = 1 Then
                        clienteBanco.Cidade = listacidade(0).NomeCidade
                    End If
                End If

                If IsNumeric(reader.Item("id_bairro").ToString) Then
                    Dim listabairro As List(Of bairroCidade)
                    ' The neighbourhood lookup also passes the city id, but only id_bairro is
                    ' checked as numeric before the call.
                    listabairro = New bairroCidade().listaBairros(reader.Item("id_cidade").ToString, reader.Item("id_bairro").ToString, "")
                    If listabairro.Count = 1 Then
                        clienteBanco.Bairro = listabairro(0).NomeBairro
                    End If
                End If

                lista.Add(New cliente(clienteBanco))

            End While

        Catch ex As Exception
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(ex.ToString)
            ' Any error discards the rows already read, so the caller gets an empty list and
            ' cannot tell a failure from no matches.
            lista.Clear()
        Finally
            conn.Close()
        End Try

        Return lista
    End Function

    ''' <summary>
    ''' Soft delete that returns the rows affected: 1 for an existing id, 0 when no row has it, and
    ''' -1 on error. The row stays in the table, so validaTelefone still counts its phone.
    ''' </summary>
    Public Function excluiCliente(idCliente As Integer) As Integer
        Return excluiClientePrivate(idCliente)
    End Function

    Private Function excluiClientePrivate(idCliente As Integer) As Integer
        Dim cmd2 As SqlClient.SqlCommand = conn.CreateCommand
        Dim identificador As Integer
        Dim sqlquery As String = "UPDATE delivery_clientes SET status =0, data_exclusao =GETDATE() WHERE id_cliente_delivery =@idCliente"
        cmd2.Parameters.AddWithValue("@idCliente", idCliente)

        Try

            conn.Open()
            cmd2.CommandText = sqlquery
            identificador = cmd2.ExecuteNonQuery()

        Catch ex As Exception
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(ex.ToString)
            identificador = -1
        Finally
            conn.Close()
        End Try

        Return identificador
    End Function

    ''' <summary>
    ''' Counts customers of any status whose main telefone column exactly equals the given text;
    ''' telefone2 to telefone6 are not checked. When idCliente is above 0, that customer is
    ''' excluded. For example, a phone saved only on customer 10 gives 0 for validaTelefone(10,
    ''' phone) and 1 for validaTelefone(0, phone). Returns -1 on error.
    ''' </summary>
    Public Function validaTelefone(idCliente As Integer, telefone As String) As Integer
        Return validaTelefonePrivate(idCliente, telefone)
    End Function

    Private Function validaTelefonePrivate(idCliente As Integer, telefone As String) As Integer
        Dim cmd As SqlClient.SqlCommand = conn.CreateCommand
        cmd.Parameters.AddWithValue("@telefone", telefone)
        Dim sqlquery As String = "SELECT COUNT(*) FROM delivery_clientes WHERE telefone =@telefone "
        If idCliente > 0 Then
            cmd.Parameters.AddWithValue("@idCliente", idCliente)
            sqlquery += "AND id_cliente_delivery <>@idCliente "
        End If

        Dim resultado As Integer

        Try
            conn.Open()
            cmd.CommandText = sqlquery
            ' ExecuteScalar returns an Object, and the COUNT(*) result is converted to Integer
            ' implicitly.
            resultado = cmd.ExecuteScalar

        Catch ex As Exception
            resultado = -1
            configSistemaPDVSelleRioEvviVo.gravaLogLocal(ex.ToString)
        Finally
            conn.Close()
        End Try

        Return resultado
    End Function

End Class
