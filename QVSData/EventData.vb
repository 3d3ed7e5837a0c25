''' <summary>
''' Holds the fields of one event record, each reached through a property that mostly stores and
''' returns its value unchanged. A few setters transform their input: DateTimeIn keeps the raw text
''' and also parses it into a DateTime, DepthInMiles converts into the same field Depth reads, and
''' Status keeps only a one-letter code. Clear returns every field to its starting default, so one
''' instance can be refilled record after record.
''' </summary>
Friend Class EventData
    Private m_strEventID As String = ""
    Private m_strVersion As String = ""
    Private m_strDateTime As String = ""
    ''' <summary>
    ''' Parsed form of the date text, set only by DateTimeIn; setting EventDateAsString leaves it
    ''' untouched, so the two can disagree afterwards.
    ''' </summary>
    Private m_dteDateTime As DateTime
    Private m_ndecLatitude As Decimal = 0
    Private m_ndecLongitude As Decimal = 0
    Private m_ndecDepth As Decimal = 0
    Private m_ndecMagnitude As Decimal = 0
    Private m_strMagType As String = ""
    Private m_intNumOfStations As Integer = 0
    Private m_strLocation As String = ""
    Private m_bRevised As Boolean = False
    Private m_bFeltFlag As Boolean = False
    Private m_strQuakeStatus As String = ""
    Private m_ndecEnergy As Decimal = 0
    Private m_strNetwork As String = ""
    Private m_strFileSource As String = ""

    ''' <summary>
    ''' Resets fields to the same values as their initializers; assigning Nothing to the DateTime
    ''' gives DateTime.MinValue.
    ''' </summary>
    Friend Sub Clear()
        m_strEventID = ""
        m_strVersion = ""
        m_strDateTime = ""
        m_dteDateTime = Nothing
        m_ndecLatitude = 0
        m_ndecLongitude = 0
        m_ndecDepth = 0
        m_ndecMagnitude = 0
        m_strMagType = ""
        m_intNumOfStations = 0
        m_strLocation = ""
        m_bRevised = False
        m_bFeltFlag = False
        m_strQuakeStatus = ""
        m_ndecEnergy = 0
        m_strNetwork = ""
        m_strFileSource = ""
    End Sub

    Friend Property EventID() As String
        Get
            Return m_strEventID
        End Get
        Set(ByVal Value As String)
            m_strEventID = Value
        End Set
    End Property

    Friend Property Version() As String
        Get
            Return m_strVersion
        End Get
        Set(ByVal Value As String)
            m_strVersion = Value
        End Set
    End Property

    ''' <summary>
    ''' The raw text is stored before parsing, so if CDate throws on unparseable text the string
    ''' field is already updated while the parsed value keeps its old content. A null value throws
    ''' at EndsWith.
    ''' </summary>
    Friend WriteOnly Property DateTimeIn As String
        Set(value As String)
            m_strDateTime = value
            ' Text that contains "T" and ends in "Z" has its parsed value passed through
            ' ToUniversalTime; any other text keeps the value CDate returns.
            If value.EndsWith("Z") AndAlso value.Contains("T") Then
                m_dteDateTime = CDate(value).ToUniversalTime
            Else
                m_dteDateTime = CDate(value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Setting this changes only the stored text and does no parsing, unlike DateTimeIn.
    ''' </summary>
    Friend Property EventDateAsString As String
        Get
            Return m_strDateTime
        End Get
        Set(value As String)
            m_strDateTime = value
        End Set
    End Property

    Friend Property FileSource As String
        Get
            Return m_strFileSource
        End Get
        Set(value As String)
            m_strFileSource = value
        End Set
    End Property

    Friend Property Latitude() As Decimal
        Get
            Return m_ndecLatitude
        End Get
        Set(ByVal Value As Decimal)
            m_ndecLatitude = Value
        End Set
    End Property

    Friend Property Longitude() As Decimal
        Get
            Return m_ndecLongitude
        End Get
        Set(ByVal Value As Decimal)
            m_ndecLongitude = Value
        End Set
    End Property

    Friend Property Network As String
        Get
            Return m_strNetwork
        End Get
        Set(value As String)
            m_strNetwork = value
        End Set
    End Property

    Friend Property Depth() As Decimal
        Get
            Return m_ndecDepth
        End Get
        Set(ByVal Value As Decimal)
            m_ndecDepth = Value
        End Set
    End Property

    ''' <summary>
    ''' Multiplies by 8/5 (1.6, miles to kilometres) and rounds to three decimals into the field
    ''' Depth returns; for example, 10 gives 16.000 and 3.3 gives 5.280.
    ''' </summary>
    Friend WriteOnly Property DepthInMiles As Decimal
        Set(value As Decimal)
            m_ndecDepth = Math.Round((value * 8) / 5, 3)
        End Set
    End Property

    Friend Property Magnitude() As Decimal
        Get
            Return m_ndecMagnitude
        End Get
        Set(ByVal Value As Decimal)
            m_ndecMagnitude = Value
        End Set
    End Property

    Friend Property MagType() As String
        Get
            Return m_strMagType
        End Get
        Set(ByVal Value As String)
            m_strMagType = Value
        End Set
    End Property

    Friend Property NumberOfStations() As Integer
        Get
            Return m_intNumOfStations
        End Get
        Set(ByVal Value As Integer)
            m_intNumOfStations = Value
        End Set
    End Property

    Friend Property Location() As String
        Get
            Return m_strLocation
        End Get
        Set(ByVal Value As String)
            m_strLocation = Value
        End Set
    End Property

    Friend Property Status() As String
        Get
            Return m_strQuakeStatus
        End Get
        Set(ByVal Value As String)
            ' Any input that is not blank after trimming keeps just its first character,
            ' uppercased, so " reviewed " becomes "R"; blank or whitespace-only input becomes "U".
            ' A null value throws at Trim.
            If Value.Trim > "" Then
                Dim strTemp As String = Value.Trim.Substring(0, 1).ToUpper
                m_strQuakeStatus = strTemp
            Else
                m_strQuakeStatus = "U"
            End If
        End Set
    End Property

    Friend Property Revised() As Boolean
        Get
            Return m_bRevised
        End Get
        Set(ByVal Value As Boolean)
            m_bRevised = Value
        End Set
    End Property

    Friend Property FeltFlag() As Boolean
        Get
            Return m_bFeltFlag
        End Get
        Set(ByVal Value As Boolean)
            m_bFeltFlag = Value
        End Set
    End Property

    Friend Property EnergyKJ() As Decimal
        Get
            Return m_ndecEnergy
        End Get
        Set(ByVal Value As Decimal)
            m_ndecEnergy = Value
        End Set
    End Property
End Class
