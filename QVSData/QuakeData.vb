Option Strict On
Option Explicit On

Imports QVSConfig.Config
Imports QVSConfig.Config.BuildConfig
Imports QVSInformation.Info

''' <summary>
''' Holds a set of pre-defined microformat tags and their descriptions.
''' </summary>
Public Class MF
    ''' <summary>
    ''' the number of deaths to the nearest integer (comma separators not allowed)
    ''' </summary>
    Public Const mfDeaths As String = "{DEATHS}"
    ''' <summary>
    ''' [BSL] The depth of the event hypocentre from the surface to the nearest tenth of a kilometre (eg 10.0).
    ''' </summary>
    Public Const mfDepth As String = "{DEPTH}"
    ''' <summary>
    ''' the number of displaced people to the nearest integer (the use of commas are not permitted)
    ''' </summary>
    Public Const mfDisplaced As String = "{DISPLACED}"
    ''' <summary>
    ''' the estimated total cost to the nearest integer (comma separators not allowed)
    ''' </summary>
    Public Const mfEconCost As String = "{ECONCOST}"
    ''' <summary>
    ''' The event date and time tags, one per part, plus combined date, time and date-time
    ''' forms.
    ''' </summary>
    Public Const mfEventDate As String = "{EVDATE}"
    Public Const mfEventDateTime As String = "{EVDATETIME}"
    Public Const mfEventDay As String = "{EVDAY}"
    Public Const mfEventHour As String = "{EVHOUR}"
    Public Const mfEventID As String = "{EQID}"
    Public Const mfEventMinute As String = "{EVMIN}"
    Public Const mfEventMonth As String = "{EVMONTH}"
    Public Const mfEventSeconds As String = "{EVSECS}"
    Public Const mfEventTime As String = "{EVTIME}"
    Public Const mfEventYear As String = "{EVYEAR}"

    ''' <summary>
    ''' [BSL] The Felt Earthquake boolean flag (encoded as Y or N). 
    ''' Y = Earthquake event is felt.
    ''' N = Earthquake event is not felt. (default)
    ''' </summary>
    Public Const mfFelt As String = "{FELT}"
    ''' <summary>
    ''' For the mapping system and also publication in catalogs (eg BSL) this is a code (an optional 0 is then a letter). 
    ''' For quakeDIGITAL the field is the final 0 or 1 only.
    ''' </summary>
    Public Const mfStatus As String = "{STATUS}"
    Public Const mfIconField As String = "{ICONFIELD}"
    Public Const mfInfoFlag As String = "{INFO}"
    ''' <summary>
    ''' the number of injured people to the nearest integer (the use of commas is not permitted)
    ''' </summary>
    Public Const mfInjured As String = "{INJURED}"
    ''' <summary>
    ''' Position, magnitude and free-text tags. Each value is the exact literal, braces
    ''' included, that a template must contain.
    ''' </summary>
    Public Const mfLatitude As String = "{LAT}"
    Public Const mfLongitude As String = "{LON}"
    ''' <summary>
    ''' Magnitude slots 1 to 5 each have the same six tags: energy, revised flag, source,
    ''' stations, type and version. Keep the groups parallel when adding fields.
    ''' </summary>
    Public Const mfMag1Energy As String = "{M1ENER}"
    Public Const mfMag1RevisedFlag As String = "{M1REV}"
    Public Const mfMag1Source As String = "{M1SRC}"
    Public Const mfMag1Stations As String = "{M1STNS}"
    Public Const mfMag1Type As String = "{M1TYPE}"
    Public Const mfMag1Version As String = "{M1VER}"
    Public Const mfMag2Energy As String = "{M2ENER}"
    Public Const mfMag2RevisedFlag As String = "{M2REV}"
    Public Const mfMag2Source As String = "{M2SRC}"
    Public Const mfMag2Stations As String = "{M2STNS}"
    Public Const mfMag2Type As String = "{M2TYPE}"
    Public Const mfMag2Version As String = "{M2VER}"
    Public Const mfMag3Energy As String = "{M3ENER}"
    Public Const mfMag3RevisedFlag As String = "{M3REV}"
    Public Const mfMag3Source As String = "{M3SRC}"
    Public Const mfMag3Stations As String = "{M3STNS}"
    Public Const mfMag3Type As String = "{M3TYPE}"
    Public Const mfMag3Version As String = "{M3VER}"
    Public Const mfMag4Energy As String = "{M4ENER}"
    Public Const mfMag4RevisedFlag As String = "{M4REV}"
    Public Const mfMag4Source As String = "{M4SRC}"
    Public Const mfMag4Stations As String = "{M4STNS}"
    Public Const mfMag4Type As String = "{M4TYPE}"
    Public Const mfMag4Version As String = "{M4VER}"
    Public Const mfMag5Energy As String = "{M5ENER}"
    Public Const mfMag5RevisedFlag As String = "{M5REV}"
    Public Const mfMag5Source As String = "{M5SRC}"
    Public Const mfMag5Stations As String = "{M5STNS}"
    Public Const mfMag5Type As String = "{M5TYPE}"
    Public Const mfMag5Version As String = "{M5VER}"
    ''' <summary>
    ''' One headline magnitude tag for each of the numbered slots 1 to 5 above.
    ''' </summary>
    Public Const mfMagnitude1 As String = "{MAG1}"
    Public Const mfMagnitude2 As String = "{MAG2}"
    Public Const mfMagnitude3 As String = "{MAG3}"
    Public Const mfMagnitude4 As String = "{MAG4}"
    Public Const mfMagnitude5 As String = "{MAG5}"
    Public Const mfOtherInfo1 As String = "{OTHERINFO1}"
    Public Const mfOtherInfo2 As String = "{OTHERINFO2}"
    ''' <summary>
    ''' the approximate location name as a place name or a distance and direction away from the named town or feature (eg 80km NNE of Cwmbran)
    ''' </summary>
    Public Const mfPlace As String = "{PLACE}"
End Class
''' <summary>
''' Map icon style: icon file, optional scale, hotspot position, highlight flag and a write-once
''' ID used as its collection key.
''' </summary>
Friend Class Style

#Region "Fields"

    Private m_bIsHighlightStyle As Boolean
    Private m_bUseIconScale As Boolean
    Private m_ndecIconScale As Decimal
    Private m_ndecHotX As Decimal
    Private m_ndecHotY As Decimal
    Private m_strIconFile As String
    Private m_strID As String

#End Region

#Region "Constructors"

    ''' <summary>
    ''' The hotspot defaults to 0.5 on each axis and the scale to 1. The ID starts empty but the
    ''' write-once flag is not yet set, so the first real ID still takes effect.
    ''' </summary>
    Public Sub New()
        m_bIsHighlightStyle = False
        m_bUseIconScale = False
        m_ndecIconScale = 1
        m_ndecHotX = 0.5D
        m_ndecHotY = 0.5D
        m_strIconFile = ""
        m_strID = ""
    End Sub

#End Region

#Region "Properties"

    Friend Property HotspotX() As Decimal
        Get
            Return (m_ndecHotX)
        End Get
        Set(ByVal value As Decimal)
            m_ndecHotX = value
        End Set
    End Property

    Friend Property HotspotY() As Decimal
        Get
            Return (m_ndecHotY)
        End Get
        Set(ByVal value As Decimal)
            m_ndecHotY = value
        End Set
    End Property

    Friend Property IconFile() As String
        Get
            Return (m_strIconFile)
        End Get
        Set(ByVal value As String)
            m_strIconFile = value
        End Set
    End Property

    Friend Property IconScale() As Decimal
        Get
            Return (m_ndecIconScale)
        End Get
        Set(ByVal value As Decimal)
            ' A zero scale is stored as 1, so IconScale is never zero. Negative and other
            ' values are kept as given.
            If value = 0 Then
                value = 1
            End If
            m_ndecIconScale = value
        End Set
    End Property

    Friend Property IsHighlightStyle() As Boolean
        Get
            Return (m_bIsHighlightStyle)
        End Get
        Set(ByVal value As Boolean)
            m_bIsHighlightStyle = value
        End Set
    End Property

    Friend Property UseIconScales() As Boolean
        Get
            Return (m_bUseIconScale)
        End Get
        Set(ByVal value As Boolean)
            m_bUseIconScale = value
        End Set
    End Property

#End Region

#Region "WRITE-ONCE Properties"

    Friend Property ID() As String
        Get

            Return m_strID

        End Get
        Set(ByVal value As String)
            ' The Static flag lives per object, so each Style accepts its ID exactly once. The
            ' first assignment wins, even an empty string, and later assignments are silently
            ' ignored. The constructor writes the field directly and does not set the flag.
            Static bIDSet As Boolean
            If Not bIDSet Then
                bIDSet = True
                m_strID = value
            End If
        End Set
    End Property

#End Region

End Class

''' <summary>
''' Pairs two Style objects under one write-once ID that serves as its key in StyleMaps.
''' </summary>
Friend Class StyleMap

