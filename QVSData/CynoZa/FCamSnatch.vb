' Implements a form that downloads an image from a web address, either on demand or on a
' seconds-based timer, and shows it with zoom controls. Each fetch builds the source address from
' a base, an optional file name and date placeholders. It then saves the image to the output
' folder or, in view-only mode, to a temporary file with only every Nth image kept. The back
' colour of four labels records readiness: LightCoral means a required setting is missing and
' LightGreen means it is set. Snap, start and save check those colours before acting. Settings can
' be saved to and loaded from named profiles through Config.
Imports QVSData
Namespace Global.CynoZa
Public Class FCamSnatch

    ''' <summary>
    ''' Source base address, optional file name appended to it, and the prefix placed at the start
    ''' of each stored image's file name.
    ''' </summary>
    Private m_strSourceBase As String = ""
    Private m_strSourceFileName As String = ""
    Private m_strPrefix As String = "WC"

    Private m_strOutputFolder As String = ""
    ''' <summary>
    ''' Timer length in seconds, copied from nudInterval at start; the counted value is incremented
    ''' once per tick and reset after each fetch.
    ''' </summary>
    Private m_intIntervalMinutes As Integer = 0
    Private m_intIntervalSeconds As Integer = 0

    Private m_intIntervalMinutesCounted As Integer = 0
    Private m_intIntervalSecondsCounted As Integer = 0
    ''' <summary>
    ''' True while a profile is being applied, so the checkbox handlers leave the label colours
    ''' alone.
    ''' </summary>
    Private m_bLoading As Boolean = False
    ''' <summary>
    ''' Name of the loaded or saved profile; when non-empty, saving reuses it without asking for a
    ''' name.
    ''' </summary>
    Private m_strCurrentRegistryProfile As String = ""
    ''' <summary>
    ''' Ticks counted towards the next kept image in view-only mode.
    ''' </summary>
    Private m_intClicks As Integer = 0

    ''' <summary>
    ''' Native size of the last image fetched, and the scale applied to it in picSnag; a zero size
    ''' disables all zoom buttons.
    ''' </summary>
    Private m_intPicHeight As Integer = 0
    Private m_intPicWidth As Integer = 0
    Private m_nsngZoomFactor As Single = 1

    ''' <summary>
    ''' Refuses to start while any readiness label is LightCoral. Otherwise it fetches one image
    ''' immediately so the user sees a result before the first interval ends.
    ''' </summary>
    Private Sub StartTimer(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnStart.Click
        If Not tmrClick.Enabled Then

            If (lblBaseURL.BackColor = Color.LightCoral) Or (lblCamFile.BackColor = Color.LightCoral) _
            Or (lblOutFolder.BackColor = Color.LightCoral) Or (lblSrcDates.BackColor = Color.LightCoral) Then
                MessageBox.Show("Sorry, cannot start the capture just now as some items have not been filled.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            m_intIntervalSecondsCounted = 0
            m_intIntervalSeconds = Convert.ToInt32(nudInterval.Value)
            ' Locks the settings panel for as long as the timer runs; StopTheTimer unlocks it.
            pnlControls.Enabled = False
            GetImageNow()
            lblSecsCount.Text = ""
            m_intClicks = 0
            tmrClick.Enabled = True ' start the timer
        End If
    End Sub

    ''' <summary>
    ''' Each tick counts as one second of the interval. With an interval of 5, ticks 1 to 4 show 4
    ''' to 1 remaining, and tick 5 shows 0, resets the count and fetches.
    ''' </summary>
    Private Sub tmrClick_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrClick.Tick
        ' Static, so it keeps its value between ticks. GetImageNow calls Application.DoEvents,
        ' which can raise further ticks during a fetch; those ticks see the flag set and return at
        ' once.
        Static bGettingImage As Boolean
        Dim bTimeToImageGet As Boolean = False

        m_intIntervalSecondsCounted += 1
        lblSecsCount.Text = (m_intIntervalSeconds - m_intIntervalSecondsCounted).ToString()

        If bGettingImage Then
            Exit Sub
        Else
            If m_intIntervalSecondsCounted >= m_intIntervalSeconds Then
                m_intIntervalSecondsCounted = 0
                bTimeToImageGet = True
            End If

            ' Make sure that a new snap doesn't start while a download is processing
            If bTimeToImageGet Then
                bGettingImage = True
                GetImageNow()
                bGettingImage = False
            End If
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Only acts while the timer runs. Stopping does not reset the counters; StartTimer resets them
    ''' on the next start.
    ''' </summary>
    Private Sub StopTheTimer(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnStop.Click
        If tmrClick.Enabled Then
            tmrClick.Enabled = False
            pnlControls.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Builds the source address and the local file to save to, downloads the image, and shows it
    ''' at the current zoom factor. The stored file name uses the unadjusted UTC time, while the
    ''' address placeholders use that time shifted by the TrackBar1 offset.
    ''' </summary>
    Private Sub GetImageNow()
        Dim pdate As Date = Date.UtcNow
        Dim pmarker As Integer = 0
        Dim strExtension As String
        Dim strSrcBaseAdjusted As String = m_strSourceBase
        Dim strStoreFile As String = ""
        Dim dNewDate As Date

        strExtension = ""
        strStoreFile = ""
        pmarker = 0

        ' The extension comes from the file name when it is entered separately, or from the base
        ' address when the address already contains the file.
        If Not chkFileInURL.Checked Then
            strExtension = FileOrExtensionFromPath(m_strSourceFileName, True)
        Else
            strExtension = FileOrExtensionFromPath(m_strSourceBase, True)
        End If

        ' Reduces a longer extension that contains a known image type to just that type, so a
        ' value holding "jpg" plus extra characters becomes "jpg". An exact match is left
        ' unchanged, as is any other type.
        If strExtension.ToLower.Contains("jpg") And Not strExtension.ToLower = "jpg" Then
            strExtension = "jpg"
        End If
        If strExtension.ToLower.Contains("png") And Not strExtension.ToLower = "png" Then
            strExtension = "png"
        End If
        If strExtension.ToLower.Contains("gif") And Not strExtension.ToLower = "gif" Then
            strExtension = "gif"
        End If


        m_strPrefix = txtPrefix.Text.Trim

        Dim nudRatio As Size
        'Check whether the snapshot is to be stored, perhaps in view only mode
        If Not chkViewOnly.Checked Then
            ' Outside view-only mode every fetch is kept, named prefix + yyyyMMdd_HHmmss +
            ' extension in the output folder. Two fetches within the same second produce the same
            ' name.
            strStoreFile = m_strOutputFolder & "\" & m_strPrefix.Trim & pdate.ToString("yyyyMMdd_HHmmss") & "." & strExtension
        Else
            'If we are in view only the store file perhaps has to be determined
            If nudSnapInterval.Value > 1 Then
                'If we are going to store one click per X clicks then
                m_intClicks += 1
                ' With nudSnapInterval at 3, clicks 1 and 2 go to the temporary file and click 3
                ' is stored in the output folder, after which the count restarts.
                If m_intClicks = Convert.ToInt32(nudSnapInterval.Value) Then
                    'If we reached the correct number of clicks then set up the store to record this picture
                    strStoreFile = m_strOutputFolder & "\" & m_strPrefix.Trim & pdate.ToString("yyyyMMdd_HHmmss") & "." & strExtension
                    ' Shows the snapping indicator and lets it paint before the download begins;
                    ' it is hidden again at the end of this method.
                    picSnapping.Visible = True
                    Application.DoEvents()
                    m_intClicks = 0
                Else
                    'If the correct number of clicks has not been
                    'reached then the image is saved as a temporary
                    'file that is overwritten each time
                    strStoreFile = My.Computer.FileSystem.SpecialDirectories.Temp & "\webcamsnap." & strExtension
                End If
            Else
                'If we are not going to store any picture
                strStoreFile = My.Computer.FileSystem.SpecialDirectories.Temp & "\webcamsnap." & strExtension
            End If
        End If

        ' TrackBar1 holds a whole-hour offset added to UTC. It lets the date placeholders match
        ' the clock the source site uses.
        If Not TrackBar1.Value = 0 Then
            dNewDate = pdate.AddHours(TrackBar1.Value)
        Else
            dNewDate = pdate
        End If

        If chkFolderYear.Checked Then
            If strSrcBaseAdjusted.Contains("{Year}") Then
                ' InStr is 1-based, so pmarker - 1 is the 0-based start of the token, and pmarker
                ' + 5 is just past the six characters of "{Year}". For "cams/{Year}/", pmarker is
                ' 6, and the result is "cams/" + four-digit year + "/". Only the first occurrence
                ' is replaced.
                pmarker = InStr(strSrcBaseAdjusted, "{Year}")
                strSrcBaseAdjusted = strSrcBaseAdjusted.Substring(0, pmarker - 1) & Year(dNewDate).ToString("0000") & strSrcBaseAdjusted.Substring(pmarker + 5)
            End If
        End If

        If chkFolderMonth.Checked Then
            If strSrcBaseAdjusted.Contains("{Month}") Then
                pmarker = InStr(strSrcBaseAdjusted, "{Month}")
                ' "{Month}" is seven characters long, so the text after the token starts at
                ' pmarker + 6; the month is zero-padded to two digits.
                strSrcBaseAdjusted = strSrcBaseAdjusted.Substring(0, pmarker - 1) & Month(dNewDate).ToString("00") & strSrcBaseAdjusted.Substring(pmarker + 6)
            End If
        End If

        If chkFolderDay.Checked Then
            If strSrcBaseAdjusted.Contains("{Day}") Then
                pmarker = InStr(strSrcBaseAdjusted, "{Day}")
                ' "{Day}" is five characters long, hence pmarker + 4; Microsoft.VisualBasic.Day is
                ' qualified by its full name to call the date function.
                strSrcBaseAdjusted = strSrcBaseAdjusted.Substring(0, pmarker - 1) & Microsoft.VisualBasic.Day(dNewDate).ToString("00") & strSrcBaseAdjusted.Substring(pmarker + 4)
            End If
        End If

        If chkFolderHr.Checked Then
            If strSrcBaseAdjusted.Contains("{Hour}") Then
                pmarker = InStr(strSrcBaseAdjusted, "{Hour}")
                ' "{Hour}" is six characters long like "{Year}", so it uses the same pmarker + 5;
                ' the hour is on the 24-hour clock and zero-padded.
                strSrcBaseAdjusted = strSrcBaseAdjusted.Substring(0, pmarker - 1) & Microsoft.VisualBasic.Hour(dNewDate).ToString("00") & strSrcBaseAdjusted.Substring(pmarker + 5)
            End If
        End If

        If Not chkFileInURL.Checked Then
            ' The file name is appended after the placeholders are replaced, so any tokens inside
            ' the file name itself are not substituted.
            strSrcBaseAdjusted = strSrcBaseAdjusted & "/" & m_strSourceFileName
        End If

        ' On a failed download the previous image stays on screen and only the error label is
        ' shown.
        If DownloadDataFile(strSrcBaseAdjusted, strStoreFile) Then
            picSnag.BackgroundImage = GetPlotPic(strStoreFile)
            ' The native size is read after GetPlotPic; the current zoom factor is reapplied, so a
            ' chosen zoom carries over to every new snap.
            m_intPicHeight = PlotPicHeight
            m_intPicWidth = PlotPicWidth
            nudRatio.Height = CInt(m_intPicHeight * m_nsngZoomFactor)
            nudRatio.Width = CInt(m_intPicWidth * m_nsngZoomFactor)
            picSnag.Size = nudRatio
            lblImageError.Visible = False
        Else
            lblImageError.Visible = True
        End If

        If picSnapping.Visible = True Then
            picSnapping.Visible = False
        End If

        Application.DoEvents()
    End Sub

    Private Sub cmdSetSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetSource.Click

        Dim strTemp As String = ""


        ' InputBox returns an empty string on cancel, and the comparison with "" passes for any
        ' non-empty text, so a cancel leaves the current base unchanged.
        strTemp = InputBox("Set the base URL.i.e excluding the file names subject to any changing info like Day or Hour. If the file name is static it can be included here.", "Base URL Address")
        If strTemp.Trim > "" Then
            lblSrcBase.Text = strTemp.Trim
            m_strSourceBase = strTemp.Trim
            lblBaseURL.BackColor = Color.LightGreen
            AllReady()
        End If
    End Sub


    Private Sub FCamSnatch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim bColour1 As Color
        Dim bColour2 As Color

        ' Passes the form's current colours to CreateColourValue and applies the two values it
        ' leaves behind as the form's colours.
        bColour1 = Me.BackColor
        bColour2 = Me.ForeColor
        CreateColourValue(bColour1, bColour2)
        Me.ForeColor = bColour2
        Me.BackColor = bColour1
    End Sub

    ''' <summary>
    ''' Forces a stored snap even in view-only mode by clearing the checkbox for the single fetch
    ''' and then restoring it. This does not advance the view-only click count.
    ''' </summary>
    Private Sub cmdSnapNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSnapNow.Click
        Dim bViewOnlyStore As Boolean

        bViewOnlyStore = chkViewOnly.Checked
        chkViewOnly.Checked = False
        GetImageNow()
        chkViewOnly.Checked = bViewOnlyStore
    End Sub

    ''' <summary>
    ''' Stores only the trimmed file name and marks it as set; there is no label that shows the file
    ''' name itself.
    ''' </summary>
    Private Sub cndSetSourceFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetSourceFile.Click
        Dim strTemp As String = ""

        strTemp = InputBox("Set the file names unless included in the base. If you make an entry it will be appended to the base URL.", "Source File Name")
        If strTemp.Trim > "" Then
            m_strSourceFileName = strTemp.Trim
            If strTemp.Trim > "" Then
                lblCamFile.BackColor = Color.LightGreen
                AllReady()
            End If
        End If
    End Sub

    Private Sub cmdSetStoreFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetStoreFolder.Click
        ' Starts the dialog at the last folder saved in the configuration. If the dialog is
        ' cancelled, that saved folder is still applied when it is non-empty.
        Dim strTemp As String = CStr(Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.filesLastCamSnapFolder))

        With FolderBrowserDialog1
            .ShowNewFolderButton = True
            .SelectedPath = strTemp
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                strTemp = .SelectedPath
            End If
        End With

        If strTemp.Trim > "" Then
            m_strOutputFolder = strTemp
            ' The folder is written to the configuration at once, but a named profile keeps its
            ' old folder until it is saved again, hence the reminder.
            Config.SetParameterForID(QVSConfiguration.EnumSets.PValues.filesLastCamSnapFolder, strTemp)
            lblOutFolder.BackColor = Color.LightGreen
            If m_strCurrentRegistryProfile > "" Then
                MessageBox.Show("To save this change to store click 'Save settings'", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            AllReady()
        End If
    End Sub

    ''' <summary>
    ''' Allowed only while stopped; the beep signals the refusal. The checkboxes and interval boxes
    ''' keep their values, while all four labels return to LightCoral.
    ''' </summary>
    Private Sub tsbtnClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnClearAll.Click
        If Not tmrClick.Enabled Then
            m_strSourceBase = ""
            m_strSourceFileName = ""
            m_strOutputFolder = ""
            m_intIntervalMinutes = 0
            m_intIntervalSeconds = 0
            m_intIntervalMinutesCounted = 0
            m_intIntervalSecondsCounted = 0
            TrackBar1.Value = 0
            lblBaseURL.BackColor = Color.LightCoral
            lblCamFile.BackColor = Color.LightCoral
            lblOutFolder.BackColor = Color.LightCoral
            lblSrcDates.BackColor = Color.LightCoral
            m_strCurrentRegistryProfile = ""
            m_strPrefix = ""
            txtPrefix.Text = ""
            Me.Text = "Web Image Snagger"
            AllReady()
        Else
            Beep()
        End If
    End Sub

#Region "all the ticky items"
    ''' <summary>
    ''' Click is raised after the checkbox has toggled, so Checked is the new state. Turning date
    ''' use off makes the dates label ready; turning it on makes it LightCoral until one of the date
    ''' items is clicked.
    ''' </summary>
    Private Sub chkSrcDates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSrcDates.Click
        If Not m_bLoading Then
            If Not chkSrcDates.Checked Then
                lblSrcDates.BackColor = Color.LightGreen
                pnlSrcDateControl.Enabled = False
                AllReady()
            Else
                lblSrcDates.BackColor = Color.LightCoral
                pnlSrcDateControl.Enabled = True
                AllReady()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any click on a year, month, day or hour box marks the date settings as ready, including a
    ''' click that clears the box.
    ''' </summary>
    Private Sub SourceDateItemClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFolderYear.Click, chkFolderMonth.Click, chkFolderDay.Click, chkFolderHr.Click
        If Not m_bLoading Then
            lblSrcDates.BackColor = Color.LightGreen
            AllReady()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Refuses to save while any readiness label is LightCoral, then asks for a profile name only
    ''' when none is loaded.
    ''' </summary>
    Private Sub tsbtnSaveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnSaveSettings.Click
        Dim strArray As New List(Of String)

        If (lblBaseURL.BackColor = Color.LightCoral) Or (lblCamFile.BackColor = Color.LightCoral) _
           Or (lblOutFolder.BackColor = Color.LightCoral) Or (lblSrcDates.BackColor = Color.LightCoral) Then
            MessageBox.Show("Sorry, cannot save the setting just now as some items have not been filled.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim strRegistryProfile As String = ""

        If m_strCurrentRegistryProfile > "" Then
            strRegistryProfile = m_strCurrentRegistryProfile
        Else
            strRegistryProfile = InputBox("Please give a name to this setting.(Short and snappy is good)", "Setting name")
        End If

        If strRegistryProfile.Trim > "" Then
            ' Entries go into the list by position, with checkboxes written as "1" or "0". Adding,
            ' removing or reordering entries changes what Config.SaveCamSnap receives.
            strArray.Add(strRegistryProfile)
            Try
                strArray.Add(m_strSourceBase)
                strArray.Add(CStr(IIf(chkFileInURL.Checked, "1", "0")))
                strArray.Add(CStr(IIf(chkSrcDates.Checked, "1", "0")))
                strArray.Add(CStr(IIf(chkFolderYear.Checked, "1", "0")))
                strArray.Add(CStr(IIf(chkFolderMonth.Checked, "1", "0")))
                strArray.Add(CStr(IIf(chkFolderDay.Checked, "1", "0")))
                strArray.Add(CStr(IIf(chkFolderHr.Checked, "1", "0")))
                strArray.Add(m_strSourceFileName)
                strArray.Add(m_strOutputFolder)
                strArray.Add(Convert.ToInt32(nudInterval.Value).ToString)
                strArray.Add(TrackBar1.Value.ToString)
                strArray.Add(txtPrefix.Text.Trim)
                m_strPrefix = txtPrefix.Text.Trim
                strArray.Add(Convert.ToInt32(nudSnapInterval.Value).ToString)
                strArray.Add("")
                Config.SaveCamSnap(strArray, True)
                Me.Text = "Web Image Snagger - " & strRegistryProfile
            Catch ex As Exception
                ' Logs the stack trace and reports the message; the profile name and form title
                ' are left unchanged.
                QVSEventsLog.WriteLogEntry(ex.StackTrace, QVSEventsHandler.QVSLogEntryType.qetGeneralError, 112, "A3CBE55E6DE65D332288")
                MessageBox.Show("An error occurred: " & ex.Message, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        Else
            MessageBox.Show("You cancelled or did not enter anything. Nothing was saved.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' The file-name label turns ready as soon as the address is marked as containing the file.
    ''' When that is turned off, the label depends on whether a file name was already entered.
    ''' </summary>
    Private Sub chkFileInURL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFileInURL.CheckedChanged
        If Not m_bLoading Then
            If chkFileInURL.Checked Then
                lblCamFile.BackColor = Color.LightGreen
                cmdSetSourceFile.Enabled = False
            Else
                If m_strSourceFileName.Trim = "" Then
                    lblCamFile.BackColor = Color.LightCoral
                    cmdSetSourceFile.Enabled = True
                Else
                    lblCamFile.BackColor = Color.LightGreen
                    cmdSetSourceFile.Enabled = True
                End If
            End If
        End If
    End Sub

    Private Sub tsbtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnExit.Click
        If tmrClick.Enabled Then
            ' Stops through the stop button so its handler re-enables the panel before the form
            ' closes.
            tsbtnStop.PerformClick()
        End If
        Me.Close()
    End Sub

    Private Sub tsbtnLoadSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnLoadSettings.Click
        Dim dt As New DataTable

        If Not tmrClick.Enabled Then
            Try
                ' Lists profile names for the user to pick from; ActionSucceeded is checked after
                ' each Config call instead of relying on an exception.
                dt = Config.GetCamSnapsNameOnly
                If Config.ActionSucceeded Then
                    Dim FGSLForm As New FGenSelectList
                    Dim strItems As New List(Of String)
                    For Each ro As DataRow In dt.Rows
                        strItems.Add(CStr(ro("SnapName")))
                    Next

                    FGSLForm.ItemsList = strItems
                    FGSLForm.InitialiseValues(False)
                    If FGSLForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        dt = Config.GetCamSnapsAllData(FGSLForm.SelectedListItem)
                        If Config.ActionSucceeded Then
                            ' While loading is true, the checkbox handlers skip their colour
                            ' logic, so this block sets every label colour itself.
                            m_bLoading = True
                            ' Only the first returned row is used.
                            Dim ro As DataRow = dt.Rows(0)
                            m_strSourceBase = ro("BaseURL").ToString
                            lblSrcBase.Text = m_strSourceBase
                            If m_strSourceBase.Trim > "" Then lblBaseURL.BackColor = Color.LightGreen
                            m_strOutputFolder = ro("OutputFolder").ToString
                            If m_strOutputFolder.Trim > "" Then
                                ' A missing output folder is created so that later downloads have
                                ' somewhere to write.
                                If Not My.Computer.FileSystem.DirectoryExists(m_strOutputFolder) Then
                                    My.Computer.FileSystem.CreateDirectory(m_strOutputFolder)
                                End If
                                lblOutFolder.BackColor = Color.LightGreen
                            End If
                            m_strSourceFileName = ro("SourceFile").ToString
                            chkFileInURL.Checked = CBool(ro("URLContainsFile"))
                            If chkFileInURL.Checked Then
                                lblCamFile.BackColor = Color.LightGreen
                                cmdSetSourceFile.Enabled = False
                            Else
                                If m_strSourceFileName.Trim = "" Then
                                    lblCamFile.BackColor = Color.LightCoral
                                    cmdSetSourceFile.Enabled = True
                                Else
                                    lblCamFile.BackColor = Color.LightGreen
                                    cmdSetSourceFile.Enabled = True
                                End If
                            End If
                            chkSrcDates.Checked = CBool(ro("UseSrcDates"))
                            ' The dates label is marked ready on load regardless of which date
                            ' options the profile holds.
                            lblSrcDates.BackColor = Color.LightGreen
                            chkFolderYear.Checked = CBool(ro("UseSrcYear"))
                            chkFolderMonth.Checked = CBool(ro("UseSrcMonth"))
                            chkFolderDay.Checked = CBool(ro("UseSrcDay"))
                            chkFolderHr.Checked = CBool(ro("UseSrcHour"))
                            nudInterval.Value = CDec(ro("LapseTime"))
                            nudSnapInterval.Value = CDec(ro("ViewOnlySaveTicks"))
                            txtPrefix.Text = CStr(ro("Prefix"))
                            m_strPrefix = txtPrefix.Text
                            ' Val reads the leading number of the text, so a non-numeric offset
                            ' loads as 0.
                            TrackBar1.Value = CInt(Val(ro("TimeOffset").ToString))
                            lblOffset.Text = TrackBar1.Value.ToString
                            m_strCurrentRegistryProfile = FGSLForm.SelectedListItem
                            Me.Text = "Web Image Snagger - " & m_strCurrentRegistryProfile
                            m_bLoading = False
                            AllReady()
                        Else
                            MessageBox.Show("Failed to retrieve the selected camera/image information.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If
                    FGSLForm.Close()
                Else
                    MessageBox.Show("No settings were found to load for selection. You need to add one.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                QVSEventsLog.WriteLogEntry(ex.StackTrace, QVSEventsHandler.QVSLogEntryType.qetGeneralError, 112, "933289D575BDE85B3839")
            End Try
        Else
            Beep()
        End If
    End Sub

    ''' <summary>
    ''' The Snap Now button is enabled only when all four readiness labels are LightGreen.
    ''' </summary>
    Private Sub AllReady()
        Dim bAllReady As Boolean = False
        If (lblBaseURL.BackColor = Color.LightGreen) And (lblCamFile.BackColor = Color.LightGreen) _
           And (lblOutFolder.BackColor = Color.LightGreen) And (lblSrcDates.BackColor = Color.LightGreen) Then
            bAllReady = True
        End If

        If bAllReady Then
            cmdSnapNow.Enabled = True
        Else
            cmdSnapNow.Enabled = False
        End If
    End Sub


    Private Sub lblUTCTime_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUTCTime.DoubleClick
        Dim dNow As Date = Date.UtcNow

        ' The UTC label changes only on double-click, so it shows the time of the last
        ' double-click rather than a running clock.
        lblUTCTime.Text = "UTC " & dNow.ToShortTimeString
    End Sub

    Private Sub TrackBar1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.ValueChanged
        lblOffset.Text = TrackBar1.Value.ToString
    End Sub

    ''' <summary>
    ''' Returns picSnag to the image's native size and sets the zoom factor to 1.
    ''' </summary>
    Private Sub tsbtn100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtn100.Click
        If m_intPicHeight > 0 AndAlso m_intPicWidth > 0 Then
            picSnag.Height = m_intPicHeight
            picSnag.Width = m_intPicWidth
            m_nsngZoomFactor = 1
        End If
    End Sub

    ''' <summary>
    ''' Sizes the image to fit inside pnlPicture and keep its aspect ratio. It compares the
    ''' width-to-height ratios of the panel and the picture to choose which side to fill first.
    ''' </summary>
    Private Sub tsbtnFit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnFit.Click
        Dim newHeight As Integer
        Dim newWidth As Integer
        Dim nPColumnHeight As Single = 0
        Dim nPRowHeight As Single = 0

        nPColumnHeight = 0
        newWidth = 0
        newHeight = 0
        Dim nudRatio As Size
        If m_intPicHeight > 0 AndAlso m_intPicWidth > 0 Then

            nPColumnHeight = CSng(pnlPicture.Width / pnlPicture.Height)       'container frame width to height
            nPRowHeight = CSng(m_intPicWidth / m_intPicHeight)                'picture width to height
            ' When the panel and picture have opposite orientations, filling the picture's long
            ' side can never overflow the other side, so only same-orientation cases need the
            ' second shrink.
            If nPColumnHeight < 1 Then
                If nPRowHeight < 1 Then
                    newHeight = pnlPicture.Height
                    ' For a 300x400 panel and a 480x640 picture, newHeight is 400 and newWidth is
                    ' 480 / (640 / 400) = 300, which fits without further shrinking.
                    newWidth = CInt(m_intPicWidth / (m_intPicHeight / newHeight))
                    If newWidth > pnlPicture.Width Then
                        nPColumnHeight = CSng(newWidth / pnlPicture.Width)
                        newWidth = pnlPicture.Width
                        newHeight = CInt(newHeight / nPColumnHeight)
                    End If
                Else
                    newWidth = pnlPicture.Width
                    newHeight = CInt(m_intPicHeight / (m_intPicWidth / newWidth))
                End If

            Else
                If nPRowHeight < 1 Then
                    newHeight = pnlPicture.Height
                    newWidth = CInt(m_intPicWidth / (m_intPicHeight / newHeight))
                Else
                    newWidth = pnlPicture.Width
                    ' For a 400x300 panel and a 640x480 picture, newWidth is 400 and newHeight is
                    ' 480 / 1.6 = 300. When the height would exceed the panel instead, both sides
                    ' are divided by the overflow ratio.
                    newHeight = CInt(m_intPicHeight / (m_intPicWidth / newWidth))
                    If newHeight > pnlPicture.Height Then
                        nPColumnHeight = CSng(newHeight / pnlPicture.Height)
                        newHeight = pnlPicture.Height
                        newWidth = CInt(newWidth / nPColumnHeight)
                    End If
                End If
            End If

            nudRatio.Width = newWidth
            nudRatio.Height = newHeight
            picSnag.Size = nudRatio
            ' Stores the fitted scale, 400 / 640 = 0.625 in the example, so later zoom steps and
            ' new snaps continue from it.
            m_nsngZoomFactor = CSng(newWidth / m_intPicWidth)
        End If
    End Sub

    Private Sub tsbtnZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnZoomIn.Click
        Dim nudRatio As Size
        If m_intPicHeight > 0 AndAlso m_intPicWidth > 0 Then
            ' Steps in 0.1 increments up to about 3. The factor is a Single, so repeated steps
            ' accumulate small rounding errors and the limits are approximate.
            If m_nsngZoomFactor < 3 Then
                m_nsngZoomFactor = CSng(m_nsngZoomFactor + 0.1)
                nudRatio.Height = CInt(m_intPicHeight * m_nsngZoomFactor)
                nudRatio.Width = CInt(m_intPicWidth * m_nsngZoomFactor)
                picSnag.Size = nudRatio
            Else
                Beep()
            End If
        End If
    End Sub

    Private Sub tsbtnZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnZoomOut.Click
        Dim nudRatio As Size
        If m_intPicHeight > 0 AndAlso m_intPicWidth > 0 Then
            ' Stops once the factor is no longer above 0.1, which keeps the image from shrinking
            ' to zero size.
            If m_nsngZoomFactor > 0.1 Then
                m_nsngZoomFactor = CSng(m_nsngZoomFactor - 0.1)
                nudRatio.Height = CInt(m_intPicHeight * m_nsngZoomFactor)
                nudRatio.Width = CInt(m_intPicWidth * m_nsngZoomFactor)
                picSnag.Size = nudRatio
            Else
                Beep()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the help page; any failure is shown to the user with its message instead of being
    ''' raised.
    ''' </summary>
    Private Sub tsbtnHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbtnHelp.Click
        Try
            LaunchUrlOrDocument("http://help.example/the-webcam-snagger/")
        Catch ex As Exception
            MessageBox.Show("Oops! Problem. [" & ex.Message & "]", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
End Class
End Namespace
