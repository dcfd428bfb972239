''' <summary>
''' Holds a status as a pair of strings, a display name (NomeStatus) and a value (ValorStatus), set
''' together by the constructor; both properties simply read and write their backing fields.
''' </summary>
Public Class dropListStatusMesaComanda
    Private _nomeStatus As String
    Private _valorStatus As String

    Public Sub New(ByVal nome As String, ByVal valor As String)
        Me.NomeStatus = nome
        Me.ValorStatus = valor
    End Sub
    Public Property NomeStatus As String
        Get
            Return _nomeStatus
        End Get
        Set(value As String)
            _nomeStatus = value
        End Set
    End Property
    Public Property ValorStatus As String
        Get
            Return _valorStatus
        End Get
        Set(value As String)
            _valorStatus = value
        End Set
    End Property
End Class
