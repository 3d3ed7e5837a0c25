' Downloads a web page to a temporary file and pulls out a synopsis line, the rows of an averages
' table, the rows of a flux table and an image link. ReadPage narrows the HTML to the section
' holding the daily-update marker, cuts it into table-sized pieces and passes pieces chosen by
' position to GetAveragesRows and GetFluxRows. Both helpers turn markup into pipe separators
' through successive literal string replacements. Results are kept in fields behind read-only
' properties, and each parsed value overwrites the one from the previous run. If the download
' fails, every result is left as it was.
Option Explicit On
Option Strict On
Imports System.IO
Imports System.Text
Public Class LaymansSunspotReader
    Private m_strSynopsis As String = ""
    Private m_strLaymansImageURL As String = ""
    Private m_listAvgsRows As New List(Of String)
    Private m_listPDFluxRows As New List(Of String)

    Public ReadOnly Property Synopsis As String
        Get
            Return m_strSynopsis
        End Get
    End Property

    Public ReadOnly Property LaymansImageURL As String
        Get
            Return m_strLaymansImageURL
        End Get
    End Property

    ''' <summary>
    ''' Returns the stored list itself, not a copy. ReadPage swaps in a new list when it parses this
    ''' table, so a reference taken earlier keeps the old rows.
    ''' </summary>
    Public ReadOnly Property AveragesRows As List(Of String)
        Get
            Return m_listAvgsRows
        End Get
    End Property

    Public ReadOnly Property PDFluxRows As List(Of String)
        Get
            Return m_listPDFluxRows
        End Get
    End Property


    ''' <summary>
    ''' Every stage turns markers into pipes and splits on them, then picks pieces by their
    ''' position, so the results depend on the page keeping its current layout.
    ''' </summary>
    Public Sub ReadPage()
        Dim strSplitLines As String() = Nothing
        Dim strStartMark As String = "<a name=""main-content"""
        Dim strSource As String = "http://www.landscheidt.info/?q=node/50"
        Dim strTarget As String = MGeneral.Config().ApplicationDataFolder & "\QVS Data Folder\Temp\laymanscount.html"
        Dim strBuilder As New Text.StringBuilder("")
        Dim objReader As IO.StreamReader = Nothing
        Dim strParseRows As String() = Nothing
        Dim strOneLine As String = ""
        Dim strOneRow As String = ""
        Dim strCountLine As String = "<strong>Daily Update:</strong>"
        Dim bGotLine As Boolean = False
        Dim listLines As New List(Of String)
        Dim intCount As Integer = 0
        Dim intParseCount As Integer = 0
        Dim listPassingRows As New List(Of String)

        ' The page is parsed from the saved copy; on a failed download the method simply returns.
        If MGeneral.DownloadDataFile(strSource, strTarget) Then
            objReader = New IO.StreamReader(strTarget)
            strBuilder.Append(objReader.ReadToEnd)
            objReader.Close()

            ' Cutting at the main-content anchor gives the page in sections, and the first section
            ' holding the daily-update marker is kept in the builder for the next stage.
            strBuilder.Replace(strStartMark, "|")
            strSplitLines = strBuilder.ToString.Split(CChar("|"))

            For Each strOneLine In strSplitLines
                If strOneLine.Contains(strCountLine) Then
                    strBuilder.Clear()
                    strBuilder.Append(strOneLine)
                    bGotLine = True
                    Exit For
                End If
            Next

            If bGotLine Then
                ' Splitting at the marker and at each table end gives the text before the marker,
                ' then one piece per table, in page order.
                strBuilder.Replace(strCountLine, "|")
                strBuilder.Replace("</table>", "|")
                strSplitLines = strBuilder.ToString.Split(CChar("|"))
                For Each strOneLine In strSplitLines
                    ' Pieces are kept in order until one mentions Penticton, which ends the
                    ' collection. The kept pieces are then read by position, not by content.
                    If Not strOneLine.Contains("main-content") Then
                        If strOneLine.Contains("Penticton") Then
                            'we have reached the second part of the file. We are done.
                            Exit For
                        Else
                            listLines.Add(strOneLine)
                        End If
                    End If
                Next

                If listLines.Count > 0 Then
                    For Each strOneLine In listLines
                        intCount += 1
                        strBuilder.Clear()
                        Select Case intCount
                            ' In the first kept piece, each paragraph becomes one row: the first
                            ' row gives the synopsis and the fourth the averages table.
                            Case 1
                                'we have the synopsis and the averages dates in this one.
                                strBuilder.Append(strOneLine.Trim)
                                strBuilder.Replace("</span></span></p>", "")
                                strBuilder.Replace("</p>", "|")
                                strBuilder.Replace("<p>", "")
                                strSplitLines = strBuilder.ToString.Split(CChar("|"))
                                intParseCount = 0
                                For Each strOneRow In strSplitLines
                                    intParseCount += 1
                                    Select Case intParseCount
                                        Case 1
                                            ' Tag brackets become pipes and fields 0, 2 and 4 are
                                            ' joined, so the row needs at least two tags. Example:
                                            ' 'Count: <strong>42</strong> today' splits into
                                            ' 'Count: ', 'strong', '42', '/strong', ' today',
                                            ' which gives 'Count: 42 today'.
                                            If strOneRow.Contains("<") Then
                                                strBuilder.Clear()
                                                strBuilder.Append(strOneRow.Trim)
                                                strBuilder.Replace("<", "|")
                                                strBuilder.Replace(">", "|")
                                                strParseRows = strBuilder.ToString.Split(CChar("|"))
                                                m_strSynopsis = strParseRows(0).Trim & " " & strParseRows(2).Trim & " " & strParseRows(4).Trim
                                            Else
                                                m_strSynopsis = strOneRow
                                            End If
                                        Case 2, 3
                                        Case 4
                                            'day averages line. get values.
                                            m_listAvgsRows = GetAveragesRows(strOneRow)
                                        Case Else
                                    End Select
                                Next
                            Case 2
                                'current line and to date sunspot line and img url of the svg file.
                                intParseCount = 0
                                ' In the second kept piece, splitting at the table body and at
                                ' paragraph ends puts the image link in row 2 and the flux table
                                ' body in row 4.
                                strBuilder.Append(strOneLine.Trim)

                                strBuilder.Replace("<tbody>", "|")
                                strBuilder.Replace("</p>", "|")
                                strBuilder.Replace("<p>", "")
                                strSplitLines = strBuilder.ToString.Split(CChar("|"))
                                For Each strOneRow In strSplitLines
                                    intParseCount += 1
                                    Select Case intParseCount
                                        Case 2
                                            strBuilder.Clear()
                                            strBuilder.Append(strOneRow)
                                            ' With the quotes gone, the text between href= and
                                            ' target= is the link. Example: '<a href="x.svg"
                                            ' target="_blank">' becomes '<a |x.svg |_blank>', and
                                            ' piece 1 trimmed is 'x.svg'.
                                            strBuilder.Replace("""", "")
                                            strBuilder.Replace("href=", "|")
                                            strBuilder.Replace("target=", "|")
                                            strParseRows = strBuilder.ToString.Split(CChar("|"))
                                            'the second line in this set is the image href.
                                            m_strLaymansImageURL = strParseRows(1).Trim
                                        Case 3
                                        Case 4
                                            'ok, let's start making some rows.
                                            strBuilder.Clear()
                                            'start by getting pipes in place of front tags.
                                            strBuilder.Append(strOneRow)

                                            ' Row ends and plain cell ends become pipes, so a row
                                            ' end leaves an empty piece, which GetFluxRows skips.
                                            ' The span-closing runs are removed together with
                                            ' their '</td>' before the bare '</td>' rule runs, so
                                            ' those cells get no pipe and are separated later only
                                            ' when GetFluxRows splits at '>'.
                                            strBuilder.Replace("</tr>", "|")
                                            strBuilder.Replace("<tr>", "")
                                            strBuilder.Replace("<tbody>", "")
                                            strBuilder.Replace("</span></span></td>", "")
                                            strBuilder.Replace("</span></td>", "")
                                            strBuilder.Replace("</td>", "|")
                                            strBuilder.Replace("<td>", "")

                                            m_listPDFluxRows = GetFluxRows(strBuilder.ToString.Trim)
                                        Case Else
                                    End Select
                                Next
                            Case 3
                                'nothing;
                            Case 4
                                'average flux line.
                                strBuilder.Append(strOneLine.Trim)
                            Case Else
                        End Select
                    Next
                End If
            End If


        End If
    End Sub

    ''' <summary>
    ''' Row ends and tbody tags become pipes, so each piece is roughly one table row. Only non-blank
    ''' pieces containing '&lt;tr' are kept, and within each one the cell ends become pipes and
    ''' styling text is stripped by exact matches.
    ''' </summary>
    Private Function GetAveragesRows(ByVal DataString As String) As List(Of String)
        Dim strSplitCellPieces As String() = Nothing
        Dim strSplitLines As String() = Nothing
        Dim bOK As Boolean = False
        Dim intTempCount As Integer = 0
        Dim intRowCount As Integer = 0
        Dim intLooper As Integer = 0
        Dim listStringsReturn As New List(Of String)
        Dim strRowText As String = ""
        Dim objStreamReader As StreamReader = Nothing
        Dim strBuild As New StringBuilder("")
        Dim strOneCell As String = ""

        strBuild.Append(DataString)
        strBuild.Replace("</tr>", "|")
        strBuild.Replace("<tbody>", "|")
        strBuild.Replace("</tbody>", "|")
        strBuild.Replace(vbCr, "")
        strBuild.Replace(vbLf, "")
        strSplitLines = strBuild.ToString.Split(CChar("|"))

        For Each strRowText In strSplitLines
            If strRowText IsNot Nothing AndAlso strRowText.Trim > "" AndAlso strRowText.Contains("<tr") Then
                strBuild.Clear()
                strBuild.Append(strRowText)
                ' Quotes go first so the later patterns match unquoted attributes. Example: '<td
                ' style="text-align: center;">5</td>' becomes '<td style=text-align: center;>5|',
                ' then '<td text-align: center;>5|', then '<td>5|', and finally '5|'.
                strBuild.Replace("""", "")
                strBuild.Replace("</td>", "|")
                strBuild.Replace("</span>", "")
                strBuild.Replace("style=", "")
                strBuild.Replace("background-color:", "")
                strBuild.Replace(" text-align: center;", "")
                strBuild.Replace(" text-align: left;", "")
                strBuild.Replace("<span color:", "")
                strBuild.Replace(" #00ffff;>", "")
                strBuild.Replace("#000000;", "")
                strBuild.Replace("#ffffff;", "")
                strBuild.Replace("#FFFFFF;", "")
                ' Each Replace is a single pass, so three spaces shrink to two, not one. The ' >'
                ' and '>>' rules then tidy what the removals left next to a bracket.
                strBuild.Replace("  ", " ")
                strBuild.Replace(" >", ">")
                strBuild.Replace(">>", ">")
                strBuild.Replace("<tr>", "")
                strBuild.Replace("<td>", "")

                listStringsReturn.Add(strBuild.ToString)
            End If
        Next
        Return listStringsReturn
    End Function





    ''' <summary>
    ''' Splits the pipe-marked table body into pieces, then splits each piece at '&gt;' so that each
    ''' text run becomes its own fragment. Text fragments are gathered into pipe-joined rows, and
    ''' the header cell is turned into a fixed header row.
    ''' </summary>
    Private Function GetFluxRows(ByVal DataString As String) As List(Of String)
        Dim strSplitCellPieces As String() = Nothing
        Dim strSplitLines As String() = Nothing
        Dim bOK As Boolean = False
        Dim intTempCount As Integer = 0
        Dim intRowCount As Integer = 0
        Dim intLooper As Integer = 0
        Dim listStringsReturn As New List(Of String)
        Dim strRowText As String = ""
        Dim objStreamReader As StreamReader = Nothing
        Dim strBuild As New StringBuilder("")
        Dim strOneCell As String = ""

        Dim strInternalLoopItem As String

        strBuild.Append(DataString)
        'the condensed stream is 22 rows of 7 cells. No odd splits, all even.
        strBuild.Replace(vbCr, "")
        strBuild.Replace(vbLf, "")
        ' Removing '><' fuses adjacent tags into one. For example, '<td><span x>' becomes '<tdspan
        ' x>', which leaves a single fragment starting with '<' after the split.
        strBuild.Replace("><", "")
        strBuild.Replace("&nbsp;", " ")
        strBuild.Replace("</tbody>", "")

        strSplitLines = strBuild.ToString.Split(CChar("|"))
        For Each strRowText In strSplitLines
            ' Blank pieces, such as the empty one between a row-end pipe and a cell-end pipe, are
            ' skipped.
            If strRowText IsNot Nothing AndAlso strRowText.Trim > "" Then
                strSplitCellPieces = strRowText.Split(CChar(">"))
                For Each strInternalLoopItem In strSplitCellPieces
                    ' Fragments that begin with '<' are leftover tags and are ignored; only text
                    ' runs feed the current row.
                    If Not strInternalLoopItem.Trim.StartsWith("<") Then
                        If strInternalLoopItem.Trim() > "" Then
                            strBuild.Clear()
                            strBuild.Append(strInternalLoopItem)
                            strBuild.Replace("""", "")
                            ' A fragment mentioning NOAA is the header cell. A fixed three-column
                            ' header row is added, and the rest of that piece is dropped without
                            ' counting toward a row.
                            If strBuild.ToString.Contains("NOAA") Then
                                listStringsReturn.Add("NOAA Region|Pixels|Darkness")
                                Exit For
                            Else
                                'here we are trying to discard as excess one line open tags like <span style="color: #00ffff;">
                                If strBuild.ToString.Contains("<") Then
                                    If intTempCount = 0 Then
                                        ' InStr is 1-based, so subtracting one gives the length of
                                        ' the text before the first '<'. Example: '13000<span x'
                                        ' has '<' at 6, so '13000' is kept.
                                        strOneCell = strBuild.ToString.Substring(0, InStr(strBuild.ToString, "<") - 1)
                                        intTempCount += 1
                                    Else
                                        strOneCell = strOneCell & "|" & strBuild.ToString.Substring(0, InStr(strBuild.ToString, "<") - 1)
                                        intTempCount += 1
                                    End If
                                Else
                                    ' The first fragment starts the row and later ones are
                                    ' appended after a pipe, so three fragments give 'a|b|c'.
                                    strOneCell = If(intTempCount = 0, strBuild.ToString, strOneCell & "|" & strBuild.ToString)
                                    intTempCount += 1
                                End If
                            End If
                        End If
                    End If
                Next
            End If
            ' A row is emitted once three or more pieces have gathered, so each cell is
            ' expected to add one piece. A partial row left at the end is dropped.
            If intTempCount >= 3 Then
                listStringsReturn.Add(strOneCell)
                strOneCell = ""
                intTempCount = 0
            End If
        Next
        Return listStringsReturn
    End Function
End Class
