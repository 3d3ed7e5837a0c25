' Holds the in-memory earthquake records of a data job. EQJob owns one EQEvents collection,
' reached through Quakes, along with the job's file names, seek strings and parse flags. EQEvents
' keeps EQEvent objects in a 1-based Visual Basic Collection keyed by the upper-cased network code
' plus event code. Each EQEvent carries an OriginalData and an AmendedData object together with
' its review and processing flags. Records are added through EQEvents.Add, looked up through the
' default Item property, and filtered by ranges with ContainsLatLon. ResetEQJob clears the job,
' its collection and its once-only ID so the same EQJob can run again.
Imports System.Collections.Generic

''' <summary>
''' One earthquake record: identity fields set by EQEvents.Add, review and processing flags, and
''' data objects created with the event. Original() returns the same OriginalData object on every
''' call, so changes made through it persist in the event.
''' </summary>
Public Class EQEvent
    Private m_intIndex As Integer = 0
    Private m_strEventID As String = ""
    Private m_strNetCode As String = ""
    Private m_bAmended As Boolean = False
    Private m_bIsNew As Boolean = False
    Private m_bWasProcessed As Boolean = False
    Private m_bRequiresReview As Boolean
    Private m_strReviewReason As String = ""
    Private m_bIsRevision As Boolean = False
    Private m_bDumped As Boolean = False
    ''' <summary>
    ''' Candidate matches held as one string joined with @; see PossibleMatches.
    ''' </summary>
    Private m_strPossibleMatches As String = ""
    Private m_strID As String = ""

    Private classOriginal As New OriginalData
    Private classAmended As New AmendedData

    Public Function Original() As OriginalData
        Return classOriginal
    End Function

    Public Function Amended() As AmendedData
        Return classAmended
    End Function

    ''' <summary>
    ''' Empties the match list and the review reason together; RequiresReview is not changed, so
    ''' reset it separately if needed.
    ''' </summary>
    Public Sub ClearPossibles()
        m_strPossibleMatches = ""
        m_strReviewReason = ""
    End Sub

    ''' <summary>
    ''' Setting appends rather than replaces: assigning A then B gives A@B. The separator is added
    ''' only when the current text is not blank; use ClearPossibles to start over.
    ''' </summary>
    Public Property PossibleMatches() As String
        Get
            Return m_strPossibleMatches
        End Get
        Set(ByVal value As String)
            If m_strPossibleMatches.Trim() > "" Then
                m_strPossibleMatches += "@"
            End If
            m_strPossibleMatches += value
        End Set
    End Property

    Public Property DumpedAsAlternate() As Boolean
        Get
            Return m_bDumped
        End Get
        Set(ByVal Value As Boolean)
            m_bDumped = Value
        End Set
    End Property

    Public Property RequiresReview() As Boolean
        Get
            Return m_bRequiresReview
        End Get
        Set(ByVal Value As Boolean)
            m_bRequiresReview = Value
        End Set
    End Property

    Public Property ReviewReason() As String
        Get
            Return m_strReviewReason
        End Get
        Set(ByVal Value As String)
            m_strReviewReason = Value
        End Set
    End Property

    Public Property IsRevision() As Boolean
        Get
            Return m_bIsRevision
        End Get
        Set(ByVal Value As Boolean)
            m_bIsRevision = Value
        End Set
    End Property

    Public Property IsAmended() As Boolean
        Get
            Return m_bAmended
        End Get
        Set(ByVal Value As Boolean)
            m_bAmended = Value
        End Set
    End Property

    Public Property IsNew() As Boolean
        Get
            Return m_bIsNew
        End Get
        Set(ByVal Value As Boolean)
            m_bIsNew = Value
        End Set
    End Property

    Public Property WasProcessed() As Boolean
        Get
            Return m_bWasProcessed
        End Get
        Set(ByVal Value As Boolean)
            m_bWasProcessed = Value
        End Set
    End Property

    Public Property IndexNumber() As Integer
        Get
            Return m_intIndex
        End Get
        Set(ByVal Value As Integer)
            m_intIndex = Value
        End Set
    End Property

    Public Property EventID() As String
        Get
            Return m_strEventID
        End Get
        Set(ByVal Value As String)
            m_strEventID = Value
        End Set
    End Property

    Public Property NetworkCode() As String
        Get
            Return m_strNetCode
        End Get
        Set(ByVal Value As String)
            m_strNetCode = Value
        End Set
    End Property

    ''' <summary>
    ''' Write-once per object: a Static local in an instance property belongs to that EQEvent. The
    ''' first assignment sticks and later ones are ignored without error. EQEvents.Add sets it to
    ''' the collection key, which keeps key and ID in step.
    ''' </summary>
    Public Property ID() As String
        Get
            Return m_strID
        End Get
        Set(ByVal Value As String)
            Static blnIDSet As Boolean
            'The ID may be set once and once only.
            If Not blnIDSet Then
                blnIDSet = True
                m_strID = Value
            End If
        End Set
    End Property


End Class


''' <summary>
''' Keyed collection of EQEvent. Positions are 1-based and follow insertion order, and removing an
''' item shifts later positions down.
''' </summary>
Public Class EQEvents
    Implements IEnumerable

    ''' <summary>
    ''' Visual Basic Collection: keys must be unique and are compared ignoring case, and items come
    ''' back as Object, so Item casts them.
    ''' </summary>
    Private colRecords As New Collection
    Private m_strDefaultNetCode As String = ""

    ''' <summary>
    ''' Builds the key from the upper-cased network and event codes, so network us and event 123ab
    ''' give US123AB. EventID keeps the caller's case, and NetworkCode is stored lower-case.
    ''' </summary>
    Public Function Add(ByVal EventCode As String, NetworkCode As String) As String
        Dim oNewQuake As New EQEvent

        ' With errors resumed, a duplicate key makes Collection.Add fail silently: the existing
        ' event stays, the new one is dropped, and the key is returned as if it had been added.
        On Error Resume Next

        With oNewQuake
            ' Count plus one at the moment of adding, so after a deletion an event's IndexNumber
            ' need not match its current position.
            .IndexNumber = colRecords.Count + 1
            .ID = NetworkCode.ToUpper & EventCode.ToUpper
            .EventID = EventCode
            .NetworkCode = NetworkCode.ToLower
        End With
        colRecords.Add(oNewQuake, oNewQuake.ID)
        Return oNewQuake.ID

    End Function

    ''' <summary>
    ''' Can be changed only while the collection is empty; assignments made after the first event is
    ''' added are ignored.
    ''' </summary>
    Public Property SingleNetworkCode() As String
        Get
            Return m_strDefaultNetCode
        End Get
        Set(ByVal Value As String)
            If colRecords.Count = 0 Then
                m_strDefaultNetCode = Value
            End If
        End Set
    End Property

    Public Function Count() As Integer
        Return colRecords.Count
    End Function

    ''' <summary>
    ''' Scans every event and compares IDs ignoring case, so it expects the network plus event code.
    ''' QuakeExists matches the bare event code instead.
    ''' </summary>
    Public Function Contains(ByVal NetEventID As String) As Boolean
        Dim intX As Integer = 0
        Dim blnFound As Boolean = False

        For intX = 1 To colRecords.Count
            If Me.Item(intX).ID.ToLower = NetEventID.ToLower Then
                blnFound = True
                Exit For
            End If
        Next

        Return blnFound

    End Function

    ''' <summary>
    ''' Returns the IDs of events whose original latitude, longitude, date, magnitude and depth all
    ''' fall inside inclusive ranges. listParams must hold ten items in this order: latitude min and
    ''' max, longitude min and max, magnitude min and max, depth min and max, then start and end
    ''' date. A missing item or a value CDec or CDate cannot convert throws.
    ''' </summary>
    Public Function ContainsLatLon(ByVal listParams As List(Of Object)) As List(Of String)
        Dim intCount As Integer
        Dim listAffected As List(Of String)
        Dim dteE As Date
        Dim decDep2, decLon1, decLon2, decMag1, decMag2, decLat1, decLat2 As Decimal
        Dim dteS As Date
        Dim decDep1 As Decimal

        decLat1 = CDec(listParams.Item(0))
        decLat2 = CDec(listParams.Item(1))
        decLon1 = CDec(listParams.Item(2))
        decLon2 = CDec(listParams.Item(3))
        decMag1 = CDec(listParams.Item(4))
        decMag2 = CDec(listParams.Item(5))
        decDep1 = CDec(listParams.Item(6))
        decDep2 = CDec(listParams.Item(7))
        dteS = CDate(listParams.Item(8))
        dteE = CDate(listParams.Item(9))


        listAffected = New List(Of String)
        For intCount = 1 To colRecords.Count
            With Me.Item(intCount).Original
                ' And binds tighter than AndAlso, so each pair forms one range test and the five
                ' tests short-circuit in turn. Example: an event at -41.383, 174.799 with
                ' magnitude 4.2 and depth 19 matches the ranges -42 to -40, 174 to 175, 4 to 5 and
                ' 0 to 30 if its date lies between the two dates. A range given as 5 to 4 matches
                ' nothing.
                If .Latitude >= decLat1 And .Latitude <= decLat2 AndAlso
                        .Longitude >= decLon1 And .Longitude <= decLon2 AndAlso
                        .EventDate >= dteS And .EventDate <= dteE AndAlso
                        .Magnitude >= decMag1 And .Magnitude <= decMag2 AndAlso
                        .Depth >= decDep1 And .Depth <= decDep2 Then
                    listAffected.Add(Me.Item(intCount).ID)
                End If
            End With
        Next
        Return listAffected
    End Function


    ''' <summary>
    ''' A String removes by key; anything else is converted with CInt and removes by 1-based
    ''' position. With no error trap here, an unknown key or an out-of-range position makes the
    ''' Collection throw.
    ''' </summary>
    Public Sub Delete(ByVal Index As Object)
        Dim strName As String = ""
        Dim intIndex As Integer = 0
        If TypeOf Index Is String Then
            strName = CStr(Index)
            colRecords.Remove(strName)
        Else
            intIndex = CInt(Index)
            colRecords.Remove(intIndex)
        End If

    End Sub

    ''' <summary>
    ''' A String selects by key and any other value by 1-based position. A missing key, a bad
    ''' position or a failed conversion is caught and gives Nothing, so callers check for Nothing
    ''' rather than catch.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As EQEvent
        Get
            Dim strName As String = ""
            Dim intIndex As Integer = 0

            Try
                If TypeOf Index Is String Then
                    strName = CStr(Index)
                    Item = TryCast(colRecords(strName), EQEvent)
                Else
                    intIndex = CInt(Index)
                    Item = TryCast(colRecords(intIndex), EQEvent)
                End If
            Catch ex As Exception
                Item = Nothing
            End Try

        End Get
    End Property

    ''' <summary>
    ''' Removes from the last position down to 1, so each removal leaves the positions still to be
    ''' removed unchanged. Afterwards the count is 0, so SingleNetworkCode can be set again.
    ''' </summary>
    Public Sub Clear()
        Dim intIndex As Integer = 0

        On Error Resume Next

        If colRecords.Count > 0 Then
            intIndex = colRecords.Count
            While intIndex >= 1
                colRecords.Remove(intIndex)
                intIndex = intIndex - 1
            End While
        End If

    End Sub

    ''' <summary>
    ''' Matches on the bare event code only, ignoring case and network, scanning from the newest
    ''' position back; any exception, such as a Nothing QuakeID, gives False.
    ''' </summary>
    Public Function QuakeExists(QuakeID As String) As Boolean
        Dim intIndex As Integer = 0
        Dim bExists As Boolean = False
        Try
            If colRecords.Count > 0 Then
                intIndex = colRecords.Count
                While intIndex >= 1
                    If Me.Item(intIndex).EventID.ToLower = QuakeID.ToLower Then
                        bExists = True
                        Exit While
                    End If
                    intIndex = intIndex - 1
                End While
            End If
        Catch ex As Exception
            bExists = False
        End Try
        Return bExists
    End Function

    ''' <summary>
    ''' Hands out the Collection's own enumerator, so For Each yields the EQEvent objects in
    ''' position order, typed as Object.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return colRecords.GetEnumerator
    End Function

End Class

''' <summary>
''' State for one data job: file names, the EMSC file list and count flag, up to ten seek strings,
''' file dates, parse flags, a write-once ID and the EQEvents collection of its quakes.
''' </summary>
Public Class EQJob

    Private m_intIncoming As Integer = 0
    Private m_bProcessed As Boolean = False
    Private m_strStoreFilename As String = ""
    Private m_bEMSCExceeds As Boolean = False
    Private m_listEMSCFiles As New List(Of String)
    Private m_strStoreSecondFilename As String = ""
    ''' <summary>
    ''' Ten slots, 0 to 9, filled as a ring by SeekString, with m_intSeekCounter as the next slot to
    ''' write; they stay Nothing until first written or reset.
    ''' </summary>
    Private m_strSeek(9) As String
    Private m_intSeekCounter As Integer = 0
    Private m_strSeekString As String = ""
    Private m_strSeekString2 As String = ""
    Private m_strLatestFileDate As String = ""
    Private m_strEarliestFileDate As String = ""
    Private m_bFileParsedOK As Boolean = False
    Private m_bInitialised As Boolean = False
    Private m_strTerminatorString As String = ""
    Private m_strID As String = ""
    Private m_bIDSet As Boolean = False
    Private m_colQuakes As New QVSDataClass.EQEvents

    ''' <summary>
    ''' Clears the quake collection in place rather than replacing it, so an EQEvents reference
    ''' taken earlier from Quakes stays valid and is emptied too. It also unlocks ID and clears
    ''' Initialised.
    ''' </summary>
    Public Sub ResetEQJob()
        m_colQuakes.Clear()
        m_strID = ""
        m_bIDSet = False
        m_intIncoming = 0
        m_bProcessed = False
        m_strStoreFilename = ""
        m_bEMSCExceeds = False
        m_listEMSCFiles.Clear()
        m_strStoreSecondFilename = ""
        m_strSeek(0) = ""
        m_strSeek(1) = ""
        m_strSeek(2) = ""
        m_strSeek(3) = ""
        m_strSeek(4) = ""
        m_strSeek(5) = ""
        m_strSeek(6) = ""
        m_strSeek(7) = ""
        m_strSeek(8) = ""
        m_strSeek(9) = ""
        m_intSeekCounter = 0
        m_strSeekString = ""
        m_strSeekString2 = ""
        m_strLatestFileDate = ""
        m_strEarliestFileDate = ""
        m_strTerminatorString = ""
        m_bFileParsedOK = False
        m_bInitialised = False
    End Sub

    Public Function Quakes() As QVSDataClass.EQEvents
        Return m_colQuakes
    End Function

    Public Property IncomingRecords() As Integer
        Get
            Return m_intIncoming
        End Get
        Set(value As Integer)
            m_intIncoming = value
        End Set
    End Property

    Public Property ProcessedIncoming() As Boolean
        Get
            Return m_bProcessed
        End Get
        Set(value As Boolean)
            m_bProcessed = value
        End Set
    End Property

    Public Property FileParseSuccess() As Boolean
        Get
            Return m_bFileParsedOK
        End Get
        Set(value As Boolean)
            m_bFileParsedOK = value
        End Set
    End Property

    Public Property LatestFileDate() As String
        Get
            Return m_strLatestFileDate
        End Get
        Set(value As String)
            m_strLatestFileDate = value
        End Set
    End Property

    Public Property EarliestFileDate() As String
        Get
            Return m_strEarliestFileDate
        End Get
        Set(value As String)
            m_strEarliestFileDate = value
        End Set
    End Property

    ''' <summary>
    ''' Setting the name, even to a blank string, marks the job Initialised; only ResetEQJob clears
    ''' that flag.
    ''' </summary>
    Public Property StoreFileName() As String
        Get
            Return m_strStoreFilename
        End Get
        Set(value As String)
            m_strStoreFilename = value
            m_bInitialised = True
        End Set
    End Property

    Public Property EMSCCountExceeds1000() As Boolean
        Get
            Return m_bEMSCExceeds
        End Get
        Set(value As Boolean)
            m_bEMSCExceeds = value
        End Set
    End Property

    Public Function EMSCFileNames() As List(Of String)
        Return m_listEMSCFiles
    End Function

    ''' <summary>
    ''' Appends one name per assignment; EMSCFileNames returns the live list, so that list can also
    ''' be changed directly.
    ''' </summary>
    Public WriteOnly Property AddEMSCFileName() As String
        Set(value As String)
            m_listEMSCFiles.Add(value)
        End Set
    End Property

    Public Property SecondStoreFileName() As String
        Get
            Return m_strStoreSecondFilename
        End Get
        Set(value As String)
            m_strStoreSecondFilename = value
        End Set
    End Property

    ''' <summary>
    ''' Blank or whitespace values are ignored. The counter wraps from 10 back to 0, so the eleventh
    ''' value overwrites slot 0 and at most ten are kept.
    ''' </summary>
    Public WriteOnly Property SeekString() As String
        Set(value As String)
            If value.Trim > "" Then
                m_strSeek(m_intSeekCounter) = value
                m_intSeekCounter += 1
                If m_intSeekCounter > 9 Then
                    m_intSeekCounter = 0 'overwrite the first one
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Slot 9 fills only when the tenth value is stored, so a value there means the ring is full.
    ''' After 3 stores this returns 3; after 12 it returns 10, though the counter has wrapped to 2.
    ''' </summary>
    Public Function CountOfSeekStrings() As Integer
        If Not String.IsNullOrEmpty(m_strSeek(9)) Then Return 10
        Return m_intSeekCounter
    End Function

    ''' <summary>
    ''' IndexNumber is a slot from 0 to 9, not an order of arrival once the ring has wrapped; a
    ''' value outside that range throws IndexOutOfRangeException.
    ''' </summary>
    Public Function GetSeekString(ByVal IndexNumber As Integer) As String
        Return m_strSeek(IndexNumber)
    End Function

    Public Property TerminatorString() As String
        Get
            Return m_strTerminatorString
        End Get
        Set(value As String)
            m_strTerminatorString = value
        End Set
    End Property

    Public ReadOnly Property Initialised() As Boolean
        Get
            Return m_bInitialised
        End Get
    End Property

    Public Property ID() As String
        Get
            ID = m_strID
        End Get
        Set(Value As String)
            'The ID may be set once only until ResetEQJob is called.
            If Not m_bIDSet Then
                m_bIDSet = True
                m_strID = Value
            End If
        End Set
    End Property