#Region "Fields"

    Private m_classHStyle As Style
    Private m_classNStyle As Style
    Private m_strID As String

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Both inner Style objects are created here, so the style accessors never return Nothing.
    ''' Their own IDs are still unassigned and each can be set once.
    ''' </summary>
    Public Sub New()
        m_strID = ""
        m_classHStyle = New Style
        m_classNStyle = New Style
    End Sub

#End Region

#Region "Methods"

    Public Function HighlightStyle() As Style

        Return (m_classNStyle)

    End Function

    Public Function NormalStyle() As Style

        Return (m_classHStyle)

    End Function

#End Region

#Region "WRITE-ONCE Properties"

    Public Property ID() As String
        Get

            Return (m_strID)

        End Get
        Set(ByVal value As String)
            ' The Static flag lives per object, so each StyleMap accepts its ID exactly once.
            ' The first assignment wins and later ones are dropped without error. The
            ' constructor's empty string does not count as the one assignment.
            Static bIDSet As Boolean
            If Not bIDSet Then
                bIDSet = True
                m_strID = value
            End If
        End Set
    End Property

#End Region

End Class

''' <summary>
''' Keyed, 1-based collection of StyleMap objects. The key is the StyleMap ID, and lookups fail
''' soft by returning Nothing.
''' </summary>
Friend Class StyleMaps
    Implements IEnumerable

