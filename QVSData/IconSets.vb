''' <summary>
''' Holds per-magnitude icon settings and a shared screen-overlay description. Each IconSet carries
''' a magnitude, normal and highlight scales for icon and label, and its own IconTypes collection.
''' Its constructor fills that collection with four markers keyed PLAIN, FELT, INFO and COMBO, one
''' for each combination of the felt and info flags. IconSets wraps a 1-based Visual Basic
''' Collection of IconSet records keyed "M" plus the magnitude. Alongside it, IconSets keeps the
''' overlay's file, visibility, position, rotation and size values, each paired with a units string.
''' Callers add a magnitude, then fetch its record by key or position to adjust its scales or
''' markers.
''' </summary>
Friend Class IconSet
    Private m_intMagnitude As Integer = 0
    Private m_ndecNIconScale As Decimal = 1D
    ''' <summary>
    ''' Highlighted icons default to 10% larger than normal (1.1 against 1.0). Both label scales
    ''' default to 1, so labels keep their size when highlighted unless changed.
    ''' </summary>
    Private m_ndecHIconScale As Decimal = 1.1D
    Private m_ndecNLabelScale As Decimal = 1
    Private m_ndecHLabelScale As Decimal = 1
    Private m_strID As String = ""
    ''' <summary>
    ''' Created with the object and filled in New, so Marker never returns Nothing.
    ''' </summary>
    Private m_colMarkers As New IconTypes

    Friend Property Magnitude() As Integer
        Get
            Return m_intMagnitude
        End Get
        Set(ByVal value As Integer)
            m_intMagnitude = value
        End Set
    End Property

    Friend Property NormalIconScale() As Decimal
        Get
            Return m_ndecNIconScale
        End Get
        Set(ByVal value As Decimal)
            m_ndecNIconScale = value
        End Set
    End Property
    Friend Property NormalLabelScale() As Decimal
        Get
            Return m_ndecNLabelScale
        End Get
        Set(ByVal value As Decimal)
            m_ndecNLabelScale = value
        End Set
    End Property

    Friend Property HighlightIconScale() As Decimal
        Get
            Return m_ndecHIconScale
        End Get
        Set(ByVal value As Decimal)
            m_ndecHIconScale = value
        End Set
    End Property

    Friend Property HighlightLabelScale() As Decimal
        Get
            Return m_ndecHLabelScale
        End Get
        Set(ByVal value As Decimal)
            m_ndecHLabelScale = value
        End Set
    End Property

    Friend Property ID() As String
        Get
            Return m_strID
        End Get
        Set(ByVal value As String)
            ' A Static local in an instance property exists once per object, so only the first
            ' assignment to ID on a given IconSet takes effect. Later assignments, even of a
            ' different value, are silently ignored, and the ID cannot drift from the key the
            ' record was stored under.
            Static bIDAssigned As Boolean
            If Not bIDAssigned Then
                bIDAssigned = True
                m_strID = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns the live marker collection rather than a copy, so changes made through it persist in
    ''' this IconSet.
    ''' </summary>
    Friend Function Marker() As IconTypes
        Return m_colMarkers
    End Function

    ''' <summary>
    ''' The four markers are added in a fixed order, so positions 1 to 4 are PLAIN, FELT, INFO and
    ''' COMBO, and each can also be fetched by that name.
    ''' </summary>
    Friend Sub New()
        ' when a new object of the iconset class is initiated, this code is run
        ' create the four potential icons
        m_colMarkers.Add("PLAIN", False, False)
        ' creates a plain icon, not used then a generic GE icon maybe in use instead
        m_colMarkers.Add("FELT", True, False)
        ' creates a green icon to show felt earthquakes
        m_colMarkers.Add("INFO", False, True)
        ' creates a camera icon to use at the map center point
        m_colMarkers.Add("COMBO", True, True)
        ' creates a green camera icon to use at the map center point

    End Sub
End Class
Friend Class IconSets
    Implements IEnumerable

    ''' <summary>
    ''' 1-based Microsoft.VisualBasic.Collection in which each IconSet is stored with its ID as key.
    ''' </summary>
    Private colRecords As New Collection

    ' Overlay variables
    Private m_strOverlayName As String
    Private m_strOverlayIconFile As String = ""
    Private m_bOverlayVisible As Boolean = True
    ''' <summary>
    ''' Each position, rotation and size value here is paired with a units string that starts as
    ''' "fraction". This class stores these strings as given and does no checking or conversion.
    ''' </summary>
    Private m_ndecOverlayX As Decimal = 0.0 'x percent offset for x-y on screen
    Private m_strOverlayXUnits As String = "fraction"
    Private m_ndecOverlayY As Decimal = 0.0 'y percent offset for x-y on screen
    Private m_strOverlayYUnits As String = "fraction"
    Private m_ndecScreenX As Decimal = 0.0 'x percent offset for x-y point on screen
    Private m_strScreenXUnits As String = "fraction"
    Private m_ndecScreenY As Decimal = 0.0 'y percent offset for x-y on screen
    Private m_strScreenYUnits As String = "fraction"
    Private m_ndecRotationX As Decimal = 0.0 'x Rotation used 0 for no rotation and 1 for a full 360 degree rotation.
    Private m_strRotationXUnits As String = "fraction"
    Private m_ndecRotationY As Decimal = 0.0
    ' y Rotation should normally be 0 to leave unaffected, or 1; occasionally up to 2
    Private m_strRotationYUnits As String = "fraction"
    Private m_ndecSizeX As Decimal = 0.0 ' x size as a fraction or as pixels
    Private m_strSizeXUnits As String = "fraction"
    Private m_ndecSizeY As Decimal = 0.0 ' y size as a fraction or pixels
    Private m_strSizeYUnits As String = "fraction"
    ''' <summary>
    ''' Builds the key from the magnitude, so 3 gives ID "M3", then stores the record under it. A
    ''' second Add for the same magnitude makes Collection.Add throw on the duplicate key. On Error
    ''' Resume Next swallows that, so the existing record stays and the new one is discarded.
    ''' </summary>
    Friend Sub Add(ByVal Magnitude As Integer)
        Dim oRecord As New IconSet
        'do not try to add the new object if the key already exists
        On Error Resume Next
        With oRecord
            .ID = "M" & Magnitude.ToString
            .Magnitude = Magnitude
            colRecords.Add(oRecord, .ID, Nothing, Nothing)
        End With
    End Sub

    Friend Property OverlayName() As String
        Get
            Return m_strOverlayName
        End Get
        Set(ByVal value As String)
            m_strOverlayName = value
        End Set
    End Property
    Friend Property OverlayIconFile() As String
        Get
            Return m_strOverlayIconFile
        End Get
        Set(ByVal value As String)
            m_strOverlayIconFile = value
        End Set
    End Property
    Friend Property OverlayVisible() As Boolean
        Get
            Return m_bOverlayVisible
        End Get
        Set(ByVal value As Boolean)
            m_bOverlayVisible = value
        End Set
    End Property
    Friend Property OverlayX() As Decimal
        Get
            Return m_ndecOverlayX
        End Get
        Set(ByVal value As Decimal)
            m_ndecOverlayX = value
        End Set
    End Property
    Friend Property OverlayXUnits() As String
        Get
            Return m_strOverlayXUnits
        End Get
        Set(ByVal value As String)
            m_strOverlayXUnits = value
        End Set
    End Property
    Friend Property OverlayY() As Decimal
        Get
            Return m_ndecOverlayY
        End Get
        Set(ByVal value As Decimal)
            m_ndecOverlayY = value
        End Set
    End Property
    Friend Property OverlayYUnits() As String
        Get
            Return m_strOverlayYUnits
        End Get
        Set(ByVal value As String)
            m_strOverlayYUnits = value
        End Set
    End Property
    Friend Property ScreenX() As Decimal
        Get
            Return m_ndecScreenX
        End Get
        Set(ByVal value As Decimal)
            m_ndecScreenX = value
        End Set
    End Property
    Friend Property ScreenXUnits() As String
        Get
            Return m_strScreenXUnits
        End Get
        Set(ByVal value As String)
            m_strScreenXUnits = value
        End Set
    End Property
    Friend Property ScreenY() As Decimal
        Get
            Return m_ndecScreenY
        End Get
        Set(ByVal value As Decimal)
            m_ndecScreenY = value
        End Set
    End Property
    Friend Property ScreenYUnits() As String
        Get
            Return m_strScreenYUnits
        End Get
        Set(ByVal value As String)
            m_strScreenYUnits = value
        End Set
    End Property
    Friend Property RotationX() As Decimal
        Get
            Return m_ndecRotationX
        End Get
        Set(ByVal value As Decimal)
            m_ndecRotationX = value
        End Set
    End Property
    Friend Property RotationXUnits() As String
        Get
            Return m_strRotationXUnits
        End Get
        Set(ByVal value As String)
            m_strRotationXUnits = value
        End Set
    End Property
    Friend Property RotationY() As Decimal
        Get
            Return m_ndecRotationY
        End Get
        Set(ByVal value As Decimal)
            m_ndecRotationY = value
        End Set
    End Property
    Friend Property RotationYUnits() As String
        Get
            Return m_strRotationYUnits
        End Get
        Set(ByVal value As String)
            m_strRotationYUnits = value
        End Set
    End Property
    Friend Property SizeX() As Decimal
        Get
            Return m_ndecSizeX
        End Get
        Set(ByVal value As Decimal)
            m_ndecSizeX = value
        End Set
    End Property
    Friend Property SizeXUnits() As String
        Get
            Return m_strSizeXUnits
        End Get
        Set(ByVal value As String)
            m_strSizeXUnits = value
        End Set
    End Property
    Friend Property SizeY() As Decimal
        Get
            Return m_ndecSizeY
        End Get
        Set(ByVal value As Decimal)
            m_ndecSizeY = value
        End Set
    End Property
    Friend Property SizeYUnits() As String
        Get
            Return m_strSizeYUnits
        End Get
        Set(ByVal value As String)
            m_strSizeYUnits = value
        End Set
    End Property

    Friend Function Count() As Long
        Return colRecords.Count
    End Function

    ''' <summary>
    ''' A String argument is treated as a key such as "M5". Anything else is converted to Integer
    ''' and used as a 1-based position. No error is caught here, so a missing key, an out-of-range
    ''' position or an unconvertible value raises an exception to the caller.
    ''' </summary>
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
    ''' Uses the same key-or-position rule as Delete, but any failure during lookup, such as a
    ''' missing key or position 0, is caught and yields Nothing, so callers must check the result.
    ''' </summary>
    Default Friend ReadOnly Property Item(ByVal Index As Object) As IconSet
        Get
            ' Returns a specific object from the collection, by key name or by index
            Dim vntIndexKey As String = ""
            Dim vntIndexNumber As Integer = 0
            Dim oRecord As IconSet
            Try
                If TypeOf Index Is String Then
                    vntIndexKey = Index
                    oRecord = TryCast(colRecords.Item(vntIndexKey), IconSet)
                Else
                    vntIndexNumber = Index
                    oRecord = TryCast(colRecords.Item(vntIndexNumber), IconSet)
                End If
            Catch ex As Exception
                oRecord = Nothing
            End Try
            Return oRecord
        End Get
    End Property
    ''' <summary>
    ''' Removes from the last position down to 1 so no removal shifts an index still to be visited;
    ''' with 3 records it removes 3, then 2, then 1.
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
    ''' <summary>
    ''' Yields the stored IconSet objects in collection order, which lets For Each run over an
    ''' IconSets instance.
    ''' </summary>
    Friend Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return colRecords.GetEnumerator
    End Function

End Class
