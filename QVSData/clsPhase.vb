''' <summary>
''' Models seismic phase picks and the collection that holds them. Phase stores every attribute as
''' text and derives a dotted SeismoCode from network, station, location and channel. Phases keeps
''' Phase objects in a VB Collection keyed by their generated IDs, so each can be reached by key or
''' by 1-based position. Its report methods first gather "sortvalue|ID" strings and sort them. They
''' then look each ID back up through Item and render it with CreatePhaseLine beneath a header whose
''' column widths match the line layout.
''' </summary>
Public Class Phase
    Private m_strAmplitude As String = ""
    Private m_strArrivalTime As String = ""
    Private m_strArrivRes As String = ""
    Private m_strAzimuth As String = ""
    Private m_strChannel As String = ""
    Private m_strDelta As String = ""
    ''' <summary>
    ''' Defaults to "--" so SeismoCode keeps four non-empty parts when no location is set; Net "XX",
    ''' Station "STA" and Channel "BHZ" give "XX.STA.--.BHZ".
    ''' </summary>
    Private m_strLocation As String = "--"
    Private m_strMagnitude As String = ""
    Private m_strMagType As String = ""
    Private m_strNet As String = ""
    Private m_strPhaseCode As String = ""
    Private m_strPickSource As String = ""
    Private m_strAmpSource As String = ""
    Private m_strStation As String = ""
    Private m_strAmpStatus As String = ""
    Private m_strPickStatus As String = ""
    Private m_strAmpWeight As String = ""
    Private m_strPickWeight As String = ""
    Private m_strID As String = ""

    Public Property Amplitude() As String
        Get
            Return m_strAmplitude
        End Get
        Set(value As String)
            m_strAmplitude = value
        End Set
    End Property

    Public Property ArrivalResidual() As String
        Get
            Return m_strArrivRes
        End Get
        Set(value As String)
            m_strArrivRes = value
        End Set
    End Property

    Public Property ArrivalTime() As String
        Get
            Return m_strArrivalTime
        End Get
        Set(value As String)
            m_strArrivalTime = value
        End Set
    End Property

    Public Property Azimuth() As String
        Get
            Return m_strAzimuth
        End Get
        Set(value As String)
            m_strAzimuth = value
        End Set
    End Property

    Public Property Channel() As String
        Get
            Return m_strChannel
        End Get
        Set(value As String)
            m_strChannel = value
        End Set
    End Property

    Public Property Delta() As String
        Get
            Return m_strDelta
        End Get
        Set(value As String)
            m_strDelta = value
        End Set
    End Property

    Public Property Location() As String
        Get
            Return m_strLocation
        End Get
        Set(value As String)
            m_strLocation = value
        End Set
    End Property

    Public Property Magnitude() As String
        Get
            Return m_strMagnitude
        End Get
        Set(value As String)
            m_strMagnitude = value
        End Set
    End Property

    Public Property MagType() As String
        Get
            Return m_strMagType
        End Get
        Set(value As String)
            m_strMagType = value
        End Set
    End Property

    Public Property Network() As String
        Get
            Return m_strNet
        End Get
        Set(value As String)
            m_strNet = value
        End Set
    End Property

    Public Property PhaseCode() As String
        Get
            Return m_strPhaseCode
        End Get
        Set(value As String)
            m_strPhaseCode = value
        End Set
    End Property

    Public ReadOnly Property SeismoCode() As String
        Get
            ' Joins the four parts with dots and no padding; an empty network, station or channel
            ' leaves adjacent dots, as in ".STA.--." for an unset network and channel.
            Return (m_strNet & "." & m_strStation & "." & m_strLocation & "." & m_strChannel)
        End Get
    End Property

    Public Property AmpSource() As String
        Get
            Return m_strAmpSource
        End Get
        Set(value As String)
            m_strAmpSource = value
        End Set
    End Property

    Public Property PickSource() As String
        Get
            Return m_strPickSource
        End Get
        Set(value As String)
            m_strPickSource = value
        End Set
    End Property

    Public Property Station() As String
        Get
            Return m_strStation
        End Get
        Set(value As String)
            m_strStation = value
        End Set
    End Property

    Public Property AmpStatus() As String
        Get
            Return m_strAmpStatus
        End Get
        Set(value As String)
            m_strAmpStatus = value
        End Set
    End Property

    Public Property PickStatus() As String
        Get
            Return m_strPickStatus
        End Get
        Set(value As String)
            m_strPickStatus = value
        End Set
    End Property

    Public Property AmpWeight() As String
        Get
            Return m_strAmpWeight
        End Get
        Set(value As String)
            m_strAmpWeight = value
        End Set
    End Property

    Public Property PickWeight() As String
        Get
            Return m_strPickWeight
        End Get
        Set(value As String)
            m_strPickWeight = value
        End Set
    End Property

    Public Property ID() As String
        Get
            Return m_strID
        End Get
        Set(value As String)
            ' A Static local in an instance property is kept per instance, so only the first
            ' assignment takes effect, even an empty one, and later sets are ignored without
            ' error.
            Static bIDSet As Boolean
            If Not bIDSet Then
                bIDSet = True
                m_strID = value
            End If
        End Set
    End Property