#Region "Fields"

    Private colRecords As New Collection

#End Region

#Region "Methods"

    ''' <summary>
    ''' Adds a new StyleMap record.
    ''' </summary>
    ''' <param name="StyleMapID">The StyleMap ID</param>
    Public Sub Add(ByVal StyleMapID As String)

        Dim classStyle As New StyleMap

        ' Collection.Add throws when the key already exists, and this handler swallows that.
        ' The first StyleMap with a given ID stays and the new one is discarded, with no
        ' signal to the caller. Keys in a VB Collection are compared without regard to case,
        ' so "Quake" and "QUAKE" collide.
        On Error Resume Next

        'Save the details
        With classStyle
            ' The object is new, so this first assignment always takes effect and .ID equals
            ' StyleMapID when used as the key.
            .ID = StyleMapID
            colRecords.Add(classStyle, .ID)
        End With

    End Sub

    ''' <summary>
    ''' Collection.Count is an Integer and is widened to Long here, so the value is never above
    ''' Integer.MaxValue.
    ''' </summary>
    Public Function Count() As Long

        Count = colRecords.Count

    End Function

    Public Sub Delete(ByVal Index As Object)

        Dim intIndex As Integer
        Dim strStyleID As String

        strStyleID = ""
        intIndex = 0

        ' Delete has no error handling. An unknown key or a position outside 1..Count throws
        ' to the caller. Nothing is not a String, so it reaches CInt as 0 and Remove(0)
        ' throws.
        If TypeOf (Index) Is String Then

            strStyleID = CStr(Index)
            '... delete the record by key
            colRecords.Remove(strStyleID)

        Else

            ' CInt rounds half to even, so an Index of 2.5 removes item 2. A non-numeric
            ' object throws InvalidCastException.
            intIndex = CInt(Index)
            '... delete the record by position
            colRecords.Remove(intIndex)

        End If

    End Sub

    Default Public ReadOnly Property Item(ByVal Index As Object) As StyleMap
        Get


            'Returns a single record

            Dim intIndex As Integer
            Dim s As StyleMap
            Dim strStyleID As String

            strStyleID = ""
            intIndex = 0

            ' Every failure is caught and returned as Nothing: an unknown key, a position
            ' outside 1..Count, a non-numeric index or an item of another type. Callers must
            ' test for Nothing rather than catch.
            Try
                If TypeOf (Index) Is String Then

                    strStyleID = CStr(Index)
                    '... return the record by key
                    s = TryCast(colRecords.Item(strStyleID), StyleMap)
                    Return (s)

                Else

                    ' VB Collection positions are 1-based. A non-string index goes through
                    ' CInt, which rounds half to even, so 2.5 selects item 2 and 3.5 selects
                    ' item 4.
                    intIndex = CInt(Index)
                    '... return the record by index
                    s = TryCast(colRecords.Item(intIndex), StyleMap)
                    Return (s)

                End If

            Catch ex As Exception

                Return (Nothing)

            End Try

        End Get
    End Property

    Public Sub Clear()

        Dim lngLoop As Integer

        On Error Resume Next

        lngLoop = 0

        '... remove each record from the collection (backwards)
        If colRecords.Count > 0 Then
            ' Removing from the last position down means the positions still to be removed
            ' never shift. With Count = 3, the loop removes 3, then 2, then 1.
            lngLoop = colRecords.Count
            While (lngLoop >= 1)

                colRecords.Remove(lngLoop)
                lngLoop -= 1

            End While
        End If

    End Sub

    ''' <summary>
    ''' Enumerates the stored StyleMap objects as Object in insertion order, so callers must
    ''' cast each item.
    ''' </summary>
    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator

        Return (colRecords.GetEnumerator)

    End Function

