''' <summary>
''' Carries one value through ColumnInformation.FormatColumn: OriginalValue holds the raw field
''' value, and a handler may overwrite StringValue, which GetString then returns as the display
''' text.
''' </summary>
Public Class FormatColumnEventArgs
    Inherits EventArgs

    Private m_OriginalValue As Object
    Private m_StringValue As String

    Public Property OriginalValue() As Object
        Get
            Return Me.m_OriginalValue
        End Get
        Set(ByVal value As Object)
            Me.m_OriginalValue = value
        End Set
    End Property

    Public Property StringValue() As String
        Get
            Return Me.m_StringValue
        End Get
        Set(ByVal value As String)
            Me.m_StringValue = value
        End Set
    End Property

End Class
