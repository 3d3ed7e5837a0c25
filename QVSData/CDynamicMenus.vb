''' <summary>
''' Menu records of Menu Maintenance keyed by their key name (ID), each holding the next menu level
''' down in its NextLevel. As in any VB Collection, keys compare without regard to case.
''' </summary>
Public Class CDynamicMenus
    Implements IEnumerable

    Private colRecords As New Collection

    ''' <summary>
    ''' A key already in use makes the Add fail silently, so the first entry with that key is kept.
    ''' </summary>
    Public Sub Add(ByVal MenuKey As String)

        Dim classDynamicMenu As New CDynamicMenu

        On Error Resume Next
        With classDynamicMenu
            .ID = MenuKey
            colRecords.Add(classDynamicMenu, .ID)
        End With
    End Sub

    Public Function Count() As Long
        Count = colRecords.Count
    End Function

    ''' <summary>
    ''' A string finds by key, anything else by 1-based position. Returns Nothing for an unknown key
    ''' or an out-of-range position instead of throwing.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As CDynamicMenu
        Get
            Try
                If TypeOf Index Is String Then
                    Item = TryCast(colRecords(CStr(Index)), CDynamicMenu)
                Else
                    Item = TryCast(colRecords(CInt(Index)), CDynamicMenu)
                End If
            Catch ex As Exception
                Item = Nothing
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Returns the compound key of the entry with the given key, searching this level and then each
    ''' entry's lower levels in order: the keys from this level down to the entry joined with "|",
    ''' e.g. "TableA|itemB|itemC". Returns "" when no entry has the key.
    ''' </summary>
    Public Function SearchForKey(ByVal MenuKey As String) As String
        Dim strFound As String = ""

        For Each dm As CDynamicMenu In colRecords
            If String.Compare(dm.ID, MenuKey, True) = 0 Then Return dm.ID
        Next
        For Each dm As CDynamicMenu In colRecords
            strFound = dm.NextLevel.SearchForKey(MenuKey)
            If strFound <> "" Then Return dm.ID & "|" & strFound
        Next
        Return ""
    End Function

    Public Sub Clear()
        colRecords = New Collection
    End Sub

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        GetEnumerator = colRecords.GetEnumerator
    End Function

End Class
