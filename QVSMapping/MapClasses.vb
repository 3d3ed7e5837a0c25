' Builds Google Static Maps image URLs and IRIS Earthquake Browser links for one event location.
' MapAttributes holds the centre, image size, scale, zoom, map type and event date, and clamps
' some of these as they are set. MapRoutines owns a single MapAttributes instance, exposed through
' MapData, which callers fill in before they call the generators. Every static-map path ends in
' the private CSGMC, which re-applies the size, scale, zoom and map type limits and records any
' exception in the class error list instead of throwing. CreateIEBCode reads the same centre and
' event date to build an HTML anchor whose query box spans four degrees each way around the
' centre.
Option Strict On
Option Explicit On
Option Compare Binary

Imports System.Text
Imports QVSConfiguration

''' <summary>
''' Settings for one map request, with defaults of a 640x640 terrain image at zoom 8 and scale 1,
''' centred on 0,0.
''' </summary>
Public Class MapAttributes
    Private m_ndecCentreLatitude As Decimal = 0D
    Private m_ndecCentreLongitude As Decimal = 0D
    Private m_intMapHeight As Integer = 640
    Private m_intMapWidth As Integer = 640
    ''' <summary>
    ''' The maximum dimensions are set only by LocationMap: 100 for a small location map, 640
    ''' otherwise.
    ''' </summary>
    Private m_intMaxMapHeight As Integer = 640
    Private m_intMaxMapWidth As Integer = 640
    Private m_bSmallLocationMap As Boolean = False
    Private m_intScaleMode As Integer = 1
    Private m_strEventDateTime As String = ""
    Private m_intZoom As Integer = 8
    Private m_strMapViewMode As String = "terrain"

    Public Sub New()

    End Sub

    Public Property CentreLatitude() As Decimal
        Get
            Return m_ndecCentreLatitude

        End Get
        Set(ByVal Value As Decimal)
            m_ndecCentreLatitude = Value
        End Set
    End Property

    Public Property CentreLongitude() As Decimal
        Get
            Return m_ndecCentreLongitude

        End Get
        Set(ByVal Value As Decimal)
            m_ndecCentreLongitude = Value
        End Set
    End Property

    Public Property EventDateTime() As String
        Get
            Return m_strEventDateTime

        End Get
        Set(ByVal Value As String)
            m_strEventDateTime = Value
        End Set
    End Property

    Public Property MapHeight() As Integer
        Get
            Return m_intMapHeight

        End Get
        Set(ByVal Value As Integer)
            ' Only the upper bound is enforced, so 900 is stored as 640 while zero or negative
            ' values are stored unchanged.
            If Value > 640 Then Value = 640 '--- currently otherwise get blurring
            m_intMapHeight = Value
        End Set
    End Property

    Public Property ScaleMode() As Integer
        Get
            Return m_intScaleMode

        End Get
        Set(ByVal Value As Integer)
            ' Any value other than 1 or 2 falls back to 1. For example, 3 and 0 both store 1.
            If Value < 1 Or Value > 2 Then Value = 1
            m_intScaleMode = Value
        End Set
    End Property

    Public Property MapWidth() As Integer
        Get
            Return m_intMapWidth

        End Get
        Set(ByVal Value As Integer)
            If Value > 640 Then Value = 640 '--- currently otherwise get blurring
            m_intMapWidth = Value
        End Set
    End Property

    Public Property LocationMap() As Boolean
        Get
            Return m_bSmallLocationMap

        End Get
        Set(ByVal Value As Boolean)
            ' Setting the flag also resets both maximum dimensions. The current MapHeight and
            ' MapWidth are left untouched.
            If Value Then
                m_intMaxMapHeight = 100
                m_intMaxMapWidth = 100
            Else
                m_intMaxMapHeight = 640
                m_intMaxMapWidth = 640

            End If
            m_bSmallLocationMap = Value
        End Set
    End Property

    Public Property MapType() As String
        Get
            Return m_strMapViewMode

        End Get
        Set(ByVal Value As String)
            ' Accepts either a one-letter code or a full type name, in any case, and stores the
            ' lowercase full name. For example, "H" becomes "hybrid" and "Satellite" becomes
            ' "satellite", while anything unrecognised becomes "terrain". Value must not be
            ' Nothing, because ToLower is called on it.
            Select Case Value.ToLower
                Case "h" : m_strMapViewMode = "hybrid"
                Case "r" : m_strMapViewMode = "roadmap"
                Case "s" : m_strMapViewMode = "satellite"
                Case "t" : m_strMapViewMode = "terrain"
                Case "roadmap", "satellite", "hybrid", "terrain"
                    m_strMapViewMode = Value.ToLower
                Case Else : m_strMapViewMode = "terrain"

            End Select
        End Set
    End Property

    Public Property ZoomValue() As Integer
        Get
            Return m_intZoom

        End Get
        Set(ByVal Value As Integer)
            ' No range check is made here. CSGMC replaces a zoom outside 3 to 18 when it builds
            ' the URL.
            m_intZoom = Value
        End Set
    End Property

    ''' <summary>
    ''' Restores the constructor defaults for every field except zoom and map type, which keep their
    ''' current values.
    ''' </summary>
    Public Sub ClearData()
        m_ndecCentreLatitude = 0D
        m_ndecCentreLongitude = 0D
        m_intMapHeight = 640
        m_intMapWidth = 640
        m_intMaxMapHeight = 640
        m_intMaxMapWidth = 640
        m_bSmallLocationMap = False
        m_intScaleMode = 1
        m_strEventDateTime = ""

    End Sub