#End Region

End Class

''' <summary>
''' Keyed, 1-based collection of Style objects. The key is the Style ID, and lookups fail soft
''' by returning Nothing.
''' </summary>
Friend Class Styles
    Implements IEnumerable

#Region "Fields"

    Private colRecords As New Collection

#End Region

#Region "Methods"

    Friend Sub Add(ByVal StyleID As String, ByVal HighlightStyle As Boolean)

        'Adds a new Styles record

        Dim classStyle As New Style

        ' A duplicate key is swallowed here, so the earlier Style is kept and the new one,
        ' with its highlight flag, is lost without notice. Key comparison ignores case.
        On Error Resume Next

        'Save the details
        With classStyle
            ' The object is new, so this first assignment always sets the ID that becomes the
            ' collection key.
            .ID = StyleID
            ' The flag is set before insertion, so the stored Style already carries it when it
            ' becomes visible in the collection.
            .IsHighlightStyle = HighlightStyle
            colRecords.Add(classStyle, .ID)
        End With

    End Sub

    Friend Function Count() As Long

        Count = colRecords.Count

    End Function

    Friend Sub Delete(ByVal Index As Object)

        Dim intIndex As Integer
        Dim strStyleID As String

        strStyleID = ""
        intIndex = 0

        ' An unknown key or an out-of-range position throws to the caller. Nothing converts to
        ' position 0, which Remove rejects.
        If TypeOf (Index) Is String Then

            strStyleID = CStr(Index)
            '... delete the record by key
            colRecords.Remove(strStyleID)

        Else

            ' CInt rounds half to even, so 2.5 removes item 2. Non-numeric objects throw
            ' InvalidCastException.
            intIndex = CInt(Index)
            '... delete the record by position
            colRecords.Remove(intIndex)

        End If

    End Sub

    Default Friend ReadOnly Property Item(ByVal Index As Object) As Style
        Get
            'Returns a single record
            Dim intIndex As Integer
            Dim s As Style
            Dim strStyleID As String

            strStyleID = ""
            intIndex = 0

            ' Every failure is caught and returned as Nothing: an unknown key, a position
            ' outside 1..Count, a non-numeric index or an item of another type. Callers must
            ' test for Nothing rather than catch.
            Try
                If TypeOf (Index) Is String Then

                    strStyleID = CStr(Index)
                    '... return the record by key
                    s = TryCast(colRecords.Item(strStyleID), Style)
                    Return (s)

                Else

                    ' Positions are 1-based, and CInt rounds half to even, so 2.5 gives item 2
                    ' and 3.5 gives item 4.
                    intIndex = CInt(Index)
                    '... return the record by index
                    s = TryCast(colRecords.Item(intIndex), Style)
                    Return (s)

                End If

            Catch ex As Exception

                Return (Nothing)

            End Try

        End Get
    End Property

    Friend Sub Clear()

        Dim lngLoop As Integer

        On Error Resume Next

        lngLoop = 0

        '... remove each record from the collection (backwards)
        If colRecords.Count > 0 Then
            ' Working from Count down to 1 keeps each remaining position valid as items are
            ' removed. With three items, the order is 3, 2, 1.
            lngLoop = colRecords.Count
            While (lngLoop >= 1)

                colRecords.Remove(lngLoop)
                lngLoop -= 1

            End While
        End If

    End Sub

    ''' <summary>
    ''' Enumerates the stored Style objects as Object in insertion order, so callers must cast
    ''' each item.
    ''' </summary>
    Friend Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator

        Return (colRecords.GetEnumerator)

    End Function

