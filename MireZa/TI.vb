''' <summary>
''' Represents the item data from the CF grid system.
''' </summary>
Public Class TI

#Region "Fields"

    Private intItemData As Integer = 0
    Private strString1 As String = ""

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Creates a new instance of the TI class. The default constructor sets the 
    ''' item data values to zero.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        intItemData = 0
        strString1 = ""
    End Sub

    ''' <summary>
    ''' Creates a new instance of the TI class with the string and value
    ''' set to the parameter values.
    ''' </summary>
    ''' <param name="FirstString">Initial value of the first string.</param>
    ''' <param name="ItemData">The initial item data.</param>
    Public Sub New(ByVal FirstString As String, ByVal ItemData As Integer)
        ' The string comes first and the number second. For example, New TI("North", 12) gives
        ' FirstEntry "North" and ItemData 12.
        MyBase.New()
        intItemData = ItemData
        strString1 = FirstString
    End Sub

#End Region

#Region " Public Properties"
    Public Property ItemData() As Integer
        Get
            Return intItemData
        End Get
        Set(ByVal value As Integer)
            intItemData = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets a value indicating the first String.
    ''' </summary>
    ''' <value>The current value of the first String.</value>
    Public Property FirstEntry() As String
        Get
            Return strString1
        End Get
        Set(ByVal value As String)
            ' The value is stored as given, including Nothing, and ToString then returns that same
            ' value.
            strString1 = value
        End Set
    End Property
#End Region

#Region "Public Overrides"

    ''' <summary>
    ''' Converts the entry value to its String representation.
    ''' </summary>
    ''' <returns>The current value of strString1.</returns>
    Public Overrides Function ToString() As String
        ' Returns the text alone, so anything that displays an item through ToString shows the
        ' name and never ItemData.
        Return strString1
    End Function
#End Region

End Class
