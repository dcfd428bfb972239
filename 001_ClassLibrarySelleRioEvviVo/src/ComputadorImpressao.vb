''' <summary>
''' Holds, for one computer, the printer name used for each kind of output: order closing, delivery
''' and its second copy, thermal reports, kitchen orders and the payment statement. It is a plain
''' carrier with no methods. Only the computer name is altered on assignment, and every printer name
''' is kept as given.
''' </summary>
Public Class ComputadorImpressao
    Private _NomeComputador As String
    ''' <summary>
    ''' Printer fields start as Nothing and are never trimmed or checked, so an empty or misspelled
    ''' printer name is stored unchanged.
    ''' </summary>
    Private _ImpressoraFechamentoPedidoMC As String
    Private _ImpressoraDelivery As String
    Private _ImpressoraDeliverySegundaVia As String
    Private _ImpressoraRelatoriosTermicos As String
    Private _impressoraPedidosCozinha As String
    Private _ImpressoraImpressaoDemonstrativoPagamentos As String

    ''' <summary>
    ''' Stored upper-case, the same way as ComputadorConfiguracoesFixas.NomeCumputador. Assigning
    ''' Nothing throws NullReferenceException.
    ''' </summary>
    ''' <summary>The number of the computer's tab in the settings screen; its two entries share it.</summary>
    Public Property NumeroPC As Integer

    Public Property NomeComputador() As String
        Get
            Return _NomeComputador
        End Get
        Set(value As String)
            ' ToUpper uses the current culture, so any name compared with this value should be
            ' upper-cased the same way for the two to match.
            _NomeComputador = value.ToUpper
        End Set
    End Property

    Public Property ImpressoraFechamentoPedidoMC() As String
        Get
            Return _ImpressoraFechamentoPedidoMC
        End Get
        Set(value As String)
            _ImpressoraFechamentoPedidoMC = value
        End Set
    End Property

    Public Property ImpressoraDelivery() As String
        Get
            Return _ImpressoraDelivery
        End Get
        Set(value As String)
            _ImpressoraDelivery = value
        End Set
    End Property

    Public Property ImpressoraDeliverySegundaVia() As String
        Get
            Return _ImpressoraDeliverySegundaVia
        End Get
        Set(value As String)
            _ImpressoraDeliverySegundaVia = value
        End Set
    End Property

    Public Property ImpressoraRelatoriosTermicos() As String
        Get
            Return _ImpressoraRelatoriosTermicos
        End Get
        Set(value As String)
            _ImpressoraRelatoriosTermicos = value
        End Set
    End Property

    Public Property ImpressoraPedidosCozinha() As String
        Get
            Return _impressoraPedidosCozinha
        End Get
        Set(value As String)
            _impressoraPedidosCozinha = value
        End Set
    End Property

    Public Property ImpressoraImpressaoDemonstrativoPagamentos() As String
        Get
            Return _ImpressoraImpressaoDemonstrativoPagamentos
        End Get
        Set(value As String)
            _ImpressoraImpressaoDemonstrativoPagamentos = value
        End Set
    End Property

End Class
