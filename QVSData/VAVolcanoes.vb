Public Class VAVolcanoes
    Implements IEnumerable

    'Like the EQ class
    Private colRecords As Collection

    Public Sub New()
        colRecords = New Collection()
    End Sub

    Public Function Add(VolcanoName As String) As String
        Dim t As VAVolcano
        t = New VAVolcano()
        Dim strID As String = "" ' of volcano
        Dim newKey As String
        newKey = "V" & VolcanoName.ToLower().GetHashCode().ToString()
        On Error Resume Next
        With t
            strID = newKey
            .ID = newKey
            .VolcanoName = VolcanoName

            'The key serves as an index as well as a value
            'The items in the colRecords collection can be referenced either
            'by a numeric index or by the key string
            colRecords.Add(t, strID)
        End With

        Return newKey

    End Function

    Public Function Count() As Long
        Count = colRecords.Count
    End Function

    ' VAVolcanoes.Delete -  Removes an item from the collection
    Public Sub Delete(Index As Object)
        ' The index values of the colRecords collection iterate from 1 to
        ' colRecords.Count

        Dim sKey As String = ""
        Dim lIndex As Integer = 0

        ' Ensure whether Index is a string or a number, then
        '   remove the item from the collection
        If TypeOf Index Is String Then
            sKey = CStr(Index)
            colRecords.Remove(sKey)
        Else
            lIndex = CInt(Index)
            colRecords.Remove(lIndex)
        End If

    End Sub

    ' VAVolcanoes.Item - Returns a specific member of the collection
    ' given its index in the collection

    Default Public ReadOnly Property Item(Index As Object) As VAVolcano
        Get
            Dim t As VAVolcano

            Dim sKey As String = ""
            Dim lIndex As Integer = 0

            ' return Nothing on failure
            Try
                If TypeOf Index Is String Then
                    sKey = CStr(Index)
                    t = TryCast(colRecords(sKey), VAVolcano)
                Else
                    lIndex = CInt(Index)
                    t = TryCast(colRecords(lIndex), VAVolcano)
                End If
            Catch ex As Exception
                t = Nothing
            End Try

            Return t
        End Get
    End Property

    ' VAVolcanoes.Clear - Removes all items from the collection

    Public Sub Clear()
        Dim MaxIndex As Integer = 0

        On Error Resume Next
        If colRecords.Count > 0 Then
            MaxIndex = colRecords.Count
            Do While MaxIndex >= 1
                colRecords.Remove(MaxIndex)
                MaxIndex += -1
            Loop
        End If

    End Sub

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return colRecords.GetEnumerator()

    End Function

End Class
