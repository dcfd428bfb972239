''' <summary>
''' One sold add-on line: a sku at one price, with its quantity summed over the period.
''' </summary>
Public Class VendaAdicionais


    Sub New()
        'use o construtor vazio quando quiser instanciar somente.
    End Sub

    ''' <summary>
    ''' Copies the four fields one by one. A new property must be added here too, or copies will
    ''' lose it.
    ''' </summary>
    Sub New(va As VendaAdicionais)

        'será carregado todos os dados passados para o novo objeto
        'que é o espelho do objeto passado.

        Sku = va.Sku
        NomeItem = va.NomeItem
        Qtd = va.Qtd
        Preco = va.Preco
    End Sub


    Private _sku As Integer
    Public Property Sku() As Integer
        Get
            Return Me._sku
        End Get
        Set(ByVal Value As Integer)
            Me._sku = Value
        End Set
    End Property


    Private _nomeItem As String
    Public Property NomeItem() As String
        Get
            Return Me._nomeItem
        End Get
        Set(ByVal Value As String)
            Me._nomeItem = Value
        End Set
    End Property

    Private _qtd As Double
    Public Property Qtd() As Double
        Get
            Return Me._qtd
        End Get
        Set(ByVal Value As Double)
            Me._qtd = Value
        End Set
    End Property

    Private _preco As Double
    Public Property Preco() As Double
        Get
            Return Me._preco
        End Get
        Set(ByVal Value As Double)
            Me._preco = Value
        End Set
    End Property


End Class
