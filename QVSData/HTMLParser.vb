' Downloads or opens an HTML file and turns each table in it into WebTable, TableRow and RowCell
' objects holding the cell text. ReadFile optionally fetches BaseURLAddress into
' TargetFilePathName and cuts the text into one piece per table. It hands each piece to
' ExtractTable, which walks it character by character and adds rows and cells to the table whose
' key is in m_strCurrentIndex. Set the file name, URL, ConvertBR and RemovesList before ReadFile,
' then read the results through Tables.
Imports System.Text

Public Class HTMLTableReader
    ''' <summary>
    ''' Filled by ReadFile and emptied only when BaseURLAddress is set, so a second ReadFile with
    ''' the same URL appends its tables after those from the first run.
    ''' </summary>
    Private tablesClass As New WebTables
    Private m_strBaseURL As String = "" 'starting point for data file
    Private m_strTargetFile As String = ""
    Private m_intTableOrdinal As Integer = 0
    ''' <summary>
    ''' Key of the WebTable being filled; ReadFile sets it, and ExtractTable writes every row, cell
    ''' and caption into that table.
    ''' </summary>
    Private m_strCurrentIndex As String = ""
    ''' <summary>
    ''' When True, "&lt;br&gt;" and "&lt;br /&gt;" in cell text become single spaces before the text
    ''' is stored.
    ''' </summary>
    Private m_bConvertBR As Boolean = False
    ''' <summary>
    ''' Each entry is removed everywhere it occurs in a table's text before that table is parsed;
    ''' the default list is empty.
    ''' </summary>
    Private m_listRemoves As New List(Of String)
    ''' <summary>
    ''' Set False at the start of ReadFile and True only after a file was actually read.
    ''' </summary>
    Private m_bTablesExtracted As Boolean = False

    Public Property BaseURLAddress() As String
        Get
            Return m_strBaseURL
        End Get
        Set(ByVal value As String)
            m_strBaseURL = value
            ' Changing the source discards the tables read from the previous one.
            tablesClass.Clear()
        End Set
    End Property
    Public Property TargetFilePathName() As String
        Get
            Return m_strTargetFile
        End Get
        Set(ByVal value As String)
            m_strTargetFile = value
        End Set
    End Property
    Public Property TableOrdinal() As Integer
        Get
            Return m_intTableOrdinal
        End Get
        Set(ByVal value As Integer)
            m_intTableOrdinal = value
        End Set
    End Property
    Public Property ConvertBR() As Boolean
        Get
            Return m_bConvertBR
        End Get
        Set(ByVal value As Boolean)
            m_bConvertBR = value
        End Set
    End Property
    Public WriteOnly Property RemovesList() As List(Of String)
        Set(ByVal value As List(Of String))
            ' Keeps the caller's list object itself, so entries the caller adds later still apply
            ' to the next ReadFile.
            m_listRemoves = value
        End Set
    End Property

    Public Function Tables() As WebTables
        Return tablesClass
    End Function

    ''' <summary>
    ''' With both a URL and a file name, the file is downloaded first and read only if that
    ''' succeeds. With only a file name, the file already on disk is read. With neither, nothing is
    ''' read and Tables stays as it was.
    ''' </summary>
    Public Sub ReadFile()
        Dim strTableSplits() As String
        Dim strTags() As String

        Dim sbHTML As New StringBuilder("")

        Dim strItem As String
        Dim strReplaceItem As String
        Dim bOK As Boolean = False

        If m_strBaseURL.Trim > "" _
        AndAlso m_strTargetFile.Trim > "" Then
            bOK = DownloadDataFile()
        ElseIf m_strTargetFile.Trim > "" Then
            bOK = True
        End If

        m_bTablesExtracted = False
        If bOK Then
            sbHTML.Append(My.Computer.FileSystem.ReadAllText(m_strTargetFile))
            ' "<table" is swapped for "|" and the text is split there, so each piece after the
            ' first starts just after a "<table". The match is case-sensitive, so "<TABLE" does
            ' not split, and a "|" already in the page cuts the text there too.
            sbHTML.Replace("<table", "|")
            strTableSplits = sbHTML.ToString.Split("|"c)
            For Each strItem In strTableSplits
                ' Only pieces holding "</table>" become tables, so the text before the first table
                ' is skipped. For example, "<p>x</p><table class="a"><tr><td>1</td></tr></table>"
                ' yields one piece, " class="a"><tr><td>1</td></tr></table>".
                If strItem.Contains("</table>") Then
                    ' The new key must be stored before ExtractTable runs, because ExtractTable
                    ' writes only to the table that key names.
                    m_strCurrentIndex = tablesClass.Add()
                    sbHTML.Length = 0
                    sbHTML.Append(strItem)
                    sbHTML.Replace("</table>", "|")
                    If m_listRemoves.Count > 0 Then
                        For Each strReplaceItem In m_listRemoves
                            sbHTML.Replace(strReplaceItem, "")
                        Next
                    End If
                    ' strTags(0) is the text up to "</table>", so the example becomes "
                    ' class="a"><tr><td>1</td></tr>". The leading attributes are harmless because
                    ' ExtractTable ignores text before the first "<".
                    strTags = sbHTML.ToString.Split("|"c)
                    ExtractTable(strTags(0))
                End If
            Next
            m_bTablesExtracted = True
        End If
    End Sub

    ''' <summary>
    ''' Single pass over one table's text, driven by flags. bBeginCheck is set while a start tag is
    ''' read and bIsEndTag while a closing name is read. bInTag is set while cell or caption text
    ''' collects in strBuild, and bInValue while a cell is open. bIsTag marks a started row, and
    ''' bInHead runs from thead to its close or to tbody. Tag names are compared exactly.
    ''' </summary>
    Private Sub ExtractTable(ByVal TableText As String)
        Dim sbText As New StringBuilder("")
        Dim bInTag As Boolean = False
        ' Set by the first space inside a start tag; the rest of that tag goes to strTagProperties
        ' instead of the name.
        Dim bLastWasSpace As Boolean = False
        Dim bIsTag As Boolean = False
        Dim bIsEndTag As Boolean = False
        Dim bInValue As Boolean = False
        Dim bBeginCheck As Boolean = False
        Dim strChar As String
        Dim strTag As String = ""
        Dim strTagProperties As String = ""
        Dim intIndex As Integer = 0
        Dim strBuild As String = ""
        Dim strNextItem As String = ""
        Dim bInBody As Boolean = False
        Dim bInHead As Boolean = False
        ' Key of the row receiving cells. A td before any tr leaves it empty, so Item returns
        ' Nothing and adding the cell raises an error.
        Dim strRow As String = ""

        intIndex = 0
        bBeginCheck = False
        bIsEndTag = False
        bLastWasSpace = False
        bInTag = False
        bIsTag = False
        bInValue = False

        strTag = ""
        strChar = ""
        strTagProperties = ""

        strBuild = ""
        bInBody = False

        For intIndex = 0 To TableText.Length - 1
            strChar = TableText.Substring(intIndex, 1)
            Select Case strChar
                Case "<"
                    If bInTag Then
                        ' Inside collected text, a "<" ends the text only when the characters two
                        ' places on spell the open tag name, as in "</td"; the "/" itself is not
                        ' checked. Any other "<" is kept, so "<b>x</b>" in a cell stays in its
                        ' text. Near the end of the text, Substring raises an out-of-range error
                        ' that nothing here catches.
                        strNextItem = TableText.Substring(intIndex + 2, strTag.Length)
                        If strNextItem = strTag Then
                            ' Once matched, the following characters, "/" included, build a
                            ' closing name such as "/td" for the ">" branch.
                            bIsEndTag = True
                            strTag = ""
                            strTagProperties = ""
                            bInTag = False
                        Else
                            strBuild = strBuild & strChar
                        End If
                    Else
                        ' Outside collected text, a "<" starts a tag whose name the Case Else
                        ' branch builds until ">".
                        bBeginCheck = True
                        strTag = ""
                        strTagProperties = ""
                    End If

                Case ">"
                    ' A start tag is complete and strTag holds only its name, e.g. "td" for "<td
                    ' class=x>".
                    If bBeginCheck Then
                        bBeginCheck = False
                        bLastWasSpace = False
                        Select Case strTag
                            Case "/table"
                                Stop

                            Case "/thead"
                                bInHead = False
                                strBuild = ""
                                strTag = ""

                            Case "/tr"
                                bIsTag = False
                                ' If a cell is still marked open when its row closes, its
                                ' collected text is stored as the row's last cell so it is not
                                ' lost.
                                If bInValue Then
                                    If m_bConvertBR Then
                                        If strBuild.Contains("<br>") _
                                        OrElse strBuild.Contains("<br />") Then
                                            sbText.Length = 0
                                            sbText.Append(strBuild)
                                            sbText.Replace("<br />", " ")
                                            sbText.Replace("<br>", " ")
                                            strBuild = sbText.ToString
                                        End If
                                    End If
                                    tablesClass(m_strCurrentIndex).Rows.Item(strRow).Cells.Add(strBuild)
                                    bInValue = False
                                    strBuild = ""
                                    bInValue = False
                                End If
                                strTag = ""

                            Case "/tbody"
                                strTag = ""

                            Case "/tfooter"
                                'do nothing

                            Case "tbody"
                                If bInHead Then
                                    bInHead = False
                                End If
                                strTag = ""

                            Case "thead"
                                bInHead = True

                            Case "tfooter"
                                'do nothing

                            Case "tr"
                                ' A new row while the previous one is open: any open cell is first
                                ' stored in the previous row, which strRow still names.
                                If bIsTag Then
                                    bIsTag = False
                                    If bInValue Then
                                        If m_bConvertBR Then
                                            If strBuild.Contains("<br>") _
                                            OrElse strBuild.Contains("<br />") Then
                                                sbText.Length = 0
                                                sbText.Append(strBuild)
                                                sbText.Replace("<br />", " ")
                                                sbText.Replace("<br>", " ")
                                                strBuild = sbText.ToString
                                            End If
                                        End If
                                        tablesClass(m_strCurrentIndex).Rows.Item(strRow).Cells.Add(strBuild)
                                        bInValue = False
                                        strBuild = ""
                                    End If
                                End If
                                bIsTag = True
                                ' Rows are keyed "R00001", "R00002" and so on; header rows are
                                ' only flagged, not kept apart.
                                strRow = tablesClass(m_strCurrentIndex).Rows.Add()
                                If bInHead Then
                                    tablesClass(m_strCurrentIndex).Rows.Item(strRow).HeaderRow = True
                                End If

                            Case "td", "th"
                                bInValue = True
                                ' strTag keeps "td" or "th" so the "<" check can find the matching
                                ' close.
                                bInTag = True
                                strBuild = ""

                            Case "caption"
                                ' A caption collects its text until "</caption>".
                                bInTag = True
                                strBuild = ""

                            Case Else
                                ' Other elements, such as span, are skipped, so their text
                                ' outside a cell is dropped.
                        End Select

                    ElseIf bIsEndTag Then
                        ' Reached only after the "<" check matched the open cell or caption. A
                        ' name that then differs, such as "/td " with a space, matches no case and
                        ' leaves the text pending.
                        Select Case strTag
                            Case "/caption"
                                ' Caption text is stored as collected, without the <br> conversion
                                ' applied to cells.
                                tablesClass(m_strCurrentIndex).TableCaption = strBuild
                                strBuild = ""
                                strTag = ""

                            Case "/td", "/th"
                                If m_bConvertBR Then
                                    If strBuild.Contains("<br>") _
                                    OrElse strBuild.Contains("<br />") Then
                                        sbText.Length = 0
                                        sbText.Append(strBuild)
                                        sbText.Replace("<br />", " ")
                                        sbText.Replace("<br>", " ")
                                        strBuild = sbText.ToString
                                    End If
                                End If
                                tablesClass(m_strCurrentIndex).Rows.Item(strRow).Cells.Add(strBuild)
                                bInValue = False
                                strBuild = ""
                                strTag = ""
                        End Select
                        bIsEndTag = False
                    ElseIf bInTag Then
                        ' A ">" inside collected text, such as from "<b>" in a cell, is kept as
                        ' text.
                        strBuild = strBuild & strChar
                    End If
                Case Else
                    ' Ordinary characters go to cell or caption text first. Otherwise they feed
                    ' the tag name or attributes being read; text between tags outside cells is
                    ' dropped.
                    If bInTag Then
                        strBuild = strBuild & strChar
                    ElseIf bBeginCheck Then
                        If strChar = " " Then
                            bLastWasSpace = True
                        Else
                            If bLastWasSpace Then
                                strTagProperties = strTagProperties & strChar
                            Else
                                strTag = strTag & strChar
                            End If
                        End If
                    ElseIf bIsEndTag Then
                        If bLastWasSpace Then
                            strTagProperties = strTagProperties & strChar
                        Else
                            strTag = strTag & strChar
                        End If
                    End If
            End Select
        Next
    End Sub


    ''' <summary>
    ''' Returns True only when URLDownloadToFile reports 0; any exception, such as a failed delete
    ''' of the old file, gives False.
    ''' </summary>
    Private Function DownloadDataFile() As Boolean
        Dim bOK As Boolean = True
        Dim intDownload As Integer

        Try
            ' The old file is deleted first, so after a failed download ReadFile does not read
            ' stale contents.
            If My.Computer.FileSystem.FileExists(m_strTargetFile) Then
                My.Computer.FileSystem.DeleteFile(m_strTargetFile)
            End If
            ' Removes any cached copy of the URL so the download fetches it anew.
            DeleteUrlCacheEntry(m_strBaseURL)
            intDownload = URLDownloadToFile(IntPtr.Zero, m_strBaseURL, m_strTargetFile, 0, IntPtr.Zero)
            If Not intDownload = 0 Then
                bOK = False
            End If
        Catch ex As Exception
            bOK = False
        End Try
        Return bOK
    End Function

