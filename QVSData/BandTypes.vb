''' <summary>
''' Keeps the set of band types, each a BandType with a write-once ID and its own FEBands
''' collection. BandTypes stores them in a Collection keyed by ID. SetBandTypes is the only public
''' way to fill it: it adds "FE" and then "GL". Callers then read them through Item("FE"), by
''' 1-based position, or with For Each in that order.
''' </summary>
Public Class BandType
    Private m_strID As String = ""
    Private m_classFEBands As New FEBands

    Public Function FEBands() As FEBands
        Return m_classFEBands
    End Function

    Public Property ID() As String
        Get
            Return m_strID
        End Get
        Set(value As String)
            ' Static keeps this flag per BandType between calls, so only the first ID given to an
            ' object is kept and later ones are ignored.
            Static bIDSet As Boolean

            If Not bIDSet Then
                bIDSet = True
                m_strID = value
            End If
        End Set
    End Property

End Class

Public Class BandTypes
    Implements IEnumerable

    Private colRecords As New Collection

    ''' <summary>
    ''' A second call leaves the count at 2, because each repeated key fails in Add and is skipped.
    ''' </summary>
    Public Sub SetBandTypes()
        Add("FE")
        Add("GL")
    End Sub

    Private Sub Add(ByVal BType As String)
        Dim classBandType As New BandType

        On Error Resume Next
        With classBandType
            .ID = BType
            colRecords.Add(classBandType, .ID)
        End With
    End Sub

    Public Function Count() As Long
        Count = colRecords.Count
    End Function

    Private Sub Delete(ByVal Index As Object)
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
    ''' A String is used as a key and anything else as a 1-based position via CInt; a miss or an
    ''' index CInt cannot convert returns Nothing instead of raising.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As BandType
        Get
            Dim i As Integer
            Dim strIndex As String = ""

            i = 0
            Try
                If TypeOf Index Is String Then
                    strIndex = CStr(Index)
                    Item = TryCast(colRecords(strIndex), BandType)
                Else
                    i = CInt(Index)
                    Item = TryCast(colRecords(i), BandType)
                End If
            Catch ex As Exception
                Item = Nothing
            End Try
        End Get
    End Property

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
