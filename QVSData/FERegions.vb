''' <summary>
''' Holds regions by number: each FERegion has a region number, a seismic region number, a GLR flag
''' and its own FEBands, reached through Bands. FERegions.Add keys each region as "RN" plus its
''' number and ignores numbers already present. Callers add a region, then pass the returned key to
''' Item to fill in the other fields and the bands.
''' </summary>
Public Class FERegion
    Private m_intRegionNumber As Integer = 0
    Private m_intSeismicRegionNUmber As Integer = 0
    Private m_strID As String = "" 'UNIQUE IDENTIFIER
    Private m_bIsGL As Boolean = False
    Private m_classFEBands As New FEBands

    Public Property RegionNumber() As Integer
        Get
            Return m_intRegionNumber
        End Get
        Set(ByVal value As Integer)
            m_intRegionNumber = value
        End Set
    End Property

    Public Property GLR() As Boolean
        Get
            Return m_bIsGL
        End Get
        Set(ByVal value As Boolean)
            m_bIsGL = value
        End Set
    End Property

    Public Property SeismicRegionNumber() As Integer
        Get
            Return m_intSeismicRegionNUmber
        End Get
        Set(ByVal value As Integer)
            m_intSeismicRegionNUmber = value
        End Set
    End Property

    Public Function Bands() As FEBands
        Return m_classFEBands
    End Function

    Public Property ID() As String
        Get
            ID = m_strID
        End Get
        Set(ByVal Value As String)
            Static bIDSet As Boolean

            If Not bIDSet Then
                bIDSet = True
                m_strID = Value 'NEVER CHANGE
            End If
        End Set
    End Property
End Class

Public Class FERegions
    Implements IEnumerable

    Private colRecords As New Collection

    ''' <summary>
    ''' Region 12 gets key "RN12". Because the key depends only on the number, a second Add(12)
    ''' finds "RN12" already stored and leaves that region, with its bands and flags, untouched.
    ''' </summary>
    Public Function Add(ByVal RegionNumber As Integer) As String
        Dim classFERegion As New FERegion
        Dim strID As String = ""

        ' build unique ID
        strID = "RN" & RegionNumber.ToString

        'ignore duplicates
        If Not colRecords.Contains(strID) Then
            On Error Resume Next
            With classFERegion
                .ID = strID
                .RegionNumber = RegionNumber
                colRecords.Add(classFERegion, .ID)
            End With
        End If

        ' The same key is returned whether the region was new or already present, so a caller can
        ' follow up with Item(key) in both cases.
        Return strID
    End Function
    Public Function Count() As Long
        Count = colRecords.Count
    End Function

    ''' <summary>
    ''' Raises to the caller when the key or position is not found, unlike Item.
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
    ''' Returns Nothing instead of raising when the region is not found; a String index is a key
    ''' such as "RN12", and anything else is a 1-based position.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As FERegion
        Get
            Dim i As Integer
            Dim strIndex As String = ""

            i = 0
            Try
                If TypeOf Index Is String Then
                    strIndex = CStr(Index)
                    Item = TryCast(colRecords(strIndex), FERegion)
                Else
                    i = CInt(Index)
                    Item = TryCast(colRecords(i), FERegion)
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