End Class

Public Class Phases
    Implements IEnumerable

    ''' <summary>
    ''' Holds Phase objects keyed by ID; positions run from 1 to Count and shift down after a
    ''' removal.
    ''' </summary>
    Private colRecords As Collection

    Public Sub New()
        colRecords = New Collection()
    End Sub

    ''' <summary>
    ''' Creates an empty Phase, registers it and returns its new ID; under On Error Resume Next a
    ''' failing Collection.Add is skipped, so the ID is returned even if the phase was not stored.
    ''' </summary>
    Public Function Add() As String
        Dim p As Phase
        p = New Phase()
        Dim strID As String = ""

        On Error Resume Next
        With p
            ' The ID must be set before the Add that follows, because the same string becomes the
            ' collection key used by Item and Delete.
            .ID = NextFreeKey(colRecords, "P", "0000")
            colRecords.Add(p, .ID)
            strID = .ID
        End With
        Return strID
    End Function

    Public Function Count() As Long
        Return colRecords.Count
    End Function

    ''' <summary>
    ''' A String argument removes by key, and anything else is converted with CInt and removes by
    ''' 1-based position; there is no error handling, so an unknown key or out-of-range position
    ''' raises the Collection's exception.
    ''' </summary>
    Public Sub Delete(Index As Object)
        Dim sKey As String = ""
        Dim lIndex As Integer = 0

        If TypeOf Index Is String Then
            sKey = CStr(Index)
            colRecords.Remove(sKey)
        Else
            lIndex = CInt(Index)
            colRecords.Remove(lIndex)
        End If
    End Sub

    ''' <summary>
    ''' Same key-or-position rule as Delete, but lookup failures are caught and give Nothing instead
    ''' of raising.
    ''' </summary>
    Default Public ReadOnly Property Item(Index As Object) As Phase
        Get
            Dim pPhase As Phase

            Dim sKey As String = ""
            Dim lIndex As Integer = 0

            ' return Nothing on failure
            Try
                If TypeOf Index Is String Then
                    sKey = CStr(Index)
                    pPhase = TryCast(colRecords(sKey), Phase)
                Else
                    lIndex = CInt(Index)
                    pPhase = TryCast(colRecords(lIndex), Phase)
                End If
            Catch ex As Exception
                pPhase = Nothing
            End Try
            Return pPhase
        End Get
    End Property

    Public Sub Clear()
        Dim MaxIndex As Integer = 0

        On Error Resume Next
        If colRecords.Count > 0 Then
            MaxIndex = colRecords.Count
            ' Removes from the last position down to 1 so each remaining index stays valid;
            ' walking upward would skip items as later ones shift down.
            Do While MaxIndex >= 1
                colRecords.Remove(MaxIndex)
                MaxIndex += -1
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Averages only phases with a non-blank magnitude and returns the mean and count through ByRef
    ''' arguments; with magnitudes "4.0", "" and "5.0" the sum is 9 over 2 counts, giving 4.5. With
    ''' none, both outputs are 0.
    ''' </summary>
    Public Sub CalculateAverageMag(ByRef AvMag As Decimal, ByRef NumOfCounts As Integer)
        Dim AvVal As Decimal = 0
        Dim k As Integer = 0
        Dim strMag As String = ""
        AvVal = 0D
        k = 0
        Dim ie As IEnumerator = GetEnumerator()
        ie.Reset()
        Dim p As Phase
        While ie.MoveNext()
            p = CType(ie.Current, Phase)
            With p
                strMag = .Magnitude.Trim()
                If strMag > "" Then
                    ' Val reads the leading numeric part with a dot decimal, so "4.5" gives 4.5,
                    ' while non-numeric text still counts as 0 toward the average.
                    AvVal = AvVal + CDec(Val(.Magnitude))
                    k += 1
                End If
            End With
        End While

        p = Nothing
        If k > 0 Then
            NumOfCounts = k
            AvMag = AvVal / k
        Else
            NumOfCounts = 0
            AvMag = 0D
        End If
    End Sub

    ''' <summary>
    ''' Produces the header, a blank spacer line, then one line per phase ordered by SeismoCode;
    ''' appending the ID to the sort key orders phases on the same station and channel by ID.
    ''' </summary>
    Public Function FormattedListByStation() As List(Of String)
        'RETURNS A LIST OF PHASES IN STRING MODE AS FOLLOWS:
        'WRITE HEADER FIRST;
        '<Net>_<Station>_<Channel> <PhaseCode> <Mag> <Mag Type> <ArrivalTime> <Delta> <Azimuth> <Amplitude> <Pick Source> <Pick Weight> <Amp Weight> <Pick Status>
        'THEN WRITE PHASE DATA SORTED BY STATIONS

        Dim lstPhases As New List(Of String)()
        Dim lstPhaseIDs As New List(Of String)()
        Dim ie As IEnumerator = GetEnumerator()
        Dim theFlds() As String

        lstPhases.Add(CreatePhaseHeader())
        lstPhases.Add("") 'Add spacer
        ie.Reset()
        Dim p As Phase
        While ie.MoveNext()
            p = CType(ie.Current, Phase)
            lstPhaseIDs.Add(p.SeismoCode & "|" & p.ID)
        End While
        p = Nothing
        'Now Sort by SeismoCode
        lstPhaseIDs.Sort()

        'Now form the line
        For Each sVal As String In lstPhaseIDs
            ' Index 1 is the ID only while the sort value itself contains no '|'.
            theFlds = sVal.Split("|"c)
            lstPhases.Add(CreatePhaseLine(theFlds(1)))  'ID is in second part of split()
        Next

        Return lstPhases

    End Function 'FormattedListByStation

    ''' <summary>
    ''' Same layout as FormattedListByStation but keyed on ArrivalTime, which is sorted as text, so
    ''' the order follows time only when every value shares one fixed-width, most-significant-first
    ''' format.
    ''' </summary>
    Public Function FormattedListByArrival() As List(Of String)
        'RETURNS A LIST OF PHASES IN STRING MODE AS FOLLOWS:
        'WRITE HEADER FIRST;
        '<Net>_<Station>_<Channel> <PhaseCode> <Mag> <Mag Type> <ArrivalTime> <Delta> <Azimuth> <Amplitude> <Pick Source> <Pick Weight> <Amp Weight> <Pick Status>
        'THEN WRITE PHASE DATA (IDs) SORTED BY ARRIVAL TIME

        Dim lstPhases As New List(Of String)()
        Dim lstPhaseIDs As New List(Of String)()
        Dim ie As IEnumerator = GetEnumerator()
        Dim theFlds() As String

        lstPhases.Add(CreatePhaseHeader())
        lstPhases.Add("") 'Add spacer
        ie.Reset()
        Dim p As Phase
        While ie.MoveNext()
            p = CType(ie.Current, Phase)
            lstPhaseIDs.Add(p.ArrivalTime & "|" & p.ID)
        End While
        p = Nothing
        'Now Sort by ArrivalTime
        lstPhaseIDs.Sort()

        'Now form the line
        For Each sVal As String In lstPhaseIDs
            theFlds = sVal.Split("|"c)
            lstPhases.Add(CreatePhaseLine(theFlds(1)))  'ID is in second part of split()
        Next

        Return lstPhases

    End Function 'FormattedListByArrival

    ''' <summary>
    ''' Renders one phase as fixed-width columns separated by spaces; the ID must exist, since a
    ''' missing one makes Item return Nothing and the first property access fails. Padding never
    ''' truncates, so a SeismoCode longer than 15 characters pushes every later column right.
    ''' </summary>
    Private Function CreatePhaseLine(PhaseID As String) As String
        Dim sb As New System.Text.StringBuilder("")
        Dim p As Phase = Me.Item(PhaseID)
        sb.Append(p.SeismoCode.PadRight(15) & " ")
        sb.Append(p.PhaseCode.PadRight(6) & " ")
        sb.Append(p.Magnitude.PadLeft(5) & " ")
        sb.Append(p.MagType.PadRight(4) & " ")
        sb.Append(p.ArrivalTime.PadRight(24) & " ")
        sb.Append(p.Delta.PadLeft(5) & " ")
        sb.Append(p.Azimuth.PadLeft(6) & " ")
        sb.Append(p.Amplitude.PadLeft(6) & " ")
        sb.Append(p.PickSource.PadRight(6) & " ")
        sb.Append(p.PickWeight.PadLeft(5) & " ")
        sb.Append(p.AmpWeight.PadLeft(5) & " ")
        sb.Append(p.PickStatus.PadRight(10))
        p = Nothing
        Return sb.ToString()

    End Function

    ''' <summary>
    ''' Column widths and alignments here match CreatePhaseLine field for field (15, 6, 5, 4, 24, 5,
    ''' 6, 6, 6, 5, 5, 10), with numeric columns right-aligned, so any width change must be made in
    ''' both places.
    ''' </summary>
    Private Function CreatePhaseHeader() As String
        Dim sb As New System.Text.StringBuilder("")
        Dim dummy As String = ""

        dummy = "Station"
        sb.Append(dummy.PadRight(15) & " ")
        dummy = "Phase"
        sb.Append(dummy.PadRight(6) & " ")
        dummy = "Mag"
        sb.Append(dummy.PadLeft(5) & " ")
        dummy = "Type"
        sb.Append(dummy.PadRight(4) & " ")
        dummy = "Arrival Time"
        sb.Append(dummy.PadRight(24) & " ")
        dummy = "Delta"
        sb.Append(dummy.PadLeft(5) & " ")
        dummy = "Az"
        sb.Append(dummy.PadLeft(6) & " ")
        dummy = "Ampl"
        sb.Append(dummy.PadLeft(6) & " ")
        dummy = "Src"
        sb.Append(dummy.PadRight(6) & " ")
        dummy = "P/Wt"
        sb.Append(dummy.PadLeft(5) & " ")
        dummy = "A/Wt"
        sb.Append(dummy.PadLeft(5) & " ")
        dummy = "Status"
        sb.Append(dummy.PadRight(10))

        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Enumerates the Collection's Phase objects in their stored order, which CalculateAverageMag
    ''' and both report methods walk.
    ''' </summary>
    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return colRecords.GetEnumerator()
    End Function

End Class
