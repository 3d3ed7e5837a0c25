''' <summary>
''' Groups text lines into bands of whole-number magnitude. A MagBand keeps its magnitude, a list of
''' lines appended through AddLine, and a display title built from the magnitude. MagBands holds the
''' bands in a 1-based Visual Basic Collection keyed "M" plus the magnitude, so each magnitude has
''' at most one band. Exists reports whether a band was added, and Item fetches it by key or
''' position.
''' </summary>
Class MagBand
    Private m_intMagnitude As Integer = 0
    Private m_maglist As New List(Of String)
    Private m_strID As String = ""

    Friend Sub AddLine(ByVal LineIn As String)
        m_maglist.Add(LineIn)
    End Sub

    ''' <summary>
    ''' Returns the list itself, not a copy, so callers that modify it change the band's contents.
    ''' </summary>
    Friend Function EventsList() As List(Of String)
        Return m_maglist
    End Function

    Friend Property Magnitude() As Integer
        Get
            Return m_intMagnitude
        End Get
        Set(ByVal value As Integer)
            m_intMagnitude = value
        End Set
    End Property

    ''' <summary>
    ''' Bands 1 and 9 are open-ended: 1 gives "Mag &lt; 1.99" and 9 gives "Mag 9.0 +". Any other
    ''' value gives a one-unit range, so 4 gives "Mag 4.0 - 4.99" and 0 gives "Mag 0.0 - 0.99".
    ''' </summary>
    Friend Function MagnitudeBandTitle() As String
        Dim strReturn As String = ""
        If m_intMagnitude = 1 Then
            strReturn = "Mag < 1.99"
        ElseIf m_intMagnitude = 9 Then
            strReturn = "Mag 9.0 +"
        Else
            strReturn = "Mag " & m_intMagnitude.ToString & ".0 - " & m_intMagnitude.ToString & ".99"
        End If
        Return strReturn
    End Function

    Public Property ID() As String
        Get
            Return m_strID
        End Get
        Set(ByVal value As String)
            ' The Static flag is kept per instance, so only the first ID assigned is kept.
            Static bIDAssigned As Boolean
            If Not bIDAssigned Then
                bIDAssigned = True
                m_strID = value
            End If
        End Set
    End Property
End Class

Class MagBands
    Implements IEnumerable

    Private colRecords As New Collection
    ''' <summary>
    ''' The key is "M" followed by the magnitude, so 5 gives "M5". A duplicate magnitude throws on
    ''' Collection.Add and is ignored, leaving the earlier band and its lines in place.
    ''' </summary>
    Public Sub Add(ByVal magnitude As Integer)
        Dim oRecord As New MagBand
        'do not try to add the new object if the key already exists
        On Error Resume Next
        With oRecord
            .Magnitude = magnitude
            .ID = "M" & magnitude.ToString
            colRecords.Add(oRecord, .ID, Nothing, Nothing)
        End With
    End Sub
    ''' <summary>
    ''' Scans the bands by position and compares each ID with "M" plus the magnitude, so Exists(5)
    ''' is True only after Add(5) has run. Any exception during the scan yields False.
    ''' </summary>
    Public Function Exists(ByVal magnitude As Integer) As Boolean
        Dim bReturn As Boolean = False
        Dim intCount As Integer = 0
        Try
            If colRecords.Count > 0 Then
                For intCount = 1 To colRecords.Count
                    If Me.Item(intCount).ID = "M" & magnitude.ToString Then
                        bReturn = True
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            bReturn = False
        End Try
        Return bReturn

    End Function
    Public Function Count() As Long
        Return colRecords.Count
    End Function
    Public Sub Delete(ByVal Index As Object)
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
    ''' Takes key strings such as "M5" or 1-based positions; a failed lookup returns Nothing.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As MagBand
        Get
            ' Returns a specific object from the collection, by key name or by index
            Dim vntIndexKey As String = ""
            Dim vntIndexNumber As Integer = 0
            Dim oRecord As MagBand
            Try
                If TypeOf Index Is String Then
                    vntIndexKey = Index
                    oRecord = TryCast(colRecords.Item(vntIndexKey), MagBand)
                Else
                    vntIndexNumber = Index
                    oRecord = TryCast(colRecords.Item(vntIndexNumber), MagBand)
                End If
            Catch ex As Exception
                oRecord = Nothing
            End Try
            Return oRecord
        End Get
    End Property

    ''' <summary>
    ''' Removes from last to first so positions stay valid while the loop runs.
    ''' </summary>
    Public Sub Clear()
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
    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return colRecords.GetEnumerator
    End Function

End Class
