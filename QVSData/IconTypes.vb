''' <summary>
''' Describes the marker icons used within an icon set and keeps them in a keyed collection. An
''' IconType holds felt and info flags, an icon reference, a hot-spot position with units, a
''' style-map code and a running count that callers raise through IncrementCounted. GetHotSpotValues
''' turns the hot-spot fields into a KML-style hotSpot element, normalising each unit string through
''' LookUpModeLetter. IconTypes stores IconType records in a 1-based Visual Basic Collection keyed
''' by type name, with lookup by key or position.
''' </summary>
Friend Class IconType
    Private m_strID As String = ""
    Private m_bIsFelt As Boolean = False
    Private m_bIsInfo As Boolean = False
    Private m_strHRef As String = ""
    ''' <summary>
    ''' The hot spot defaults to the icon's centre, 0.5 of its width and height in fraction units.
    ''' </summary>
    Private m_ndecHotX As Decimal = 0.5
    Private m_strHotXUnit As String = "fraction"
    Private m_ndecHotY As Decimal = 0.5
    Private m_strHotYUnit As String = "fraction"
    Private m_bUsesHotSpot As Boolean = True
    ''' <summary>
    ''' Starts at 0 and only grows through IncrementCounted; nothing in this class resets it.
    ''' </summary>
    Private m_iCounted As Integer = 0
    Private m_strStyleMapCall As String = ""

    Friend Property StyleMapCode() As String
        Get
            Return m_strStyleMapCall
        End Get
        Set(ByVal value As String)
            m_strStyleMapCall = value
        End Set
    End Property
    Friend Sub IncrementCounted()
        m_iCounted += 1
    End Sub
    Friend Function GetCountedQuakes() As Integer
        Return m_iCounted
    End Function
    Friend Property Felt() As Boolean
        Get
            Return m_bIsFelt
        End Get
        Set(ByVal value As Boolean)
            m_bIsFelt = value
        End Set
    End Property
    Friend Property HotX() As Decimal
        Get
            Return m_ndecHotX
        End Get
        Set(ByVal value As Decimal)
            m_ndecHotX = value
        End Set
    End Property
    Friend Property HotXUnit() As String
        Get
            Return m_strHotXUnit
        End Get
        Set(ByVal value As String)
            m_strHotXUnit = value
        End Set
    End Property
    Friend Property HotY() As Decimal
        Get
            Return m_ndecHotY
        End Get
        Set(ByVal value As Decimal)
            m_ndecHotY = value
        End Set
    End Property
    Friend Property HotYUnit() As String
        Get
            Return m_strHotYUnit
        End Get
        Set(ByVal value As String)
            ' Y units are normalised on assignment, so setting "Pixels" stores "pixels". X units
            ' are stored as given and only normalised when GetHotSpotValues writes them out.
            m_strHotYUnit = LookUpModeLetter(value)
        End Set
    End Property
    Friend Property IconHREF() As String
        Get
            Return m_strHRef
        End Get
        Set(ByVal value As String)
            m_strHRef = value
        End Set
    End Property
    Friend Property Info() As Boolean
        Get
            Return m_bIsInfo
        End Get
        Set(ByVal value As Boolean)
            m_bIsInfo = value
        End Set
    End Property
    Friend Property UsesHotSpot() As Boolean
        Get
            Return m_bUsesHotSpot
        End Get
        Set(ByVal value As Boolean)
            m_bUsesHotSpot = value
        End Set
    End Property
    Friend Property ID() As String
        Get
            Return m_strID
        End Get
        Set(ByVal value As String)
            ' The Static flag is kept per instance, so only the first ID assigned sticks and it
            ' stays equal to the key IconTypes.Add used.
            Static bIDAssigned As Boolean
            If Not bIDAssigned Then
                bIDAssigned = True
                m_strID = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Both coordinates are formatted with the invariant culture so the decimal separator is always
    ''' a point. With the defaults the result is &lt;hotSpot x="0.5" y="0.5" xunits="fraction"
    ''' yunits="fraction" /&gt;.
    ''' </summary>
    Friend Function GetHotSpotValues() As String
        Dim sbHotSpot As New System.Text.StringBuilder("<hotSpot x=""")
        sbHotSpot.Append(m_ndecHotX.ToString(System.Globalization.CultureInfo.InvariantCulture) & """ y=""" & m_ndecHotY.ToString(System.Globalization.CultureInfo.InvariantCulture) & """")
        sbHotSpot.Append(" xunits=""" + LookUpModeLetter(m_strHotXUnit) + """ yunits=""" + LookUpModeLetter(m_strHotYUnit) + """ />")
        Return sbHotSpot.ToString
    End Function
    ''' <summary>
    ''' Only the first character counts, case-insensitively. Values starting with "f" give fraction,
    ''' those starting with "p" give pixels, and every other letter gives insetPixels, so a typo
    ''' also maps to insetPixels. An empty or Nothing value makes the Substring call throw.
    ''' </summary>
    Private Function LookUpModeLetter(ByVal Letter As String) As String
        Dim strFirst As String
        strFirst = Letter.Substring(0, 1).ToLower
        Dim strreturn As String = ""
        Select Case strFirst
            Case "f"
                strreturn = "fraction"
            Case "p"
                strreturn = "pixels"
            Case Else
                strreturn = "insetPixels"
        End Select
        Return strreturn
    End Function
