''' <summary>
''' Plain data holder that pairs a department's integer id with its name; it has no database access
''' or validation of its own.
''' </summary>
Public Class Departamento

    Private _idDepartamento As Integer
    Private _departamento As String

    Public Property IdDepartamento() As Integer
        Get
            Return Me._idDepartamento
        End Get
        Set(ByVal value As Integer)
            Me._idDepartamento = value
        End Set
    End Property

    Public Property NomeDepartamento() As String
        Get
            Return Me._departamento
        End Get
        Set(ByVal value As String)
            Me._departamento = value
        End Set
    End Property

End Class
