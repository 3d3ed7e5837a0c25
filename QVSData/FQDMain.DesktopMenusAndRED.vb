' Builds the desktop's View menus, keyboard shortcuts and the Rapid Earthquake Display panel for
' the main MDI form, plus a log viewer. List-style menu items and shortcut keys all go through
' LaunchDisplayForm, which sets up and refreshes a FDisplayPro child from a mode letter ("Q", "R"
' or "D") and a day span. In most menu handlers a left click acts and any other button opens a
' help page. The RED panel polls an hourly summary feed from USGS on a timer. DoRedStuff parses it
' into one text line per event, and SetText and LoadREDData marshal status and list updates back
' onto the form's thread.
Imports QVSCommonRoutines
Imports QuavoVo
Imports QVSInformation

Partial Public Class FQDMain
    Inherits System.Windows.Forms.Form

#Region "Creating additional toolstrip emnus for QVSD desktop"
#End Region
    ''' <summary>
    ''' Shared MouseUp handler for the fixed-span and prompted list items. The sender's Name picks
    ''' the settings, and anything unmatched keeps the defaults of quake mode with a 7-day span and
    ''' no prompt. For example, the past-day-number item gives span 90 with a prompt, so the input
    ''' box offers "90". The revisions and deleted items prompt with a default of 7.
    ''' </summary>
    Private Sub DetermineListStyle(sender As Object, e As System.Windows.Forms.MouseEventArgs) _
    Handles mnuSevenDayView.MouseUp, mnuThirtyDayView.MouseUp, mnuThreeSixFiveView.MouseUp, _
    mnuPastDayNumberView.MouseUp, mnuAchivedRevisions.MouseUp, mnuDeletedEvents.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim liSpanDays As Short = 7
            Dim lbMultiDays As Boolean = False
            Dim lmnsSender As ToolStripMenuItem = Nothing
            Dim lsMode As String = "Q"
            Dim lsName As String

            lmnsSender = TryCast(sender, ToolStripMenuItem)
            If Not lmnsSender Is Nothing Then
                lsName = lmnsSender.Name
                Select Case lsName
                    Case mnuThirtyDayView.Name
                        liSpanDays = 30
                    Case mnuThreeSixFiveView.Name
                        liSpanDays = 365
                    Case mnuPastDayNumberView.Name
                        liSpanDays = 90
                        lbMultiDays = True
                    Case mnuAchivedRevisions.Name
                        lsMode = "R"
                        lbMultiDays = True
                    Case mnuDeletedEvents.Name
                        lsMode = "D"
                        lbMultiDays = True
                End Select
                LaunchDisplayForm(lsMode, lbMultiDays, liSpanDays)
            End If
        Else
            Try
                LaunchHelpPage("", "http://docs.example/quake-event-lists-pro/")
            Catch ex As Exception
                MessageBox.Show("Oops, something went wrong. Please try again later. [" & vbCrLf & vbCrLf & "The error message was: " & ex.Message & "]", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Custom lists only shows the under-construction notice on a left click; other buttons open
    ''' the help page with an empty link.
    ''' </summary>
    Private Sub CustomListsClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) _
    Handles mnuCustomLists.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            UnderConstruction()
        Else
            LaunchHelpPage("", "")
        End If
    End Sub

    ''' <summary>
    ''' Opens a date-range picker and, unless cancelled, shows a display child bounded by the chosen
    ''' start and finish dates. SpanNumber -1 marks the range as custom rather than counted in days.
    ''' </summary>
    Private Sub mnuQDCustom_Click(sender As Object, e As System.Windows.Forms.MouseEventArgs) _
    Handles mnuCustomDayView.MouseUp
        Dim lDateSelect As FDateSelect

        lDateSelect = New FDateSelect

        If e.Button = Windows.Forms.MouseButtons.Left Then
            lDateSelect.ShowDialog()
            If lDateSelect.UserCancelled = False Then
                Dim frmDisplay As FDisplayPro = New FDisplayPro

                ' Both bounds are written as year-month-day, a "T", time with milliseconds, and a
                ' literal trailing "Z".
                frmDisplay.DataStartAsString = lDateSelect.SelectedStartDate.ToString("yyyy-MM-ddTHH:mm:ss.fffZ")
                frmDisplay.DataFinishAsString = lDateSelect.SelectedFinishDate.ToString("yyyy-MM-ddTHH:mm:ss.fffZ")
                frmDisplay.MdiParent = Me
                frmDisplay.SpanNumber = -1
                frmDisplay.ViewingMode = "Q"
                frmDisplay.Text = "Custom dates " & lDateSelect.SelectedStartDate.ToShortDateString & " - " & lDateSelect.SelectedFinishDate.ToShortDateString
                frmDisplay.Show()
                ' MinMagnitude is assigned before RefreshTheData so the first load already applies
                ' the picker's magnitude floor.
                frmDisplay.MinMagnitude = lDateSelect.MinimumMagnitude
                frmDisplay.RefreshTheData(False)
            End If
            lDateSelect.Dispose()
        Else
            LaunchHelpPage("", "http://docs.example/quake-event-lists-pro/")
        End If
    End Sub

    ''' <summary>
    ''' Creates and shows one display child. With RaiseEntryBox the user types the day count.
    ''' Otherwise DefaultDays is used directly and only -1, 1, 7, 30 and 365 get a caption, so any
    ''' other value leaves the title blank. On invalid input no form is shown, only a message.
    ''' </summary>
    Private Sub LaunchDisplayForm(ByVal Mode As String, ByVal RaiseEntryBox As Boolean, ByVal DefaultDays As Short)
        Dim lbErrorFlag As Boolean = False
        Dim frmDisplay As FDisplayPro = New FDisplayPro
        Dim loIn As String = ""
        Dim liDayNumber As Short = 0
        Dim lsHeader As String = ""
        Dim lsStartString As String = ""

        If RaiseEntryBox Then
            loIn = InputBox("Enter the number of days before today that you would like to view.", "Number Of Days", DefaultDays.ToString)
            ' Val reads the leading number and ignores trailing text, so "12abc" gives 12. Text
            ' that does not start with a number gives 0, which Sign rejects along with negatives,
            ' and anything over 32000 is rejected to stay inside a Short.
            If Math.Sign(Val(loIn)) <= 0 OrElse Val(loIn) > 32000 Then
                lbErrorFlag = True
            Else
                ' CShort rounds fractions, so "45.7" becomes 46 and the caption reads "Last 46
                ' days" in quake mode.
                liDayNumber = CShort(Val(loIn))
                If liDayNumber > 32000 Then liDayNumber = 32000
            End If
            Select Case Mode
                Case "D"
                    lsStartString = "Deleted In Last "
                Case "Q"
                    lsStartString = "Last "
                Case "R"
                    lsStartString = "Revisions In Last "
            End Select
            lsHeader = lsStartString & liDayNumber.ToString & " days"
        Else
            liDayNumber = DefaultDays
            Select Case liDayNumber
                Case -1
                    lsHeader = "Custom Dates"
                Case 1
                    lsHeader = "Last day + today"
                Case 7
                    lsHeader = "Last 7 days + today"
                Case 30
                    lsHeader = "Last 30 days + today"
                Case 365
                    lsHeader = "Last 365 days + today"
            End Select
        End If
        If lbErrorFlag = False Then
            frmDisplay.MdiParent = Me
            frmDisplay.ViewingMode = Mode
            frmDisplay.SpanNumber = liDayNumber
            frmDisplay.Text = lsHeader
            frmDisplay.WindowState = FormWindowState.Maximized
            frmDisplay.Show()
            frmDisplay.RefreshTheData(False)
        Else
            MessageBox.Show("You entered a value I cannot work with: " & loIn & ". Numeric limits are 1 to 32000", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Left click opens the webicorder viewer as a non-modal MDI child; other buttons open its help
    ''' page.
    ''' </summary>
    Private Sub mnuWebicorderPngs_Click(sender As Object, e As System.Windows.Forms.MouseEventArgs) _
    Handles mnuWebicorderPngs.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim frmViewer As FWebicorderViewer = New FWebicorderViewer

            frmViewer.MdiParent = Me
            frmViewer.Show()
        Else
            LaunchHelpPage("", "http://docs.example/the-view-menu/webicorder-viewer/")
        End If
    End Sub

    ''' <summary>
    ''' Runs the time-series plot window modally and disposes it once it closes.
    ''' </summary>
    Private Sub TimeSeriesPlots(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles mnuTimeSeriesPlots.Click
        Dim frmTSPlot As FTSPlot

        frmTSPlot = New FTSPlot
        frmTSPlot.ShowDialog()
        frmTSPlot.Dispose()
    End Sub

    ''' <summary>
    ''' Left click opens the webcam snagger as an MDI child; other buttons open its help page.
    ''' </summary>
    Private Sub mnuCamSnatch_Click(ByVal sender As Object, e As System.Windows.Forms.MouseEventArgs) _
    Handles mnuCamSnagger.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim camSnatch As FCamSnatch = New FCamSnatch

            camSnatch.MdiParent = Me
            camSnatch.Show()
        Else
            LaunchHelpPage("", "http://docs.example/the-webcam-snagger/")
        End If
    End Sub

    ''' <summary>
    ''' Single-key shortcuts: 1, 7, M and Y open quake lists of 1, 7, 30 and 365 days, and W opens
    ''' the webicorder viewer. With children open, they act only when the active child's name
    ''' contains "display" and that display is not filtering. Otherwise the key is left unhandled
    ''' for the child.
    ''' </summary>
    Private Sub FQDMain_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) _
    Handles Me.KeyDown
        Dim lbGotOne As Boolean = False

        'Main form key handler - here for the "old school" :)
        If e.KeyCode = Keys.D1 Then
            If MdiChildren.Length > 0 Then
                If ActiveMdiChild.Name.ToLower.Contains("display") Then
                    ' CType assumes any child whose name contains "display" is a FDisplayPro.
                    Dim frmDisplay As FDisplayPro = CType(ActiveMdiChild, FDisplayPro)
                    If frmDisplay.Filtering = False Then
                        LaunchDisplayForm("Q", False, 1)
                        e.Handled = True
                    End If
                End If
            Else
                LaunchDisplayForm("Q", False, 1)
                e.Handled = True
            End If
        ElseIf e.KeyCode = Keys.D7 Then
            If MdiChildren.Length > 0 Then
                If ActiveMdiChild.Name.ToLower.Contains("display") Then
                    Dim frmDisplay As FDisplayPro = CType(ActiveMdiChild, FDisplayPro)
                    If frmDisplay.Filtering = False Then
                        LaunchDisplayForm("Q", False, 7)
                        e.Handled = True
                    End If
                End If
            Else
                LaunchDisplayForm("Q", False, 7)
                e.Handled = True
            End If
        ElseIf e.KeyCode = Keys.M Then
            If MdiChildren.Length > 0 Then
                If ActiveMdiChild.Name.ToLower.Contains("display") Then
                    Dim frmDisplay As FDisplayPro = CType(ActiveMdiChild, FDisplayPro)
                    If frmDisplay.Filtering = False Then
                        LaunchDisplayForm("Q", False, 30)
                        e.Handled = True
                    End If
                End If
            Else
                LaunchDisplayForm("Q", False, 30)
                e.Handled = True
            End If
        ElseIf e.KeyCode = Keys.W Then
            If MdiChildren.Length > 0 Then
                If ActiveMdiChild.Name.ToLower.Contains("display") Then
                    Dim frmDisplay As FDisplayPro = CType(ActiveMdiChild, FDisplayPro)
                    If frmDisplay.Filtering = False Then
                        Dim frmWCView As FWebicorderViewer = New FWebicorderViewer

                        frmWCView.MdiParent = Me
                        frmWCView.Show()
                        e.Handled = True
                    End If
                End If
            Else
                Dim frmWCView As FWebicorderViewer = New FWebicorderViewer

                frmWCView.MdiParent = Me
                frmWCView.Show()
                e.Handled = True
            End If
        ElseIf e.KeyCode = Keys.Y Then
            If MdiChildren.Length > 0 Then
                If ActiveMdiChild.Name.ToLower.Contains("display") Then
                    Dim frmDisplay As FDisplayPro = CType(ActiveMdiChild, FDisplayPro)
                    If frmDisplay.Filtering = False Then
                        LaunchDisplayForm("Q", False, 365)
                        e.Handled = True
                    End If
                End If
            Else
                LaunchDisplayForm("Q", False, 365)
                e.Handled = True
            End If
        ElseIf e.KeyCode = Keys.F4 OrElse e.KeyCode = Keys.F5 OrElse e.KeyCode = Keys.F7 Then
            If MdiChildren.Length > 0 Then
                If ActiveMdiChild.Name.ToLower.Contains("display") Then
                    Select Case e.KeyValue
                        Case Keys.F4
                            Dim frmDisplay As FDisplayPro = CType(ActiveMdiChild, FDisplayPro)
                            frmDisplay.RefreshTheData(False, True)
                        Case Keys.F5
                            Dim frmDisplay As FDisplayPro = CType(ActiveMdiChild, FDisplayPro)
                            frmDisplay.RefreshTheData(True)
                        Case Keys.F7
                            ActiveMdiChild.Close()
                            e.Handled = True
                    End Select
                    e.Handled = True
                Else
                    ' The active child is not a display, so the function keys are passed on to it
                    ' unhandled.
                    e.Handled = False
                End If
            Else
                If e.KeyValue = Keys.F7 Then
                    mnuExit.PerformClick()
                    e.Handled = True
                Else
                    e.Handled = False
                End If
            End If
        Else
            e.Handled = False
        End If
    End Sub

#Region "Rapid Earthquake Display (RED)"

    ''' <summary>
    ''' Runs one poll immediately on the UI thread, then starts the timer for a new poll every 60000
    ''' ms (one minute) before revealing the panel.
    ''' </summary>
    Private Sub ShowRed(sender As Object, e As MouseEventArgs) _
    Handles mnuRED.MouseUp
        If e.Button = MouseButtons.Left Then
            DoRedStuff()
            m_red.Interval = 60000
            ' The handler is attached on each show and detached in HideRed, so closing and
            ' reopening the panel leaves only one subscription.
            AddHandler m_red.Elapsed, AddressOf RedTicked
            m_red.Start()
            pnlRED.Visible = True
        Else
            LaunchHelpPage("", "http://docs.example/rapid-earthquake-display-red/")
        End If
    End Sub

    ''' <summary>
    ''' Stops polling before hiding the panel so no timer tick can repopulate a hidden list.
    ''' </summary>
    Private Sub HideRed(sender As Object, e As EventArgs) _
    Handles cmdCloseRED.Click
        m_red.Stop()
        RemoveHandler m_red.Elapsed, AddressOf RedTicked
        pnlRED.Visible = False
        Refresh()
    End Sub

    ''' <summary>
    ''' Saves the alert-sound choice immediately so LoadREDData and later sessions see it.
    ''' </summary>
    Private Sub RedSounds(sender As Object, e As EventArgs) _
    Handles chkAlertSounds.CheckedChanged
        My.Settings.REDSound = chkAlertSounds.Checked
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Copies the RED list to the clipboard as a forum-style block: an [ex] section with a header
    ''' row and one list line per row, then a USGS attribution line and a small generated-by footer.
    ''' The temporary TextBox serves only as a text buffer and is disposed afterwards.
    ''' </summary>
    Private Sub CopyREDList(sender As Object, e As EventArgs) _
    Handles cmdREDCopy.Click
        Dim lText As New TextBox

        lText.Multiline = True
        lText.Text = "[ex]Magnitude,Date/Time,Location" & vbCrLf
        For i As Integer = 0 To lstRedQuakes.Items.Count - 1
            lText.Text &= lstRedQuakes.Items(i).ToString & vbCrLf
        Next

        lText.Text &= "[/ex]" & vbCrLf & vbCrLf & "Derived from publicly available data provided by [url=http://earthquake.usgs.gov/earthquakes/map/]USGS[/url]" & vbCrLf
        lText.Text &= "[size=1]Generated by the QVSData program RED system[/size]"
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(lText.Text)
        lText.Dispose()
    End Sub

    ''' <summary>
    ''' Timer callback; its ElapsedEventArgs show a System.Timers timer, whose ticks can arrive off
    ''' the form's thread, which is why DoRedStuff updates controls only through SetText and
    ''' LoadREDData.
    ''' </summary>
    Private Sub RedTicked(sender As Object, e As Timers.ElapsedEventArgs)
        DoRedStuff()
    End Sub

    ''' <summary>
    ''' Downloads the hourly feed to the application data folder, parses it with CJSONReader and
    ''' turns each event into one display line. Per-event variables are reset at the start of every
    ''' loop pass so values never carry over from the previous event. If the download reports
    ''' failure, the list keeps its previous contents. Any exception replaces the list with a single
    ''' "* error *" line.
    ''' </summary>
    Private Sub DoRedStuff()
        Dim laParts() As String = Nothing
        Dim laCoords() As String = Nothing
        Dim lbFelt As Boolean = False
        Dim lbGotData As Boolean = False
        Dim jReader As New CJSONReader
        Dim laEventDetails() As String
        Dim liEventCount As Integer = 0
        Dim liDetailCoumt As Integer = 0
        Dim liLocationCount As Integer = 0
        Dim lsFileData As New List(Of String)
        Dim lsEventData As New List(Of String)
        Dim lnRedDepth As Decimal = 0.0
        Dim lnRedFeel As Decimal = 0.0
        Dim lnRedLat As Decimal = 0.0
        Dim lnRedLon As Decimal = 0.0
        Dim lnRedMag As Decimal = 0.0
        Dim lsLine As New System.Text.StringBuilder("")
        Dim lsRedDate As String = ""
        Dim lsDataURL As String = "http://earthquake.usgs.gov/earthquakes/feed/v1.0/summary/all_hour.geojson"
        Dim lsRedLoc As String = ""
        Dim lsLocation As String = ""
        Dim lsRedMagType As String = ""
        Dim lsRedID As String = ""
        Dim lsRedType As String = ""
        Dim lsRedFeedFile As String = Config.ApplicationDataFolder & "\all_hour.geojson"

        Try
            SetText("Downloading the file....")
            Application.DoEvents()
            ' The old copy is deleted first so a failed download can never be re-read as fresh
            ' data.
            If My.Computer.FileSystem.FileExists(lsRedFeedFile) Then My.Computer.FileSystem.DeleteFile(lsRedFeedFile)
            lbGotData = DownloadDataFile(lsDataURL, lsRedFeedFile)
            SetText("Reading the file....")
            Application.DoEvents()
            If lbGotData = True Then
                jReader.FileToParse = lsRedFeedFile
                lsEventData = jReader.GetUSGSRows
                For Each lsEvent In lsEventData
                    liEventCount = liEventCount + 1
                    lsRedLoc = ""
                    lsRedID = ""
                    lnRedLat = 0
                    lnRedLon = 0
                    lnRedDepth = 0
                    lbFelt = False
                    lnRedMag = 0
                    lnRedFeel = 0
                    lsRedMagType = "M"
                    liDetailCoumt = 0
                    lsLocation = ""
                    lsRedDate = ""
                    lsRedType = "U" ' for unprocessed - no ML in mag string or "O" for other stuff
                    ' Each row from GetUSGSRows is "|"-separated name=value pairs, matched
                    ' case-insensitively by name; unknown names are ignored.
                    laEventDetails = lsEvent.Split("|")
                    For Each detail In laEventDetails
                        laParts = detail.Split("=")
                        Select Case laParts(0).ToLower
                            Case "coordinates"
                                ' Coordinates come as longitude, latitude, depth in that order.
                                laCoords = laParts(1).Split(",")
                                lnRedLon = Val(laCoords(0))
                                lnRedLat = Val(laCoords(1))
                                lnRedDepth = Val(laCoords(2))
                            Case "felt"
                                If Val(laParts(1)) > 0 Then
                                    lbFelt = True
                                End If
                            Case "mag"
                                lnRedMag = Val(laParts(1))
                            Case "magtype"
                                ' A blank magnitude type falls back to "M".
                                If laParts(1).Trim > "" Then
                                    lsRedMagType = laParts(1).Trim()
                                Else
                                    lsRedMagType = "M"
                                End If
                            Case "place"
                                ' liLocationCount is never changed here, so the place text is
                                ' always taken.
                                Select Case liLocationCount
                                    Case 0
                                        lsLocation = laParts(1).Trim
                                End Select
                            Case "time"
                                lsRedDate = jReader.ConvertFromUnixTimestamp(laParts(1).Trim)
                        End Select
                    Next
                    ' Events with a felt count above zero get a " {F}" marker after the place.
                    If lbFelt = True Then lsLocation = lsLocation & " {F}"
                    lsLine.Length = 0
                    ' Builds, for example, mag 4.56 with type "ml" into "Mag 4.6 ml   - " followed
                    ' by the date, a space, the time without fractional seconds, two spaces and
                    ' the place.
                    lsLine.Append("Mag " & Format(lnRedMag, "0.0") & " ")
                    lsLine.Append(lsRedMagType.PadRight(4, " "c) & " - ")
                    ' The converted time is expected as date, "T", time and fractional seconds;
                    ' the part after "." is dropped. If a value has no "T", laParts(1) throws, the
                    ' whole poll is abandoned and the list shows an error line instead.
                    laParts = lsRedDate.Split("T")
                    lsLine.Append(laParts(0) & " ")
                    laCoords = laParts(1).Split(".")
                    lsLine.Append(laCoords(0))
                    lsLine.Append("  " & lsLocation)
                    lsFileData.Add(lsLine.ToString())
                Next
                LoadREDData(lsFileData)
            End If
        Catch ex As Exception
            lsFileData.Clear()
            lsFileData.Add("* error *")
            LoadREDData(lsFileData)
        Finally
            SetText("Waiting....")
            Application.DoEvents()
        End Try
    End Sub

    ''' <summary>
    ''' Sets the status label and, when called from another thread, re-invokes itself through
    ''' SetTextCallback on the form's thread so the label is touched only by the thread that created
    ''' it.
    ''' </summary>
    Private Sub SetText(ByVal [text] As String)
        ' InvokeRequired required compares the thread ID of the 
        ' calling thread to the thread ID of the creating thread. 
        ' If these threads are different, it returns true. 
        If Me.lblREDStatus.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf SetText)
            Me.Invoke(d, New Object() {[text]})
        Else
            Me.lblREDStatus.Text = [text]
        End If
    End Sub

    ''' <summary>
    ''' Refills the list on the form's thread, re-invoking itself through the LoadRed delegate when
    ''' needed. It remembers the last line whose text starts with "Mag 6". Because this tests the
    ''' formatted text, 6.4 counts while 7.1 and 5.96 (shown as "6.0") behave by their printed
    ''' value.
    ''' </summary>
    Private Sub LoadREDData(ByVal listData As List(Of String))
        Dim lbHaveM6 As Boolean = False
        Dim lsM6Name As String = ""

        If lstRedQuakes.InvokeRequired Then
            Dim d As New LoadRed(AddressOf LoadREDData)
            Me.Invoke(d, New Object() {listData})
        Else
            lstRedQuakes.Items.Clear()
            For Each item In listData
                lstRedQuakes.Items.Add(item)
                If item.StartsWith("Mag 6") Then
                    lbHaveM6 = True
                    lsM6Name = item
                End If
            Next
            If lbHaveM6 = True Then
                If My.Settings.REDSound = True Then
                    ' The sound plays only when that line differs from the one stored in
                    ' LastREDM6. Each minute's poll repeats the same lines, so one event does not
                    ' replay the alert on every tick.
                    If lsM6Name.ToLower <> My.Settings.LastREDM6 Then
                        My.Computer.Audio.Play(My.Application.Info.DirectoryPath & "\quake58jp.wav")
                        My.Settings.LastREDM6 = lsM6Name.ToLower
                    End If
                End If
            End If
        End If
    End Sub

#End Region

#Region "View program logs"

    ''' <summary>
    ''' Lets the user pick a .log or .txt file from the Logs folder and shows it in the built-in
    ''' text viewer. If that throws, the file is handed to the system's default handler, and if that
    ''' also fails an error box is shown.
    ''' </summary>
    Private Sub ViewLogs(sender As Object, e As EventArgs) _
    Handles mnuViewLogFiles.Click
        Dim lSelected As String = ""
        Dim lSelectFile As FFileSelectDialog

        lSelectFile = New FFileSelectDialog
        Dim viewer As FTextViewer = New FTextViewer
        With lSelectFile
            .HideSaveCheck()
            .InitialFolder = Config.ApplicationDataFolder & "\Logs"
            .SetToLOGandTXT()
            .ShowDialog()
            ' Nothing happens when the dialog returns a blank selection, such as when it is
            ' cancelled.
            If .SelectedFile.Trim > "" Then lSelected = .SelectedFile
        End With
        lSelectFile.Dispose()
        If lSelected.Trim > "" Then
            Try
                viewer.ViewFile(lSelected)
                viewer.ShowDialog()
            Catch ex As Exception
                Try
                    LaunchUrlOrDocument(lSelected)
                Catch ex2 As Exception
                    MessageBox.Show("The built-in viewer failed and so did the launch of your default text viewer. Sorry!", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End Try
        End If
        ' The viewer is created before the picker runs, so it is disposed here on every path,
        ' including when no file was chosen.
        viewer.Dispose()
    End Sub

#End Region

End Class