End Class

''' <summary>
''' An event's values as first received from its source, reached through EQEvent.Original.
''' </summary>
Public Class OriginalData


    Private m_strVersion As String = ""
    Private m_strDateTime As String = ""
    ''' <summary>
    ''' Keeps the default Date until DateTimeIn is set, so EventDate returns the minimum date, and
    ''' ContainsLatLon compares against that value.
    ''' </summary>
    Private m_dteDateTime As Date
    Private m_ndecLatitude As Decimal = 0
    Private m_ndecLongitude As Decimal = 0
    Private m_ndecDepth As Decimal = 0
    Private m_ndecMagnitude As Decimal = 0
    Private m_ndecMagMw As Decimal = 0
    Private m_strMagType As String = ""
    Private m_intNumOfStations As Integer = 0
    Private m_strNetwork As String = ""
    Private m_strLocation As String = ""
    Private m_bRevised As Boolean = False
    Private m_bFeltFlag As Boolean = False
    Private m_strQuakeStatus As String = ""
    Private m_intAutoID As Integer = 0
    Private m_ndecEnergy As Decimal = 0
    Private m_ndecEnergyMw As Decimal = 0
    Private m_intSeismicRegion As Integer = 0
    Private m_intSeismicArea As Integer = 0
    Private m_intSeismicSubArea As Integer = 0
    Private m_strSeismicLocality As String = ""
    Private m_strUniqueID As String = ""


    Public Property AutoID() As Integer
        Get
            Return m_intAutoID
        End Get
        Set(Value As Integer)
            m_intAutoID = Value
        End Set
    End Property

    Public Property Version() As String
        Get
            Return m_strVersion
        End Get
        Set(ByVal Value As String)
            m_strVersion = Value
        End Set
    End Property


    ''' <summary>
    ''' Keeps the raw text for EventDateAsString and a parsed Date for EventDate. Text ending in Z
    ''' and containing T, such as an ISO 8601 UTC stamp, is parsed and then passed through
    ''' ToUniversalTime. Other text is parsed by CDate under the current culture with no conversion.
    ''' Text CDate cannot read throws InvalidCastException after the raw string has already been
    ''' stored.
    ''' </summary>
    Public WriteOnly Property DateTimeIn() As String
        Set(ByVal Value As String)
            m_strDateTime = Value
            If Value.EndsWith("Z") AndAlso Value.Contains("T") Then
                m_dteDateTime = CDate(Value).ToUniversalTime
            Else
                m_dteDateTime = CDate(Value)
            End If
        End Set
    End Property

    Public ReadOnly Property EventDateAsString() As String
        Get
            Return m_strDateTime
        End Get

    End Property

    Public ReadOnly Property EventDate() As Date
        Get
            Return m_dteDateTime
        End Get
    End Property


    Public Property Latitude() As Decimal
        Get
            Latitude = m_ndecLatitude
        End Get
        Set(ByVal Value As Decimal)
            m_ndecLatitude = Value
        End Set
    End Property

    Public Property Longitude() As Decimal
        Get
            Longitude = m_ndecLongitude
        End Get
        Set(ByVal Value As Decimal)
            m_ndecLongitude = Value
        End Set
    End Property

    Public Property Depth() As Decimal
        Get
            Depth = m_ndecDepth
        End Get
        Set(ByVal Value As Decimal)
            m_ndecDepth = Value
        End Set
    End Property


    Public WriteOnly Property DepthInMiles() As Decimal
        Set(value As Decimal)
            ' Converts miles to kilometres with the factor 1.6 and rounds to three decimals,
            ' writing the same field as Depth: 10 miles gives 16.000 and 6.2 miles gives 9.920.
            m_ndecDepth = Math.Round(value * 8 / 5, 3)
        End Set
    End Property

    Public Property Location() As String
        Get
            Location = m_strLocation
        End Get
        Set(ByVal Value As String)
            m_strLocation = Value
        End Set
    End Property

    Public Property Magnitude() As Decimal
        Get
            Magnitude = m_ndecMagnitude
        End Get
        Set(ByVal Value As Decimal)
            m_ndecMagnitude = Value
        End Set
    End Property

    Public Property MagMw() As Decimal
        Get
            Return m_ndecMagMw
        End Get
        Set(ByVal Value As Decimal)
            m_ndecMagMw = Value
        End Set
    End Property

    Public Property MagType() As String
        Get
            Return m_strMagType
        End Get
        Set(ByVal Value As String)
            m_strMagType = Value
        End Set
    End Property

    Public Property NetworkSource() As String
        Get
            Return m_strNetwork
        End Get
        Set(ByVal Value As String)
            m_strNetwork = Value
        End Set
    End Property

    Public Property NumberOfStations() As Integer
        Get
            Return m_intNumOfStations
        End Get
        Set(ByVal Value As Integer)
            m_intNumOfStations = Value
        End Set
    End Property

    Public Property Status() As String
        Get
            Return m_strQuakeStatus
        End Get
        Set(ByVal Value As String)
            ' Keeps only the first non-blank character, upper-cased, so reviewed gives R; a blank
            ' or whitespace value is stored as U.
            If Value.Trim > "" Then
                m_strQuakeStatus = Value.Trim.Substring(0, 1).ToUpper()
            Else
                m_strQuakeStatus = "U"
            End If
        End Set
    End Property

    Public Property Revised() As Boolean
        Get
            Return m_bRevised
        End Get
        Set(ByVal Value As Boolean)
            m_bRevised = Value
        End Set
    End Property

    Public Property FeltFlag() As Boolean
        Get
            Return m_bFeltFlag
        End Get
        Set(Value As Boolean)
            m_bFeltFlag = Value
        End Set
    End Property

    Public Property EnergyKJ() As Decimal
        Get
            Return m_ndecEnergy
        End Get
        Set(Value As Decimal)
            m_ndecEnergy = Value
        End Set
    End Property

    Public Property EnergyMwKJ() As Decimal
        Get
            Return m_ndecEnergyMw
        End Get
        Set(Value As Decimal)
            m_ndecEnergyMw = Value
        End Set
    End Property

    Public Property UniqueID() As String
        Get
            Return m_strUniqueID
        End Get
        Set(ByVal Value As String)
            m_strUniqueID = Value
        End Set
    End Property

    Public Property SeismicRegion() As Integer
        Get
            Return m_intSeismicRegion
        End Get
        Set(Value As Integer)
            m_intSeismicRegion = Value
        End Set
    End Property

    Public Property SeismicArea() As Integer
        Get
            Return m_intSeismicArea
        End Get
        Set(Value As Integer)
            m_intSeismicArea = Value
        End Set
    End Property

    Public Property SeismicSubArea() As Integer
        Get
            Return m_intSeismicSubArea
        End Get
        Set(Value As Integer)
            m_intSeismicSubArea = Value
        End Set
    End Property

    Public Property SeismicLocality() As String
        Get
            Return m_strSeismicLocality
        End Get
        Set(Value As String)
            m_strSeismicLocality = Value
        End Set
    End Property

End Class
