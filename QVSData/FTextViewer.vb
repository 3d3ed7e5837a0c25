Imports QVSConfiguration

''' <summary>
''' Shows a text file (a log file, an import file) or a list of lines (an import report, the
''' config patch report) read-only, for reading and copying.
''' </summary>
Public Class FTextViewer

    ''' <summary>
    ''' Shows the whole file. A missing or unreadable file throws, so the caller can fall back to
    ''' another viewer.
    ''' </summary>
    Friend Sub ViewFile(ByVal FileName As String)
        txtView.Text = IO.File.ReadAllText(FileName)
        Me.Text = "Text Viewer - " & IO.Path.GetFileName(FileName)
        txtView.Select(0, 0)
    End Sub

    Friend Sub ViewList(ByVal Lines As List(Of String))
        txtView.Lines = Lines.ToArray
        txtView.Select(0, 0)
    End Sub

    ''' <summary>
    ''' Shows a numbered report such as the patch run: each line is the item's text, headed by the
    ''' caption and its number (ItemData) where it has one, e.g. "Patch 033: ...".
    ''' </summary>
    Friend Sub ViewListClass(ByVal Caption As String, ByVal Items As List(Of CfgLists.TI))
        Dim lines As New List(Of String)

        For Each item As CfgLists.TI In Items
            If item.ItemData <> 0 Then
                lines.Add(Caption & " " & Format(item.ItemData, "000") & ": " & item.FirstEntry)
            Else
                lines.Add(item.FirstEntry)
            End If
        Next
        Me.Text = Caption & " Report"
        ViewList(lines)
    End Sub

End Class
