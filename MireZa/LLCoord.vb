''' <summary>
''' Represents a latitude-longitude coordinate.
''' </summary>
Public Class LLCoord

#Region "Fields"
    ''' <summary>
    ''' Ranges are stored as given. Nothing here checks that a minimum is below its maximum or that
    ''' values fall within latitude and longitude bounds.
    ''' </summary>
    Private latMin As Decimal = 0.0
    Private latMax As Decimal = 0.0
    Private lonMin As Decimal = 0.0
    Private lonMax As Decimal = 0.0
    Private intRegionCode As Integer = 0
#End Region

#Region "Constructors"

    ''' <summary>
    ''' Initializes a new instance of the LLCoord class. This object represents
    ''' a decimal latitude-longitude coordinate. The default values for each item are zero.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        latMin = 0.0
        latMax = 0.0
        lonMin = 0.0
        lonMax = 0.0
        intRegionCode = 0
    End Sub

    ''' <summary>
    ''' Initializes a new instance of the LLCoord class. This object represents
    ''' a decimal latitude-longitude coordinate.
    ''' </summary>
    ''' <param name="MinLat">The minimum latitude</param>
    ''' <param name="MaxLat">The maximum latitude</param>
    ''' <param name="MinLon">The minimum longitude</param>
    ''' <param name="MaxLon">The maximum longitude</param>
    ''' <remarks>All values can be the same if a simple latitude-longitude is needed.</remarks>
    Public Sub New(ByVal MinLat As Decimal, ByVal MaxLat As Decimal, ByVal MinLon As Decimal, _
                   ByVal MaxLon As Decimal, ByVal RegionCode As Integer)
        ' For a single point, pass the same value as minimum and maximum, for example New
        ' LLCoord(12.5D, 12.5D, -70D, -70D, 4).
        MyBase.New()
        latMin = MinLat
        latMax = MaxLat
        lonMin = MinLon
        lonMax = MaxLon
        intRegionCode = RegionCode
    End Sub
#End Region

#Region "Public Properties"

    ''' <summary>
    ''' Gets or sets the region code.
    ''' </summary>
    ''' <value>The region code, an integer.</value>
    Public Property RegionCode() As Integer
        Get
            Return intRegionCode
        End Get
        Set(ByVal value As Integer)
            intRegionCode = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the minimum latitude.
    ''' </summary>
    ''' <value>The minimum latitude.</value>
    Public Property MinLatitude() As Decimal
        Get
            Return latMin
        End Get
        Set(ByVal value As Decimal)
            ' Each bound is set on its own, so a range can be left with its minimum above its
            ' maximum until the other bound is updated.
            latMin = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the maximum latitude.
    ''' </summary>
    ''' <value>The maximum latitude.</value>
    Public Property MaxLatitude() As Decimal
        Get
            Return latMax
        End Get
        Set(ByVal value As Decimal)
            latMax = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the minimum longitude.
    ''' </summary>
    ''' <value>The minimum longitude.</value>
    Public Property MinLongitude() As Decimal
        Get
            Return lonMin
        End Get
        Set(ByVal value As Decimal)
            lonMin = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the maximum longitude.
    ''' </summary>
    ''' <value>The maximum longitude.</value>
    Public Property MaxLongitude() As Decimal
        Get
            Return lonMax
        End Get
        Set(ByVal value As Decimal)
            lonMax = value
        End Set
    End Property
#End Region

End Class
