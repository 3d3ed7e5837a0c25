''' <summary>
''' Totals for one magnitude range: the quake count and the energy only grow, through the Add
''' properties.
''' </summary>
Friend Class AnalysisMagnitude
    Private m_intMagRangeValue As Integer = 0  'the value of the magnitude range
    Private m_intQuakeCount As Integer = 0 'Count of quakes in this range
    Private m_ndecEnergy As Decimal = 0D 'energy of all events in range
    Private m_intCount As Integer = 0 ' count of quakes in the range
    Private m_strID As String = "" 'unique ID

    Friend ReadOnly Property QuakeCount() As Integer
        Get
            QuakeCount = m_intQuakeCount
        End Get
    End Property
    Friend WriteOnly Property AddQuakeCount() As Integer
        Set(ByVal value As Integer)
            ' Assigning adds to the running count; there is no way to reset it short of a new
            ' object.
            m_intQuakeCount = m_intQuakeCount + value
        End Set
    End Property
    Friend ReadOnly Property EnergyValue() As Decimal
        Get
            EnergyValue = m_ndecEnergy
        End Get
    End Property
    Friend WriteOnly Property AddEnergyValue() As Decimal
        Set(ByVal value As Decimal)
            m_ndecEnergy = m_ndecEnergy + value
        End Set
    End Property
    Friend Property MagRangeValue() As Integer
        Get
            MagRangeValue = m_intMagRangeValue
        End Get
        Set(ByVal value As Integer)
            m_intMagRangeValue = value
        End Set
    End Property

    Friend Property ID() As String
        Get
            ID = m_strID
        End Get
        Set(ByVal value As String)
            ' Static locals are kept per instance, so only the first ID assigned is stored.
            Static blnIsSet As Boolean
            If Not blnIsSet Then
                blnIsSet = True
                m_strID = value
            End If
        End Set
    End Property
End Class


Friend Class AnalysisMagnitudes
    Implements System.Collections.IEnumerable
    'used to track the count in a magnitude range
    Private colRecords As New Collection


    Friend Sub Add(ByVal MagRangeNumber As Integer)
        'create a new object
        Dim objNewMember As New AnalysisMagnitude

        Try
            With objNewMember

                ' Range 0 and any range of 10 or more all map to 99 and share the single key
                ' "MAGALL"; negative ranges pass through, so -1 gets "M-1".
                If MagRangeNumber = 0 Or MagRangeNumber >= 10 Then MagRangeNumber = 99
                .MagRangeValue = MagRangeNumber
                If MagRangeNumber = 99 Then
                    .ID = "MAGALL"
                Else
                    ' For example, range 5 gets the key "M5", which Item("M5") finds.
                    .ID = "M" & MagRangeNumber.ToString
                End If


                'set the properties passed into the method
                colRecords.Add(objNewMember, .ID) 'Use Keys

            End With
        Catch ex As Exception

        End Try
    End Sub
    Friend Function TotalEnergy() As Decimal
        'returns the total energy for a period based on the member magnitude energy values
        Dim intCount As Integer

        TotalEnergy = 0D
        intCount = 0

        For intCount = 1 To colRecords.Count
            TotalEnergy = TotalEnergy + Me.Item(intCount).EnergyValue
        Next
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
            colRecords.Remove(intTemp)
        End If
    End Sub

    Friend Default ReadOnly Property Item(ByVal Index As Object) As AnalysisMagnitude
        'used when referencing an element in the collection
        'Index contains either the Index or Key to the collection

        Get
            Dim intTemp As Integer
            Dim strKey As String = ""
            Dim objReturnMember As AnalysisMagnitude

            intTemp = 0

            Try
                If TypeOf Index Is String Then
                    strKey = CStr(Index)

                    objReturnMember = TryCast(colRecords.Item(strKey), AnalysisMagnitude)
                Else
                    intTemp = CInt(Index)
                    ' A missing key or a position outside 1 to Count gives Nothing.
                    objReturnMember = TryCast(colRecords.Item(intTemp), AnalysisMagnitude)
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
            ' Removes from the last position down so earlier positions do not shift.
            lBound = colRecords.Count
            While lBound >= 1
                colRecords.Remove(lBound)
                lBound = lBound - 1
            End While
        End If
    End Sub

    Friend Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        GetEnumerator = colRecords.GetEnumerator
    End Function

End Class
