' Keeps groups of text lines keyed by a date text. Each DateBand pairs an ID that can be set once
' with a growable list of lines. DateBands stores the bands in a Visual Basic Collection keyed by
' that ID, so a band can be found by key or by 1-based position. Enumerating the collection gives
' the bands in insertion order.
Option Explicit On
Option Strict On

Friend Class DateBand
    Private m_listLines As New List(Of String)
    Private m_strID As String = ""
    Friend Sub AddLine(ByVal LineIn As String)
        m_listLines.Add(LineIn)
    End Sub

    ''' <summary>
    ''' Hands back the live list itself, so changes the caller makes show up in this band.
    ''' </summary>
    Friend Function EventsList() As List(Of String)
        Return m_listLines
    End Function

    Friend Property ID As String
        Get
            Return m_strID
        End Get
        Set(value As String)
            ' A Static local in an instance setter is kept per object, so the first assignment
            ' wins and later ones are silently ignored.
            Static bIDSet As Boolean
            If Not bIDSet Then
                bIDSet = True
                m_strID = value
            End If
        End Set
    End Property

End Class

Friend Class DateBands
    Implements System.Collections.IEnumerable

    ' member variable to hold the collection
    Private colRecords As New Collection

    Friend Sub Add(ByVal DateText As String)
        Dim objDateBand As New DateBand

        ' A duplicate key makes Collection.Add throw, and the error is swallowed, so the first
        ' band for a date stays and the new one is dropped. Collection keys match
        ' case-insensitively.
        On Error Resume Next
            With objDateBand
                .ID = DateText
                colRecords.Add(objDateBand, .ID)
            End With
    End Sub

    Friend Function Count() As Long
        Count = colRecords.Count
    End Function

    ''' <summary>
    ''' A String is used as a key and anything else is converted to a 1-based position; a missing
    ''' key or a bad position raises an error to the caller.
    ''' </summary>
    Friend Sub Delete(ByVal Index As Object)
        Dim strSearch As String
        Dim intSearch As Integer

        strSearch = ""
        intSearch = 0

        If TypeOf Index Is String Then
            strSearch = CStr(Index)

            colRecords.Remove(strSearch)
        Else
            intSearch = CInt(Index)
            colRecords.Remove(intSearch)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same key-or-position lookup as Delete, but any failure returns Nothing instead of
    ''' throwing.
    ''' </summary>
    Friend ReadOnly Property Item(ByVal Index As Object) As DateBand
        Get
            Dim strSearch As String
            Dim intSearch As Integer

            strSearch = ""
            intSearch = 0
            Try
                If TypeOf Index Is String Then
                    strSearch = CStr(Index)
                    Return TryCast(colRecords.Item(strSearch), DateBand)
                Else
                    intSearch = CInt(Index)
                    Return TryCast(colRecords.Item(intSearch), DateBand)
                End If
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    Friend Sub Clear()
        Dim i As Integer = 0
        On Error Resume Next
        If colRecords.Count > 0 Then
            i = colRecords.Count
            ' Removing from the last position downward keeps each remaining index valid while the
            ' count shrinks.
            While i >= 1
                colRecords.Remove(i)
                i -= 1
            End While

        End If
    End Sub

    Friend Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        GetEnumerator = colRecords.GetEnumerator
    End Function
End Class
