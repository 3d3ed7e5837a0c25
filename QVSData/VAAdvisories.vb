''' <summary>
''' Keeps a keyed Collection of VAAdvisory records, mirroring VAACentres except that Add prefixes
''' each key with "A". Each VAAdvisory holds free-text fields describing one advisory plus an ID
''' that can be assigned only once, and VAVolcano owns one instance of this list.
''' </summary>
Public Class VAAdvisories
    Implements IEnumerable

    Private colRecords As New Collection

    Public Sub Add(ByVal AdvisoryCode As String)

        Dim o As VAAdvisory

        Dim p As New VAAdvisory

        On Error Resume Next

        ' The stored ID and key become "A" plus the code: Add("123") stores key "A123", so string
        ' lookups and deletes must pass "A123", while Item("123") finds nothing and returns
        ' Nothing. A duplicate code raises on the repeated key, and Resume Next discards the new
        ' advisory.
        With p
            .ID = "A" & AdvisoryCode
            colRecords.Add(p, .ID)
        End With

    End Sub

    Public Function Count() As Long
        Return colRecords.Count
    End Function

    Public Sub Delete(ByVal Index As Object)

        Dim intIndex As Integer
        Dim strKey As String = ""

        intIndex = 0

        ' A String means a key and any other value a 1-based position; failures here are not
        ' caught.
        If TypeOf Index Is String Then
            strKey = CType(Index, String)
            colRecords.Remove(strKey)
        Else
            intIndex = CType(Index, Integer)
            colRecords.Remove(intIndex)
        End If
    End Sub

    Default Public ReadOnly Property Item(ByVal Index As Object) As VAAdvisory
        Get
            Dim intIndex As Integer
            Dim oItem As VAAdvisory
            Dim strKey As String = ""

            intIndex = 0

            ' Unknown keys and out-of-range positions are caught and return Nothing.
            Try

                If TypeOf Index Is String Then
                    strKey = CType(Index, String)
                    oItem = TryCast(colRecords.Item(strKey), VAAdvisory)
                Else
                    intIndex = CType(Index, Integer)
                    oItem = TryCast(colRecords.Item(intIndex), VAAdvisory)
                End If

            Catch ex As Exception
                oItem = Nothing
            End Try

            Item = oItem
        End Get
    End Property

    Public Sub Clear()

        Dim Counter As Integer = 0

        On Error Resume Next
        If colRecords.Count > 0 Then
            Counter = colRecords.Count
            ' Walking from Count down to 1 removes the highest position each time, so no index
            ' shifts under the loop; with 3 items it removes 3, then 2, then 1.
            Do While Counter >= 1
                colRecords.Remove(Counter)
                Counter -= 1
            Loop
        End If

    End Sub


    Public Function GetEnumerator() As System.Collections.IEnumerator _
                                       Implements IEnumerable.GetEnumerator
        Return colRecords.GetEnumerator
    End Function

End Class

''' <summary>
''' Plain record of one advisory; every field starts as an empty string and the setters store
''' whatever text they are given.
''' </summary>
Public Class VAAdvisory


    Private m_strInformationSource As String = ""
    Private m_strAviationCode As String = ""
    Private m_strEruptionDetails As String = ""
    Private m_strObsDateTime As String = ""
    Private m_strObsDetails As String = ""
    Private m_strRemarks As String = ""
    Private m_strID As String = ""


    Public Property InformationSource() As String
        Get
            Return Me.m_strInformationSource
        End Get
        Set(ByVal Value As String)
            Me.m_strInformationSource = Value
        End Set
    End Property

    Public Property AviationCode() As String
        Get
            Return Me.m_strAviationCode
        End Get
        Set(ByVal Value As String)
            Me.m_strAviationCode = Value
        End Set
    End Property

    Public Property EruptionDetails() As String
        Get
            Return Me.m_strEruptionDetails
        End Get
        Set(ByVal Value As String)
            Me.m_strEruptionDetails = Value
        End Set
    End Property

    Public Property ObservationDateTime() As String
        Get
            Return Me.m_strObsDateTime
        End Get
        Set(ByVal Value As String)
            Me.m_strObsDateTime = Value
        End Set
    End Property

    Public Property ObservationDetails() As String
        Get
            Return Me.m_strObsDetails
        End Get
        Set(ByVal Value As String)
            Me.m_strObsDetails = Value
        End Set
    End Property

    Public Property Remarks() As String
        Get
            Return Me.m_strRemarks
        End Get
        Set(ByVal Value As String)
            Me.m_strRemarks = Value
        End Set
    End Property


    Public Property ID() As String
        Get
            ID = Me.m_strID
        End Get
        Set(ByVal Value As String)
            ' The Static flag is per instance: the first set wins and later ones are silently
            ' ignored, keeping ID equal to the "A"-prefixed key given by VAAdvisories.Add.
            Static bAlreadySet As Boolean
            If bAlreadySet Then Exit Property
            bAlreadySet = True
            Me.m_strID = Value
        End Set
    End Property

End Class
