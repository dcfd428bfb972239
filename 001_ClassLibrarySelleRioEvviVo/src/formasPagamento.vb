''' <summary>
''' Fixed list of accepted payment methods. It is built in code on each call and does not read the
''' database.
''' </summary>
Public Class formasPagamento

    Private _nomeFormaPagamento As String
    Private _nomeExibicaoFormaPagamento As String

    Sub New()

    End Sub

    Sub New(ff As formasPagamento)
        Me.NomePadraoSistemaFormaPagamento = ff.NomePadraoSistemaFormaPagamento
        Me.NomeExibicaoFormaPagamento = ff.NomeExibicaoFormaPagamento
    End Sub

    ''' <summary>
    ''' System name of the method: uppercase, no accents, underscores instead of spaces.
    ''' </summary>
    Property NomePadraoSistemaFormaPagamento() As String
        Get
            Return _nomeFormaPagamento
        End Get
        Set(ByVal value As String)
            _nomeFormaPagamento = value
        End Set
    End Property

    ''' <summary>
    ''' Text shown to the user. It may differ from the system name, as with the card entries.
    ''' </summary>
    Property NomeExibicaoFormaPagamento() As String
        Get
            Return _nomeExibicaoFormaPagamento
        End Get
        Set(ByVal value As String)
            _nomeExibicaoFormaPagamento = value
        End Set
    End Property

    Public Function listaFormasPagamento() As System.Collections.Generic.List(Of formasPagamento)
        Return listaFormasPagamentoPrivate()
    End Function

    ''' <summary>
    ''' Always returns these nine entries in this order. Each one is added as a copy of a freshly
    ''' built object.
    ''' </summary>
    Private Function listaFormasPagamentoPrivate() As System.Collections.Generic.List(Of formasPagamento)

        Dim lista As New List(Of formasPagamento)
        Dim obj As formasPagamento

        obj = New formasPagamento
        obj.NomePadraoSistemaFormaPagamento = "DINHEIRO"
        obj.NomeExibicaoFormaPagamento = "DINHEIRO"
        lista.Add(New formasPagamento(obj))

        obj = New formasPagamento
        obj.NomePadraoSistemaFormaPagamento = "CARTAO_CREDITO"
        obj.NomeExibicaoFormaPagamento = "CARTÃO DE CRÉDITO"
        lista.Add(New formasPagamento(obj))

        obj = New formasPagamento
        obj.NomePadraoSistemaFormaPagamento = "CARTAO_DEBITO"
        obj.NomeExibicaoFormaPagamento = "CARTÃO DE DÉBITO"
        lista.Add(New formasPagamento(obj))

        obj = New formasPagamento
        obj.NomePadraoSistemaFormaPagamento = "CHEQUE"
        obj.NomeExibicaoFormaPagamento = "CHEQUE"
        lista.Add(New formasPagamento(obj))

        obj = New formasPagamento
        obj.NomePadraoSistemaFormaPagamento = "TICKET"
        obj.NomeExibicaoFormaPagamento = "TICKET"
        lista.Add(New formasPagamento(obj))

        obj = New formasPagamento
        obj.NomePadraoSistemaFormaPagamento = "CORTESIA"
        obj.NomeExibicaoFormaPagamento = "CORTESIA"
        lista.Add(New formasPagamento(obj))

        obj = New formasPagamento
        obj.NomePadraoSistemaFormaPagamento = "FIDELIDADE"
        obj.NomeExibicaoFormaPagamento = "FIDELIDADE"
        lista.Add(New formasPagamento(obj))

        obj = New formasPagamento
        obj.NomePadraoSistemaFormaPagamento = "ONLINE1"
        obj.NomeExibicaoFormaPagamento = "ONLINE1"
        lista.Add(New formasPagamento(obj))

        obj = New formasPagamento
        obj.NomePadraoSistemaFormaPagamento = "PIX"
        obj.NomeExibicaoFormaPagamento = "PIX"
        lista.Add(New formasPagamento(obj))

        Return lista

    End Function


End Class