#End Region

End Class

''' <summary>
''' One earthquake event record. Every setter stores its value as given, with no range check,
''' rounding or conversion.
''' </summary>
Public Class QuakeEventData

#Region "Fields"

    Private m_bAutoID As Integer
    Private m_bFeltFlag As Boolean
    Private m_bHasAlternatives As Boolean
    Private m_bRevised As Boolean
    Private m_dteDateTime As Date
    Private m_dteEventDate As Date
    Private m_intAutoID As Integer
    Private m_intNumOfStations As Integer
    Private m_intSeismicArea As Integer
    Private m_intSeismicRegion As Integer
    Private m_intSeismicSubArea As Integer
    Private m_ndecDepth As Decimal
    Private m_ndecEnergy As Decimal
    Private m_ndecEnergyMw As Decimal
    Private m_ndecLatitude As Decimal
    Private m_ndecLongitude As Decimal
    Private m_ndecMagMw As Decimal
    Private m_ndecMagnitude As Decimal
    ''' <summary>
    ''' NumOfStations is backed by this Short, so station counts are limited to -32768..32767.
    ''' </summary>
    Private m_NumOS As Short
    Private m_strDate As String
    Private m_strDateTime As String
    Private m_strEventID As String
    Private m_strLocation As String
    Private m_strMagType As String
    Private m_strNetwork As String
    Private m_strNetworkSource As String
    Private m_strQuakeStatus As String
    Private m_strSeismicLocality As String
    Private m_strUniqueID As String
    Private m_strVersion As String

#End Region

#Region "Constructors"

    ''' <summary>
    ''' EventDate is not assigned here, so it keeps the default Date value until it is set. All
    ''' numbers start at 0 and all strings at "", never Nothing.
    ''' </summary>
    Public Sub New()
        m_bAutoID = 0
        m_bFeltFlag = False
        m_bHasAlternatives = False
        m_bRevised = False
        m_intAutoID = 0
        m_intNumOfStations = 0
        m_intSeismicArea = 0
        m_intSeismicRegion = 0
        m_intSeismicSubArea = 0
        m_ndecDepth = 0
        m_ndecEnergy = 0
        m_ndecEnergyMw = 0
        m_ndecLatitude = 0
        m_ndecLongitude = 0
        m_ndecMagMw = 0
        m_ndecMagnitude = 0
        m_NumOS = 0
        m_strDate = ""
        m_strDateTime = ""
        m_strEventID = ""
        m_strLocation = ""
        m_strMagType = ""
        m_strNetwork = ""
        m_strNetworkSource = ""
        m_strQuakeStatus = ""
        m_strSeismicLocality = ""
        m_strUniqueID = ""
        m_strVersion = ""
    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Gets/Sets the [BSL] The depth of the event hypocentre from the surface to the nearest tenth of a kilometre (eg 10.0)
    ''' </summary>
    ''' <value>The event depth.</value>
    ''' <returns>The event depth.</returns>
    Public Property Depth() As Decimal
        Get
            Return m_ndecDepth

        End Get
        Set(ByVal value As Decimal)
            ' The value is stored as given. No rounding to a tenth of a kilometre happens
            ' here.
            m_ndecDepth = value
        End Set
    End Property

    ''' <summary>
    ''' Gets/Sets the event date.
    ''' </summary>
    ''' <value>The event date.</value>
    ''' <returns>The event date.</returns>
    Public Property EventDate() As Date
        Get
            ' EventDate and EventDateAsString are separate fields. Setting one never updates
            ' the other, so callers must keep them consistent.
            Return m_dteEventDate
        End Get
        Set(ByVal value As Date)
            m_dteEventDate = value
        End Set
    End Property

    ''' <summary>
    ''' Gets/Sets the event date as a string.
    ''' </summary>
    ''' <value>The event date as a string.</value>
    ''' <returns>The event date as a string.</returns>
    Public Property EventDateAsString() As String
        Get
            Return m_strDate
        End Get
        Set(ByVal value As String)
            m_strDate = value
        End Set
    End Property

    ''' <summary>
    ''' Gets/Sets the 12-character unique event ID.
    ''' </summary>
    ''' <value>The 12-character unique event ID.</value>
    ''' <returns>The 12-character unique event ID.</returns>
    Public Property EventID() As String
        Get
            Return m_strEventID
        End Get
        Set(ByVal value As String)
            m_strEventID = value
        End Set
    End Property

    ''' <summary>
    ''' Gets/Sets the the approximate location name as a place name or a distance and direction away from the named town or feature (eg 80km NNE of Cwmbran)
    ''' </summary>
    ''' <value>The the approximate location name .</value>
    ''' <returns>The the approximate location name .</returns>
    Public Property Location() As String
        Get
            Return m_strLocation
        End Get
        Set(ByVal value As String)
            m_strLocation = value
        End Set
    End Property

    ''' <summary>
    ''' Gets/Sets [BSL] The Latitude to the nearest hundredth of a degree (Not seconds or minutes). Negative values are South of the equator. The number is the last 5 or 6 characters of the full latitude, (including the negative state).
    ''' </summary>
    ''' <value>The Latitude .</value>
    ''' <returns>The Latitude .</returns>
    Public Property Latitude() As Decimal
        Get
            Return m_ndecLatitude
        End Get
        Set(ByVal value As Decimal)
            ' The value is stored unrounded and unchecked. Nothing here limits it to -90..90.
            m_ndecLatitude = value
        End Set
    End Property

    ''' <summary>
    ''' Gets/Sets the [BSL] The Longitude to the nearest hundredth of a degree (Not seconds or minutes). Negative values are West of the establish. The number is the last 5 to 7 characters of the full longitude (including the negative state). 002West = -2.00, 0002 East = 2.00.
    ''' </summary>
    ''' <value>The Longitude .</value>
    ''' <returns>The Longitude .</returns>
    Public Property Longitude() As Decimal
        Get
            Return m_ndecLongitude
        End Get
        Set(ByVal value As Decimal)
            ' The value is stored unrounded and unchecked. Nothing here limits it to
            ' -180..180.
            m_ndecLongitude = value
        End Set
    End Property

    ''' <summary>
    ''' Gets/Sets  =nnn.n value selected from the BSL catalog in order of MfW, WS, mb, MfD, Ms, MfL, Mi or the best available magnitude (0.0 if no magnitude is reported).
    ''' </summary>
    ''' <value>The value selected from the BSL catalog in order of MfW, WS, mb, MfD, Ms, MfL, Mi or the best available magnitude. </value>
    ''' <returns>The value selected from the BSL catalog in order of MfW, WS, mb, MfD, Ms, MfL, Mi or the best available magnitude. </returns>
    Public Property Magnitude() As Decimal
        Get
            Return m_ndecMagnitude
        End Get
        Set(ByVal value As Decimal)
            ' A value of 0 is the only marker for "no magnitude". Nothing stops a real 0.0
            ' from being stored and read as absent.
            m_ndecMagnitude = value
        End Set
    End Property

    ''' <summary>
    ''' Gets/Sets [BSL] MfW value or 0.0
    ''' </summary>
    ''' <value>The MfW value or 0.0.</value>
    ''' <returns>The MfW value or 0.0.</returns>
    Public Property MagMw() As Decimal
        Get
            Return m_ndecMagMw
        End Get
        Set(ByVal value As Decimal)
            m_ndecMagMw = value
        End Set
    End Property

    ''' <summary>
    ''' Gets/Sets  the magnitude type, eg M L or m b or M w  etc (0.0 if no magnitude).
    ''' </summary>
    ''' <value>The magnitude type,  </value>
    ''' <returns>The magnitude type,  </returns>
    Public Property MagType() As String
        Get
            Return m_strMagType
        End Get
        Set(ByVal value As String)
            m_strMagType = value
        End Set
    End Property

    ''' <summary>
    ''' Gets/Sets the quake energy (optional).
    ''' </summary>
    ''' <value>The quake energy.</value>
    ''' <returns>The quake energy.</returns>
    Public Property Energy() As Decimal
        Get
            Return m_ndecEnergy

        End Get
        Set(ByVal value As Decimal)
            m_ndecEnergy = value
        End Set
    End Property

    ''' <summary>
    ''' Gets/Sets the quake energy based on Mw (optional).
    ''' </summary>
    ''' <value>The quake energy based on Mw.</value>
    ''' <returns>The quake energy based on Mw.</returns>
    Public Property EnergyMw() As Decimal
        Get
            Return m_ndecEnergyMw

        End Get
        Set(ByVal value As Decimal)
            m_ndecEnergyMw = value
        End Set
    End Property

    ''' <summary>
    ''' Gets/Sets the [BSL] 3 number code of the source network(s) reporting the magnitude. Multiple codes are seperated by spaces. The 13 standard source network codes are listed in CDE.
    ''' </summary>
    ''' <value>The source network(s) reporting the magnitude.</value>
    ''' <returns>The source network(s) reporting the magnitude.</returns>
    Public Property NetworkSource() As String
        Get
            Return m_strNetworkSource
        End Get
        Set(ByVal value As String)
            m_strNetworkSource = value
        End Set
    End Property

    ''' <summary>
    ''' Gets/Sets the [BSL] The number of stations that observed the earthquake. Currently, this does not include P wave first motion.
    ''' </summary>
    ''' <value>The number of stations that observed the earthquake.</value>
    ''' <returns>The number of stations that observed the earthquake.</returns>
    Public Property NumOfStations() As Short
        Get
            ' The value comes from m_NumOS, a Short. A caller converting a larger Integer with
            ' CShort gets an OverflowException before this setter runs.
            Return m_NumOS
        End Get
        Set(ByVal value As Short)
            m_NumOS = value
        End Set
    End Property

    ''' <summary>
    ''' Gets/Sets the  quake revision (true if set).
    ''' </summary>
    ''' <value>The quake revision.</value>
    ''' <returns>The quake revision.</returns>
    Public Property Revised() As Boolean
        Get
            Return m_bRevised
        End Get
        Set(ByVal value As Boolean)
            m_bRevised = value
        End Set
    End Property

