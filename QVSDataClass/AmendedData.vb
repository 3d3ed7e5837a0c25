''' <summary>
''' Holds one seismic event's values (time, position, depth, magnitudes, station count, network,
''' place, felt flag, status, energies and seismic region codes) beside a parallel set of Boolean
''' flags marking which values have changed. Value setters and flag setters are independent.
''' Assigning a value never raises its flag, so code that fills an instance must set each flag
''' itself. Readers must check the flags rather than compare values. Only DateTimeIn and
''' SetDepthInMiles transform their input; every other property stores and returns its field
''' unchanged.
''' </summary>
Public Class AmendedData
    Dim m_strVersion As String = ""
    Dim m_strDateTime As String = ""
    ''' <summary>
    ''' Parsed UTC copy of m_strDateTime. It stays DateTime.MinValue until DateTimeIn is first
    ''' assigned, so EventDate returns that minimum on a fresh instance.
    ''' </summary>
    Dim m_dteDateTime As DateTime
    Dim m_ndecLatitude As Decimal = 0D
    Dim m_ndecLongitude As Decimal = 0D
    Dim m_ndecDepth As Decimal = 0D
    Dim m_ndecMagnitude As Decimal = 0D
    Dim m_ndecMagMw As Decimal = 0D
    Dim m_strMagType As String = ""
    Dim m_intNumOfStations As Integer = 0
    Dim m_strNetwork As String = ""
    Dim m_strLocation As String = ""
    Dim m_bFeltFlag As Boolean = False
    ''' <summary>
    ''' Status starts as "U" rather than empty, so a record whose status is never assigned still
    ''' reports "U".
    ''' </summary>
    Dim m_strStatus As String = "U"
    ''' <summary>
    ''' Unlike the Booleans near it, Revised has no companion Changed flag; it is a value in its own
    ''' right, read and written only through the Revised property.
    ''' </summary>
    Dim m_bRevised As Boolean = False
    Dim m_intAutoID As Integer = 0

    Dim m_ndecEnergy As Decimal = 0D
    Dim m_ndecEnergyMw As Decimal = 0D
    Dim m_intSeismicRegion As Integer = 0
    Dim m_intSeismicArea As Integer = 0
    Dim m_intSeismicSubArea As Integer = 0
    Dim m_strSeismicLocality As String = ""
    Dim m_strUniqueID As String = ""

    ''' <summary>
    ''' One flag per value field, all False on construction. Nothing here compares old and new
    ''' values, so a flag is True only when a caller sets it.
    ''' </summary>
    Private m_bVersionChanged As Boolean = False
    Private m_bDateTimeChanged As Boolean = False
    Private m_bLatitudeChanged As Boolean = False
    Private m_bLongitudeChanged As Boolean = False
    Private m_bDepthChanged As Boolean = False
    Private m_bMagnitudeChanged As Boolean = False
    Private m_bMagMwChanged As Boolean = False
    Private m_bMagTypeChanged As Boolean = False
    Private m_bNumOfStationsChanged As Boolean = False
    Private m_bNetworkChanged As Boolean = False
    Private m_bLocationChanged As Boolean = False
    Private m_bFeltFlagChanged As Boolean = False
    Private m_bStatusChanged As Boolean = False
    ''' <summary>
    ''' Kept apart from FeltFlagChanged and set independently, so a caller can mark the felt flag as
    ''' added, changed, both or neither.
    ''' </summary>
    Private m_bFeltFlagAdded As Boolean = False

    Private m_bEnergyKJChanged As Boolean = False
    Private m_bEnergyMwKJChanged As Boolean = False
    Private m_bSeismicRegionChanged As Boolean = False
    Private m_bSeismicAreaChanged As Boolean = False
    Private m_bSeismicSubAreaChanged As Boolean = False
    Private m_bSeismicLocalityChanged As Boolean = False
    Private m_bUniqueIDChanged As Boolean = False

    Public Property AutoID() As Integer
        Get
            Return Me.m_intAutoID
        End Get
        Set(ByVal value As Integer)
            Me.m_intAutoID = value
        End Set
    End Property

    Public Property Version() As String
        Get
            Return Me.m_strVersion
        End Get
        Set(ByVal value As String)
            Me.m_strVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Keeps the text verbatim for EventDateAsString and a parsed copy for EventDate. The string is
    ''' stored before parsing, so if CDate throws InvalidCastException on unreadable text, the
    ''' string has already changed while EventDate keeps its previous value.
    ''' </summary>
    Public WriteOnly Property DateTimeIn() As String
        Set(ByVal value As String)
            Me.m_strDateTime = value
            ' CDate parses with the current culture's rules. ToUniversalTime treats a Local or
            ' Unspecified result as local time, so text without a zone is shifted by the machine's
            ' UTC offset: on a UTC+2 machine, 10:00 is stored as 08:00.
            Me.m_dteDateTime = CDate(value).ToUniversalTime()
        End Set
    End Property

    ''' <summary>
    ''' Returns exactly the last string given to DateTimeIn, not a reformatting of EventDate, so the
    ''' two can differ in layout and time zone.
    ''' </summary>
    Public ReadOnly Property EventDateAsString() As String
        Get
            Return Me.m_strDateTime
        End Get
    End Property

    Public ReadOnly Property EventDate() As DateTime
        Get
            Return Me.m_dteDateTime
        End Get
    End Property

    Public Property Latitude() As Decimal
        Get
            Return Me.m_ndecLatitude
        End Get
        Set(ByVal value As Decimal)
            Me.m_ndecLatitude = value
        End Set
    End Property

    Public Property Longitude() As Decimal
        Get
            Return Me.m_ndecLongitude
        End Get
        Set(ByVal value As Decimal)
            Me.m_ndecLongitude = value
        End Set
    End Property

    Public Property Depth() As Decimal
        Get
            Return Me.m_ndecDepth
        End Get
        Set(ByVal value As Decimal)
            Me.m_ndecDepth = value
        End Set
    End Property

    ''' <summary>
    ''' Write-only alternative to Depth that fills the same field, so Depth afterwards returns the
    ''' converted value and the miles input is not kept.
    ''' </summary>
    Public WriteOnly Property SetDepthInMiles() As Decimal
        Set(ByVal value As Decimal)
            ' Multiplies by 8/5 (1.6) in Decimal and rounds to three places, with midpoints going
            ' to even. Examples: 6.25 gives 10.000, and 1.2345 gives 1.9752, which rounds to
            ' 1.975.
            Me.m_ndecDepth = System.Math.Round((value * 8) / 5, 3)
        End Set
    End Property

    Public Property Magnitude() As Decimal
        Get
            Return Me.m_ndecMagnitude
        End Get
        Set(ByVal value As Decimal)
            Me.m_ndecMagnitude = value
        End Set
    End Property

    Public Property MagMw() As Decimal
        Get
            Return Me.m_ndecMagMw
        End Get
        Set(ByVal value As Decimal)
            Me.m_ndecMagMw = value
        End Set
    End Property

    Public Property MagType() As String
        Get
            Return Me.m_strMagType
        End Get
        Set(ByVal value As String)
            Me.m_strMagType = value
        End Set
    End Property

    Public Property NumberOfStations() As Integer
        Get
            Return Me.m_intNumOfStations
        End Get
        Set(ByVal value As Integer)
            Me.m_intNumOfStations = value
        End Set
    End Property

    Public Property NetworkSource() As String
        Get
            Return Me.m_strNetwork
        End Get
        Set(ByVal value As String)
            Me.m_strNetwork = value
        End Set
    End Property

    Public Property Location() As String
        Get
            Return Me.m_strLocation
        End Get
        Set(ByVal value As String)
            Me.m_strLocation = value
        End Set
    End Property

    Public Property FeltFlag() As Boolean
        Get
            Return Me.m_bFeltFlag
        End Get
        Set(ByVal value As Boolean)
            Me.m_bFeltFlag = value
        End Set
    End Property

    Public Property Status() As String
        Get
            Return Me.m_strStatus
        End Get
        Set(ByVal value As String)
            Me.m_strStatus = value
        End Set
    End Property

    ''' <summary>
    ''' Both energy values are stored as given; nothing here derives them from Magnitude or MagMw.
    ''' </summary>
    Public Property EnergyKJ() As Decimal
        Get
            Return Me.m_ndecEnergy
        End Get
        Set(ByVal value As Decimal)
            Me.m_ndecEnergy = value
        End Set
    End Property

    Public Property EnergyMwKJ() As Decimal
        Get
            Return Me.m_ndecEnergyMw
        End Get
        Set(ByVal value As Decimal)
            Me.m_ndecEnergyMw = value
        End Set
    End Property

    ''' <summary>
    ''' Each Changed property from here on only reads or writes its own flag and never touches the
    ''' value it refers to.
    ''' </summary>
    Public Property VersionChanged() As Boolean
        Get
            Return Me.m_bVersionChanged
        End Get
        Set(ByVal value As Boolean)
            Me.m_bVersionChanged = value
        End Set
    End Property

    Public Property DateTimeChanged() As Boolean
        Get
            Return Me.m_bDateTimeChanged
        End Get
        Set(ByVal value As Boolean)
            Me.m_bDateTimeChanged = value
        End Set
    End Property

    Public Property LatitudeChanged() As Boolean
        Get
            Return Me.m_bLatitudeChanged
        End Get
        Set(ByVal value As Boolean)
            Me.m_bLatitudeChanged = value
        End Set
    End Property

    Public Property LongitudeChanged() As Boolean
        Get
            Return Me.m_bLongitudeChanged
        End Get
        Set(ByVal value As Boolean)
            Me.m_bLongitudeChanged = value
        End Set
    End Property

    Public Property DepthChanged() As Boolean
        Get
            Return Me.m_bDepthChanged
        End Get
        Set(ByVal value As Boolean)
            Me.m_bDepthChanged = value
        End Set
    End Property

    Public Property MagnitudeChanged() As Boolean
        Get
            Return Me.m_bMagnitudeChanged
        End Get
        Set(ByVal value As Boolean)
            Me.m_bMagnitudeChanged = value
        End Set
    End Property

    Public Property MagMwChanged() As Boolean
        Get
            Return Me.m_bMagMwChanged
        End Get
        Set(ByVal value As Boolean)
            Me.m_bMagMwChanged = value
        End Set
    End Property

    Public Property MagTypeChanged() As Boolean
        Get
            Return Me.m_bMagTypeChanged
        End Get
        Set(ByVal value As Boolean)
            Me.m_bMagTypeChanged = value
        End Set
    End Property

    Public Property NetworkChanged() As Boolean
        Get
            Return Me.m_bNetworkChanged
        End Get
        Set(ByVal value As Boolean)
            Me.m_bNetworkChanged = value
        End Set
    End Property

    Public Property NumOfStationsChanged() As Boolean
        Get
            Return Me.m_bNumOfStationsChanged
        End Get
        Set(ByVal value As Boolean)
            Me.m_bNumOfStationsChanged = value
        End Set
    End Property

    Public Property LocationChanged() As Boolean
        Get
            Return Me.m_bLocationChanged
        End Get
        Set(ByVal value As Boolean)
            Me.m_bLocationChanged = value
        End Set
    End Property

    Public Property FeltFlagChanged() As Boolean
        Get
            Return Me.m_bFeltFlagChanged
        End Get
        Set(ByVal value As Boolean)
            Me.m_bFeltFlagChanged = value
        End Set
    End Property

    Public Property StatusChanged() As Boolean
        Get
            Return Me.m_bStatusChanged
        End Get
        Set(ByVal value As Boolean)
            Me.m_bStatusChanged = value
        End Set
    End Property

    Public Property FeltFlagAdded() As Boolean
        Get
            Return Me.m_bFeltFlagAdded
        End Get
        Set(ByVal value As Boolean)
            Me.m_bFeltFlagAdded = value
        End Set
    End Property

    Public Property Revised() As Boolean
        Get
            Return Me.m_bRevised
        End Get
        Set(ByVal value As Boolean)
            Me.m_bRevised = value
        End Set
    End Property

    Public Property EnergyKJChanged() As Boolean
        Get
            Return Me.m_bEnergyKJChanged
        End Get
        Set(ByVal value As Boolean)
            Me.m_bEnergyKJChanged = value
        End Set
    End Property

    Public Property EnergyMwKJChanged() As Boolean
        Get
            Return Me.m_bEnergyMwKJChanged
        End Get
        Set(ByVal value As Boolean)
            Me.m_bEnergyMwKJChanged = value
        End Set
    End Property

    ''' <summary>
    ''' UniqueID and the seismic region, area, sub-area and locality are stored as given, defaulting
    ''' to empty or 0, with no validation.
    ''' </summary>
    Public Property UniqueID() As String
        Get
            Return m_strUniqueID
        End Get
        Set(ByVal value As String)
            m_strUniqueID = value
        End Set
    End Property

    Public Property SeismicRegion() As Integer
        Get
            Return m_intSeismicRegion
        End Get
        Set(ByVal value As Integer)
            m_intSeismicRegion = value
        End Set
    End Property

    Public Property SeismicArea() As Integer
        Get
            Return m_intSeismicArea
        End Get
        Set(ByVal value As Integer)
            m_intSeismicArea = value
        End Set
    End Property

    Public Property SeismicSubArea() As Integer
        Get
            Return m_intSeismicSubArea
        End Get
        Set(ByVal value As Integer)
            m_intSeismicSubArea = value
        End Set
    End Property

    Public Property SeismicLocality() As String
        Get
            Return m_strSeismicLocality
        End Get
        Set(ByVal value As String)
            m_strSeismicLocality = value
        End Set
    End Property

    ''' <summary>
    ''' These five flags pair with UniqueID and the seismic fields above and, like the rest, change
    ''' only through their setters.
    ''' </summary>
    Public Property UniqueIDChanged() As Boolean
        Get
            Return m_bUniqueIDChanged
        End Get
        Set(ByVal value As Boolean)
            m_bUniqueIDChanged = value
        End Set
    End Property
    Public Property SeismicRegionChanged() As Boolean
        Get
            Return m_bSeismicRegionChanged
        End Get
        Set(ByVal value As Boolean)
            m_bSeismicRegionChanged = value
        End Set
    End Property
    Public Property SeismicAreaChanged() As Boolean
        Get
            Return m_bSeismicAreaChanged
        End Get
        Set(ByVal value As Boolean)
            m_bSeismicAreaChanged = value
        End Set
    End Property
    Public Property SeismicSubAreaChanged() As Boolean
        Get
            Return m_bSeismicSubAreaChanged
        End Get
        Set(ByVal value As Boolean)
            m_bSeismicSubAreaChanged = value
        End Set
    End Property
    Public Property SeismicLocalityChanged() As Boolean
        Get
            Return m_bSeismicLocalityChanged
        End Get
        Set(ByVal value As Boolean)
            m_bSeismicLocalityChanged = value
        End Set
    End Property

End Class
