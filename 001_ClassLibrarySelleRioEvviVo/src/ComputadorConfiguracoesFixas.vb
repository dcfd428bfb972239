''' <summary>
''' Holds the fixed settings of one computer: its name, a waiter code, on/off options for touch use,
''' the next-item prompt, comanda handling and departments on the start screen, five kitchen printer
''' names, the cash register number, a fiscal option, serial settings for a scale with its default
''' weighing SKU, and a SAT path. It has no methods, so callers fill it and read it back. Most
''' options are stored as text and a few as Integer. Only the computer name is changed on the way
''' in, and every other value is kept exactly as given, with no checks.
''' </summary>
Public Class ComputadorConfiguracoesFixas
    ''' <summary>
    ''' Backing field of NomeCumputador. It stays Nothing until the setter runs, so reading the name
    ''' of a fresh instance gives Nothing, not an empty string.
    ''' </summary>
    Private _NomeCumputador As String
    Private _CodigoGarcom As String
    Private _AtivaTouch As String
    ''' <summary>
    ''' Unlike most of the on/off options here, this one is an Integer. It starts at 0 on a new
    ''' instance, and callers must compare it as a number, not as text.
    ''' </summary>
    Private _DesativaPerguntaAdicionarProximoItem As Integer
    ''' <summary>
    ''' The five kitchen printer names are independent fields with no indexer. Code that picks a
    ''' printer by number must map 1 to 5 onto the matching property itself, and an unset printer
    ''' reads as Nothing.
    ''' </summary>
    Private _impressoraCozinha1 As String
    Private _impressoraCozinha2 As String
    Private _impressoraCozinha3 As String
    Private _impressoraCozinha4 As String
    Private _impressoraCozinha5 As String
    ''' <summary>
    ''' This is an Integer, so an instance that was never filled reports cash register 0 rather than
    ''' Nothing.
    ''' </summary>
    Private _numeroCaixa As Integer
    Private _ativaFiscal As Integer
    Private _SeparaComandaPraRetiradaNoPagamento As String
    Private _NumeroComandaComandaDireta As String
    ''' <summary>
    ''' The scale settings are held as text. This class does not parse BalancaPorta,
    ''' BalancaBoundRate, BalancaQtdBits or BalancaVelocidadeLeitura or check their ranges, so a bad
    ''' value is only found by whatever uses it.
    ''' </summary>
    Private _BalancaAtiva As String
    Private _BalancaPorta As String
    Private _BalancaBoundRate As String
    Private _balancaQtdBits As String
    Private _balancaVelocidadeLeitura As String
    ''' <summary>
    ''' The default SKU is 0 until set, so a caller cannot tell an unset default from an explicit 0.
    ''' </summary>
    Private _balancaSKUPadraoPesagem As Integer
    ''' <summary>
    ''' The two automatic comanda-number options are separate strings and nothing here ties them
    ''' together, so turning on the random one while the plain one is off is not rejected.
    ''' </summary>
    Private _AtivaGeracaoNumeroComandaAutomatica As String
    Private _AtivaGeracaoNumeroComandaAutomaticaAleatoria As String
    Private _AtivaDepartamentosTelaInicial As String
    Private _SATCaminho As String

    ''' <summary>
    ''' The setter upper-cases the name, so the stored value is always upper-case whatever the
    ''' caller passed. Assigning Nothing throws NullReferenceException.
    ''' </summary>
    ''' <summary>The number of the computer's tab in the settings screen; its two entries share it.</summary>
    Public Property NumeroPC As Integer

    Public Property NomeCumputador() As String
        Get
            Return _NomeCumputador
        End Get
        Set(value As String)
            ' ToUpper with no argument uses the current culture, so the stored text can differ
            ' between machines whose regional settings treat letters such as i differently.
            _NomeCumputador = value.ToUpper
        End Set
    End Property

    Public Property CodigoGarcom() As String
        Get
            Return _CodigoGarcom
        End Get
        Set(value As String)
            _CodigoGarcom = value
        End Set
    End Property

    Public Property AtivaTouch() As String
        Get
            Return _AtivaTouch
        End Get
        Set(value As String)
            _AtivaTouch = value
        End Set
    End Property

    Public Property DesativaPerguntaAdicionarProximoItem() As Integer
        Get
            Return _DesativaPerguntaAdicionarProximoItem
        End Get
        Set(value As Integer)
            _DesativaPerguntaAdicionarProximoItem = value
        End Set
    End Property

    Public Property ImpressoraCozinha1() As String
        Get
            Return _impressoraCozinha1
        End Get
        Set(value As String)
            _impressoraCozinha1 = value
        End Set
    End Property

    Public Property ImpressoraCozinha2() As String
        Get
            Return _impressoraCozinha2
        End Get
        Set(value As String)
            _impressoraCozinha2 = value
        End Set
    End Property

    Public Property ImpressoraCozinha3() As String
        Get
            Return _impressoraCozinha3
        End Get
        Set(value As String)
            _impressoraCozinha3 = value
        End Set
    End Property

    Public Property ImpressoraCozinha4() As String
        Get
            Return _impressoraCozinha4
        End Get
        Set(value As String)
            _impressoraCozinha4 = value
        End Set
    End Property

    Public Property ImpressoraCozinha5() As String
        Get
            Return _impressoraCozinha5
        End Get
        Set(value As String)
            _impressoraCozinha5 = value
        End Set
    End Property

    Public Property NumeroCaixa() As Integer
        Get
            Return _numeroCaixa
        End Get
        Set(value As Integer)
            _numeroCaixa = value
        End Set
    End Property

    Public Property AtivaFiscal() As Integer
        Get
            Return _ativaFiscal
        End Get
        Set(value As Integer)
            _ativaFiscal = value
        End Set
    End Property

    Public Property SeparaComandaPraRetiradaNoPagamento() As String
        Get
            Return _SeparaComandaPraRetiradaNoPagamento
        End Get
        Set(value As String)
            _SeparaComandaPraRetiradaNoPagamento = value
        End Set
    End Property

    Public Property NumeroComandaComandaDireta() As String
        Get
            Return _NumeroComandaComandaDireta
        End Get
        Set(value As String)
            _NumeroComandaComandaDireta = value
        End Set
    End Property

    Public Property BalancaAtiva() As String
        Get
            Return _BalancaAtiva
        End Get
        Set(value As String)
            _BalancaAtiva = value
        End Set
    End Property

    Public Property BalancaPorta() As String
        Get
            Return _BalancaPorta
        End Get
        Set(value As String)
            _BalancaPorta = value
        End Set
    End Property

    Public Property BalancaBoundRate() As String
        Get
            Return _BalancaBoundRate
        End Get
        Set(value As String)
            _BalancaBoundRate = value
        End Set
    End Property

    Public Property BalancaQtdBits() As String
        Get
            Return _balancaQtdBits
        End Get
        Set(value As String)
            _balancaQtdBits = value
        End Set
    End Property

    Public Property BalancaVelocidadeLeitura() As String
        Get
            Return _balancaVelocidadeLeitura
        End Get
        Set(value As String)
            _balancaVelocidadeLeitura = value
        End Set
    End Property

    Public Property BalancaSKUPadraoPesagem() As Integer
        Get
            Return _balancaSKUPadraoPesagem
        End Get
        Set(value As Integer)
            _balancaSKUPadraoPesagem = value
        End Set
    End Property

    Public Property AtivaGeracaoNumeroComandaAutomatica() As String
        Get
            Return _AtivaGeracaoNumeroComandaAutomatica
        End Get
        Set(value As String)
            _AtivaGeracaoNumeroComandaAutomatica = value
        End Set
    End Property

    Public Property AtivaGeracaoNumeroComandaAutomaticaAleatoria() As String
        Get
            Return _AtivaGeracaoNumeroComandaAutomaticaAleatoria
        End Get
        Set(value As String)
            _AtivaGeracaoNumeroComandaAutomaticaAleatoria = value
        End Set
    End Property

    Public Property AtivaDepartamentosTelaInicial() As String
        Get
            Return _AtivaDepartamentosTelaInicial
        End Get
        Set(value As String)
            _AtivaDepartamentosTelaInicial = value
        End Set
    End Property

    Public Property SATCaminho() As String
        Get
            Return _SATCaminho
        End Get
        Set(value As String)
            _SATCaminho = value
        End Set
    End Property

End Class
