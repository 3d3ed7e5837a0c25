' Provides a maintenance form for the configured data jobs. The job list is filled once by a timer
' after the form loads, and selecting a job loads its tab-separated parameter record into the
' controls by position. The form starts locked: the unlock button enables the fields and freezes
' the list, and a successful save or a cancel locks it again. Saving and importing both pass a
' positional list of strings to the shared configuration object, so SaveChanges, GetJobData and
' the import file all depend on the same parameter positions. Removing a job, or clearing the
' suspended box for certain named jobs, first asks for confirmation or checks related jobs.
Imports QVSConfiguration.EnumSets
Imports System.IO

Public Class FDataJobMaint

#Region " Private Methods "
    ''' <summary>
    ''' Discards unsaved edits. The form is locked first, then the stored record for the selected
    ''' job is reloaded over the controls.
    ''' </summary>
    Private Sub tsbtnCancelChanges_Click(sender As System.Object, e As System.EventArgs) Handles tsbtnCancelChanges.Click
        LockForm()
        GetJobData()
    End Sub

    ''' <summary>
    ''' Builds the parameter list by position, so each Add must stay in the index order shown in its
    ''' trailing comment. A 31-item list (indexes 0 to 30) is sent for the job selected in the list.
    ''' </summary>
    Private Sub SaveChanges(sender As System.Object, e As System.EventArgs) Handles tsbtnSaveChanges.Click
        'Collect data from form
        Dim tmpParams As List(Of String) = New List(Of String)
        tmpParams.Add(nudAddDays.Value.ToString) '0
        tmpParams.Add(txtBaseURL.Text) '1
        ' Check boxes are stored as the text "1" or "0", which GetJobData turns back into booleans
        ' with CBool.
        tmpParams.Add(IIf(chkDatedDownload.Checked, "1", "0")) '2
        tmpParams.Add(txtDateFormat.Text) '3
        tmpParams.Add(txtIncomingFilename.Text) '4
        tmpParams.Add(txtName.Text) '5
        tmpParams.Add(txtExtn.Text) '6
        tmpParams.Add(txtFmt1.Text) '7
        tmpParams.Add(txtFmt2.Text) '8
        tmpParams.Add(txtFmt3.Text) '9
        ' Position 10 is always written as "1", whatever the form shows.
        tmpParams.Add("1") '10
        tmpParams.Add(IIf(chkMasterJob.Checked, "1", "0")) '11
        tmpParams.Add(txtOutFolder.Text) '12
        tmpParams.Add(IIf(chkPhysicalFile.Checked, "1", "0")) '13
        tmpParams.Add(txtSecondaryURL.Text) '14
        tmpParams.Add(txtSeek0.Text) '15
        tmpParams.Add(txtSeek1.Text) '16
        tmpParams.Add(txtSeek2.Text) '17
        tmpParams.Add(txtSeek3.Text) '18
        tmpParams.Add(txtSeek4.Text) '19
        tmpParams.Add(txtSeek5.Text) '20
        tmpParams.Add(txtSeek6.Text) '21
        tmpParams.Add(txtSeek7.Text) '22
        tmpParams.Add(txtSeek8.Text) '23
        tmpParams.Add(txtSeek9.Text) '24
        tmpParams.Add(txtSeekTerminator.Text) '25
        tmpParams.Add(txtUnzippedFile.Text) '26
        tmpParams.Add(IIf(chkSuspended.Checked, "1", "0")) '27
        tmpParams.Add(IIf(chkZippedFile.Checked, "1", "0")) '28
        ' The zip type is stored as the combo's index, so an empty selection is saved as "-1".
        tmpParams.Add(cboZipType.SelectedIndex.ToString) '29
        tmpParams.Add(nudJobTicks.Value.ToString) '30

        ' The form is locked again only on success, so after a failed save the edits stay in place
        ' and can be retried.
        If MGeneral.Config.SetDataJobParameter(lstJobs.SelectedItem.ToString, tmpParams) Then
            LockForm()
        Else
            MessageBox.Show("The changes were NOT saved due to an error.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End If

    End Sub

    ''' <summary>
    ''' The user must confirm with OK before the job is removed. Any other answer exits without
    ''' changing anything.
    ''' </summary>
    Private Sub RemoveItem(sender As System.Object, e As System.EventArgs) Handles tsbtnRemoveJob.Click
        Dim Msg As String = ""
        Dim retval As Boolean
        Msg = "You are about to remove this job from the system. This may not take effect for the Data Service until it is stopped and restarted."
        Msg &= vbCrLf & vbCrLf & "To restore the job again use the Add... button, but you will need the .qvsdf file for the job. This should be in the program files folder for the QVS Data / QVS Data Centre program."
        Msg &= vbCrLf & vbCrLf & "OK to continue?"
        If MessageBox.Show(Msg, AppTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        ' On failure, the message shows only the first entry in the configuration's error
        ' collection.
        retval = MGeneral.Config.RemoveDataJob(lstJobs.SelectedItem.ToString)
        If retval Then
            MessageBox.Show("The job has been removed. This form will now close. When you re-open the form next time the job will not be shown.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The form closes rather than refreshing, because the removed job is still in lstJobs.
            Me.Close()
        Else
            Msg = "The job was NOT removed due to an error: " & MGeneral.Config.ConfigErrors.Item(0).Message
            MessageBox.Show(Msg, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End If
    End Sub

    Private Sub ExitMaintenance(sender As System.Object, e As System.EventArgs) Handles tsbtnExit.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Adds a job to the system from a configuration file.
    ''' </summary>
    Private Sub AddAJob(sender As System.Object, e As System.EventArgs) Handles tsbtnAdd.Click
        'Add a data job file
        Dim PerformUpdate As Boolean = False
        Dim result As Boolean
        Dim doReload As Boolean = False
        ' CheckFileExists and CheckPathExists make the dialog refuse a path that does not exist,
        ' so a confirmed result always names an existing file.
        Dim OfpdConfigFile As OpenFileDialog = New OpenFileDialog
        Dim dataFileSR As StreamReader
        Dim TmpLine As String
        Dim TmpCount As Integer = 0
        Dim TmpData As List(Of String) = New List(Of String)
        Dim JobTag As String = ""
        Dim ConfigFilename As String = ""
        Dim ConfigFullname As String = ""
        Dim result2 As System.Windows.Forms.DialogResult

        With OfpdConfigFile
            .CheckFileExists = True
            .CheckPathExists = True
            .DefaultExt = ".qvsdf"
            .Filter = "QVS Data config files (*.qvsdf)|*.qvsdf"
            .InitialDirectory = ""
            result2 = .ShowDialog
            ' result is only set True when the dialog returns OK, so cancelling skips the rest of
            ' the method.
            If result2 = Windows.Forms.DialogResult.OK Then
                ConfigFullname = .FileName
                result = True
            End If
        End With


        If result Then
            'Read the file and create the list object
            dataFileSR = New StreamReader(ConfigFullname)
            Do Until dataFileSR.EndOfStream
                TmpLine = dataFileSR.ReadLine
                ' TmpCount counts every line read, comments included, so only the very first line
                ' of the file is taken as the tag.
                If TmpCount = 0 Then
                    'First item - file name
                    JobTag = TmpLine
                Else
                    If TmpLine.StartsWith("/* ") Then
                        'Just skip comments
                    ElseIf TmpLine = "~~" Then
                        TmpData.Add("")
                    Else
                        ' TmpData.Count is the index of the parameter being added, so the folder
                        ' prefix goes on parameter 12 (the output folder), whatever line holds it.
                        If TmpData.Count = 12 Then
                            TmpData.Add(MGeneral.Config.ApplicationDataFolder & TmpLine)
                        Else
                            TmpData.Add(TmpLine)
                        End If
                    End If
                End If
                ' The counter is increased for every line, so the tag test above is true only on
                ' the first pass.
                TmpCount += 1
            Loop
            dataFileSR.Close()

            ' Or evaluates both sides, and either an empty tag or any count other than 31 rejects
            ' the whole file before anything is written.
            If JobTag = "" Or TmpData.Count <> 31 Then
                MessageBox.Show("There is a problem with the data in the file. Please contact Bluefin Labs.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Else
                PerformUpdate = False
                ' An existing job is only overwritten after the user answers Yes. The default
                ' button is No, so pressing Enter keeps the current data.
                If MGeneral.Config.DataJobExists(JobTag) Then
                    'Do want to proceed here or not?
                    'This block does a replace on the block of data if it exists
                    'If it does not it adds it

                    If MessageBox.Show("This job already exists in the list. If you continue the data will be replaced with the new data." & vbCrLf & vbCrLf & "Is this what you wish to do?", AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                        PerformUpdate = True
                        ' doReload is set here but is not read anywhere else in this method.
                        doReload = True
                    End If
                Else
                    PerformUpdate = True
                End If

                If PerformUpdate Then
                    ' The same call adds a new job or replaces an existing one, and result is
                    ' reused to hold its outcome.
                    result = MGeneral.Config.SetDataJobParameter(JobTag, TmpData)

                    If result = False Then
                        MessageBox.Show("The addition of the " & JobTag & " data job failed." & vbCrLf & vbCrLf &
                                    "The error message was: " & MGeneral.Config.ConfigErrors.Item(0).Message & vbCrLf & vbCrLf &
                                    "If you think this is something outside your control please report this error to Bluefin Labs.",
                                    AppTitle,
                                    MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Else
                        ' lstJobs is not refreshed here, which is why the message tells the user
                        ' to reopen the form.
                        MessageBox.Show("The " & JobTag & " job has been added or edited and set as suspended (normally for new but not for edits). You must close and re-open this form to see the job in the list. The job will not be downloaded by the data service until the suspension has been lifted. This can be done in this form or the Service Control form.", AppTitle, MessageBoxButtons.OK)

                    End If

                End If

            End If
        End If

    End Sub


    ''' <summary>
    ''' The button's Tag holds the document or address to open. Any failure, including a missing
    ''' Tag, is caught and shown instead of being thrown.
    ''' </summary>
    Private Sub cmdJobTickHelp_Click(sender As System.Object, e As System.EventArgs) Handles cmdJobTickHelp.Click
        Try
            LaunchUrlOrDocument(cmdJobTickHelp.Tag.ToString)
        Catch ee As Exception
            MessageBox.Show("Oops! Sorry this did not work out. [" & ee.Message & "]", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Runs whenever the box changes, including when GetJobData sets it while loading a job and
    ''' when this handler re-checks it. That re-entrant call takes the Checked branch and does
    ''' nothing. When the box is cleared, one of two flags is set if enabling would leave two
    ''' related jobs active. Either flag shows a message and checks the box again.
    ''' </summary>
    Private Sub chkSuspended_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSuspended.CheckedChanged
        'Check the job and confirm that it is allowed to be enabled
        Dim tmpJobname As String = lstJobs.SelectedItem.ToString
        Dim ActiveUS30PointM2 As Boolean = False
        Dim ActiveUS30PointM4 As Boolean = False

        ' Suspending a job never conflicts, so only clearing the box is checked.
        If chkSuspended.Checked Then
            'Do nothing I think! Job is not going to be enabled
        Else
            'We need to check if the conditions are right
            Select Case tmpJobname
                Case "NEWZ"
                    'Check to see if any other New Zealand jobs are active(enabled)
                    'as a job has been enabled
                    If lstJobs.Items.Cast(Of String).Any(Function(j) j <> tmpJobname AndAlso MGeneral.Config.DataTableFromClass(j) = MGeneral.Config.DataTableFromClass(tmpJobname) AndAlso Not CBool(MGeneral.Config.DataJobsParameter(j, DataJobParams.djpSuspended))) Then
                        ActiveUS30PointM2 = True
                    End If

                ' For each of these five job names, the other four must all read as suspended.
                ' Only then does GoTo jump past the flag. Example: when US07M1 is cleared while
                ' US30M2 is not suspended, the first test fails, ActiveUS30PointM4 is set, and the
                ' box is checked again.
                Case "US30M2"
                    If MGeneral.Config.DataJobsParameter("US30M4", DataJobParams.djpSuspended) Then
                        If MGeneral.Config.DataJobsParameter("US07M1", DataJobParams.djpSuspended) Then
                            If MGeneral.Config.DataJobsParameter("US07M2", DataJobParams.djpSuspended) Then
                                If MGeneral.Config.DataJobsParameter("US07M4", DataJobParams.djpSuspended) Then
                                    ' The jump skips the flag assignment below and lands at the
                                    ' message checks with both flags still False.
                                    GoTo goodtoenable
                                End If
                            End If
                        End If
                    End If

                    ActiveUS30PointM4 = True

                Case "US30M4"
                    If MGeneral.Config.DataJobsParameter("US30M2", DataJobParams.djpSuspended) Then
                        If MGeneral.Config.DataJobsParameter("US07M1", DataJobParams.djpSuspended) Then
                            If MGeneral.Config.DataJobsParameter("US07M2", DataJobParams.djpSuspended) Then
                                If MGeneral.Config.DataJobsParameter("US07M4", DataJobParams.djpSuspended) Then
                                    GoTo goodtoenable
                                End If
                            End If
                        End If
                    End If
                    ActiveUS30PointM4 = True

                Case "US07M1"
                    If MGeneral.Config.DataJobsParameter("US30M2", DataJobParams.djpSuspended) Then
                        If MGeneral.Config.DataJobsParameter("US30M4", DataJobParams.djpSuspended) Then
                            If MGeneral.Config.DataJobsParameter("US07M2", DataJobParams.djpSuspended) Then
                                If MGeneral.Config.DataJobsParameter("US07M4", DataJobParams.djpSuspended) Then
                                    GoTo goodtoenable
                                End If
                            End If
                        End If
                    End If
                    ActiveUS30PointM4 = True

                Case "US07M2"
                    If MGeneral.Config.DataJobsParameter("US30M2", DataJobParams.djpSuspended) Then
                        If MGeneral.Config.DataJobsParameter("US30M4", DataJobParams.djpSuspended) Then
                            If MGeneral.Config.DataJobsParameter("US07M1", DataJobParams.djpSuspended) Then
                                If MGeneral.Config.DataJobsParameter("US07M4", DataJobParams.djpSuspended) Then
                                    GoTo goodtoenable
                                End If
                            End If
                        End If
                    End If
                    ActiveUS30PointM4 = True

                Case "US07M4"
                    If MGeneral.Config.DataJobsParameter("US30M2", DataJobParams.djpSuspended) Then
                        If MGeneral.Config.DataJobsParameter("US30M4", DataJobParams.djpSuspended) Then
                            If MGeneral.Config.DataJobsParameter("US07M1", DataJobParams.djpSuspended) Then
                                If MGeneral.Config.DataJobsParameter("US07M2", DataJobParams.djpSuspended) Then
                                    GoTo goodtoenable
                                End If
                            End If
                        End If
                    End If
                    ActiveUS30PointM4 = True

            End Select

        End If

' Setting Checked to True here re-enters this handler, which then takes the Checked branch and
' returns.
goodtoenable:
        'Now put up a message box if required
        If ActiveUS30PointM2 Then
            MessageBox.Show("Only one New Zealand job can be active at a time and another job is currently active (not suspended). Suspend the other New Zealand job before setting this one to active.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            chkSuspended.Checked = True
        End If
        If ActiveUS30PointM4 Then
            MessageBox.Show("Only one USGS job can be active at a time and another job is currently active (not suspended). Suspend the other USGS job before setting this one to active.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            chkSuspended.Checked = True
        End If
    End Sub
#End Region

#Region " Basic functions working with list of jobs and the form "
    ''' <summary>
    ''' The job list, unlock, add and remove controls are disabled while editing. This keeps the
    ''' selection, and so the job that SaveChanges writes to, from changing mid-edit.
    ''' </summary>
    Private Sub UnlockForm(sender As System.Object, e As System.EventArgs) Handles cmdUnlock.Click
        'enable the form so editing can begin
        lstJobs.Enabled = False
        cmdUnlock.Enabled = False
        tsbtnRemoveJob.Enabled = False
        tsbtnAdd.Enabled = False
        tsbtnCancelChanges.Visible = True
        chkSuspended.Enabled = True
        chkMasterJob.Enabled = True
        pnlData.Enabled = True
    End Sub

    ''' <summary>
    ''' Reverses UnlockForm control by control. It is called after a successful save and on cancel.
    ''' </summary>
    Private Sub LockForm()
        'Disable the form so that editing cannot begin (form locked up)
        pnlData.Enabled = False
        chkMasterJob.Enabled = False
        chkSuspended.Enabled = False
        tsbtnCancelChanges.Visible = False
        tsbtnAdd.Enabled = True
        tsbtnRemoveJob.Enabled = True
        cmdUnlock.Enabled = True
        lstJobs.Enabled = True
    End Sub

    ''' <summary>
    ''' Every change of selection reloads the controls from the stored record, including the first
    ''' selection made by Timer1_Tick.
    ''' </summary>
    Private Sub JobsSelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lstJobs.SelectedIndexChanged
        GetJobData()
    End Sub

    ''' <summary>
    ''' The selected job's full record comes back as one tab-separated string, and each field is
    ''' copied to its control by index.
    ''' </summary>
    Private Sub GetJobData()
        'Load the form with the parameters of the chosen job
        Dim JobData As String = ""
        Dim LineData() As String

        JobData = MGeneral.Config.DataJobsParameter(lstJobs.SelectedItem.ToString, DataJobParams.djpAllItems)

        LineData = JobData.Split(ControlChars.Tab)
        ' A result with no tab at all is treated as "not found", and the controls keep their
        ' previous values.
        If LineData.Length = 1 Then
            'Data could not be found
            MessageBox.Show("Failed to initialise the job record.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        chkMasterJob.Checked = CBool(LineData(11))
        chkSuspended.Checked = CBool(LineData(27))
        ' Red marks a suspended job and black an active one. The colour is set only here, on load,
        ' not when the box is toggled.
        If chkSuspended.Checked Then
            chkSuspended.ForeColor = Color.Red
        Else
            chkSuspended.ForeColor = Color.Black
        End If

        txtSeek0.Text = LineData(15)
        txtSeek1.Text = LineData(16)
        txtSeek2.Text = LineData(17)
        txtSeek3.Text = LineData(18)
        txtSeek4.Text = LineData(19)
        txtSeek5.Text = LineData(20)
        txtSeek6.Text = LineData(21)
        txtSeek7.Text = LineData(22)
        txtSeek8.Text = LineData(23)
        txtSeek9.Text = LineData(24)
        txtSeekTerminator.Text = LineData(25)

        txtBaseURL.Text = LineData(1)
        txtSecondaryURL.Text = LineData(14)
        txtIncomingFilename.Text = LineData(4)

        chkPhysicalFile.Checked = CBool(LineData(13))

        txtName.Text = LineData(5)
        txtExtn.Text = LineData(6)
        txtFmt1.Text = LineData(7)
        txtFmt2.Text = LineData(8)
        txtFmt3.Text = LineData(9)

        txtOutFolder.Text = LineData(12)

        chkDatedDownload.Checked = CBool(LineData(2))
        nudAddDays.Value = Val(LineData(0))
        txtDateFormat.Text = LineData(3)

        chkZippedFile.Checked = CBool(LineData(28))
        ' The zip type and unzipped name are loaded only for zipped jobs. Otherwise both are
        ' cleared, so saving a non-zipped job writes -1 and an empty name.
        If chkZippedFile.Checked Then
            cboZipType.SelectedIndex = LineData(29)
            txtUnzippedFile.Text = LineData(26)
        Else
            cboZipType.SelectedIndex = -1
            txtUnzippedFile.Text = ""
        End If

        ' These two reads use positions 30 and 31, so the record returned for all items must have
        ' at least 32 fields, or an index error is raised.
        chkIgnoreInClass.Checked = CBool(LineData(30))
        nudJobTicks.Value = Val(LineData(31))

    End Sub
#End Region

#Region " Form Settings "
    ''' <summary>
    ''' The form's current colours are passed to CreateColourValue and read back before being
    ''' applied.
    ''' </summary>
    Private Sub FDataJobMaint_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim BackCol As Color = Me.BackColor
        Dim ForeCol As Color = Me.ForeColor

        CreateColourValue(BackCol, ForeCol)

        Me.ForeColor = ForeCol
        Me.BackColor = BackCol

        'Start the timer to begin the load
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' The timer is switched off first so the job list is loaded only once, after the form has been
    ''' shown.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        'Load up the configuration data
        Dim Jobs As List(Of String) = New List(Of String)
        Timer1.Enabled = False

        'Force display of the job ticks and the add button
        pnlJobTicks.Visible = True
        tsbtnAdd.Visible = True

        ' If the list is empty, nothing is selected and GetJobData is never called, so the
        ' controls stay blank.
        Jobs = MGeneral.Config.GetDataJobsList(True, True)

        For Each j In Jobs
            lstJobs.Items.Add(j)
        Next

        If lstJobs.Items.Count > 0 Then
            ' Selecting the first item raises SelectedIndexChanged, which loads that job's data
            ' into the form.
            lstJobs.SelectedIndex = 0
        End If

    End Sub


#End Region

End Class
