''' <summary>
''' Represents a CF region code, a GL geographical area code, and a GL sub area code.
''' </summary>
Public Class RegionCodes

#Region "Fields"
    ''' <summary>
    ''' Zero is the value for any code not passed to a constructor, so a code of zero cannot be told
    ''' apart from one that was never given.
    ''' </summary>
    Private intSeismicRegionCode As Integer = 0
    Private intGeoAreaCode As Integer = 0
    Private intSubAreaCode As Integer = 0
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Creates a new instance of the RegionCodes class. The default constructor gives
    ''' all codes the value of zero.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        intSeismicRegionCode = 0
        intGeoAreaCode = 0
        intSubAreaCode = 0
    End Sub

    ''' <summary>
    ''' Initializes a new instance of the RegionCodes class with the specified region code.
    ''' </summary>
    ''' <param name="RegionCode">The region code.</param>
    ''' <remarks>The area and sub-area codes are given the value of zero.</remarks>
    Public Sub New(ByVal RegionCode As Integer)
        MyBase.New()
        intSeismicRegionCode = RegionCode
        intGeoAreaCode = 0
        intSubAreaCode = 0
    End Sub

    ''' <summary>
    ''' Initializes a new instance of the RegionCodes class using the specified
    ''' region and geographical area codes.
    ''' </summary>
    ''' <param name="RegionCode">The region code.</param>
    ''' <param name="AreaCode">The geographical area code.</param>
    ''' <remarks>The sub area code is given the value of zero.</remarks>
    Public Sub New(ByVal RegionCode As Integer, ByVal AreaCode As Integer)
        ' For example, New RegionCodes(5, 12) gives SeismicRegion 5, GeoAreaCode 12 and SubAreaCode 0.
        MyBase.New()
        intSeismicRegionCode = RegionCode
        intGeoAreaCode = AreaCode
        intSubAreaCode = 0
    End Sub

    ''' <summary>
    ''' Initializes a new instance of the RegionCodes class using the specified
    ''' region and geographical area codes.
    ''' </summary>
    ''' <param name="RegionCode">The region code.</param>
    ''' <param name="AreaCode">The geographical area code.</param>
    ''' <param name="SubAreaCode">The geographical sub-area code.</param>
    Public Sub New(ByVal RegionCode As Integer, ByVal AreaCode As Integer, _
                   ByVal SubAreaCode As Integer)
        MyBase.New()
        intSeismicRegionCode = RegionCode
        intGeoAreaCode = AreaCode
        intSubAreaCode = SubAreaCode
    End Sub
#End Region

#Region "Public Properties"

    ''' <summary>
    ''' Gets or sets the region code.
    ''' </summary>
    ''' <value>The region code, an integer.</value>
    Public Property SeismicRegion() As Integer
        Get
            Return intSeismicRegionCode
        End Get
        Set(ByVal value As Integer)
            ' Any integer is accepted, and no range is checked for any of the three codes.
            intSeismicRegionCode = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the geographical area code.
    ''' </summary>
    ''' <value>The geographical area code, an integer.</value>
    Public Property GeoAreaCode() As Integer
        Get
            Return intGeoAreaCode
        End Get
        Set(ByVal value As Integer)
            intGeoAreaCode = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the geographical sub area code.
    ''' </summary>
    ''' <value>The geographical sub area code, an integer.</value>
    Public Property SubAreaCode() As Integer
        Get
            Return intSubAreaCode
        End Get
        Set(ByVal value As Integer)
            intSubAreaCode = value
        End Set
    End Property
#End Region

#Region "Public Overrides"

    ''' <summary>
    ''' Converts the region code value to its String representation.
    ''' </summary>
    ''' <returns>A String of the form "Region = " followed by the region 
    ''' code's value.</returns>
    Public Overrides Function ToString() As String
        ' Only the region code appears, so objects that differ only in area or sub-area code print
        ' the same. For region 7 this returns "Region = 7".
        Return "Region = " + intSeismicRegionCode.ToString()
    End Function
#End Region

End Class
