''' <summary>
''' Records which input column feeds each mapped field code and answers lookups over that mapping. A
''' MapColumn holds a column name, a column number and a brace-delimited code such as {EVDATE}.
''' MapColumns keeps these records in a 1-based Visual Basic Collection keyed "C" plus a three-digit
''' number. Add sets only the name and number, so the code must be set afterwards through MappedCode
''' before lookups can find it. FindElementFieldOrdinal turns a code into its column number, and the
''' Return functions list codes in collection order, either all of them or only the date/time or
''' magnitude ones.
''' </summary>
Class MapColumn
    Private m_strColumnName As String = ""
    Private m_intColumnNumber As Integer = 0
    Private m_strColumnTag As String = ""
    Private m_strID As String = ""

    Friend Property ColumnName() As String
        Get
            Return m_strColumnName
        End Get
        Set(ByVal value As String)
            m_strColumnName = value
        End Set
    End Property
    Friend Property ColumnNumber() As Integer
        Get
            Return m_intColumnNumber
        End Get
        Set(ByVal value As Integer)
            m_intColumnNumber = value
        End Set
    End Property
    Friend Property MappedCode() As String
        Get
            Return m_strColumnTag
        End Get
        Set(ByVal value As String)
            m_strColumnTag = value
        End Set
    End Property
    Friend Property ID() As String
        Get
            Return m_strID
        End Get
        Set(ByVal value As String)
            ' The Static flag is kept per instance, so only the first assignment sticks.
            Static bIDAssigned As Boolean
            If Not bIDAssigned Then
                bIDAssigned = True
                m_strID = value
            End If
        End Set
    End Property
End Class
Class MapColumns
    Implements IEnumerable

    Private colRecords As New Collection
    ''' <summary>
    ''' The key is the column number plus one, padded to three digits, so column 0 gives "C001" and
    ''' column 11 gives "C012". Repeating a column number hits the duplicate key, and On Error
    ''' Resume Next skips that record.
    ''' </summary>
    Public Sub Add(ByVal ColumnName As String, ByVal ColumnNumber As Integer)
        Dim oRecord As New MapColumn
        'do not try to add the new object if the key already exists
        On Error Resume Next
        With oRecord
            .ID = "C" & Format(ColumnNumber + 1, "000")
            .ColumnName = ColumnName
            .ColumnNumber = ColumnNumber
            colRecords.Add(oRecord, .ID, Nothing, Nothing)
        End With
    End Sub

    ''' <summary>
    ''' Returns the ColumnNumber of the first column, in collection order, whose MappedCode equals
    ''' Element, or -2 when none does. Columns never given a code hold an empty string, so searching
    ''' for "" finds the first unmapped column.
    ''' </summary>
    Public Function FindElementFieldOrdinal(ByVal Element As String) As Integer
        Dim intIndex As Integer = 0
        Dim intResult As Integer = -2
        For intIndex = 1 To colRecords.Count
            If Me.Item(intIndex).MappedCode = Element Then
                intResult = Me.Item(intIndex).ColumnNumber
                Exit For
            End If
        Next
        Return intResult
    End Function

    ''' <summary>
    ''' Returns one entry per column in collection order, with an empty string for each column that
    ''' has no mapped code.
    ''' </summary>
    Public Function ReturnAllElements() As List(Of String)
        Dim intIndex As Integer = 0
        Dim result As New List(Of String)
        For intIndex = 1 To colRecords.Count
            result.Add(Me.Item(intIndex).MappedCode)
        Next
        Return result
    End Function

    ''' <summary>
    ''' Keeps only the nine date and time codes; a code mapped on two columns appears twice.
    ''' </summary>
    Public Function ReturnDateElements() As List(Of String)
        Dim intIndex As Integer = 0
        Dim result As New List(Of String)
        For intIndex = 1 To colRecords.Count
            Select Case Me.Item(intIndex).MappedCode
                Case "{EVDATE}", "{EVDATETIME}", "{EVDAY}", "{EVHOUR}", "{EVMIN}", "{EVMONTH}", "{EVSECS}", "{EVTIME}", "{EVYEAR}"
                    result.Add(Me.Item(intIndex).MappedCode)
            End Select
        Next
        Return result
    End Function

    ''' <summary>
    ''' Keeps only magnitude codes: the five {MAGn} codes plus six detail codes for each of
    ''' magnitudes 1 to 5.
    ''' </summary>
    Public Function ReturnMagnitudeElements() As List(Of String)
        Dim intIndex As Integer = 0
        Dim result As New List(Of String)
        For intIndex = 1 To colRecords.Count
            Select Case Me.Item(intIndex).MappedCode
                Case "{M1ENER}", "{M1REV}", "{M1SRC}", "{M1STNS}", "{M1TYPE}", "{M1VER}", _
                    "{M2ENER}", "{M2REV}", "{M2SRC}", "{M2STNS}", "{M2TYPE}", "{M2VER}", _
                    "{M3ENER}", "{M3REV}", "{M3SRC}", "{M3STNS}", "{M3TYPE}", "{M3VER}", _
                    "{M4ENER}", "{M4REV}", "{M4SRC}", "{M4STNS}", "{M4TYPE}", "{M4VER}", _
                    "{M5ENER}", "{M5REV}", "{M5SRC}", "{M5STNS}", "{M5TYPE}", "{M5VER}", _
                    "{MAG1}", "{MAG2}", "{MAG3}", "{MAG4}", "{MAG5}"
                    result.Add(Me.Item(intIndex).MappedCode)
            End Select
        Next
        Return result
    End Function
    Public Function Count() As Integer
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
    ''' Takes key strings such as "C001" or 1-based positions; a failed lookup returns Nothing. The
    ''' loops above stay within 1 to Count, so they always get a record.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As MapColumn
        Get
            ' Returns a specific object from the collection, by key name or by index
            Dim vntIndexKey As String = ""
            Dim vntIndexNumber As Integer = 0
            Dim oRecord As MapColumn
            Try
                If TypeOf Index Is String Then
                    vntIndexKey = Index
                    oRecord = TryCast(colRecords.Item(vntIndexKey), MapColumn)
                Else
                    vntIndexNumber = Index
                    oRecord = TryCast(colRecords.Item(vntIndexNumber), MapColumn)
                End If
            Catch ex As Exception
                oRecord = Nothing
            End Try
            Return oRecord
        End Get
    End Property
    ''' <summary>
    ''' Removes from last to first so positions stay valid during the loop.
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
