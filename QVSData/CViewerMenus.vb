''' <summary>
''' Keeps CViewerMenu entries in a Collection keyed by their menu index, so a menu can be fetched,
''' removed or enumerated by that key or by 1-based position in insertion order.
''' </summary>
Public Class CViewerMenus
    Implements IEnumerable

    Private colRecords As New Collection

    ''' <summary>
    ''' A MenuIndex already present makes the keyed Add fail; On Error Resume Next skips it, so the
    ''' first entry stays and the new one is dropped without notice.
    ''' </summary>
    Public Sub Add(ByVal MenuIndex As String,
                   ByVal JobName As String,
                   ByVal DownloadFolder As String)

        Dim classViewerMenu As New CViewerMenu

        On Error Resume Next
        With classViewerMenu
            .ID = MenuIndex
            .JobName = JobName
            .DownloadFolder = DownloadFolder
            colRecords.Add(classViewerMenu, .ID)
        End With
    End Sub
    Public Function Count() As Long
        Count = colRecords.Count
    End Function

    ''' <summary>
    ''' Unlike Item, this lets errors through: an unknown key or a position outside 1 to Count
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
    ''' A String index is a key, so "1" looks up key "1" rather than the first entry; any failed
    ''' lookup returns Nothing.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As CViewerMenu
        Get
            Dim i As Integer
            Dim strIndex As String = ""

            i = 0
            Try
                If TypeOf Index Is String Then
                    strIndex = CStr(Index)
                    Item = TryCast(colRecords(strIndex), CViewerMenu)
                Else
                    i = CInt(Index)
                    Item = TryCast(colRecords(i), CViewerMenu)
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
