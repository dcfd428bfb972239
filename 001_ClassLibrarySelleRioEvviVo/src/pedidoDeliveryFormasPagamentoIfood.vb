' Plain data holder for one payment entry of a delivery order (order id, payment code and name,
' card brand, amount, method and change-for amount), with no logic beyond its properties.
Imports System.Data.SqlClient

Public Class pedidoDeliveryFormasPagamentoIfood
    Private _idPedido As Integer
    Private _codigoIfood As String
    Private _nomeIfood As String
    Private _bandeiraCartao As String
    ''' <summary>
    ''' Valor and TrocoPara are Double, unlike the Decimal PedidoAdicionais.Preco, so sums of
    ''' amounts can carry binary rounding error.
    ''' </summary>
    Private _valor As Double
    Private _metodoPagamento As String
    Private _trocoPara As Double

    Public Property IdPedido() As Integer
        Get
            Return _idPedido
        End Get
        Set(ByVal value As Integer)
            _idPedido = value
        End Set
    End Property

    Public Property CodigoIfood() As String
        Get
            Return _codigoIfood
        End Get
        Set(ByVal value As String)
            _codigoIfood = value
        End Set
    End Property

    Public Property NomeIfood() As String
        Get
            Return _nomeIfood
        End Get
        Set(ByVal value As String)
            _nomeIfood = value
        End Set
    End Property

    ''' <summary>
    ''' The property is spelled BanderiaCartao while its field is _bandeiraCartao; callers and any
    ''' binding by name must use the property spelling.
    ''' </summary>
    Public Property BanderiaCartao() As String
        Get
            Return _bandeiraCartao
        End Get
        Set(ByVal value As String)
            _bandeiraCartao = value
        End Set
    End Property
    Public Property Valor() As Double
        Get
            Return _valor
        End Get
        Set(ByVal value As Double)
            _valor = value
        End Set
    End Property
    Public Property MetodoPagamento() As String
        Get
            Return _metodoPagamento
        End Get
        Set(ByVal value As String)
            _metodoPagamento = value
        End Set
    End Property
    Public Property TrocoPara() As Double
        Get
            Return _trocoPara
        End Get
        Set(ByVal value As Double)
            _trocoPara = value
        End Set
    End Property

End Class