End Class

#Region "WEB TABLES"
''' <summary>
''' Holds the WebTable objects of one read, keyed by the string Add returns, in the order the tables
''' appeared.
''' </summary>
Public Class WebTables
    Implements IEnumerable

    Private colRecords As New Collection

    ''' <summary>
    ''' ReadFile keeps the returned key in m_strCurrentIndex. TableNumber is set after the keyed Add
    ''' so that Count already includes the new table.
    ''' </summary>
    Public Function Add() As String
        Dim classWebTable As New WebTable
        Dim strID As String = ""

        ' build unique ID
        On Error Resume Next
        With classWebTable
            ' The 12th table gets "T00012" unless that key is already taken. TableNumber is its
            ' 1-based position when it was added.
            strID = NextFreeKey(colRecords, "T", "00000")
            .ID = strID
            colRecords.Add(classWebTable, .ID)
            .TableNumber = colRecords.Count
        End With

        Return strID
    End Function
    Public Function Count() As Long
        Count = colRecords.Count
    End Function

    ''' <summary>
    ''' Raises on an unknown key or position; removing a table shifts the positions of later tables
    ''' but not their TableNumber.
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
    ''' A String index is a key as returned by Add, and any other value is a 1-based position; a
    ''' miss gives Nothing.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As WebTable
        Get
            Dim i As Integer
            Dim strIndex As String = ""

            i = 0
            Try
                If TypeOf Index Is String Then
                    strIndex = CStr(Index)
                    Item = TryCast(colRecords(strIndex), WebTable)
                Else
                    i = CInt(Index)
                    Item = TryCast(colRecords(i), WebTable)
                End If
            Catch ex As Exception
                Item = Nothing
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Removes from the last position down to 1; BaseURLAddress calls this to drop earlier results.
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

''' <summary>
''' One parsed table: its caption, the TableNumber set by WebTables.Add, its rows, and a write-once
''' ID equal to its key in WebTables.
''' </summary>
Public Class WebTable
    Private m_intTableOrdinal As Integer = 0
    Private m_strTableCaption As String = ""
    Private m_strID As String = "" 'UNIQUE IDENTIFIER
    Private classRows As New TableRows

    Public Property TableCaption() As String
        Get
            Return m_strTableCaption
        End Get
        Set(value As String)
            m_strTableCaption = value
        End Set
    End Property

    Public Property TableNumber() As Integer
        Get
            Return m_intTableOrdinal
        End Get
        Set(value As Integer)
            m_intTableOrdinal = value
        End Set
    End Property

    Public Function Rows() As TableRows
        Return classRows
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

Public Class TableRows
    Implements IEnumerable

    Private colRecords As New Collection

    ''' <summary>
    ''' Keys come from Count + 1, so the third row gets "R00003". After a Delete this can repeat a
    ''' stored key: with R00001 to R00003 and R00001 removed, it gives R00003 again. The keyed Add
    ''' then fails and is skipped, and the returned key names the row already there.
    ''' </summary>
    Function Add() As String
        Dim strID As String = ""
        Dim classTableRow As New TableRow

        ' build unique ID
        On Error Resume Next
        With classTableRow
            strID = "R" & Format((colRecords.Count + 1), "00000")
            .ID = strID
            colRecords.Add(classTableRow, .ID)
        End With

        Return strID
    End Function
    Public Function Count() As Long
        Count = colRecords.Count
    End Function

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
    ''' A String index is a row key and anything else a 1-based position; a miss returns Nothing.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As TableRow
        Get
            Dim i As Integer
            Dim strIndex As String = ""

            i = 0
            Try
                If TypeOf Index Is String Then
                    strIndex = CStr(Index)
                    Item = TryCast(colRecords(strIndex), TableRow)
                Else
                    i = CInt(Index)
                    Item = TryCast(colRecords(i), TableRow)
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
''' <summary>
''' One table row: a header flag set for rows inside thead, its cells in order, and a write-once ID
''' equal to its key in TableRows.
''' </summary>
Public Class TableRow
    Private m_intRowOrdinal As Integer = 0
    Private m_bIsHeaderRow As Boolean = False
    Private m_strID As String = "" 'UNIQUE IDENTIFIER
    Private classCells As New RowCells

    Public Property HeaderRow() As Boolean
        Get
            Return m_bIsHeaderRow
        End Get
        Set(value As Boolean)
            m_bIsHeaderRow = value
        End Set
    End Property

    Public Property RowNumber() As Integer
        Get
            Return m_intRowOrdinal
        End Get
        Set(value As Integer)
            m_intRowOrdinal = value
        End Set
    End Property

    Public Function Cells() As RowCells
        Return classCells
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

Public Class RowCells
    Implements IEnumerable

    Private colRecords As New Collection

    ''' <summary>
    ''' Cell keys follow the same Count + 1 scheme, so the second cell is "C00002". Each row has its
    ''' own RowCells, so numbering restarts at C00001 in every row.
    ''' </summary>
    Public Sub Add(ByVal CellValue As String)
        Dim classRowCell As New RowCell

        ' build unique ID
        On Error Resume Next
        With classRowCell
            .ID = "C" & Format((colRecords.Count + 1), "00000")
            .CellValue = CellValue
            colRecords.Add(classRowCell, .ID)
        End With
    End Sub
    Public Function Count() As Long
        Count = colRecords.Count
    End Function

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
    ''' Returns the RowCell, or Nothing on a miss; a String index is a key and anything else a
    ''' 1-based position.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As RowCell
        Get
            Dim i As Integer
            Dim strIndex As String = ""

            i = 0
            Try
                If TypeOf Index Is String Then
                    strIndex = CStr(Index)
                    Item = TryCast(colRecords(strIndex), RowCell)
                Else
                    i = CInt(Index)
                    Item = TryCast(colRecords(i), RowCell)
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
#End Region
