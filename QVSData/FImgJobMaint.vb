' Shows the image-download jobs kept in Config, lets the user view, edit, add and remove them, and
' writes changes back through Config. The job list is filled once on the first timer tick, and
' selecting a job copies each of its settings from Config into the controls. EnableForm and
' DisableForm switch between browsing and edit mode. New jobs come from a typed name, the IRIS
' plot dialog or an XML spec file, and are appended to the list as unsaved entries that Cancel
' removes again. Save writes the whole job as one ordered list of strings, while the suspended
' checkbox is written at once for existing jobs. Two shared flags, m_bLoading and m_bNewListEntry,
' stop control changes made from code from reloading the form or writing to Config.
Imports ImageDownloadClass
Imports QVSConfiguration


Public Class FImgJobMaint

    ''' <summary>
    ''' True while code is filling the controls; the selection and suspended-checkbox handlers check
    ''' it so they neither reload from Config nor write to it.
    ''' </summary>
    Dim m_bLoading As Boolean = False
    ''' <summary>
    ''' True while the selected list item is a job that has not been saved yet; Cancel then removes
    ''' it, and the suspended checkbox does not write to Config for it. Only DisableForm clears it.
    ''' </summary>
    Dim m_bNewListEntry As Boolean = False
    ''' <summary>
    ''' True in edit mode; ExitMaintenance asks for confirmation only while it is set.
    ''' </summary>
    Dim m_bFormEnabled As Boolean = False
    ''' <summary>
    ''' Base folder that LoadXMLImgJobSpec prefixes onto the relative output folder read from the
    ''' spec file.
    ''' </summary>
    Dim m_strQuakeFolder As String = Config.ApplicationDataFolder & "\QVS Data Folder\"

    ''' <summary>
    ''' Name of the last selected list item, passed to the test download.
    ''' </summary>
    Dim strCurrentImage As String = ""
    ''' <summary>
    ''' Edit mode only unlocks the controls; they already hold the values loaded when the job was
    ''' selected.
    ''' </summary>
    Private Sub EditJob(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnEditJob.Click
        EnableForm()
    End Sub

    ''' <summary>
    ''' For a new entry the unsaved item is dropped; for an existing job the stored values are
    ''' reloaded, so any edits are discarded.
    ''' </summary>
    Private Sub CancelEditJob(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnCancelEdit.Click
        If m_bNewListEntry Then
            ClearForm()
            ' New entries are always appended, so the last item is the unsaved one.
            lstJobs.Items.RemoveAt(lstJobs.Items.Count - 1)
            If lstJobs.Items.Count > 0 Then
                lstJobs.SelectedIndex = 0
            End If
        Else
            ' Calls the selection handler directly to reload the job from Config; m_bLoading is
            ' False in edit mode, so the reload runs.
            lstJobs_SelectedIndexChanged(sender, e)
        End If

        ' Runs last because it clears m_bNewListEntry; while that flag is still True, ClearForm
        ' unticking the suspended box above does not write to Config.
        DisableForm()
    End Sub
    ''' <summary>
    ''' Saves the selected job from the controls in one call and leaves edit mode only when Config
    ''' reports success.
    ''' </summary>
    Private Sub SaveChanges(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnSaveChanges.Click
        Dim bSaved As Boolean
        Dim strImageName As String
        Dim JobParamList As List(Of String)

        JobParamList = New List(Of String)
        If lstJobs.SelectedItem Is Nothing Then
            Exit Sub
        End If
        strImageName = lstJobs.SelectedItem.ToString

        bSaved = False

        ' The list carries no names, so each value is known only by its position; entries must
        ' stay in this order.
        JobParamList.Add(txtBaseURL.Text)
        JobParamList.Add(nudStartHour.Value.ToString)
        JobParamList.Add(nudEndHour.Value.ToString)
        JobParamList.Add(txtSourceFile.Text.Trim)
        ' Val reads the leading number, so "90s" is saved as "90" and a blank or non-numeric entry
        ' as "0".
        JobParamList.Add(Val(txtLapseTime.Text).ToString)
        JobParamList.Add("1")
        JobParamList.Add(txtOutFolder.Text)
        JobParamList.Add(txtPrefix1.Text)
        JobParamList.Add(txtPrefix2.Text)
        JobParamList.Add(nudScrapeImages.Value.ToString)
        JobParamList.Add(txtSecondaryURL.Text)
        JobParamList.Add(txtScrapeSeek1.Text)
        JobParamList.Add(txtScrapeSeek2.Text)
        JobParamList.Add(txtScrapeSeek3.Text)
        JobParamList.Add(txtScrapeSeek4.Text)
        ' Combo index 1 is saved as EMSC and index 2 as VEDURMAP; index 0 or no selection saves an
        ' empty string.
        Select Case cboScrapeType.SelectedIndex
            Case 1
                JobParamList.Add("EMSC")
            Case 2
                JobParamList.Add("VEDURMAP")
            Case Else
                JobParamList.Add("")
        End Select
        JobParamList.Add(IIf(chkSuspended.Checked, "1", "0"))
        ' Per-job scratch file in the user's temp folder, e.g. job "abc" gives
        ' "<temp>\abc_temp.htm".
        JobParamList.Add(My.Computer.FileSystem.SpecialDirectories.Temp & "\" & _
                         lstJobs.SelectedItem.ToString & "_temp.htm")
        JobParamList.Add(nudSrcTimeOffset.Value.ToString)
        JobParamList.Add(IIf(chkBaseIncludes.Checked, "1", "0"))
        ' Only the VEDUR choice, index 2, marks the job as needing a scrape.
        Select Case cboScrapeType.SelectedIndex
            Case 2
                JobParamList.Add("1") 'scrape required if selection = VEDUR
            Case Else
                JobParamList.Add("0")
        End Select
        JobParamList.Add(IIf(chkSourceDates.Checked, "1", "0"))
        ' The dated-file and dated-folder flags count only with source dates on, so they are saved
        ' as "0" otherwise. The selection handler clears them the same way on load.
        If chkSourceDates.Checked Then
            JobParamList.Add(IIf(chkDatedFile.Checked, "1", "0"))
            JobParamList.Add(IIf(chkDatedFolder.Checked, "1", "0"))
        Else
            JobParamList.Add("0")
            JobParamList.Add("0")
        End If

        bSaved = Config.SetImageJobParameter(strImageName, JobParamList)

        ' On failure the form stays in edit mode, so the user can correct the values and save
        ' again; only the first error in Config.ConfigErrors is shown.
        If bSaved = False Then
            MessageBox.Show("Oops! An error prevented the changes being saved! [" & Config.ConfigErrors(0).Message & "]", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Call DisableForm()
        End If

    End Sub

    ''' <summary>
    ''' Asks for a job name until it is acceptable or the user gives up, then adds it as a new,
    ''' unsaved, blank entry in edit mode.
    ''' </summary>
    Private Sub ManualImageJob(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmnuManualImageJob.Click

        Dim strJobName As String = ""
        Dim bCreate As Boolean = True
        Dim arrName As String()

        ' Each pass either ends the loop with bCreate showing the result or, after an illegal
        ' character and OK, asks again.
        While True
            bCreate = True
            strJobName = InputBox("Please enter a name for this new image job. (No spaces or punctuation characters please)", AppTitle)
            arrName = strJobName.Split(CChar(" "))
            If strJobName.Trim > "" Then
                ' A name containing a space ends the prompt with nothing created and no message.
                If arrName.Length > 1 Then
                    strJobName = ""
                    bCreate = False
                    Exit While
                Else
                    Dim iLoop As Integer
                    For iLoop = 0 To strJobName.Length - 1
                        ' Checks one character at a time; the first match shown stops the scan. OK
                        ' asks for a new name, while Cancel abandons the add.
                        If InStr("!£$%^&*()_+=-[]{}'@#~|<>,.?/", strJobName.Substring(iLoop, 1)) > 0 Then
                            If MessageBox.Show("Illegal character " & strJobName.Substring(iLoop, 1) & ". Please remove and try again.", _
                                               AppTitle, _
                                               MessageBoxButtons.OKCancel, _
                                               MessageBoxIcon.Warning, _
                                               MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Cancel Then
                                bCreate = False
                                Exit While
                            Else
                                bCreate = False
                                Exit For
                            End If
                        End If
                    Next
                    If bCreate = False Then
                        Continue While
                    Else
                        Exit While
                    End If
                End If
            Else
                ' A blank entry, which is also what InputBox returns on Cancel, abandons the add.
                bCreate = False
                Exit While
            End If

        End While
        ' Only an exact match with an existing list item blocks the add.
        If bCreate AndAlso lstJobs.Items.Contains(strJobName) Then
            MessageBox.Show("This item already exists in the list!", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            bCreate = False
        End If
        If bCreate Then
            ' m_bLoading stops ClearForm's suspended-box change from writing to Config. It also
            ' keeps the selection change below from loading a job that Config does not hold yet.
            m_bLoading = True
            ClearForm()
            EnableForm()
            ' EnableForm has already disabled the list, but setting SelectedIndex from code still
            ' raises SelectedIndexChanged, which here only records strCurrentImage.
            lstJobs.Items.Add(strJobName)
            lstJobs.SelectedIndex = lstJobs.Items.Count - 1
            m_bLoading = False
            ' Set last. Until this is True, any change to the suspended checkbox made while
            ' m_bLoading is False is written to Config for the selected job.
            m_bNewListEntry = True
        End If

    End Sub

    ''' <summary>
    ''' Builds a new unsaved job from the file and plot name chosen in the IRIS dialog.
    ''' </summary>
    Private Sub CreateJobFromIRIS(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmnuIRISPlot.Click
        Dim results As String = ""
        Dim plotName As String = ""
        Dim FIRISSel As FIRISInput

        FIRISSel = New FIRISInput
        FIRISSel.ShowDialog()
        ' Values are copied into locals before the dialog is disposed; any result other than OK
        ' leaves results empty.
        If FIRISSel.DialogResult = Windows.Forms.DialogResult.OK Then
            results = FIRISSel.FileName
            plotName = FIRISSel.PlotName
        End If
        FIRISSel.Dispose()

        ' A blank file name, including the one left by a cancelled dialog, adds nothing.
        If results.Trim > "" Then

            m_bLoading = True
            ClearForm()
            EnableForm()
            lstJobs.Items.Add(plotName)
            lstJobs.SelectedIndex = lstJobs.Items.Count - 1
            ' The chosen file goes into the base URL, with the URL-contains-file box ticked to
            ' match.
            txtBaseURL.Text = results
            chkBaseIncludes.Checked = True
            m_bLoading = False
            m_bNewListEntry = True
        Else
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Removes the selected job from Config after a Yes/No prompt that defaults to No.
    ''' </summary>
    Private Sub RemoveItem(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnRemoveJob.Click
        Dim bOK As Boolean
        Dim iSelIndex As Integer
        Dim strJobName As String

        strJobName = ""
        bOK = False
        iSelIndex = 0

        If lstJobs.SelectedIndex >= 0 Then
            iSelIndex = lstJobs.SelectedIndex
            strJobName = lstJobs.SelectedItem.ToString

            If MessageBox.Show("Are you sure you wish to remove the " & strJobName & " job from your configuration?" & vbCrLf & vbCrLf & _
                               "If you click Yes the job will be removed without further warning.", AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

                ' Config is changed first, and the list item is removed only if that succeeds; a
                ' failed removal shows no message.
                bOK = Config.RemoveImageJob(strJobName)

                If bOK Then
                    MessageBox.Show("The image job was successfully removed.", AppTitle, MessageBoxButtons.OK)
                    lstJobs.Items.RemoveAt(iSelIndex)
                    If lstJobs.Items.Count > 0 Then
                        ' Selecting the first remaining job reloads the form through the selection
                        ' handler; with an empty list the old values stay on screen.
                        lstJobs.SelectedIndex = 0
                    End If
                End If
            End If
        Else
            MessageBox.Show("Nothing selected to remove.", AppTitle, MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' Closes the form, asking first only when a job is being edited or added; unsaved changes are
    ''' not saved.
    ''' </summary>
    Private Sub ExitMaintenance(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnExit.Click
        Dim bOK As Boolean

        bOK = True
        If m_bFormEnabled Then
            If MessageBox.Show("Are you sure you wish to exit? The current job in being either edited or added", AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                bOK = False
            End If
        End If
        If bOK Then
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Locks the job list and disables add and remove, so the selection cannot change while a job
    ''' is being edited.
    ''' </summary>
    Private Sub EnableForm()

        tctrlOutAndSeismo.Enabled = True
        pnlUpper.Enabled = True
        lstJobs.Enabled = False
        tsbtnEditJob.Visible = False
        tsbtnCancelEdit.Visible = True
        tsbtnSaveChanges.Enabled = True
        tsddAddImageJobs.Enabled = False
        tsbtnRemoveJob.Enabled = False
        m_bFormEnabled = True

    End Sub

    ''' <summary>
    ''' Returns to browsing mode and also ends the new-entry state, so a saved or cancelled entry
    ''' becomes an ordinary job.
    ''' </summary>
    Private Sub DisableForm()

        tctrlOutAndSeismo.Enabled = False
        pnlUpper.Enabled = False
        lstJobs.Enabled = True
        tsbtnEditJob.Visible = True
        tsbtnCancelEdit.Visible = False
        tsbtnSaveChanges.Enabled = False
        tsddAddImageJobs.Enabled = True
        tsbtnRemoveJob.Enabled = True
        m_bFormEnabled = False
        m_bNewListEntry = False

    End Sub

    ''' <summary>
    ''' Lets the user pick a job template from ImageJobSpecsFile.xml and adds it as a new unsaved
    ''' entry, with its fields filled from the template.
    ''' </summary>
    Private Sub LoadXMLImgJobSpec(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmnuLoadImgJobSpec.Click

        Dim fout As New FGenSelectList
        Dim fstrm As System.IO.FileStream
        Dim xDoc As System.Xml.XmlDocument
        Dim strXMlFile As String = My.Application.Info.DirectoryPath & "\ImageJobSpecsFile.xml"
        Dim strSelected As String = ""
        Dim jobList As List(Of String)
        Dim bFound As Boolean
        Dim iJobIndex, iLoop As Integer
        Dim itm As System.Xml.XmlNode

        jobList = New List(Of String)
        xDoc = New System.Xml.XmlDocument
        ' With no resolver, no external DTDs or entities referenced by the file are fetched.
        xDoc.XmlResolver = Nothing
        iJobIndex = 0
        iLoop = 0

        ' The spec file must be in the application's own folder; the stream is closed in Finally
        ' even if parsing fails.
        fstrm = New System.IO.FileStream(strXMlFile, IO.FileMode.Open, IO.FileAccess.Read)
        bFound = False
        Try
            xDoc.Load(fstrm)
        Finally
            fstrm.Close()
        End Try


        ' Each job element is expected to have the display text as its first child and the job
        ' name as its second.
        Dim nList As System.Xml.XmlNodeList = xDoc.GetElementsByTagName("job")

        For iLoop = 0 To nList.Count - 1
            jobList.Add(nList(iLoop).ChildNodes.Item(0).InnerText.Trim)
        Next

        fout.Width = 500
        fout.ItemsList = jobList
        fout.InitialiseValues(False)
        If fout.ShowDialog() = Windows.Forms.DialogResult.OK Then
            strSelected = fout.SelectedListItem

            ' A list item equal to the selection is always there when the dialog returns one of
            ' the supplied items.
            For iLoop = 0 To jobList.Count - 1
                ' Matches the exact text, so the first entry equal to the selection wins.
                ' iLoop is left at that index and reused for nList, which has the same order as
                ' jobList.
                If jobList(iLoop) = strSelected Then
                    bFound = True
                    Exit For
                End If
            Next

            If bFound Then

                ' Duplicates are checked by the job name from the second child, not by the display
                ' text the user picked.
                If Not (lstJobs.Items.Contains(nList(iLoop).ChildNodes.Item(1).InnerText)) Then
                    m_bLoading = True
                    Call ClearForm()
                    Call EnableForm()

                    lstJobs.Items.Add(nList(iLoop).ChildNodes.Item(1).InnerText)
                    lstJobs.SelectedIndex = lstJobs.Items.Count - 1
                    tsbtnSaveChanges.Enabled = True
                    ' Set before m_bLoading goes False, so the field assignments below, including
                    ' the suspended box, do not write to Config for this unsaved job.
                    m_bNewListEntry = True
                    m_bLoading = False

                    itm = nList(iLoop)
                    For n As Integer = 0 To itm.ChildNodes.Count - 1
                        ' Tag names are matched in lower case, so their case in the file does not
                        ' matter; tags with empty cases or no case leave the form unchanged.
                        Select Case itm.ChildNodes.Item(n).Name.ToLower
                            Case "baseurl"
                                txtBaseURL.Text = itm.ChildNodes.Item(n).InnerText
                            Case "starthour"
                                ' Val then CInt turns "6" into 6 and a blank into 0; a number
                                ' outside the control's Minimum to Maximum range raises an
                                ' exception.
                                nudStartHour.Value = CInt(Val(itm.ChildNodes.Item(n).InnerText))
                            Case "endhour"
                                nudEndHour.Value = CInt(Val(itm.ChildNodes.Item(n).InnerText))
                            Case "sourcefile"
                                txtSourceFile.Text = itm.ChildNodes.Item(n).InnerText
                            Case "lapsetime"
                                txtLapseTime.Text = CStr(Val(itm.ChildNodes.Item(n).InnerText))
                            Case "outputfolder"
                                ' The file's output folder is relative and is joined onto the data
                                ' folder, e.g. "quakes" gives "<appdata>\QVS Data Folder\quakes".
                                txtOutFolder.Text = m_strQuakeFolder & itm.ChildNodes.Item(n).InnerText
                            Case "prefix"
                                txtPrefix1.Text = itm.ChildNodes.Item(n).InnerText
                            Case "prefix2"
                                txtPrefix2.Text = itm.ChildNodes.Item(n).InnerText
                            Case "scrapeimages"
                                nudScrapeImages.Value = Val(itm.ChildNodes.Item(n).InnerText)
                            Case "secondaryurl"
                                txtSecondaryURL.Text = itm.ChildNodes.Item(n).InnerText
                            Case "scrapeseek1"
                                txtScrapeSeek1.Text = itm.ChildNodes.Item(n).InnerText
                            Case "scrapeseek2"
                                txtScrapeSeek2.Text = itm.ChildNodes.Item(n).InnerText
                            Case "scrapeseek3"
                                txtScrapeSeek3.Text = itm.ChildNodes.Item(n).InnerText
                            Case "scrapeseek4"
                                txtScrapeSeek4.Text = itm.ChildNodes.Item(n).InnerText
                            Case "scrapetype"
                                ' Scrape type values are compared exactly, so "emsc" in lower case
                                ' falls to index 0.
                                Select Case itm.ChildNodes.Item(n).InnerText
                                    Case "EMSC"
                                        cboScrapeType.SelectedIndex = 1
                                    Case "VEDUR", "VEDURMAP", "VEDURDATA"
                                        cboScrapeType.SelectedIndex = 2
                                    Case Else
                                        cboScrapeType.SelectedIndex = 0
                                End Select

                            Case "suspended"
                                ' Any non-zero number ticks the box; "0", a blank or non-numeric
                                ' text leaves it clear.
                                chkSuspended.Checked = Not (Val(itm.ChildNodes.Item(n).InnerText) = 0)
                            Case "tempscrapefile"
                            Case "timeoffset"
                                nudSrcTimeOffset.Value = Val(itm.ChildNodes.Item(n).InnerText)
                            Case "urlcontainsfile"
                                chkBaseIncludes.Checked = Not (Val(itm.ChildNodes.Item(n).InnerText) = 0)
                            Case "urlscrapeneeded"
                            Case "usesrcdates"
                                chkSourceDates.Checked = Not (Val(itm.ChildNodes.Item(n).InnerText) = 0)
                            Case "datedfile"
                                chkDatedFile.Checked = Not (Val(itm.ChildNodes.Item(n).InnerText) = 0)
                            Case "datedfolder"
                                chkDatedFolder.Checked = Not (Val(itm.ChildNodes.Item(n).InnerText) = 0)

                            Case "usetargetdates"
                            Case "datedtargetfile"
                            Case "datedtargetfolder"
                        End Select
                    Next
                    itm = Nothing
                Else
                    MessageBox.Show("This item already exists in the list!", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If


        End If
        fout.Close()

    End Sub

    ''' <summary>
    ''' Resets the controls to empty or zero values. Unticking the suspended box here raises its
    ''' handler, so callers set m_bLoading or m_bNewListEntry first to keep it from writing to
    ''' Config.
    ''' </summary>
    Private Sub ClearForm()
        txtBaseURL.Text = ""
        chkBaseIncludes.Checked = False
        txtSecondaryURL.Text = ""
        txtSourceFile.Text = ""

        cboScrapeType.SelectedIndex = 0
        nudScrapeImages.Value = 0
        txtScrapeSeek1.Text = ""
        txtScrapeSeek2.Text = ""
        txtScrapeSeek3.Text = ""
        txtScrapeSeek4.Text = ""
        txtPrefix1.Text = ""
        txtPrefix2.Text = ""
        txtOutFolder.Text = ""
        txtLapseTime.Text = ""
        nudStartHour.Value = 0
        nudEndHour.Value = 0
        chkSuspended.Checked = False
        chkSourceDates.Checked = False
        chkDatedFile.Checked = False
        chkDatedFolder.Checked = False
        nudSrcTimeOffset.Value = 0
        txtSuffix.Text = ""
        cboDayMode.SelectedIndex = 0
        nudDayInterval.Value = 0

    End Sub

    ''' <summary>
    ''' Shows today's date in the format typed in the toolbar box, so a date format can be checked
    ''' before it is used.
    ''' </summary>
    Private Sub TestDateFormat(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnTest.Click

        Dim imgDate As String = ""
        Dim dateFmt As String = ""
        ' Today is local midnight, so the UTC conversion can give the previous day in zones ahead
        ' of UTC; e.g. UTC+2 gives 22:00 on the day before.
        Dim doyToday As Integer = Today.ToUniversalTime.DayOfYear


        dateFmt = tstxtTest.Text

        ' A format containing ".j" is replaced by the year, a dot and the unpadded day of year, so
        ' day 5 gives ".5", not ".005".
        If dateFmt.Contains(".j") Then
            imgDate = Today.ToUniversalTime.Year.ToString & "." & doyToday.ToString

        Else
            ' Any other text is used as a .NET custom date format; an invalid one raises
            ' FormatException.
            imgDate = Today.ToUniversalTime.ToString(dateFmt)
        End If
        MessageBox.Show(imgDate)

    End Sub

    ''' <summary>
    ''' Runs a download for the selected job by name only; values edited on the form but not saved
    ''' are not passed.
    ''' </summary>
    Private Sub cmdTestImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTestImage.Click
        Dim imgDwnld As New ImageDownloadController

        imgDwnld.TestDownloadImage(strCurrentImage)
    End Sub

    Private Sub cmdCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        Dim lTime As Integer = 0
        Dim fCalc As Ftcalc

        fCalc = New Ftcalc
        fCalc.ShowDialog()
        If fCalc.UserCancelled = False Then

            ' Converts hours and minutes to seconds, e.g. 1 h 30 min gives 3600 + 1800 = 5400.
            lTime = (Convert.ToInt32(fCalc.nudHrs.Value) * 60) * 60 + (Convert.ToInt32(fCalc.nudMinutes.Value) * 60)
            txtLapseTime.Text = lTime.ToString
        End If
    End Sub

    Private Sub GetOutputFolder(ByVal sender As System.Object, ByVal e As System.EventArgs)
        With dlgBrowseFolder
            .ShowNewFolderButton = True
            ' Cancelling the browser leaves the output folder unchanged.
            If .ShowDialog() = DialogResult.OK Then
                txtOutFolder.Text = .SelectedPath
            End If
        End With
    End Sub

    ''' <summary>
    ''' Writes only the suspended flag to Config, through the single-parameter overload, as soon as
    ''' the box changes.
    ''' </summary>
    Private Sub chkSuspended_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSuspended.CheckedChanged

        Dim strJobName As String = ""

        ' Existing jobs are updated immediately, without waiting for Save. Setting Checked from
        ' code raises this handler too, so nothing is written while m_bLoading is True.
        If m_bNewListEntry = False AndAlso m_bLoading = False Then

            ' A list selection is required here; the text colour is set only when a job is loaded,
            ' not by this handler.
            strJobName = lstJobs.SelectedItem.ToString()
            If chkSuspended.Checked Then
                If Config.SetImageJobParameter(strJobName, QVSConfiguration.EnumSets.ImageJobParams.ijpSuspended, _
                                "1") = False Then
                    MessageBox.Show("Failed to change.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                If Config.SetImageJobParameter(strJobName, QVSConfiguration.EnumSets.ImageJobParams.ijpSuspended, _
                                "0") = False Then
                    MessageBox.Show("Failed to change.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Loads every setting of the newly selected job from Config into the controls.
    ''' </summary>
    Private Sub lstJobs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstJobs.SelectedIndexChanged

        Dim strJobName As String
        If lstJobs.SelectedItem Is Nothing Then
            Exit Sub
        End If
        strJobName = lstJobs.SelectedItem.ToString


        ' Recorded before the m_bLoading check, so it follows the selection even when new entries
        ' are added from code.
        strCurrentImage = strJobName

        ' Skipped while loading, so a newly added entry, which Config does not hold yet, is not
        ' read back.
        If m_bLoading = False Then
            If lstJobs.SelectedIndex >= 0 Then

                ' Held True while filling the controls so that setting the suspended box does not
                ' write the same value back to Config.
                m_bLoading = True
                Try
                    ClearForm()
                    txtBaseURL.Text = Config.ImageBaseURL(strJobName)
                    chkBaseIncludes.Checked = Config.ImageURLContainsFile(strJobName)
                    txtSourceFile.Text = Config.ImageSourceFile(strJobName)
                    txtLapseTime.Text = Config.ImageLapseTime(strJobName)
                    nudStartHour.Value = Config.ImageStartHour(strJobName)
                    nudEndHour.Value = Config.ImageEndHour(strJobName)

                    ' Compared in lower case here, unlike the upper-case names Save writes and the
                    ' spec file uses.
                    Select Case Config.ImageScrapeType(strJobName)
                        Case "emsc"
                            cboScrapeType.SelectedIndex = 1
                        Case "vedur", "vedurmap", "vedurdata"
                            cboScrapeType.SelectedIndex = 2


                        Case Else
                            cboScrapeType.SelectedIndex = 0

                    End Select
                    txtSecondaryURL.Text = Config.ImageSecondaryURL(strJobName)
                    nudScrapeImages.Value = Config.ImageNumScrapeImages(strJobName)
                    txtScrapeSeek1.Text = Config.ImageScrapeSeek(1, strJobName)
                    txtScrapeSeek2.Text = Config.ImageScrapeSeek(2, strJobName)
                    txtScrapeSeek3.Text = Config.ImageScrapeSeek(3, strJobName)
                    txtScrapeSeek4.Text = Config.ImageScrapeSeek(4, strJobName)
                    txtPrefix1.Text = Config.ImagePrefix(strJobName)
                    txtPrefix2.Text = Config.ImagePrefix2(strJobName)
                    txtSuffix.Text = Config.imageSuffix(strJobName)
                    txtOutFolder.Text = Config.ImageOutputFolder(strJobName)
                    txtCopyFolder.Text = Config.ImageCopyFolder(strJobName)
                    nudSrcTimeOffset.Value = Config.ImageSourceOffset(strJobName)
                    ' Suspended jobs are shown in red so they stand out when browsing.
                    chkSuspended.Checked = Config.ImageSuspended(strJobName)
                    If chkSuspended.Checked Then
                        chkSuspended.ForeColor = System.Drawing.Color.Red
                    Else
                        chkSuspended.ForeColor = System.Drawing.Color.Black
                    End If

                    chkSourceDates.Checked = Config.ImageUseURLDates(strJobName)
                    If chkSourceDates.Checked Then
                        chkDatedFile.Checked = Config.ImageDatedURLFile(strJobName)
                        chkDatedFolder.Checked = Config.ImageDatedURLFolder(strJobName)
                    Else
                        chkDatedFile.Checked = False
                        chkDatedFolder.Checked = False
                    End If

                    txtSuffix.Text = Config.imageSuffix(strJobName)

                Catch ex As Exception
                    Dim strError As String = "There was a problem with the data"
                    If lstJobs.SelectedItem.ToString > "" Then
                        strError &= " for " & lstJobs.SelectedItem.ToString
                    Else
                        strError &= "."
                    End If
                    strError &= vbCrLf & vbCrLf & "[" & ex.Message & "]" & vbCrLf & vbCrLf & " Unable to continue."

                    MessageBox.Show(strError, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Try
                m_bLoading = False

            End If
        End If

    End Sub

    Private Sub GetLISS(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lissStn As New List(Of QVSConfiguration.CfgLists.TT)
        lissStn = Config.GetLissList


    End Sub

    Private Sub GetNZ(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub GetNOA(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Any failure to open the help page gives only a beep.
    ''' </summary>
    Private Sub tsbtnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnHelp.Click
        Try
            LaunchUrlOrDocument("http://help.example/services/maintaining-image-jobs/")
        Catch ex As Exception
            Beep()
        End Try
    End Sub

    Private Sub TestingInformation(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTestInfo.Click
        MessageBox.Show("You can test an image download using this TEST button. You will not get any notificaion of success." & _
                        " Look in the folder to see if it happened. Start and End hours are ignored for the test.", _
                        AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Puts the calculator's seconds value into the lapse time; a cancelled calculator leaves it
    ''' unchanged.
    ''' </summary>
    Private Sub InvokeCalculator(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalc.Click

        Dim mCalc As New Ftcalc
        mCalc.ShowDialog()
        If mCalc.UserCancelled = False Then
            txtLapseTime.Text = mCalc.SecondsValue

        End If
        mCalc.Close()
    End Sub
    Private Sub CreateIcelandMapEntry(ByVal DataItems As List(Of String))

    End Sub

    ''' <summary>
    ''' The job list is not filled here; the timer fills it after Load has finished.
    ''' </summary>
    Private Sub FImgJobMaint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        MGeneral.CreateColourValue(BackColor, ForeColor)
        lblAvailabilityMessage.Text = "Not available in your version at this time."
        Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Disables itself first, so the list is filled only once.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim lst As New List(Of String)
        Dim jb As String

        Timer1.Enabled = False
        lst = Config.GetImageJobsList(True, True)
        For Each jb In lst
            lstJobs.Items.Add(jb)
        Next
        If lstJobs.Items.Count > 0 Then
            ' Selecting the first job raises SelectedIndexChanged, which loads its settings into
            ' the form.
            lstJobs.SelectedIndex = 0
        End If
        cboDayMode.SelectedIndex = 0

    End Sub
End Class
