''' <summary>
''' Wraps a VB Collection of CImportRecord objects, keyed by "R" plus the record number. Positions
''' are 1-based.
''' </summary>
Public Class CImportRecords
    Implements IEnumerable
    Private colRecords As New Collection '< a collection object to hold objects

    '-----------------------------------------------------------------------------
    ' ADD ITEM
    '-----------------------------------------------------------------------------
    Public Sub Add(ByVal RecordID As Integer)
        ' Adds a New record To an existing app session
        Dim newRecord As New CImportRecord()

        ' create a unique ID for this item
        On Error Resume Next  ' In case the string already exists
        With newRecord
            ' The "R" prefix gives a non-numeric string key, so Item and Delete find records by
            ' key only when passed a String. For example, record 42 gets key "R42".
            .ID = "R" & RecordID.ToString
            '  Add a New Record object To the colRecords collection
            colRecords.Add(newRecord, .ID)
        End With
    End Sub

    Public Function Count() As Integer
        Count = colRecords.Count
    End Function

    Public Function ActionedCount() As Integer
        Dim lngCount As Integer = 0
        Dim iCnt As Integer = 0

        ActionedCount = 0
        On Error Resume Next
        If colRecords.Count > 0 Then
            For iCnt = 1 To colRecords.Count
                ' Any non-blank Marker is greater than "", so only records with a non-blank Marker
                ' count.
                If Me.Item(iCnt).Marker.Trim > "" Then lngCount += 1
            Next iCnt
        End If
        ActionedCount = lngCount

    End Function

    '-----------------------------------------------------------------------------
    ' REMOVE ITEM
    '-----------------------------------------------------------------------------
    Public Sub Delete(ByVal Index As Object)
        ' removes an item from the collection; identified by
        '  numeric index or string key
        Dim intIndex As Integer
        Dim strIndex As String
        strIndex = ""
        intIndex = 0

        ' If the client sent us a String, then
        '   they want to find the record by KEY (ID property)
        If TypeOf Index Is String Then
            ' assign to a String variable
            strIndex = CType(Index, String)
            ' A missing key throws to the caller, because this method traps no errors.
            colRecords.Remove(strIndex)
        Else
            ' otherwise, assume it's an integer and handle any problems
            '  through error trapping
            intIndex = CType(Index, Integer)
            ' The position is 1-based. An out-of-range position throws to the caller.
            colRecords.Remove(intIndex)
        End If
    End Sub

    '-----------------------------------------------------------------------------
    ' PUBLIC READ-ONLY PROPERTIES
    '-----------------------------------------------------------------------------
    ' Item method (default) returns a single item either by position 
    '  in the collection (numeric) or by key (string)
    '-----------------------------------------------------------------------------
    Default Public ReadOnly Property Item(ByVal Index As Object) As CImportRecord
        Get  ' needed to allow VB .NET client to set properties directly
            Dim strIndex As String
            Dim intIndex As Integer
            Dim newRecord As CImportRecord
            strIndex = ""
            intIndex = 0
            ' A missing key, an out-of-range position or an index that can't convert to Integer
            ' all land in the Catch, so callers get Nothing and must check for it.
            Try
                ' If the client sent us a String, then
                '  they Is looking For a specific item by the
                '  KEY, not by the index
                If TypeOf Index Is String Then
                    '  assign the VARIANT argument To a String variable
                    strIndex = CType(Index, String)
                    newRecord = TryCast(colRecords.Item(strIndex), CImportRecord)
                Else
                    '   convert and assign the VARIANT argument To
                    '    an integer value, To look For by ordinal position
                    intIndex = CType(Index, Integer)
                    newRecord = TryCast(colRecords.Item(intIndex), CImportRecord)
                End If
            Catch exc As Exception
                ' if the OBJECT wasn't returned 
                '  then the EXCEPTION HANDLER will catch it
                '  and you simply return a null value.
                newRecord = Nothing
            End Try
            ' return the object
            Return newRecord
        End Get
    End Property

    Public Sub Clear()
        Dim intRecordCnt As Integer = 0

        On Error Resume Next
        If colRecords.Count > 0 Then
            intRecordCnt = colRecords.Count
            ' Removes from the last position down, so the positions still to be removed don't
            ' shift as earlier items go.
            Do While intRecordCnt >= 1
                colRecords.Remove(intRecordCnt)
                intRecordCnt -= 1
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Items come back in insertion order, typed as Object.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return colRecords.GetEnumerator()
    End Function


End Class