#End Region

#Region "IO Properties"

    ''' <summary>
    ''' Gets/Sets a value indicating whether the quake has been marked as having alternatives.
    ''' </summary>
    ''' <value>If true, the quake has been marked as having alternatives.</value>
    ''' <returns>If true, the quake has been marked as having alternatives.</returns>
    Friend Property HasAlternatives() As Boolean
        Get
            Return m_bHasAlternatives

        End Get
        Set(ByVal value As Boolean)

            m_bHasAlternatives = value
        End Set
    End Property

#End Region

#Region "BSL-Hub based Properties"

    ''' <summary>
    ''' Gets/Sets the AutoID field -- generated by the BSL system.
    ''' </summary>
    ''' <value>The AutoID.</value>
    ''' <returns>The AutoID.</returns>
    Friend Property AutoID() As Integer
        Get
            ' The value is stored in m_intAutoID, and this property is the only member that
            ' reads or writes it.
            Return m_intAutoID
        End Get
        Set(ByVal value As Integer)

            m_intAutoID = value

        End Set
    End Property

    ''' <summary>
    ''' Gets/Sets the version number.
    ''' </summary>
    ''' <value>The version number.</value>
    ''' <returns>The version number.</returns>
    Public Property VersionNumber() As String
        Get
            Return m_strVersion
        End Get
        Set(ByVal value As String)

            m_strVersion = value

        End Set
    End Property

#End Region

#Region "Special BGS Properties"

    ''' <summary>
    ''' Gets/Sets the BGS style seismic region.
    ''' </summary>
    ''' <value>The BGS style seismic region.</value>
    ''' <returns>The BGS style seismic region.</returns>
    Public Property SeismicRegion() As Integer
        Get
            Return (m_intSeismicRegion)

        End Get
        Set(ByVal value As Integer)
            m_intSeismicRegion = value
        End Set
    End Property

    ''' <summary>
    ''' Gets/Sets the BGS style seismic area.
    ''' </summary>
    ''' <value>The BGS style seismic area.</value>
    ''' <returns>The BGS style seismic area.</returns>
    Public Property SeismicArea() As Integer
        Get

            Return (m_intSeismicArea)

        End Get
        Set(ByVal value As Integer)
            m_intSeismicArea = value
        End Set
    End Property

    ''' <summary>
    ''' Gets/Sets the BGS style seismic sub-area.
    ''' </summary>
    ''' <value>The BGS style seismic sub-area.</value>
    ''' <returns>The BGS style seismic sub-area.</returns>
    Public Property SeismicSubArea() As Integer
        Get
            Return (m_intSeismicSubArea)

        End Get
        Set(ByVal value As Integer)
            m_intSeismicSubArea = value
        End Set
    End Property

    ''' <summary>
    ''' Gets/Sets the basic English location of the quake.
    ''' </summary>
    ''' <value>The basic English location.</value>
    ''' <returns>The basic English location.</returns>
    Public Property SeismicLocality() As String
        Get

            Return (m_strSeismicLocality)

        End Get
        Set(ByVal value As String)
            m_strSeismicLocality = value
        End Set
    End Property

#End Region

End Class
Class QuakeLiteInformation

End Class
