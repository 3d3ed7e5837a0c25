''' <summary>
''' Builds a year, period and magnitude tree for energy analysis: each AnalysisYear carries a year
''' number, a one-time ID and its own AnalysisPeriods, and AnalysisYears holds them in a Collection
''' keyed "Y" plus the year. TotalEnergy adds each year's Periods.TotalEnergy, which in turn adds
''' the magnitude energies beneath it. PeriodicEnergy divides that sum by TotalPeriodCount, so
''' periods must be added before averages mean anything.
''' </summary>
Public Class AnalysisYear
    Private m_intYearValue As Integer = 0 'the value of year 
    Private m_strID As String = "" 'unique ID
    Private m_cPeriods As New AnalysisPeriods

    Friend Property YearValue() As Integer
        Get
            YearValue = m_intYearValue
        End Get
        Set(ByVal value As Integer)
            m_intYearValue = value
        End Set
    End Property

    Friend Function Periods() As AnalysisPeriods
        Periods = m_cPeriods
    End Function

    Friend Property ID() As String
        Get
            ID = m_strID
        End Get
        Set(ByVal value As String)
            ' The Static flag lives per instance, so the first ID assigned sticks and later
            ' assignments are silently ignored.
            Static blnIsSet As Boolean
            If Not blnIsSet Then
                blnIsSet = True
                m_strID = value
            End If
        End Set
    End Property
End Class

Class AnalysisYears
    Implements System.Collections.IEnumerable

    Private colRecords As New Collection

    Friend Sub Add(ByVal YearNumber As Integer)
        'create a new object
        Dim objNewMember As New AnalysisYear
        ' A repeated year makes Collection.Add raise a duplicate-key error, which is skipped here,
        ' so the existing year stays and the new object is dropped.
        On Error Resume Next
        With objNewMember
            .YearValue = YearNumber
            .ID = "Y" & YearNumber.ToString
            'set the properties passed into the method
            colRecords.Add(objNewMember, .ID) 'Use Keys
        End With
    End Sub
    Friend Function PeriodicEnergy() As Decimal
        'returns the average energy per period
        PeriodicEnergy = 0
        Try
            ' For example, 2 years of 4 periods with total energy 80 gives 80 / 8 = 10; zero
            ' periods or no years throws, and the result stays 0.
            PeriodicEnergy = TotalEnergy() / TotalPeriodCount()
        Catch ex As Exception

        End Try

    End Function
    Friend Function TotalEnergy() As Decimal
        Dim intCount As Integer

        TotalEnergy = 0

        intCount = 0

        For intCount = 1 To colRecords.Count
            TotalEnergy = TotalEnergy + Me.Item(intCount).Periods.TotalEnergy
        Next
    End Function
    Friend Function TotalPeriodCount() As Integer
        'returns the number of years * periods per year

        TotalPeriodCount = 0

        ' Takes the first year's period count for every year, and with no years Item(1) is
        ' Nothing, so reading Periods throws.
        TotalPeriodCount = colRecords.Count * Me.Item(1).Periods.Count
    End Function
    Friend Function Count() As Long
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
            ' Removing by position shifts every later year down one place.
            colRecords.Remove(intTemp)
        End If
    End Sub
    Friend Default ReadOnly Property Item(ByVal Index As Object) As AnalysisYear
        'used when referencing an element in the collection
        'Index contains either the Index or Key to the collection

        Get
            Dim intTemp As Integer
            Dim strKey As String = ""
            Dim objReturnMember As AnalysisYear

            intTemp = 0

            Try
                ' A string is looked up as a key such as "Y2005", anything else as a 1-based
                ' position; an unknown key or out-of-range position returns Nothing.
                If TypeOf Index Is String Then
                    strKey = CStr(Index)

                    objReturnMember = TryCast(colRecords.Item(strKey), AnalysisYear)
                Else
                    intTemp = CInt(Index)
                    objReturnMember = TryCast(colRecords.Item(intTemp), AnalysisYear)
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
            ' Removing from the last position keeps the lower positions valid, and each year's
            ' periods are cleared before the year is dropped.
            lBound = colRecords.Count
            While lBound >= 1
                Me.Item(lBound).Periods.Clear()
                colRecords.Remove(lBound)
                lBound = lBound - 1
            End While
        End If
    End Sub
    Friend Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        GetEnumerator = colRecords.GetEnumerator
    End Function

End Class
