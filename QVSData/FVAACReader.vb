' Fetches a web page of recent volcanic ash advisories, parses its plain-text bulletins into a
' tree, and shows that tree in the dgvData grid. The page body is cut out between the standard
' header and footer markers and stripped of HTML tags. Each table row is split into text lines,
' and each line is sorted by its keyword prefix. The current centre, volcano and advisory keys
' carry context from one line to the next, so a bulletin must list its header, VOLCANO and
' ADVISORY NR lines before the fields that depend on them. Only after the whole page is parsed is
' the tree written to the grid, as one or more rows per node.
Imports System.IO
Imports ImageDownloadClass

Public Class FVAACReader

    ''' <summary>
    ''' Runs the whole download, parse and display cycle on each click of the toolbar button, and
    ''' reports failures through message boxes.
    ''' </summary>
    Private Sub ReadDarwinVAAC(sender As Object, e As EventArgs) Handles tsbtnReadVAAC.Click

        Dim dataArray() As String
        Dim sourceArray() As String
        Dim remarksArray() As String
        Dim VolcanoName As String

        ' These three keys hold the current centre, volcano and advisory. Each keyword branch
        ' below writes to the nodes they select.
        Dim VAACKey As String
        Dim AdvisoryNr As String
        Dim VolcanoKey As String

        Dim SecondPass As Boolean
        ' A new collection is made on every click, so the grid shows only the advisories from this
        ' read.
        Dim VAACCollection As VAACentres

        Dim DownloadStatus As Boolean
        Dim FileData As StreamReader
        Dim ReadStringBuilder As Text.StringBuilder
        Dim DataRow As String

        Dim DarwinStream As StringReader
        Dim rowData As String

        ' The download is saved under the application data folder with a day stamp in its name.
        ' Repeat reads on the same day reuse one file name.
        Dim BADARWINSource As String = "http://www.bom.gov.au/products/Volc_ash_recent.shtml"
        Dim BADARWINTarget As String = MGeneral.Config.ApplicationDataFolder & "\QVS Data Folder\Import\darwin_va_" _
            & Today.ToString("yyyyMMdd") & ".txt"

        DownloadStatus = False
        FileData = Nothing
        ReadStringBuilder = Nothing
        VolcanoName = ""
        rowData = ""
        sourceArray = Nothing
        dataArray = Nothing
        remarksArray = Nothing
        DataRow = ""
        DarwinStream = Nothing
        SecondPass = False
        VAACCollection = New VAACentres

        VAACKey = ""
        VolcanoKey = ""
        AdvisoryNr = ""

        ' RowPointer is the index of the next line not yet used in the current row.
        ' CurrentDataCount counts the lines the For Each has passed. The multi-line branches move
        ' RowPointer ahead, and the For Each then skips lines until the two counts meet. Example:
        ' ERUPTION DETAILS at index 5 leaves both counts at 6. The loop then reads indexes 6 to 8
        ' and leaves RowPointer at 9. Indexes 6, 7 and 8 only raise the count, and index 9 is
        ' processed.
        Dim CurrentDataCount As Integer = 0
        Dim RowPointer As Integer = 0
        Dim FieldPointer As Integer = 0

        Try


            ' The grid is cleared before downloading, so a failed download or parse leaves it
            ' empty rather than stale.
            dgvData.Rows.Clear()

            ' Any earlier file of the same name is removed so that the file read below comes from
            ' this download.
            If My.Computer.FileSystem.FileExists(BADARWINTarget) Then
                My.Computer.FileSystem.DeleteFile(BADARWINTarget)
            End If

            ' If the download throws, DownloadStatus stays False. The catch only breaks into an
            ' attached debugger, so control reaches the failure message at the end.
            DownloadStatus = MGeneral.DownloadDataFile(BADARWINSource, BADARWINTarget)
        Catch ex As Exception
            If Debugger.IsAttached Then
                Debugger.Break()
            End If
        End Try
        If DownloadStatus Then
            Try
                ReadStringBuilder = New Text.StringBuilder("")

                FileData = New StreamReader(BADARWINTarget)
                ReadStringBuilder.Append(FileData.ReadToEnd)
                FileData.Close()
                FileData.Dispose()

                ' Both markers become "|", so splitting gives header, body and footer, and element
                ' 1 is the body. Any "|" already in the page also splits, so the body is whatever
                ' lies between the first two separators.
                ReadStringBuilder.Replace("<!--************* END OF STANDARD BUREAU HEADER ******-->", "|")
                ReadStringBuilder.Replace("<!--************* START OF STANDARD BUREAU FOOTER **************-->", "|")

                sourceArray = ReadStringBuilder.ToString.Split(CChar("|"))
                ' Fewer than three parts means a marker was not found, and the format message is
                ' shown instead.
                If sourceArray.Length >= 3 Then
                    ReadStringBuilder.Length = 0

                    ReadStringBuilder.Append(sourceArray(1))
                    ' Layout tags are removed. "<pre>" becomes a space so preformatted text does
                    ' not run into the text before it. "</tr>" becomes "|" so each table row
                    ' becomes one element of dataArray.
                    ReadStringBuilder.Replace("<table width=""650"" border=""0"" cellspacing=""0"" cellpadding=""0"">", "")
                    ReadStringBuilder.Replace("<td>", "")
                    ReadStringBuilder.Replace("<hr>", "")
                    ReadStringBuilder.Replace("<br>", "")
                    ReadStringBuilder.Replace("</td>", "")
                    ReadStringBuilder.Replace("</h3>", "")
                    ReadStringBuilder.Replace("<h3>", "")
                    ReadStringBuilder.Replace("</pre>", "")
                    ReadStringBuilder.Replace("<pre>", " ")
                    ReadStringBuilder.Replace(vbTab, " ")
                    ReadStringBuilder.Replace("<tr>", "")
                    ReadStringBuilder.Replace("</tr>", "|")

                    dataArray = ReadStringBuilder.ToString.Split(CChar("|"))

                    ' Both counters are reset for each row because RowPointer indexes into this
                    ' row's own remarksArray.
                    For Each DataRow In dataArray

                        CurrentDataCount = 0
                        RowPointer = 0

                        ReadStringBuilder.Length = 0
                        ReadStringBuilder.Append(DataRow)
                        ReadStringBuilder.Replace(vbTab, "")
                        ' Only a CR LF pair marks a line break here. Lines separated by a bare LF
                        ' stay joined in one element.
                        ReadStringBuilder.Replace(vbNewLine, "|")

                        remarksArray = ReadStringBuilder.ToString.Split(CChar("|"))

                        For Each rowData In remarksArray

                            ' Skips lines already consumed by a multi-line branch on an earlier
                            ' pass.
                            If CurrentDataCount < RowPointer Then
                                CurrentDataCount += 1
                            Else

                                CurrentDataCount += 1
                                RowPointer += 1

                                ' Reaching the heading of the received list or the end of the
                                ' table stops work on the rest of this row only. Later rows are
                                ' still read.
                                If rowData.Trim.Contains(">Volcanic Ash Advisories Received in Last 7 Days<") Or rowData.Contains("</table>") Then
                                    Exit For
                                Else
                                    ' Comparing with "" this way is true for any non-empty trimmed
                                    ' line, so blank lines are ignored.
                                    If rowData.Trim > "" Then

                                        ' A line containing "IDD" is taken as a bulletin header
                                        ' and opens a new centre. The text before " VAAC " and the
                                        ' text after it are both passed to Add, and the text after
                                        ' it becomes the lookup key. A header without " VAAC "
                                        ' makes index 1 fail, and the catch below reports it.
                                        If rowData.Trim.Contains("IDD") Then
                                            SecondPass = True

                                            ReadStringBuilder.Length = 0
                                            ReadStringBuilder.Append(rowData.Trim)
                                            ReadStringBuilder.Replace(" VAAC ", "|")

                                            sourceArray = ReadStringBuilder.ToString.Split(CChar("|"))

                                            VAACCollection.Add(sourceArray(0).Trim, sourceArray(1).Trim)

                                            VAACKey = sourceArray(1).Trim
                                        ElseIf rowData.ToUpper.StartsWith("VOLCANO:") Then

                                            ' Only the text between the first and second colon is
                                            ' kept. Of that, only the first word is used, so
                                            ' "VOLCANO: NAME 123456" gives "NAME". The key
                                            ' returned by Add selects this volcano for the lines
                                            ' that follow.
                                            sourceArray = rowData.Split(CChar(":"))

                                            VolcanoName = sourceArray(1).Trim

                                            sourceArray = VolcanoName.Split(CChar(" "))
                                            rowData = sourceArray(0)

                                            VolcanoKey = VAACCollection.Item(VAACKey).Volcanoes.Add(rowData.Trim)

                                        ElseIf rowData.ToUpper.StartsWith("PSN:") Then

                                            ' PSN holds a packed position such as "S0806 E11255".
                                            ' This fills the latitude and longitude of the current
                                            ' volcano.
                                            sourceArray = rowData.Split(CChar(":"))
                                            VolcanoName = sourceArray(1).Trim


                                            sourceArray = VolcanoName.Split(CChar(" "))
                                            ' If there is no space, as in "S0806E11255", a space
                                            ' is put before the "E" (or before "W" when there is
                                            ' no "E"). The text then splits into two parts.
                                            If sourceArray.Length < 2 Then
                                                ReadStringBuilder.Length = 0
                                                ReadStringBuilder.Append(VolcanoName)

                                                If VolcanoName.Contains("E") Then
                                                    ReadStringBuilder.Replace("E", " E")
                                                Else
                                                    ReadStringBuilder.Replace("W", " W")
                                                End If

                                                VolcanoName = ReadStringBuilder.ToString

                                                sourceArray = VolcanoName.Split(CChar(" "))
                                            End If

                                            ' The leading letter is dropped and the rest is
                                            ' divided by 100, so "S0806" gives -8.06. Any prefix
                                            ' other than "N" is read as south.
                                            If sourceArray(0).StartsWith("N") Then
                                                VAACCollection.Item(VAACKey).Volcanoes.Item(VolcanoKey).Latitude = CDec(Val(sourceArray(0).Substring(1))) / 100
                                            Else
                                                VAACCollection.Item(VAACKey).Volcanoes.Item(VolcanoKey).Latitude = -CDec(Val(sourceArray(0).Substring(1))) / 100
                                            End If

                                            ' "E11255" gives 112.55. Any prefix other than "E"
                                            ' gives a negative, western value.
                                            If sourceArray(1).StartsWith("E") Then
                                                VAACCollection.Item(VAACKey).Volcanoes.Item(VolcanoKey).Longitude = CDec(Val(sourceArray(1).Substring(1))) / 100
                                            Else
                                                VAACCollection.Item(VAACKey).Volcanoes.Item(VolcanoKey).Longitude = -CDec(Val(sourceArray(1).Substring(1))) / 100
                                            End If
                                        ElseIf rowData.ToUpper.StartsWith("AREA:") Then

                                            sourceArray = rowData.Split(CChar(":"))
                                            VolcanoName = sourceArray(1).Trim

                                            ' The area text is stored in proper case, so
                                            ' "INDONESIA" becomes "Indonesia".
                                            VAACCollection.Item(VAACKey).Volcanoes.Item(VolcanoKey).VolcanoLocation = StrConv(VolcanoName, VbStrConv.ProperCase)

                                        ElseIf rowData.ToUpper.StartsWith("SUMMIT") Then
                                            sourceArray = rowData.Split(CChar(":"))
                                            VolcanoName = sourceArray(1).Trim
                                            ' Val reads only the leading digits, so "3676M" gives
                                            ' 3676.
                                            VAACCollection.Item(VAACKey).Volcanoes.Item(VolcanoKey).Elevation = CInt(Val(VolcanoName))
                                        ElseIf rowData.ToUpper.StartsWith("ADVISORY NR:") Then

                                            sourceArray = rowData.Split(CChar(":"))
                                            VolcanoName = sourceArray(1).Trim

                                            ' The advisory is added under its number, and later
                                            ' lines find it by "A" plus that number, for example
                                            ' "123" gives "A123". INFO SOURCE, colour code,
                                            ' details and remarks lines fail if no ADVISORY NR
                                            ' line came before them for this volcano.
                                            VAACCollection.Item(VAACKey).Volcanoes.Item(VolcanoKey).Advisories.Add(VolcanoName)
                                            AdvisoryNr = "A" & VolcanoName
                                        ElseIf rowData.ToUpper.StartsWith("INFO SOURCE:") Then
                                            ' Only the text up to a second colon is kept. Any
                                            ' value containing a colon is cut short here and in
                                            ' the branches that follow.
                                            sourceArray = rowData.Split(CChar(":"))
                                            VolcanoName = sourceArray(1).Trim

                                            VAACCollection.Item(VAACKey).Volcanoes.Item(VolcanoKey).Advisories.Item(AdvisoryNr).InformationSource = VolcanoName
                                        ElseIf rowData.ToUpper.StartsWith("AVIATION COLOR CODE:") Then
                                            sourceArray = rowData.Split(CChar(":"))
                                            VolcanoName = sourceArray(1).Trim

                                            VAACCollection.Item(VAACKey).Volcanoes.Item(VolcanoKey).Advisories.Item(AdvisoryNr).AviationCode = VolcanoName
                                        ElseIf rowData.ToUpper.StartsWith("ERUPTION DETAILS:") Then

                                            ' Eruption details may run over several lines. The
                                            ' loop appends continuation lines until one starts
                                            ' with "OBS VA".
                                            sourceArray = rowData.Split(CChar(":"))

                                            ReadStringBuilder.Length = 0
                                            ReadStringBuilder.Append(sourceArray(1).Trim & " ")

                                            Do
                                                If RowPointer > remarksArray.Length - 1 Then
                                                    Exit Do
                                                End If
                                                ' Each line read here advances RowPointer, so the
                                                ' outer loop skips it later.
                                                rowData = remarksArray(RowPointer)
                                                RowPointer += 1
                                                If rowData > "" Then
                                                    If rowData.StartsWith("OBS VA") Then
                                                        Exit Do
                                                    Else
                                                        ReadStringBuilder.Append(rowData & " ")
                                                    End If
                                                End If
                                            Loop

                                            VAACCollection.Item(VAACKey).Volcanoes.Item(VolcanoKey).Advisories.Item(AdvisoryNr).EruptionDetails = ReadStringBuilder.ToString.Trim


                                            ' The line that ended the loop is consumed here and
                                            ' stored as the observation date-time. This means a
                                            ' following "OBS VA CLD:" line would be taken as the
                                            ' date-time instead. If the row ran out first, rowData
                                            ' holds some other line and nothing is set.
                                            If rowData.StartsWith("OBS VA") Then
                                                sourceArray = rowData.Split(CChar(":"))
                                                VolcanoName = sourceArray(1).Trim

                                                VAACCollection.Item(VAACKey).Volcanoes.Item(VolcanoKey).Advisories.Item(AdvisoryNr).ObservationDateTime = VolcanoName
                                            End If
                                        ElseIf rowData.ToUpper.StartsWith("OBS VA CLD:") Then

                                            ' Cloud details are gathered until a line starting
                                            ' "FCST". That line is consumed and not stored.
                                            sourceArray = rowData.Split(CChar(":"))

                                            ReadStringBuilder.Length = 0
                                            ReadStringBuilder.Append(sourceArray(1).Trim & " ")

                                            Do
                                                If RowPointer > remarksArray.Length - 1 Then
                                                    Exit Do
                                                End If
                                                rowData = remarksArray(RowPointer)
                                                RowPointer += 1
                                                If rowData > "" Then
                                                    If rowData.StartsWith("FCST") Then
                                                        Exit Do
                                                    Else
                                                        ReadStringBuilder.Append(rowData & " ")
                                                    End If
                                                End If
                                            Loop

                                            VAACCollection.Item(VAACKey).Volcanoes.Item(VolcanoKey).Advisories.Item(AdvisoryNr).ObservationDetails = ReadStringBuilder.ToString.Trim

                                        ElseIf rowData.ToUpper.StartsWith("RMK:") Then
                                            ' Remarks are gathered until a line starting
                                            ' "Received" or "NXT". The stop line is consumed along
                                            ' with them.
                                            sourceArray = rowData.Split(CChar(":"))

                                            ReadStringBuilder.Length = 0
                                            ReadStringBuilder.Append(sourceArray(1).Trim & " ")

                                            Do
                                                If RowPointer > remarksArray.Length - 1 Then
                                                    Exit Do
                                                Else
                                                    rowData = remarksArray(RowPointer)
                                                    RowPointer += 1

                                                    If rowData > "" Then
                                                        If rowData.StartsWith("Received") OrElse rowData.StartsWith("NXT") Then
                                                            Exit Do
                                                        Else
                                                            ReadStringBuilder.Append(rowData & " ")
                                                        End If
                                                    End If
                                                End If
                                            Loop

                                            VAACCollection.Item(VAACKey).Volcanoes.Item(VolcanoKey).Advisories.Item(AdvisoryNr).Remarks = ReadStringBuilder.ToString.Trim
                                        End If

                                    End If
                                End If
                            End If
                        Next

                    Next

                    ' The parsed tree is flattened into six-column grid rows: one row per centre,
                    ' one per volcano, and three per advisory. The column used shows the nesting
                    ' level.
                    Dim VAACCentreEnumerator As IEnumerator = VAACCollection.GetEnumerator
                    Dim volcanoEnumerator As IEnumerator = Nothing
                    Dim volcano As VAVolcano = Nothing
                    Dim advisoriesEnumerator As IEnumerator = Nothing
                    Dim advisory As VAAdvisory = Nothing
                    Dim VAACCentre As VAACentre

                    ' Each enumerator is reset before its first MoveNext, so each walk starts at
                    ' the first item.
                    VAACCentreEnumerator.Reset()
                    While VAACCentreEnumerator.MoveNext
                        VAACCentre = CType(VAACCentreEnumerator.Current, VAACentre)

                        sourceArray = New String() {VAACCentre.VAACName, "", "", "", "", ""}
                        dgvData.Rows.Add(CType(sourceArray, Object()))

                        volcanoEnumerator = VAACCentre.Volcanoes.GetEnumerator

                        volcanoEnumerator.Reset()
                        While volcanoEnumerator.MoveNext
                            volcano = CType(volcanoEnumerator.Current, VAVolcano)

                            ' The volcano row holds its name, its area and a combined latitude and
                            ' longitude text, such as "Lat/Lon: -8.06, 112.55".
                            sourceArray = New String() {"", volcano.VolcanoName, volcano.VolcanoLocation, "Lat/Lon: " & volcano.Latitude.ToString & ", " & volcano.Longitude.ToString, "", ""}
                            dgvData.Rows.Add(CType(sourceArray, Object()))

                            advisoriesEnumerator = volcano.Advisories.GetEnumerator
                            advisoriesEnumerator.Reset()
                            While advisoriesEnumerator.MoveNext
                                advisory = CType(advisoriesEnumerator.Current, VAAdvisory)

                                ' The first advisory row holds the observation time, the eruption
                                ' details and the aviation colour code. The next two rows hold the
                                ' cloud details with the information source, and then the remarks.
                                sourceArray = New String() {"", "", advisory.ObservationDateTime, advisory.EruptionDetails, "", advisory.AviationCode}
                                dgvData.Rows.Add(CType(sourceArray, Object()))

                                sourceArray = New String() {"", "", "", advisory.ObservationDetails, advisory.InformationSource, ""}
                                dgvData.Rows.Add(CType(sourceArray, Object()))

                                sourceArray = New String() {"", "", "", advisory.Remarks, "", ""}
                                dgvData.Rows.Add(CType(sourceArray, Object()))

                            End While

                        End While

                    End While

                    VAACCentre = Nothing

                Else
                    MessageBox.Show("There seems to be a problems with the file format. If this problem persists please contact Contoso Labs.", _
                                    MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Catch ex As Exception
                ' Any error while reading or parsing is shown here. Grid rows are only added after
                ' parsing has finished, so a parse error leaves the grid empty.
                MessageBox.Show(ex.Message)
            End Try

        Else
            ' Reached when the download call returned False or threw.
            MessageBox.Show("Failed to download the file from the web.", MGeneral.AppTitle, _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub
End Class
