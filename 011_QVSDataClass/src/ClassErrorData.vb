''' <summary>
''' Outside this assembly the error details are read-only. Only the Friend Set* properties fill
''' them.
''' </summary>
Public Class ClassErrorData

    Private nErrorSection As Integer
    Private sMessage As String
    Private sRoutine As String
    Private sSource As String
    Private bHasError As Boolean

    Public ReadOnly Property ErrorSection() As Integer
        Get
            Return nErrorSection
        End Get
    End Property

    Public ReadOnly Property Message() As String
        Get
            Return sMessage
        End Get
    End Property

    Public ReadOnly Property Routine() As String
        Get
            Return sRoutine
        End Get
    End Property

    Public ReadOnly Property Source() As String
        Get
            Return sSource
        End Get
    End Property

    Public ReadOnly Property HasError() As Boolean
        Get
            Return bHasError
        End Get
    End Property

    Friend WriteOnly Property SetErrorSection() As Integer
        Set(ByVal value As Integer) 
            nErrorSection = value
        End Set
    End Property

    Friend WriteOnly Property SetMessage() As String
        Set(ByVal value As String)
            sMessage = value
        End Set
    End Property

    Friend WriteOnly Property SetRoutine() As String
        Set(ByVal value As String)
            sRoutine = value
        End Set
    End Property

    Friend WriteOnly Property SetSource() As String
        Set(ByVal value As String)
            sSource = value
        End Set
    End Property

    ''' <summary>
    ''' HasError is not derived from the other fields. Setting a message alone leaves it False, so
    ''' it must be set explicitly.
    ''' </summary>
    Friend WriteOnly Property SetHasError() As Boolean
        Set(ByVal value As Boolean)
            bHasError = value
        End Set
    End Property

End Class
