''' <summary>
''' Holds latitude and longitude bands: each FEBand has minimum and maximum latitude and longitude
''' as Decimals, all starting at 0, plus a write-once ID. FEBands creates the bands itself. A caller
''' calls Add, keeps the returned key and sets the limits on Item(key). Bands can also be reached by
''' 1-based position or enumerated in the order added.
''' </summary>
Public Class FEBand
    Private m_ndecLatMin As Decimal = 0
    Private m_ndecLatMax As Decimal = 0
    Private m_ndecLonMin As Decimal = 0
    Private m_ndecLonMax As Decimal = 0
    Private m_strID As String = "" 'UNIQUE IDENTIFIER

    Public Property LatMin() As Decimal
        Get
            Return m_ndecLatMin
        End Get
        Set(ByVal value As Decimal)
            m_ndecLatMin = value
        End Set
    End Property

    Public Property LatMax() As Decimal
        Get
            Return m_ndecLatMax
        End Get
        Set(ByVal value As Decimal)
            m_ndecLatMax = value
        End Set
    End Property

    Public Property LonMin() As Decimal
        Get
            Return m_ndecLonMin
        End Get
        Set(ByVal value As Decimal)
            m_ndecLonMin = value
        End Set
    End Property

    Public Property LonMax() As Decimal
        Get
            Return m_ndecLonMax
        End Get
        Set(ByVal value As Decimal)
            m_ndecLonMax = value
        End Set
    End Property

    Public Property ID() As String
        Get
            ID = m_strID
        End Get
        Set(ByVal Value As String)
            ' The Static flag is per FEBand, so once FEBands.Add has set the key this setter
            ' ignores any new value, and ID stays equal to the Collection key.
            Static bIDSet As Boolean

            If Not bIDSet Then
                bIDSet = True
                m_strID = Value 'NEVER CHANGE
            End If
        End Set
    End Property
End Class

Public Class FEBands
    Implements IEnumerable

    Private colRecords As New Collection

    Public Function Add() As String
        Dim classFEBand As New FEBand
        ' The key is built from the current count. With two bands stored, the next key is
        ' "BAND003". If that key is already in use, the next unused number is taken instead.
        Dim strID As String = ""

        ' build unique ID
        strID = NextFreeKey(colRecords, "BAND", "000")

        'ignore duplicates
        On Error Resume Next
        With classFEBand
            .ID = strID
            colRecords.Add(classFEBand, .ID)
        End With

        ' The key is the caller's only handle to the new band, since no FEBand object is returned.
        Return strID
    End Function
    Public Function Count() As Long
        Count = colRecords.Count
    End Function

    ''' <summary>
    ''' Unlike Item, errors are not trapped here: an unknown key or a position outside 1 to Count
    ''' raises to the caller.
    ''' </summary>
    Public Sub Delete(ByVal Index As Object)
        Dim i As Integer
        Dim strIndex As String = ""

        i = 0
        If TypeOf Index Is String Then
            strIndex = CStr(Index)
            colRecords.Remove(strIndex)
        Else
            i = CInt(Index)
            colRecords.Remove(i)
        End If
    End Sub

    ''' <summary>
    ''' A miss or an index CInt cannot convert gives Nothing; a String such as "2" is treated as a
    ''' key, not as the second band.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As FEBand
        Get
            Dim i As Integer
            Dim strIndex As String = ""

            i = 0
            Try
                If TypeOf Index Is String Then
                    strIndex = CStr(Index)
                    Item = TryCast(colRecords(strIndex), FEBand)
                Else
                    i = CInt(Index)
                    Item = TryCast(colRecords(i), FEBand)
                End If
            Catch ex As Exception
                Item = Nothing
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Removes from the highest position down so no position still to be removed shifts: with 3
    ''' bands it removes 3, 2, then 1.
    ''' </summary>
    Public Sub Clear()
        Dim i As Integer = 0

        On Error Resume Next
        If colRecords.Count > 0 Then
            i = colRecords.Count
            While i >= 1
                colRecords.Remove(i)
                i -= 1
            End While
        End If
    End Sub

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        GetEnumerator = colRecords.GetEnumerator
    End Function

End Class
