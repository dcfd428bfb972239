''' <summary>
''' Holds a fee entry: ValorTaxa as Decimal, TipoTaxa as free text, and Numero. The second
''' constructor copies all three values from another instance, so later changes to either object
''' leave the other unchanged.
''' </summary>
Public Class taxasServico


    Private _valorTaxa As Decimal
    Private _tipoTaxa As String
    Private _Numero As Integer

    Public Property ValorTaxa() As Decimal
        Get
            Return Me._valorTaxa
        End Get
        Set(ByVal Value As Decimal)
            Me._valorTaxa = Value
        End Set
    End Property

    Public Property TipoTaxa() As String
        Get
            Return Me._tipoTaxa
        End Get
        Set(ByVal Value As String)
            Me._tipoTaxa = Value
        End Set
    End Property

    Public Property Numero() As Integer
        Get
            Return Me._Numero
        End Get
        Set(ByVal Value As Integer)
            Me._Numero = Value
        End Set
    End Property

    Public Sub New()

    End Sub

    Public Sub New(tx As taxasServico)
        Me.ValorTaxa = tx.ValorTaxa
        Me.TipoTaxa = tx.TipoTaxa
        Me.Numero = tx.Numero
    End Sub


End Class
