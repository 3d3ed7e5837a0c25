Friend Class AnalysisPeriod
    Private m_intPeriodValue As Integer = 0  'the value of period
    Private m_intCount As Integer = 0 ' count of quakes in the range
    Private m_strID As String = "" 'unique ID
    Private m_cMagRanges As New AnalysisMagnitudes


    Friend Function Magnitudes() As AnalysisMagnitudes
        Magnitudes = m_cMagRanges
    End Function

    Friend Property PeriodValue() As Integer
        Get
            PeriodValue = m_intPeriodValue
        End Get
        Set(ByVal value As Integer)
            m_intPeriodValue = value
        End Set
    End Property

    Friend Property ID() As String
        Get
            ID = m_strID
        End Get
        Set(ByVal Value As String)
            ' Static locals are kept per instance, so only the first ID assigned is stored.
            Static blnIsSet As Boolean
            If Not blnIsSet Then
                blnIsSet = True
                m_strID = Value
            End If
        End Set
    End Property
End Class

Class AnalysisPeriods
    Implements System.Collections.IEnumerable

    Private colRecords As New Collection

    Friend Sub Add()
        'create a new object
        Dim objNewMember As New AnalysisPeriod
        On Error Resume Next
        With objNewMember
            ' Numbering follows the current count, so periods are numbered 1, 2, 3 in the order
            ' added.
            .PeriodValue = colRecords.Count + 1 'add one because index starts at one
            ' The third period gets "P003"; numbers above 999 grow past three digits. After a
            ' Delete the number is moved on until it no longer matches an existing key.
            .ID = NextFreeKey(colRecords, "P", "000")
            'set the properties passed into the method
            colRecords.Add(objNewMember, .ID) 'Use Keys

        End With
    End Sub

    Friend Function TotalEnergy() As Decimal
        Dim intCount As Integer

        TotalEnergy = 0
        intCount = 0

        For intCount = 1 To colRecords.Count
            TotalEnergy = TotalEnergy + Me.Item(intCount).Magnitudes.TotalEnergy
        Next
    End Function

    Friend Function Count() As Integer
        Count = colRecords.Count
    End Function

    Friend Sub Delete(ByVal Index As Object)
        'used when deleting a member from the collection
        Dim intTemp As Integer
        Dim strKey As String = ""

        intTemp = 0

        If TypeOf Index Is String Then
            strKey = CStr(Index)
            colRecords.Remove(strKey)
        Else
            intTemp = CInt(Index)
            ' Non-string indexes are converted to a 1-based position; a missing key or position
            ' raises an error here, unlike Item.
            colRecords.Remove(intTemp)
        End If
    End Sub

    Friend Default ReadOnly Property Item(ByVal Index As Object) As AnalysisPeriod
        'used when referencing an element in the collection
        'Index contains either the Index or Key to the collection

        Get
            Dim intTemp As Integer
            Dim strKey As String = ""
            Dim objReturnMember As AnalysisPeriod

            intTemp = 0

            Try
                If TypeOf Index Is String Then
                    strKey = CStr(Index)

                    objReturnMember = TryCast(colRecords.Item(strKey), AnalysisPeriod)
                Else
                    intTemp = CInt(Index)
                    ' A missing key or a position outside 1 to Count gives Nothing.
                    objReturnMember = TryCast(colRecords.Item(intTemp), AnalysisPeriod)
                End If
            Catch ex As Exception
                objReturnMember = Nothing
            End Try
            Return objReturnMember
        End Get
    End Property

    Friend Sub Clear()
        'utility method that purges the collection
        Dim lBound As Integer = 0

        On Error Resume Next

        If colRecords.Count > 0 Then
            ' Clears each period's magnitudes, then removes from the last position down so earlier
            ' positions do not shift.
            lBound = colRecords.Count
            While lBound >= 1
                Me.Item(lBound).Magnitudes.Clear()
                colRecords.Remove(lBound)
                lBound = lBound - 1
            End While
        End If
    End Sub

    Friend Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        GetEnumerator = colRecords.GetEnumerator
    End Function

End Class
