''' <summary>
''' Describes one output column: the data field it reads, a width, an alignment, heading text and
''' optional header and detail fonts. GetString turns a raw field value into display text and raises
''' FormatColumn so that a subscriber can rewrite that text before it is returned. The three
''' constructors differ only in how many of these settings they fill in.
''' </summary>
Public Class ColumnInformation

    Private m_Field As String = ""
    ''' <summary>
    ''' The default of 1 never survives construction, because all three constructors take and store
    ''' a width.
    ''' </summary>
    Private m_Width As Single = 1
    Private m_HeaderText As String = ""
    Private m_HeaderFont As Font
    ''' <summary>
    ''' No constructor sets this, so it stays Nothing until DetailFont is assigned; HeaderFont is
    ''' likewise Nothing unless the five-argument constructor or its property supplies one.
    ''' </summary>
    Private m_DetailFont As Font
    Private m_Alignment As StringAlignment

    Public Event FormatColumn(ByVal sender As Object, ByRef e As FormatColumnEventArgs)

    ''' <summary>
    ''' Maps DBNull to the literal "&lt;NULL&gt;" and converts any other value with the late-bound
    ''' Object-to-String conversion, so a Nothing reference takes the conversion path rather than
    ''' the placeholder. Handlers run synchronously, and whatever StringValue holds after the last
    ''' one returns is the result; with no handlers the default text comes back unchanged.
    ''' </summary>
    Public Function GetString(ByVal Value As Object) As String

        Dim e As New FormatColumnEventArgs

        e.OriginalValue = Value
        If Not IsDBNull(Value) Then
            e.StringValue = Value
        Else
            e.StringValue = "<NULL>"
        End If

        RaiseEvent FormatColumn(Me, e)

        Return e.StringValue

    End Function

    Public Sub New(ByVal FieldName As String, ByVal Width As Single, ByVal Alignment As StringAlignment)
        m_Field = FieldName
        m_Width = Width
        m_Alignment = Alignment
    End Sub

    Public Sub New(ByVal FieldName As String, ByVal Heading As String, ByVal Width As Single, ByVal Alignment As StringAlignment)
        m_Field = FieldName
        m_Width = Width
        m_Alignment = Alignment
        m_HeaderText = Heading
    End Sub

    Public Sub New(ByVal FieldName As String, ByVal Heading As String, ByVal Width As Single, ByVal Alignment As StringAlignment,
                   ByVal HeaderFont As Font)
        m_Field = FieldName
        m_Width = Width
        m_Alignment = Alignment
        m_HeaderText = Heading
        m_HeaderFont = HeaderFont
    End Sub

    Public Property Field() As String
        Get
            Return m_Field
        End Get
        Set(ByVal Value As String)
            m_Field = Value
        End Set
    End Property

    Public Property Width() As Single
        Get
            Return m_Width
        End Get
        Set(ByVal Value As Single)
            m_Width = Value
        End Set
    End Property

    Public Property Alignment() As StringAlignment
        Get
            Return m_Alignment
        End Get
        Set(ByVal Value As StringAlignment)
            m_Alignment = Value
        End Set
    End Property

    Public Property HeaderFont() As Font
        Get
            Return m_HeaderFont
        End Get
        Set(ByVal Value As Font)
            m_HeaderFont = Value
        End Set
    End Property

    Public Property HeaderText() As String
        Get
            Return m_HeaderText
        End Get
        Set(ByVal Value As String)
            m_HeaderText = Value
        End Set
    End Property

    Public Property DetailFont() As Font
        Get
            Return m_DetailFont
        End Get
        Set(ByVal Value As Font)
            m_DetailFont = Value
        End Set
    End Property

End Class
