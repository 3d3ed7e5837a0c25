''' <summary>
''' Outside this assembly the error details are read-only. Only the Friend Set* properties fill
''' them.
''' </summary>
Public Class ClassErrorData

    Private nErrorCode As Integer
    Private nErrorSection As Integer
    Private sMessage As String
    Private sRoutine As String
    Private sSource As String
    Private sStackTrace As String
    ''' <summary>
    ''' No constructor assigns this, so every new instance reports HasError as False, whatever code
    ''' or message it is given.
    ''' </summary>
    Private bHasError As Boolean

    ''' <summary>
    ''' The other two constructors chain to this one, so every field except bHasError is set here at
    ''' construction.
    ''' </summary>
    Public Sub New(ByVal ErrorCode As Integer, ByVal ErrorSection As Integer, ByVal Message As String, ByVal Routine As String, ByVal Source As String, ByVal StackTrace As String)
        nErrorCode = ErrorCode
        nErrorSection = ErrorSection
        ' Arguments are stored as given, so a Nothing message stays Nothing and reads back as
        ' Nothing from Message.
        sMessage = Message
        sRoutine = Routine
        sSource = Source
        sStackTrace = StackTrace
    End Sub

    Public Sub New(ByVal ErrorCode As Integer, ByVal ErrorSection As Integer, ByVal Message As String, ByVal Routine As String, ByVal Source As String)
        ' For example, New(5, 2, "Timeout", "Load", "Reader") stores "" as StackTrace.
        Me.New(ErrorCode, ErrorSection, Message, Routine, Source, "")
    End Sub

    Public Sub New(ByVal Code As Integer, ByVal Message As String, ByVal Routine As String)
        ' The short form fixes ErrorSection at 0 and Source and StackTrace at "", so New(7, "Bad
        ' value", "Load") leaves those three at their defaults.
        Me.New(Code, 0, Message, Routine, "", "")
    End Sub

    Public ReadOnly Property ErrorCode() As Integer
        Get
            Return nErrorCode
        End Get
    End Property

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

    Public ReadOnly Property StackTrace() As String
        Get
            Return sStackTrace
        End Get
    End Property

    Public ReadOnly Property HasError() As Boolean
        Get
            Return bHasError
        End Get
    End Property

    ''' <summary>
    ''' ErrorCode and StackTrace have no matching Set* property, so they keep their constructor
    ''' values for the object's lifetime; each Set* setter here replaces the earlier value outright.
    ''' </summary>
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
