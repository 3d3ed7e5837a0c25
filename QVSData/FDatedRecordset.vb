' Lets the user fetch earthquake records for a chosen date range from one of four sources, picked
' by DataMode, and saves them to the download or import folder. DataMode is set before the form is
' used. Its setter relabels and enables controls, and the get-data click dispatches on the same
' value to one fetch routine. The EMSC and New Zealand routines each download one file for the
' range, the Chilean routine downloads one page per day and merges the parsed rows into one CSV,
' and the Taiwan routine hands a month to DataImportController. Fetch routines report through
' lblResult and the shared m_bSuccess flag, which GetTheData reads afterwards; the nested
' EventData class holds one parsed New Zealand event while its CSV row is built.
Imports QVSConfiguration
Imports QVSDataClass

Public Class FDatedRecordset
    ''' <summary>
    ''' Import controller for the Taiwan path. It is created fresh in GetATaiwanFile and set back to
    ''' Nothing once the result has been reported.
    ''' </summary>
    Private cImport As DataImportController
    ''' <summary>
    ''' Current source, one of the MODE constants below. GetTheData reads it to pick the fetch
    ''' routine.
    ''' </summary>
    Private m_intDataMode As Integer = 0
    ''' <summary>
    ''' Set by the EMSC, New Zealand and Chilean routines to their own outcome. GetTheData reads it
    ''' to decide whether to open the folder and close the form, and it keeps its last value between
    ''' clicks.
    ''' </summary>
    Private m_bSuccess As Boolean = False

    ''' <summary>
    ''' Source codes used by DataMode. The values are 0, 1, 2 and 4, so 3 matches no case: it
    ''' changes no label and runs no fetch routine.
    ''' </summary>
    Private Const MODEEMSC = 0
    Private Const MODENZ = 1
    Private Const MODECHILE = 2
    Private Const MODETAIWAN = 4

    Friend Property DataMode As Integer
        Get
            Return m_intDataMode
        End Get
        Set(value As Integer)
            ' The value is stored before the Select, so an unknown code is still kept even though
            ' it changes no control.
            m_intDataMode = value
            Select Case value
                Case MODEEMSC
                    Me.lblHeader.Text = "EMSC KML File"
                Case MODENZ
                    Me.lblHeader.Text = "New Zealand QuakeML File"
                Case MODECHILE
                    Me.lblHeader.Text = "Chilean Data File Set"
                    Me.chkOutputCSV.Enabled = False
                ' Taiwan data is fetched per month. Only the last picker is used, shown as month
                ' and year, and the first picker is disabled; the dates note and the database
                ' checkbox are made visible only in this mode.
                Case MODETAIWAN
                    Me.lblHeader.Text = "Taiwan Month Data File"
                    Me.lblFirstDateCap.Enabled = False
                    Me.lblLastDateCap.Text = "Month and Year for Data"
                    Me.dtpFirst.Enabled = False
                    Me.dtpLast.CustomFormat = "MMMM yyyy"
                    Me.chkAdd2DB.Visible = True
                    Me.chkOutputCSV.Enabled = False
                    Me.lblDatesNote.Visible = True
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Runs the routine for the current mode. If that routine left m_bSuccess True, it then opens
    ''' the download folder and/or closes the form, as the two checkboxes ask.
    ''' </summary>
    Private Sub GetTheData(sender As System.Object, e As System.EventArgs) Handles tsbtnGetData.Click
        Select Case m_intDataMode
            Case MODEEMSC
                GetAnEMSCFile()
            Case MODENZ
                GetANZFile()
            Case MODECHILE
                GetAChileFile()
            Case MODETAIWAN
                GetATaiwanFile()
        End Select
        If m_bSuccess AndAlso Me.chkOpenFolder.Checked Then
            OpenDataFolder(sender, e)
        End If
        If m_bSuccess AndAlso Me.chkCloseForm.Checked Then
            Me.Close()
        End If
    End Sub

    Private Sub OpenDataFolder(sender As System.Object, e As System.EventArgs) Handles tsbtnOpenFolder.Click
        ' LaunchUrlOrDocument is given the download folder path. Any exception it raises is shown
        ' in an error box instead of escaping the click handler.
        Try
            LaunchUrlOrDocument(MGeneral.DownloadFolderLocation)
        Catch ex As Exception
            MessageBox.Show("Oops! Something went wrong! [" & ex.Message & "]", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Downloads one daily listing page per day from dtpFirst to dtpLast inclusive and parses each
    ''' with SplitLinesOut into one shared list. It writes the merged rows as a single CSV named
    ''' after the range, logs the days that failed and deletes the pages that were parsed. A day
    ''' fails if the download returns False or parsing throws, and the run is reported OK only when
    ''' no day failed.
    ''' </summary>
    Private Sub GetAChileFile()
        Dim strFileToGet As String = ""
        Dim strSaveAs As String = ""
        Dim bOK As Boolean = False
        Dim dteFileDate As Date
        Dim intDaysBetween As Integer = 0
        Dim intDaysDone As Integer = 0
        Dim AllCSVLines As New List(Of String)
        Dim lstCSVFiles As New List(Of String)
        Dim lstErrorFiles As New List(Of String)
        Me.Cursor = Cursors.WaitCursor
        Me.lblResult.ForeColor = Color.White
        Me.lblResult.Text = "Working........."
        ' DoEvents lets the label and cursor repaint before the long loop starts. It is repeated
        ' inside the loop so the current file name shows.
        Application.DoEvents()
        'Check number of days difference
        intDaysBetween = CInt(DateDiff(DateInterval.Day, Me.dtpFirst.Value, Me.dtpLast.Value))
        dteFileDate = Me.dtpFirst.Value
        ' Do...Loop Until tests after the body, so the first date is always fetched, even if it is
        ' later than the last date. The exit test compares DateValue of CStr text, so the pickers'
        ' time parts do not matter: first 2014-05-01 and last 2014-05-03 fetch the 1st, 2nd and
        ' 3rd, then stop when the date reaches the 4th.
        Do
            'Build file to get
            strFileToGet = "http://www.sismologia.cl/events/listados/" _
                & dteFileDate.ToString("yyyy") & "/" _
                & dteFileDate.ToString("MM") & "/" _
                & dteFileDate.ToString("yyyyMMdd") & ".html"
            ' The last 13 characters of the URL are the yyyyMMdd.html file name, e.g.
            ' 20140502.html. This label text is also what goes into the error list for a failed
            ' day.
            Me.lblResult.Text = Microsoft.VisualBasic.Right(strFileToGet, 13)
            Application.DoEvents()
            ' Each day is saved as its own Chile_yyyyMMdd.htm in the download folder before
            ' parsing.
            strSaveAs = MGeneral.DownloadFolderLocation & "\Chile_" & dteFileDate.ToString("yyyyMMdd") & ".htm"
            bOK = MGeneral.DownloadDataFile(strFileToGet, strSaveAs)
            intDaysDone += 1
            If bOK Then
                'Extract lines and add to list
                Try
                    ' SplitLinesOut appends to AllCSVLines, so rows from all days accumulate
                    ' there. A page is queued for deletion only after it parses without throwing,
                    ' so a page that fails to parse stays in the folder.
                    SplitLinesOut(strSaveAs, AllCSVLines)
                    lstCSVFiles.Add(strSaveAs)
                Catch ex As Exception
                    bOK = False
                    lstErrorFiles.Add(Me.lblResult.Text)
                End Try
            Else
                lstErrorFiles.Add(Me.lblResult.Text)
            End If
            dteFileDate = dteFileDate.AddDays(1)
        Loop Until DateValue(CStr(dteFileDate)) > DateValue(CStr(dtpLast.Value))

        'Sort the list with oldest first
        AllCSVLines.Sort()
        'Save to file
        Dim strConcatCSV As New IO.StreamWriter(MGeneral.DownloadFolderLocation & "\Chile_" & dtpFirst.Value.ToString("yyyyMMdd") & "-" & dtpLast.Value.ToString("yyyyMMdd") & ".csv")
        ' The header names nine columns and is written before the merged rows. The writer creates
        ' the range-named CSV or overwrites one of the same name.
        strConcatCSV.WriteLine("DateTime(Local),DateTime(UTC),Lat,Lon,Depth(Km),Mag,MagType,Agency,Place")
        For Each l As String In AllCSVLines
            strConcatCSV.WriteLine(l)
        Next l
        strConcatCSV.Close()
        AllCSVLines.Clear()
        'Output error days found as missing to file. Probably wasn't on server. Will display a warning message box to user if necessary later.
        If lstErrorFiles.Count > 0 Then
            ' The error log name carries the current time to the second, so each run with failures
            ' makes a new file rather than overwriting an earlier one.
            Dim strErrorLogFile As New IO.StreamWriter(MGeneral.DownloadFolderLocation & "\Date_Errors_" & Now.ToString("yyyyMMdd-HHmmss") & ".txt")
            For Each strFound As String In lstErrorFiles
                strErrorLogFile.WriteLine(strFound)
            Next strFound
            strErrorLogFile.Close()
            MessageBox.Show("A file for some days was not downloaded, either because it does not exist on the server or there was problem. A list of these is in the download folder.", MGeneral.AppTitle, MessageBoxButtons.OK)
        End If
        'Delete all spare files
        For Each file As String In lstCSVFiles
            ' Only pages that parsed are listed here. Pages that failed to download or parse are
            ' left in place.
            My.Computer.FileSystem.DeleteFile(file)
        Next file
        ' The result is OK only when every day was downloaded and read.
        bOK = (lstErrorFiles.Count = 0)
        lblResult.Text = "Completed. Result = " & CStr(IIf(bOK, "OK", "FAILED"))
        ' This is the only point where the Chilean path sets m_bSuccess, after every file has been
        ' written.
        m_bSuccess = bOK
        If Not bOK Then
            lblResult.ForeColor = Color.Red
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Reads one saved daily page and adds one comma-separated row per event line to LineStore. It
    ''' skips to the first line containing Fecha, treats each later line containing
    ''' /events/sensibles/ as an event, and stops at a line containing /tbody. The reader is closed
    ''' in Finally, so an exception still releases the file while passing up to GetAChileFile, which
    ''' counts the day as failed.
    ''' </summary>
    Private Sub SplitLinesOut(ByVal FileToParse As String, ByRef LineStore As List(Of String))
        Dim oFile As IO.StreamReader = New System.IO.StreamReader(FileToParse)
        Dim strLine As String = ""
        Dim strEventLine As String = ""
        Dim bStarted As Boolean = False
        Dim strDetails() As String
        Dim intCount As Integer = 0
        Dim sbEmerge As New Text.StringBuilder("")
        Dim strDate As String
        Try
        'Read lines till start of data table.
        While Not oFile.EndOfStream()
            strLine = oFile.ReadLine
            ' The marker line itself is not parsed; the second loop starts from the line after it.
            ' If no line holds the marker, bStarted stays False and nothing is added.
            If strLine.Contains("Fecha") Then
                bStarted = True
                Exit While
            End If
        End While
        While Not oFile.EndOfStream()
            strLine = oFile.ReadLine
            If bStarted Then
                If strLine.Contains("/events/sensibles/") Then
                    sbEmerge.Length = 0
                    'Take all text from start of tag to after enclose tag.
                    'E.g. 1399007772410 </a></td><td>2014-05-02 03:49:32</td><td>-19.72</td><td>-70.00</td><td>82</td><td>2.9 Mw (I8)</td><td>RED-CSN/UCH</td> <td ><a href=/events/sensibles/2014/04/1399007772410.html>9 km al NE de Pozo Almonte, Chile</td> </tr>
                    intCount = InStr(strLine, "/", CompareMethod.Binary)
                    intCount = InStr(intCount + 1, strLine, ">", CompareMethod.Binary)
                    sbEmerge.Append(strLine.Substring(intCount))
                    ' Only the exact tag sequences given are replaced. The remaining cell
                    ' separators become | and split the text into fields; any other tag text stays
                    ' inside the field it falls in.
                    sbEmerge.Replace("</a>", "")
                    sbEmerge.Replace("</td><td>", "|")
                    sbEmerge.Replace("</td></tr>", "")
                    strDetails = sbEmerge.ToString.Split("|"c)
                    'Split base date to firstly yyyy-mm-dd and secondly HH:NN:SS
                    'Add .000Z to remaining time
                    If strDetails.Length = 7 Then
                        'Deal with Place part
                        Dim strPlaceSplit() As String = strDetails(5).Split(","c)
                        ' When field 5 holds a comma, only one comma-separated piece is kept. That
                        ' is the first piece if it contains Mw, otherwise the second if it does,
                        ' otherwise the first.
                        If strPlaceSplit.Length > 1 Then
                            'Contains more than one comma so needs to be assessed more.
                            If strPlaceSplit(0).Contains("Mw") Then
                                strDetails(5) = strPlaceSplit(0)
                            ElseIf strPlaceSplit(1).Contains("Mw") Then
                                strDetails(5) = strPlaceSplit(1)
                            Else
                                strDetails(5) = strPlaceSplit(0)
                            End If
                        End If
                        'Deal with LaNeuN part
                        Dim strSplit() As String = strDetails(5).Split(" "c)
                        ' Field 5 is split on spaces and rewritten as comma-joined values. For
                        ' example, 2.9 Mw gives 2.9,Mw, with a trailing comma, and a single word
                        ' gives word,,; four or more pieces leave the field unchanged.
                        Select Case strSplit.Length
                            Case 0
                                'Empty so drop in placeholders Blank MagType & Value
                                strDetails(5) = ",,"
                            Case 1
                                'Has to only be a single Value, assume blank MagType itd I suppose possible but doubt it, so drop in blank value and magtype
                                strDetails(5) = strSplit(0) & ",,"
                            Case 2
                                'Already good as normal so drop in values. 
                                strDetails(5) = strSplit(0) & "," & strSplit(1) & ","
                            Case 3
                                'Odd one. Seems Value is split around magnitude value, but fortunately a comma typically comes after final number on value.
                                strDetails(5) = strSplit(0) & "," & strSplit(1) & "," & strSplit(2)
                        End Select
                    ElseIf strDetails.Length < 6 Then
                        ' Lines with fewer than six fields are dropped without adding a row.
                        Continue While
                    Else
                        'Deal with LaNeuN part
                        Dim strSplit() As String = strDetails(5).Split(" "c)
                        Select Case strSplit.Length
                            Case 0
                                'Empty so drop in placeholders Blank MagType & Value
                                strDetails(5) = ",,"
                            Case 1
                                'Has to only be a single Value, assume blank MagType itd I suppose possible but doubt it, so drop in blank value and magtype
                                strDetails(5) = strSplit(0) & ",,"
                            Case 2
                                'Already good as normal so drop in values. 
                                strDetails(5) = strSplit(0) & "," & strSplit(1) & ","
                            Case 3
                                'Odd one. Seems Value is split around magnitude value, but fortunately a comma typically comes after final number on value.
                                strDetails(5) = strSplit(0) & "," & strSplit(1) & "," & strSplit(2)
                        End Select
                    End If
                    ' The builder is reused to assemble the output row, and intCount now counts
                    ' fields instead of holding a position.
                    sbEmerge.Length = 0
                    intCount = 0
                    For Each part As String In strDetails
                        If intCount = 0 Or intCount = 1 Then
                            ' Fields 0 and 1 are date-times. DateValue keeps the date, and
                            ' Substring(11) takes everything after the ten-character yyyy-MM-dd
                            ' and the space: 2014-05-02 03:49:32 becomes 2014-05-02T03:49:32.000Z
                            ' followed by a comma.
                            strDate = DateValue(part.Trim).ToString("yyyy-MM-dd") & "T" & part.Substring(11).Trim & ".000Z,"
                            sbEmerge.Append(strDate)
                        ElseIf intCount = 5 Then
                            sbEmerge.Append(part.Trim & ",")
                        Else
                            sbEmerge.Append(part.Trim & ",")
                        End If
                        intCount += 1
                    Next part
                    sbEmerge.Remove(sbEmerge.Length - 1, 1)   'Blank last comma
                    'Add to list of lines
                    LineStore.Add(sbEmerge.ToString)
                ElseIf strLine.Contains("/tbody") Then
                    'end of data table
                    Exit While
                End If
            End If
        End While
        Finally
            oFile.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds one month's Taiwan CSV through DataImportController, using only dtpLast's year and
    ''' month, and writes Taiwan_yyyyMM.csv under the application data import folder. It reports
    ''' CSVCreateSuccess in lblResult and opens the folder and closes the form itself from the
    ''' checkboxes; it does not change m_bSuccess.
    ''' </summary>
    Private Sub GetATaiwanFile()
        'Expects a single month request so work out it's start and end dates
        lblResult.ForeColor = Color.White
        lblResult.Text = ""
        Application.DoEvents()
        ' A new controller is made for each request in the program's own operational mode and
        ' released right after the result is read.
        cImport = New DataImportController(EnumSets.QVSOperationalMode.modeQVSProg)
        ' For example, a last date of 15 March 2014 passes 2014 and 3 and names the output
        ' Taiwan_201403.csv.
        cImport.InitiateATaiwanImport(CInt(dtpLast.Value.Year), CInt(dtpLast.Value.Month), MGeneral.Config.ApplicationDataFolder & "\QVS Data Folder\Import\Taiwan_" & dtpLast.Value.ToString("yyyyMM") & ".csv")
        If cImport.CSVCreateSuccess Then
            lblResult.Text = "The CSV file was created successfully."
        Else
            lblResult.ForeColor = Color.Red
            lblResult.Text = "The CSV file creation FAILED."
        End If
        cImport = Nothing
        If chkOpenFolder.Checked Then
            LaunchUrlOrDocument(MGeneral.Config.ApplicationDataFolder & "\QVS Data Folder\Import")
        End If
        If chkCloseForm.Checked Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Downloads New Zealand events for the picked range as one XML file into a folder the user
    ''' chooses and, if asked, converts it to CSV. The filter asks for origin times from the first
    ''' date up to but not including the day after the last date, with magnitude above zero, so the
    ''' whole last day is included: 2014-05-01 to 2014-05-31 gives origintime&gt;='2014-05-01' AND
    ''' origintime&lt;'2014-06-01'.
    ''' </summary>
    Private Sub GetANZFile()
        Dim strFileToGet As String = ""
        Dim strSaveAs As String = ""
        Dim bOK As Boolean = False
        Dim bConverted As Boolean = False
        Dim bProceed As Boolean = True
        Dim FSource As New Text.StringBuilder("http://wfs.geonet.org.nz/geonet/ows?service=WFS&version=1.0.0&request=GetFeature&typeName=geonet:quake_search_v1&outputFormat=text/xml; subtype=gml/3.2&cql_filter=")
        Dim strMessage As String = ""
        Dim FB As FolderBrowserDialog
        ' %3E, %3C and %27 are URL-encoded >, < and a single quote, and + stands for a space in
        ' the filter text.
        FSource.Append("origintime%3E=%27" & FormatDateValue(dtpFirst.Value, False) & "%27")
        FSource.Append("+AND+origintime%3C%27" & FormatDateValue(dtpLast.Value.AddDays(1), False) & "%27")
        FSource.Append("+AND+magnitude%3E0")
        strFileToGet = FSource.ToString

        FB = New FolderBrowserDialog
        With FB
            .Description = "Select the folder to which this files should be downloaded"
            .SelectedPath = MGeneral.DownloadFolderLocation
            .ShowNewFolderButton = True
            'Requires Vista/2008 or higher
            If .ShowDialog = DialogResult.OK Then
                ' The name uses packed dates, e.g. QuakeML20140501-20140531.XML.
                strSaveAs = .SelectedPath & "\QuakeML" & FormatDateValue(dtpFirst.Value, True) & "-" & FormatDateValue(dtpLast.Value, True) & ".XML"
                bOK = MGeneral.Config.SetParameterForID(EnumSets.PValues.filesDumpLocation, .SelectedPath)
            Else
                bProceed = False
            End If
        End With
        If bProceed Then
            bOK = MGeneral.DownloadDataFile(strFileToGet, strSaveAs)
            strMessage = "Completed download. Result = " & CStr(IIf(bOK, "OK", "FAILED"))
            m_bSuccess = bOK
            'Check if user ticked CSV format, if so convert to CSV and rename and clean up
            If chkOutputCSV.Checked Then
                ' Conversion runs whenever the box is ticked, whatever the download result, and
                ' ConvertNZtoCSV returns False if the file is missing. Its result changes only the
                ' message, not m_bSuccess.
                bConverted = ConvertNZtoCSV(strSaveAs)
                If bConverted = False Then
                    strMessage &= "  Conversion to CSV FAILED."
                Else
                    strMessage &= "  Converted the file to CSV OK."
                End If
            End If
            lblResult.Text = strMessage
            If Not bOK Then
                lblResult.ForeColor = Color.Red
            End If
        Else
            lblResult.Text = "ABANDONED BY USER"
            ' On this path bOK is still False because the download never ran, so the abandoned
            ' message is always shown in red.
            If Not bOK Then
                lblResult.ForeColor = Color.Red
            End If
        End If
    End Sub

    ''' <summary>
    ''' Streams the saved XML and writes one CSV row per event into the same folder. It returns
    ''' False when the name is blank, the file is missing or any exception occurs. Start tags only
    ''' note which field the next text node holds, text nodes fill EventData, and the end tag of
    ''' each quake_search_v1 record writes the row.
    ''' </summary>
    Private Function ConvertNZtoCSV(ByVal FileToConvert As String) As Boolean
        Dim bOK As Boolean = True
        'Open the text reader to collect the data
        Dim xtrXML As Xml.XmlTextReader = Nothing
        Dim evEventData As New EventData
        Dim strEventType As String = ""
        Dim strOutputTextLine As New Text.StringBuilder("")
        Dim oWriter As IO.StreamWriter = Nothing   'Set the writer object for output
        Dim bInEqRecord As Boolean = False
        Dim LU As New MireZa.MireZa
        ' String > "" is True for any non-empty text, so this rejects only a blank or whitespace
        ' name.
        If FileToConvert.Trim > "" Then
            If My.Computer.FileSystem.FileExists(FileToConvert) Then
                Try
                    Dim strOutputFilePath As String = MGeneral.NameFromPathAndFilename(FileToConvert, True)
                    Dim strOutputFileName As String = MGeneral.FileOrExtensionFromPath(FileToConvert, False)
                    ' Append is False, so an existing CSV of that name is overwritten. The
                    ' header's sixteen columns match the sixteen values built for each row below.
                    oWriter = New System.IO.StreamWriter(strOutputFilePath & "\" & strOutputFileName & ".csv", False)
                    oWriter.WriteLine("QuakeID,NetworkSrc,FileSrc,Version,DateTime,Latitude,Longitude,Magnitude,MagType,Energy(KJ),NumStations,Depth(Km),Location,Status,Felt,Revised")

                    xtrXML = New Xml.XmlTextReader(FileToConvert)       'Set the reader object
                    ' With no resolver, the reader does not fetch external resources named in the
                    ' file.
                    xtrXML.XmlResolver = Nothing
                    ' Whitespace nodes are dropped, so the node after a field's start tag is its
                    ' text value.
                    xtrXML.WhitespaceHandling = Xml.WhitespaceHandling.None
                    While xtrXML.Read
                        Select Case xtrXML.NodeType
                            Case Xml.XmlNodeType.Element
                                Select Case xtrXML.Name.ToLower
                                    Case Is = "geonet:publicid"                'EventID
                                        ' The publicid element opens a record. Before it, other
                                        ' field elements are ignored, and Clear wipes the previous
                                        ' event so fields missing from this record come out as
                                        ' defaults.
                                        bInEqRecord = True
                                        evEventData.Clear()
                                        strEventType = "publicid"
                                    Case Is = "geonet:origintime"              'DateTime
                                        If bInEqRecord Then strEventType = "datetime"
                                    Case Is = "geonet:longitude"              'Longitude
                                        If bInEqRecord Then
                                            strEventType = "longitude"
                                        End If
                                    Case Is = "geonet:latitude"              'Latitude
                                        If bInEqRecord Then
                                            strEventType = "latitude"
                                        End If
                                    Case Is = "geonet:depth"              'Depth
                                        If bInEqRecord Then
                                            strEventType = "depth"
                                        End If
                                    Case Is = "geonet:magnitude"              'Magnitude
                                        If bInEqRecord Then
                                            strEventType = "magnitude"
                                        End If
                                    Case Is = "geonet:magnitudetype"              'MagType
                                        If bInEqRecord Then
                                            strEventType = "magtype"
                                        End If
                                    Case Is = "geonet:status"              'Status
                                        If bInEqRecord Then
                                            strEventType = "status"
                                        End If
                                    Case Is = "geonet:usedstationcount"              'NumberOfStations
                                        If bInEqRecord Then
                                            strEventType = "stations"
                                        End If
                                    Case Is = "geonet:agency"              'Network
                                        If bInEqRecord Then
                                            strEventType = "network"
                                        End If
                                End Select
                            Case Xml.XmlNodeType.Text
                                If bInEqRecord Then
                                    Select Case strEventType
                                        Case Is = "publicid"
                                            evEventData.EventID = xtrXML.Value
                                        Case Is = "datetime"
                                            ' A shorter timestamp is padded with zeros to 23
                                            ' characters and given a Z, so 2014-05-02T03:49:32.41
                                            ' becomes 2014-05-02T03:49:32.410Z. Values of 24
                                            ' characters or more are kept as they are.
                                            If xtrXML.Value.ToString.Length < 24 Then
                                                evEventData.EventDateAsString = xtrXML.Value.PadRight(23, "0"c) & "Z"
                                            Else
                                                evEventData.EventDateAsString = xtrXML.Value.ToString
                                            End If
                                        Case Is = "longitude"
                                            ' Val reads the leading number and gives 0 for text
                                            ' that is not numeric, so an unreadable coordinate
                                            ' becomes 0 instead of throwing.
                                            evEventData.Longitude = CDec(Val(xtrXML.Value))
                                        Case Is = "latitude"
                                            evEventData.Latitude = CDec(Val(xtrXML.Value))
                                        Case Is = "depth"
                                            evEventData.Depth = CDec(Val(xtrXML.Value))
                                        Case Is = "magnitude"
                                            evEventData.Magnitude = CDec(Val(xtrXML.Value))
                                            If CDec(Val(xtrXML.Value)) <> 0 Then
                                                ' Energy is 10 to the power of 4.8 plus 1.5 times
                                                ' the magnitude, divided by 1000. For magnitude 4
                                                ' that is 10^10.8 / 1000, about 6.31e7, and a
                                                ' magnitude of exactly 0 gives 0.
                                                evEventData.EnergyKJ = CDec(10 ^ (4.8 + (CDbl(evEventData.Magnitude) * 1.5)) / 1000)
                                            Else
                                                evEventData.EnergyKJ = 0
                                            End If
                                        Case Is = "magtype"
                                            evEventData.MagType = xtrXML.Value
                                        Case Is = "status"
                                            ' Only the first letter is kept, upper-cased; the
                                            ' Status setter then trims the value and takes its
                                            ' first letter again.
                                            evEventData.Status = xtrXML.Value.Substring(0, 1).ToUpper
                                        Case Is = "stations"
                                            evEventData.NumberOfStations = CInt(Val(xtrXML.Value))
                                        Case Is = "network"
                                            evEventData.Network = xtrXML.Value
                                    End Select
                                    ' Resetting the field type means only the first text node
                                    ' after a field element is stored.
                                    strEventType = ""
                                End If
                            Case Xml.XmlNodeType.EndElement
                                Select Case xtrXML.Name.ToLower
                                    ' The record's closing tag writes the row. bInEqRecord goes
                                    ' False, so text is ignored until the next publicid.
                                    Case Is = "geonet:quake_search_v1"
                                        bInEqRecord = False
                                        strOutputTextLine.Length = 0
                                        strOutputTextLine.Append(evEventData.EventID & ",")        'QuakeID
                                        strOutputTextLine.Append("WEL,newz,1,")                    'NetworkSrc,FileSrc,Version
                                        strOutputTextLine.Append(evEventData.EventDateAsString & ",")
                                        strOutputTextLine.Append(evEventData.Latitude.ToString & ",") 'Latitude
                                        strOutputTextLine.Append(evEventData.Longitude.ToString & ",") 'Longitude
                                        strOutputTextLine.Append(evEventData.Magnitude.ToString & ",") 'Magnitude
                                        strOutputTextLine.Append(evEventData.MagType & ",")        'MagType
                                        strOutputTextLine.Append(evEventData.EnergyKJ.ToString & ",")        'EnergyKJ
                                        strOutputTextLine.Append(evEventData.NumberOfStations.ToString & ",")        'NumberOfStations
                                        strOutputTextLine.Append(evEventData.Depth.ToString & ",")        'Depth in Km
                                        ' Location does not come from the XML; it is what
                                        ' LU.LookupGLSubArea returns for the parsed latitude and
                                        ' longitude.
                                        strOutputTextLine.Append(LU.LookupGLSubArea(evEventData.Latitude, evEventData.Longitude) & ",")        'Location
                                        strOutputTextLine.Append(evEventData.Status & ",")        'Status
                                        ' Felt and Revised are always written as 0.
                                        strOutputTextLine.Append("0,0")        'Felt,Revised
                                        oWriter.WriteLine(strOutputTextLine.ToString)
                                End Select
                        End Select
                    End While
                    ' Both are closed here on success. Finally closes them again, and also closes
                    ' them when an exception skips these lines.
                    xtrXML.Close()
                    oWriter.Close()
                Catch ex As Exception
                    bOK = False
                Finally
                    If xtrXML IsNot Nothing Then xtrXML.Close()
                    If oWriter IsNot Nothing Then oWriter.Close()
                End Try
            Else
                bOK = False
            End If
        Else
            bOK = False
        End If
        Return bOK
    End Function

    ''' <summary>
    ''' Downloads EMSC events for the picked range as one KML file into the download folder, named
    ''' with packed dates, e.g. EMSCQuake20140501-20140531.KML. Ticking CSV output only changes the
    ''' message; no conversion runs.
    ''' </summary>
    Private Sub GetAnEMSCFile()
        Dim strFileToGet As String = ""
        Dim strSaveAs As String = ""
        Dim bOK As Boolean = False
        ' Both dates are sent in yyyy-MM-dd form, and the intensity filter spans 0 to 8.
        strFileToGet = "http://www.emsc-csem.org/Earthquake/index.php?filter=yes&start_date=" & FormatDateValue(dtpFirst.Value, False) & "&end_date=" & FormatDateValue(dtpLast.Value, False) & "&min_intens=0&max_intens=8&export=kml"
        strSaveAs = MGeneral.DownloadFolderLocation & "\EMSCQuake" & FormatDateValue(dtpFirst.Value, True) & "-" & FormatDateValue(dtpLast.Value, True) & ".KML"
        bOK = MGeneral.DownloadDataFile(strFileToGet, strSaveAs)
        If Me.chkOutputCSV.Checked Then
            lblResult.Text = "CSV conversion not available yet. Completed. Result = " & CStr(IIf(bOK, "OK", "FAILED"))
        Else
            lblResult.Text = "Completed. Result = " & CStr(IIf(bOK, "OK", "FAILED"))
        End If
        m_bSuccess = bOK
        If Not bOK Then
            lblResult.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Formats a date as yyyy-MM-dd for URLs, or as yyyyMMdd when Packed is True for file names.
    ''' For example, 2 May 2014 gives 2014-05-02 or 20140502.
    ''' </summary>
    Private Function FormatDateValue(ByVal DateToFormat As Date, ByVal Packed As Boolean) As String
        Dim strReturn As String = ""
        If Not Packed Then
            strReturn = Format(Year(DateToFormat), "0000") & "-" & Format(Month(DateToFormat), "00") & "-" & Format(Microsoft.VisualBasic.Day(DateToFormat), "00")
        Else
            strReturn = Format(Year(DateToFormat), "0000") & Format(Month(DateToFormat), "00") & Format(Microsoft.VisualBasic.Day(DateToFormat), "00")

        End If
        Return strReturn
    End Function

    Private Sub FDatedRecordset_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The default range runs from one month ago up to today.
        Me.dtpFirst.Value = Today.AddMonths(-1)
        Me.dtpLast.Value = Today
    End Sub

    Private Sub tsbtnClose_Click(sender As System.Object, e As System.EventArgs) Handles tsbtnClose.Click
        Me.Close()
    End Sub

    Private Sub dtpLast_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpLast.ValueChanged
        ' The list has a wrap-around month at each end, so indexes Month-1 and Month+1 stay in
        ' range. For January (1), entries 0, 1 and 2 give December, January and February; for
        ' December (12), entries 11, 12 and 13 give November, December and January.
        Dim strMonths() As String = {"December", "January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December", "January"}
        Dim strNote As String = "Remember this is " & strMonths(Month(dtpLast.Value)) & " Taiwan time (UTC+8). It may contain some from " & strMonths(Month(dtpLast.Value) - 1) & " UTC and be missing some UTC time events from the first 8 hours of " & strMonths(Month(dtpLast.Value) + 1) & " in Taiwan time."
        Me.lblDatesNote.Text = strNote
    End Sub

    ''' <summary>
    ''' Holds one parsed event for ConvertNZtoCSV. Clear resets every field, so one instance can be
    ''' reused for each record.
    ''' </summary>
    Private Class EventData
        Private m_strEventID As String = ""
        Private m_strVersion As String = ""
        Private m_strDateTime As String = ""
        Private m_dteDateTime As Date
        Private m_ndecLatitude As Decimal = 0.0
        Private m_ndecLongitude As Decimal = 0.0
        Private m_ndecDepth As Decimal = 0.0
        Private m_ndecMagnitude As Decimal = 0.0
        Private m_strMagType As String = ""
        Private m_intNumOfStations As Integer = 0
        Private m_strLocation As String = ""
        Private m_bRevised As Boolean = False
        Private m_bFeltFlag As Boolean = False
        Private m_strQuakeStatus As String = ""
        Private m_ndecEnergy As Decimal = 0.0
        Private m_strNetwork As String = ""
        Private m_strFileSource As String = ""

        Friend Sub Clear()
            m_strEventID = ""
            m_strVersion = ""
            m_strDateTime = ""
            m_dteDateTime = Nothing
            m_ndecLatitude = 0.0
            m_ndecLongitude = 0.0
            m_ndecDepth = 0.0
            m_ndecMagnitude = 0.0
            m_strMagType = ""
            m_intNumOfStations = 0
            m_strLocation = ""
            m_bRevised = False
            m_bFeltFlag = False
            m_strQuakeStatus = ""
            m_ndecEnergy = 0.0
            m_strNetwork = ""
            m_strFileSource = ""
        End Sub

        Friend Property EventID As String
            Get
                Return m_strEventID
            End Get
            Set(value As String)
                m_strEventID = value
            End Set
        End Property

        Friend Property Version As String
            Get
                Return m_strVersion
            End Get
            Set(value As String)
                m_strVersion = value
            End Set
        End Property

        ''' <summary>
        ''' Stores the raw text and also parses it. Text ending in Z and containing T is converted
        ''' with ToUniversalTime, other text is kept as CDate parsed it, and CDate throws on text it
        ''' cannot read.
        ''' </summary>
        Friend WriteOnly Property DateTimeIn() As String
            Set(value As String)
                m_strDateTime = value
                If value.EndsWith("Z") AndAlso value.Contains("T") Then
                    m_dteDateTime = CDate(value).ToUniversalTime
                Else
                    m_dteDateTime = CDate(value)
                End If
            End Set
        End Property

        Friend Property EventDateAsString As String
            Get
                Return m_strDateTime
            End Get
            Set(value As String)
                m_strDateTime = value
            End Set
        End Property

        Friend Property FileSource As String
            Get
                Return m_strFileSource
            End Get
            Set(value As String)
                m_strFileSource = value
            End Set
        End Property

        Friend Property Latitude As Decimal
            Get
                Return m_ndecLatitude
            End Get
            Set(value As Decimal)
                m_ndecLatitude = value
            End Set
        End Property

        Friend Property Longitude As Decimal
            Get
                Return m_ndecLongitude
            End Get
            Set(value As Decimal)
                m_ndecLongitude = value
            End Set
        End Property

        Friend Property Network As String
            Get
                Return m_strNetwork
            End Get
            Set(value As String)
                m_strNetwork = value
            End Set
        End Property

        Friend Property Depth As Decimal
            Get
                Return m_ndecDepth
            End Get
            Set(value As Decimal)
                m_ndecDepth = value
            End Set
        End Property

        Friend WriteOnly Property DepthInMiles As Decimal
            Set(value As Decimal)
                ' Converts miles to kilometres by multiplying by 8/5 and rounding to three places,
                ' so 10 miles gives 16.000.
                m_ndecDepth = Math.Round(((value * 8) / 5), 3)  'Convert miles to Km
            End Set
        End Property

        Friend Property Magnitude As Decimal
            Get
                Return m_ndecMagnitude
            End Get
            Set(value As Decimal)

                m_ndecMagnitude = value
            End Set
        End Property

        Friend Property MagType As String
            Get
                Return m_strMagType
            End Get
            Set(value As String)
                m_strMagType = value
            End Set
        End Property

        Friend Property NumberOfStations As Integer
            Get
                Return m_intNumOfStations
            End Get
            Set(value As Integer)
                m_intNumOfStations = value
            End Set
        End Property

        Friend Property Location As String
            Get
                Return m_strLocation
            End Get
            Set(value As String)
                m_strLocation = value
            End Set
        End Property

        Friend Property Status As String
            Get
                Return m_strQuakeStatus
            End Get
            Set(value As String)
                ' Keeps only the first non-blank character, upper-cased, so confirmed becomes C.
                ' Blank or whitespace-only text becomes U.
                If value.Trim > "" Then
                    Dim t As String = value.Trim.Substring(0, 1).ToUpper
                    m_strQuakeStatus = t
                Else
                    m_strQuakeStatus = "U"
                End If
            End Set
        End Property

        Friend Property Revised As Boolean
            Get
                Return m_bRevised
            End Get
            Set(value As Boolean)
                m_bRevised = value
            End Set
        End Property

        Friend Property FeltFlag As Boolean
            Get
                Return m_bFeltFlag
            End Get
            Set(value As Boolean)
                m_bFeltFlag = value
            End Set
        End Property

        Friend Property EnergyKJ As Decimal
            Get
                Return m_ndecEnergy
            End Get
            Set(value As Decimal)
                m_ndecEnergy = value
            End Set
        End Property
    End Class

End Class