End Class

Public Class MapRoutines
#Region " *** Class Variables and methods for errors ***"
    ''' <summary>
    ''' Collects errors from every failed URL build on this instance. Entries are only ever added
    ''' here, never removed.
    ''' </summary>
    Private e As New List(Of ClassErrorData)()

    ''' <summary>
    ''' Holds the most recent error record after it has been added to the list.
    ''' </summary>
    Private eNew As ClassErrorData = Nothing

    ''' <summary>
    ''' Returns the live list rather than a copy, so the caller sees later additions and can clear
    ''' it.
    ''' </summary>
    Public Function ClassErrors() As List(Of ClassErrorData)
        Return e
    End Function
#End Region

    ''' <summary>
    ''' The one attribute set that the parameterless generators and CreateIEBCode read from.
    ''' </summary>
    Private m_classMapAttribs As New MapAttributes

    ''' <summary>
    ''' Returns the same instance every time, so callers change the settings in place before they
    ''' generate code.
    ''' </summary>
    Public Function MapData() As MapAttributes
        Return m_classMapAttribs

    End Function

    ''' <summary>
    ''' Uses only the stored centre. Zoom 8, a 640x640 size and the terrain type are fixed here, and
    ''' False for NormalImage requests scale 2, a double-density image.
    ''' </summary>
    Public Function GenerateWebPageMapCode(ByVal NormalImage As Boolean) As String
        Dim intImageScale As Integer = 1
        Dim sb As New System.Text.StringBuilder("")

        If Not NormalImage Then
            intImageScale = 2

        Else
            intImageScale = 1

        End If

        ' An empty result means CSGMC failed, and the error is in ClassErrors.
        Return CreateStaticGMCode(m_classMapAttribs.CentreLatitude, m_classMapAttribs.CentreLongitude, 8, 640, 640, intImageScale, "terrain")

    End Function

    ''' <summary>
    ''' Same as the overload above, except that the centre comes from the arguments instead of
    ''' MapData.
    ''' </summary>
    Public Function GenerateWebPageMapCode(ByVal NormalImage As Boolean, ByVal CentreLatitude As Decimal, ByVal CentreLongitude As Decimal) As String
        Dim intImageScale As Integer = 1
        Dim sb As New System.Text.StringBuilder("")

        If Not NormalImage Then
            intImageScale = 2

        Else
            intImageScale = 1

        End If

        Return CreateStaticGMCode(CentreLatitude, CentreLongitude, 8, 640, 640, intImageScale, "terrain")

    End Function

    ''' <summary>
    ''' Wraps the static map URL in an img tag, using the stored centre and ScaleMode with a fixed
    ''' 640x640 terrain view at zoom 8.
    ''' </summary>
    Public Function GenerateWebPageMapImage() As String
        Dim sb As New StringBuilder("<img src=""")
        Dim strReturnCode As String = ""

        strReturnCode = CreateStaticGMCode(m_classMapAttribs.CentreLatitude, m_classMapAttribs.CentreLongitude, 8, 640, 640, m_classMapAttribs.ScaleMode, "terrain")

        ' The closing quote and alt text are added only when a URL came back.
        If strReturnCode.Trim > "" Then
            sb.Append(strReturnCode)
            sb.Append(""" alt=""Location map"" />")
        End If

        Return sb.ToString

    End Function

    ''' <summary>
    ''' Produces a 200x200 hybrid map at zoom 8. The default VerySmall of False gives scale 2, while
    ''' True gives scale 1 with the same nominal size.
    ''' </summary>
    Public Function GenerateWebPageLocationImage(Optional ByVal VerySmall As Boolean = False) As String  '2013
        Dim strReturnCode As String = ""
        Dim intImageScale As Integer = 1
        Dim sb As New StringBuilder("<img src=""")

        If Not VerySmall Then
            intImageScale = 2

        Else
            intImageScale = 1

        End If

        ' Height 200 is not below 200 and zoom 8 is in range, so CSGMC keeps zoom 8 rather than
        ' switching to its zoom 3 fallback.
        strReturnCode = CreateStaticGMCode(m_classMapAttribs.CentreLatitude, m_classMapAttribs.CentreLongitude, 8, 200, 200, intImageScale, "hybrid")

        If strReturnCode.Trim > "" Then
            sb.Append(strReturnCode)
            sb.Append(""" alt=""Small Location map"" />")

        Else
            ' Clears the partial "<img src=" prefix so that a failed build returns an empty
            ' string.
            sb.Clear()
        End If

        Return sb.ToString

    End Function

    ''' <summary>
    ''' The only generator that uses every stored attribute, including ZoomValue, MapHeight,
    ''' MapWidth and MapType.
    ''' </summary>
    Public Function CreateStaticGMCode() As String
        Return (CSGMC(m_classMapAttribs.CentreLatitude, m_classMapAttribs.CentreLongitude, m_classMapAttribs.ZoomValue, m_classMapAttribs.MapHeight, m_classMapAttribs.MapWidth, m_classMapAttribs.ScaleMode, m_classMapAttribs.MapType))

    End Function

    Public Function CreateStaticGMCode(ByVal Latitude As Decimal, ByVal Longitude As Decimal, ByVal ZoomFactor As Integer, ByVal ImageHeight As Integer, ByVal ImageWidth As Integer, ByVal ScaleMode As Integer, ByVal MapType As String) As String
        Return (CSGMC(Latitude, Longitude, ZoomFactor, ImageHeight, ImageWidth, ScaleMode, MapType))

    End Function

    ''' <summary>
    ''' Builds the Static Maps URL in the order size, scale, center, zoom, maptype and markers, and
    ''' returns an empty string if anything throws.
    ''' </summary>
    Private Function CSGMC(ByVal Lat As Decimal, ByVal Lon As Decimal, ByVal Zoom As Integer, ByVal ImgHeight As Integer, ByVal ImgWidth As Integer, ByVal ScaleMode As Integer, ByVal MapType As String) As String
        Dim sb As StringBuilder = New StringBuilder("https://maps.googleapis.com/maps/api/staticmap?size=")
        Dim strMapType As String = ""

        Try
            ' These limits repeat the MapAttributes setters because the public overload can pass
            ' any values directly.
            If ImgHeight > 640 Then ImgHeight = 640
            If ImgWidth > 640 Then ImgWidth = 640
            If ScaleMode < 1 Or ScaleMode > 2 Then ScaleMode = 1

            ' Size is written width first. For example, width 200 and height 100 give "200x100".
            sb.Append(ImgWidth.ToString & "x" & ImgHeight.ToString & "&scale=" & ScaleMode.ToString)
            sb.Append("&center=")
            ' Invariant culture keeps "." as the decimal separator, so the "," between latitude
            ' and longitude stays unambiguous under a culture such as de-DE.
            sb.Append(Lat.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & Lon.ToString(System.Globalization.CultureInfo.InvariantCulture))

            ' For zoom values outside 3 to 18, the image height picks the fallback. For example,
            ' zoom 0 with height 100 gives 3, and zoom 20 with height 640 gives 8.
            If Zoom < 3 Or Zoom > 18 Then
                If ImgHeight < 200 Then
                    Zoom = 3    '--- location map - to show entire Australia/NZ
                Else
                    Zoom = 8
                End If
            End If

            ' Unlike the MapType property, this check is case-sensitive and takes no short codes,
            ' so "Hybrid" or "h" become terrain here.
            Select Case MapType
                Case "roadmap", "satellite", "hybrid", "terrain"
                    strMapType = MapType
                Case Else
                    strMapType = "terrain" '--- contains realy falling line (ocean) at reasonable zoom around enderbury island - storm tide

            End Select

            sb.Append("&zoom=" & Zoom.ToString & "&maptype=" & strMapType)
            ' "%7C" is the URL-encoded "|" that separates the marker style options. The marker
            ' sits exactly on the map centre.
            sb.Append("&markers=size:mid%7Ccolor:red%7C")
            sb.Append(Lat.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & Lon.ToString(System.Globalization.CultureInfo.InvariantCulture))

        Catch ex As Exception
            ' Error code 113 is recorded under the public method name, and the partly built URL is
            ' discarded.
            eNew = New ClassErrorData(113, ex.Message, "CreateStaticGMCode")
            e.Add(eNew)
            sb.Clear()

        End Try

        Return (sb.ToString)

    End Function

    ''' <summary>
    ''' Selects which IRIS link CreateIEBCode builds. immEventMap and immBlockMap share the same
    ''' query and differ only in the link text.
    ''' </summary>
    Public Enum IRISMapMode
        immAftershockMap = 0
        immEventMap
        immEventList
        immEventList3D
        immBlockMap
    End Enum

    ''' <summary>
    ''' Create the IRIS EQ Browser code for a link
    ''' </summary>
    ''' <param name="MapMode">IRISMapMode</param>
    ''' <returns>string</returns>
    Public Function CreateIEBCode(ByVal MapMode As IRISMapMode) As String
        ' Requires EventDateTime to be at least 10 characters long and to start with a date that
        ' DateValue can parse. Otherwise Substring or DateValue throws, and nothing here catches
        ' it.
        Dim dtStartTime As DateTime = Nothing
        Dim dtEndTime As DateTime = Nothing
        Dim strMaxLatitude As String = ""
        Dim strMinLatitude As String = ""
        Dim strMaxLongitude As String = ""
        Dim strMinLongitude As String = ""
        Dim sb As New System.Text.StringBuilder("")
        Dim strTimeRange As String = ""
        ' Parameters are joined with "&amp;" because the URL is written inside an HTML href
        ' attribute.
        Dim strAmpSign As String = "&amp;"
        Dim strMagnitudeRange As String = ""
        Dim strMaxDepth As String = ""
        Dim strOrderBy As String = ""
        Dim strPreferredListSize As String = ""


        Select Case MapMode
            Case IRISMapMode.immAftershockMap
                sb.Append("<a href=""http://www.iris.edu/ieb/index.html?caller=qvs")
                ' Only the date part is used, so the time of day is dropped from the range.
                dtStartTime = DateValue(m_classMapAttribs.EventDateTime.Substring(0, 10))
                ' Covers aftershocks from the event date to one month later. For example,
                ' 2011-02-22 gives an end date of 2011-03-22.
                dtEndTime = dtStartTime.AddMonths(1)
                strTimeRange = strAmpSign & "starttime=" & dtStartTime.ToString("yyyy-MM-dd") & strAmpSign & "endtime=" & dtEndTime.ToString("yyyy-MM-dd")
                strMagnitudeRange = strAmpSign & "minmag=0" & strAmpSign & "maxmag=10"
                strMaxDepth = strAmpSign & "mindepth=0" & strAmpSign & "maxdepth=900"
                strOrderBy = strAmpSign & "orderby=time-desc"
                strPreferredListSize = strAmpSign & "limit=1000"
                strMinLatitude = strAmpSign & "minlat="
                strMaxLatitude = strAmpSign & "maxlat="
                strMinLongitude = strAmpSign & "minlon="
                strMaxLongitude = strAmpSign & "maxlon="

            ' A one-day window from the event date with magnitude 6 and up, limited to the 10 most
            ' recent results.
            Case IRISMapMode.immEventMap, IRISMapMode.immBlockMap
                sb.Append("<a href=""http://www.iris.edu/ieb/index.html?caller=qvs")
                dtStartTime = DateValue(m_classMapAttribs.EventDateTime.Substring(0, 10))
                dtEndTime = dtStartTime.AddDays(1)
                strTimeRange = strAmpSign & "starttime=" & dtStartTime.ToString("yyyy-MM-dd") & strAmpSign & "endtime=" & dtEndTime.ToString("yyyy-MM-dd")
                strMagnitudeRange = strAmpSign & "minmag=6" & strAmpSign & "maxmag=10"   '--- should find events greater than 600 miles/1000 km away
                strMaxDepth = strAmpSign & "mindepth=0" & strAmpSign & "maxdepth=900"
                strOrderBy = strAmpSign & "orderby=time-desc"
                strPreferredListSize = strAmpSign & "limit=10"
                strMinLatitude = strAmpSign & "minlat="
                strMaxLatitude = strAmpSign & "maxlat="
                strMinLongitude = strAmpSign & "minlon="
                strMaxLongitude = strAmpSign & "maxlon="

            Case IRISMapMode.immEventList
                sb.Append("<a href=""http://www.iris.edu/ieb/evtable.phtml?caller=qvs")
                ' The evtable and 3D pages take abbreviated parameter names (st, et, nma, xma and
                ' so on) for the same filters. This range runs from 20 years before the event to
                ' the day after it.
                dtStartTime = DateValue(m_classMapAttribs.EventDateTime.Substring(0, 10)).AddYears(-20)
                dtEndTime = DateValue(m_classMapAttribs.EventDateTime.Substring(0, 10)).AddDays(1)
                strTimeRange = strAmpSign & "st=" & dtStartTime.ToString("yyyy-MM-dd") & strAmpSign & "et=" & dtEndTime.ToString("yyyy-MM-dd")
                strMagnitudeRange = strAmpSign & "nma=6" & strAmpSign & "xma=10"
                strMaxDepth = strAmpSign & "nde=0" & strAmpSign & "xde=900"
                strOrderBy = strAmpSign & "ob=mag-desc"
                strPreferredListSize = strAmpSign & "li=100"
                strMinLatitude = strAmpSign & "nla="
                strMaxLatitude = strAmpSign & "xla="
                strMinLongitude = strAmpSign & "nlo="
                strMaxLongitude = strAmpSign & "xlo="

            Case IRISMapMode.immEventList3D
                sb.Append("<a href=""http://www.iris.edu/3dv/index.html?caller=qvs")
                dtStartTime = DateValue(m_classMapAttribs.EventDateTime.Substring(0, 10)).AddYears(-20)
                dtEndTime = DateValue(m_classMapAttribs.EventDateTime.Substring(0, 10)).AddDays(1)
                strTimeRange = strAmpSign & "st=" & dtStartTime.ToString("yyyy-MM-dd") & strAmpSign & "et=" & dtEndTime.ToString("yyyy-MM-dd")
                strMagnitudeRange = strAmpSign & "nma=6" & strAmpSign & "xma=10"
                strMaxDepth = strAmpSign & "nde=0" & strAmpSign & "xde=900"
                strOrderBy = strAmpSign & "ob=mag-desc"
                strPreferredListSize = strAmpSign & "li=500"
                strMinLatitude = strAmpSign & "nla="
                strMaxLatitude = strAmpSign & "xla="
                strMinLongitude = strAmpSign & "nlo="
                strMaxLongitude = strAmpSign & "xlo="
        End Select

        sb.Append(strTimeRange)
        sb.Append(strMagnitudeRange)
        sb.Append(strMaxDepth)
        sb.Append(strOrderBy)
        sb.Append(strPreferredListSize)

        ' The box is the centre plus or minus 4 degrees. For example, a centre latitude of -27.47
        ' gives -23.4700, which StripBackZeros trims to "-23.47" for maxlat, and -31.47 for
        ' minlat.
        sb.Append(strMaxLatitude & StripBackZeros((m_classMapAttribs.CentreLatitude + 4).ToString("0.0000", System.Globalization.CultureInfo.InvariantCulture)))
        sb.Append(strMinLatitude & StripBackZeros((m_classMapAttribs.CentreLatitude - 4).ToString("0.0000", System.Globalization.CultureInfo.InvariantCulture)))
        sb.Append(strMaxLongitude & StripBackZeros((m_classMapAttribs.CentreLongitude + 4).ToString("0.0000", System.Globalization.CultureInfo.InvariantCulture)))
        sb.Append(strMinLongitude & StripBackZeros((m_classMapAttribs.CentreLongitude - 4).ToString("0.0000", System.Globalization.CultureInfo.InvariantCulture)))

        ' Added for every mode before the mode-specific tail.
        sb.Append(strAmpSign & "pbl=1")  '--- PhysicalLocation

        ' Each branch closes the href quote and the anchor. Only the aftershock link opens in a
        ' new window.
        Select Case MapMode

            Case IRISMapMode.immAftershockMap
                ' The first quote closes the href value before the target attribute is added.
                sb.Append("""" & " target=""_blank"">This link shows the event and any aftershocks during the following month using the IRIS Earthquake Browser</a>")

            Case IRISMapMode.immEventList
                sb.Append(strAmpSign & "sbl=1") '--- StatusBarLinks - means the annotations show in the status bar
                sb.Append(strAmpSign & "title=IEB%20export%3A%20Up%20to%20100%20earthquakes%20(may%20show%20fewer%20events)&amp;")
                sb.Append(strAmpSign & "stitle=from%2020%20years%20before%20the%20event%20to%20the%20event%20date%2C%20with%20magnitude%20%20of%206%20or%20greater%2C%20with%20priority%20for%20most%20recent.")
                sb.Append(""">Mag 6+ events in region in the last 20 years ~500 miles radius of the event (Max 100) from IRIS</a><br />")
                sb.Append("(The current event may not appear for a few minutes or so after the time.)")

            Case IRISMapMode.immEventList3D
                sb.Append(strAmpSign & "sbl=1") '--- StatusBarLinks - means the annotations show in the status bar
                sb.Append(""">The above events in the IRIS Earthquake Browser 3D viewer</a>")

            Case IRISMapMode.immEventMap
                ' The link text is the literal token {Map}.
                sb.Append(""">{Map}</a>")

            Case IRISMapMode.immBlockMap
                sb.Append(""">Location in IRIS Earthquake Browser</a>") '--- should add strat/string type for block map

        End Select

        Return sb.ToString

    End Function

    ''' <summary>
    ''' Drops trailing zeros after the decimal point that Format leaves, so "-27.4700" becomes
    ''' "-27.47". Text without a "." is returned unchanged.
    ''' </summary>
    Private Function StripBackZeros(ByVal TextIn As String) As String
        ' Tracing "10.5000": the first pass drops one zero to give "10.500". The next pass sees a
        ' zero before the last zero and gives "10.50". The last pass sees "5" before the final
        ' zero, drops that zero to give "10.5", and stops.
        Dim strTextToReturn As String = ""
        Dim bFirstRound As Boolean = True

        strTextToReturn = TextIn
        If TextIn.Contains(".") = True Then
            ' The first pass always removes one trailing zero. Later passes remove zeros one at a
            ' time while another zero precedes the last character.
            While strTextToReturn.Substring(strTextToReturn.Length - 1, 1) = "0"
                If bFirstRound Then
                    strTextToReturn = strTextToReturn.Substring(0, strTextToReturn.Length - 1)
                    bFirstRound = False

                Else
                    ' When the character before the last zero is not a zero, the else-if drops
                    ' that final zero and then the loop ends.
                    If strTextToReturn.Substring(strTextToReturn.Length - 2, 1) = "0" Then
                        strTextToReturn = strTextToReturn.Substring(0, strTextToReturn.Length - 1)

                    ElseIf strTextToReturn.Substring(strTextToReturn.Length - 1, 1) = "0" Then
                        strTextToReturn = strTextToReturn.Substring(0, strTextToReturn.Length - 1)
                        Exit While

                    Else
                        Exit While

                    End If

                End If

            End While

        End If

        Return strTextToReturn

    End Function

End Class