End Class

Friend Class IconTypes
    Implements IEnumerable

    Private colRecords As New Collection
    ''' <summary>
    ''' Stores the new icon under TypeName as its key. Adding a name already present throws inside
    ''' Collection.Add, which On Error Resume Next swallows, so the original entry is kept.
    ''' </summary>
    Friend Sub Add(ByVal TypeName As String, ByVal Felt As Boolean, ByVal Info As Boolean)

        Dim oRecord As New IconType

        'do not try to add the new object if the key already exists
        On Error Resume Next
        With oRecord
            .ID = TypeName
            .Felt = Felt
            .Info = Info
            colRecords.Add(oRecord, .ID, Nothing, Nothing)
        End With
    End Sub

    Friend Function Count() As Long
        Return colRecords.Count
    End Function
    Friend Sub Delete(ByVal Index As Object)
        Dim vntIndexKey As String = ""
        Dim vntIndexNumber As Integer = 0

        If TypeOf Index Is String Then
            vntIndexKey = Index
            colRecords.Remove(vntIndexKey)
        Else
            vntIndexNumber = Index
            colRecords.Remove(vntIndexNumber)
        End If
    End Sub
    ''' <summary>
    ''' String arguments look up by key, such as "FELT", and others by 1-based position. A failed
    ''' lookup returns Nothing instead of throwing.
    ''' </summary>
    Default Friend ReadOnly Property Item(ByVal Index As Object) As IconType
        Get
            ' Returns a specific object from the collection, by key name or by index
            Dim vntIndexKey As String = ""
            Dim vntIndexNumber As Integer = 0
            Dim oRecord As IconType
            Try
                If TypeOf Index Is String Then
                    vntIndexKey = Index
                    oRecord = TryCast(colRecords.Item(vntIndexKey), IconType)
                Else
                    vntIndexNumber = Index
                    oRecord = TryCast(colRecords.Item(vntIndexNumber), IconType)
                End If
            Catch ex As Exception
                oRecord = Nothing
            End Try
            Return oRecord
        End Get
    End Property
    ''' <summary>
    ''' Removes from the highest position down so the remaining indices stay valid during the loop.
    ''' </summary>
    Friend Sub Clear()
        ' Drain collection
        Dim intI As Integer = 0
        On Error Resume Next
        ' clear collection, if the collection exists
        If (colRecords.Count > 0) Then
            intI = colRecords.Count
            Do Until intI < 1
                colRecords.Remove(intI)
                intI = intI - 1
            Loop
        End If
    End Sub
    Friend Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return colRecords.GetEnumerator
    End Function

End Class
