Option Strict Off
Option Explicit On

Imports QVSCR.CommonRoutines
Imports System.Text

Public Class FDeDupeResolver
    'This form was created to auto-resolve "Possible De-dupe" problems. These tend to
    'be former values records which, somehow or the other, have the same quake ID.
    'The form echoes the results of the dtect_dups_in_QVS.sql but allows the user to
    'select records to delete:
    '1) Former value records (either has two of the same or is part of a pair)
    '2) De-dupe on AutoID (the same main record has been entered twice)
    'On loading, a list of all "probs" is generated.
    '
    'Using Form::Stepper, we browse through the rows of datagrids showing the AutoID results
    'of the queries and the former values with the same quake ID.
    'The user can instantly decide what happens... for example simple mistakes can be
    'corrected... or deleted quickly.
    'Automated AutoID counter... select from a list of options whether to decide the revision
    'number order and if so whether from 1 or the next in line.
    Private m_view As New DataView
    ''' <summary>
    ''' m_index points into both m_view and m_listDeleted, so the two must always have the same
    ''' length and order.
    ''' </summary>
    Private m_index As Integer = 0 'index in the view
    Private m_drv As DataRowView
    'Containing a record of what has been deleted is important to the stepper
    'because without it, the control passes through all the "probs" even if
    'they don't show in the datagrids
    Private m_listDeleted As New List(Of Boolean)
    'Do we process or not?
    Private listProcess As New List(Of String)
    'Bearing in mind that these arguments are serialised within the form processing, if CANCEL
    'is selected then nothing is processed.
    Private m_bRecordsProcessed As Boolean = False

    ''' <summary>
    ''' Fills the three grids for the pair in m_drv, which has to be set first.
    ''' </summary>
    Private Sub DisplayData()
        Dim sProTable As String = ""
        Dim sProvider As String = ""
        Dim sQuakeID As String = ""
        Dim lngAID1 As Integer = 0
        Dim lngAID2 As Integer = 0
        Dim bOK As Boolean = False

        Dim dt As New DataTable
        Dim dtQuakes As New DataTable
        Dim dtFV As New DataTable

        'What is the provider from the current selected record?
        sProvider = m_drv(0).ToString
        ' cmdDeDupe builds the table name and the problem-pair delete from this label, so it must
        ' be set before any selection is queued.
        lblProvider.Text = sProvider 'Displays a dual purpose: 1) Shows provider 2) Holds the provider in the UI
        sProTable = MGeneral.Config().DataTableFromClass(sProvider)

        'Just the first AutoID
        lngAID1 = CInt(m_drv(1))
        ' m_drv is read by position: column 0 is the provider, 1 is AID1 and 2 is AID2. The column
        ' order of tbl_AIDProblemPairs has to stay this way.
        lngAID2 = CInt(m_drv(2))
        ' When the query does not report success, the grid is left empty.
        dt = MGeneral.cCommon.SelectRowsIntoDataTable("SELECT * FROM " & sProTable _
            & " WHERE AutoID = " & lngAID1.ToString, bOK)
        If bOK Then
            dgvAutoID1.DataSource = dt
        Else
            dgvAutoID1.DataSource = Nothing
        End If

        'Second AutoID from the same provider
        dtQuakes = MGeneral.cCommon.SelectRowsIntoDataTable("SELECT * FROM " & sProTable _
            & " WHERE AutoID = " & lngAID2.ToString, bOK)
        If bOK Then
            ' The quake ID comes from the first cell of the first row, so the table's first column
            ' is taken to be QuakeID.
            dgvAutoID2.DataSource = dtQuakes
            'Retrieve the Quake ID from the second row data (shouldn't matter which row)
            'to populate the FV datagrid.
            sQuakeID = dgvAutoID2.Rows(0).Cells(0).Value
        Else
            dgvAutoID2.DataSource = Nothing
        End If

        'Finally, the FV datagrid will show all entries contained in the
        'Former Values table which have the same quake ID as shown in
        'the second of the auto IDs.
        If sQuakeID.Trim > "" Then
            ' Only the quake ID of the second record is used. If that lookup fails, the former
            ' values grid is cleared.
            dtFV = MGeneral.cCommon.SelectRowsIntoDataTable("SELECT * FROM " & MGeneral.Config().DataTableFromClass("QDFV") _
                & " WHERE QuakeID = '" & sQuakeID.Replace("'", "''") & "'", bOK)
            If bOK Then
                dgvFormerValues.DataSource = dtFV
            Else
                dgvFormerValues.DataSource = Nothing
            End If
        Else
            dgvFormerValues.DataSource = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Runs processing on close only while queued commands exist.
    ''' </summary>
    Private Sub FDeDupeResolver_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Ok, so it is possible that ALL records will be selected for deletion.
        'If that is the case then the form will have "run out of records"
        'and tried to close. At that point we have to go ahead.
        'If however the user simply selects the X, it just closes and the processing
        'doesn't happen.
        If e.CloseReason = CloseReason.UserClosing And m_bRecordsProcessed Then
            ' Only asks when something has been queued. Pressing Cancel drops the queue, because
            ' it is never run.
            If MessageBox.Show("Your selections will now be processed. OK?", _
                MGeneral.AppTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Information) _
                = Windows.Forms.DialogResult.OK = True Then
                ProcessSelections()
            End If
        End If
    End Sub

    Private Sub FDeDupeResolver_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Collect the problems and step through them in the form's view
        Dim dt As New DataTable
        Dim bOK As Boolean = False
        'Change form colour to match users preference.
        Dim clrBack As Color = MyBase.BackColor
        Dim clrFore As Color = Me.ForeColor
        MGeneral.CreateColourValue(clrBack, clrFore)
        Me.ForeColor = clrFore
        MyBase.BackColor = clrBack
        ' The view has no sort or filter, so pairs are stepped in the order the query returns
        ' them.
        dt = MGeneral.cCommon.SelectRowsIntoDataTable("SELECT * FROM tbl_AIDProblemPairs", bOK)
        'Expectantly...
        If bOK Then
            'I'm gonna name it the "probs" table... owned by the form.
            dt.TableName = "probs"
            m_view.Table = dt
            Dim i As Integer
            ' One deleted flag for each row of the view, all unset.
            For i = 0 To m_view.Count - 1
                'Configure the records to be deleted list... reset it
                m_listDeleted.Add(False)
            Next
            'Get the first row
            m_drv = m_view(m_index)
            DisplayData()
        Else
            MessageBox.Show("No data found", MGeneral.AppTitle, _
                MessageBoxButtons.OK, MessageBoxIcon.Information)
            cmdBack.Enabled = False
            cmdForward.Enabled = False
            cmdDeDupe.Enabled = False
        End If
    End Sub

    Private Sub cmdBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        ' (not too DRY here) Go back a step until we hit a record that is not
        'marked for deletion. If it is marked for deletion then the
        'loop will encompass the whole view. If it runs out of
        'records, a check is performed.
        Dim lngCount As Integer = 0
        Do
            BackOne()

            lngCount += 1
            ' This exits after at most m_view.Count steps, which brings the index right round to
            ' where it started. Example: 5 rows starting at index 2 try 3, 4, 0, 1 and finally 2
            ' again.
            If lngCount > m_view.Count - 1 Or m_listDeleted(m_index) = False Then
                Exit Do
            End If
        Loop

        ' A flagged row here means every pair in the view has been resolved.
        If m_listDeleted(m_index) = False Then
            m_drv = m_view(m_index)
            DisplayData()
        Else
            If MessageBox.Show("No more records! Your selections will now be processed. OK? If you answer Cancel the form will still be closed but nothing will be processed.", _
                MGeneral.AppTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Information) _
                = Windows.Forms.DialogResult.OK = True Then
                ProcessSelections()
            End If
        End If
    End Sub

    Private Sub BackOne()
        ' Step backwards through the view
        If m_index > 0 Then
            ' If the index is at the first item then take it to the
            ' last item in the view.
            m_index -= 1
        Else
            ' Stepping back from the first row wraps round to the last.
            m_index = m_view.Count - 1
        End If
    End Sub

    Private Sub ForwardOne()
        ' Stepping forward from the last row wraps round to index 0.
        If m_index < m_view.Count - 1 Then
            ' If the index is not at the very last of the view, advance
            ' by one.
            m_index = m_index + 1
        Else
            ' If the index is at the last item then take it to the
            ' very start of the view.
            m_index = 0
        End If
    End Sub

    Private Sub cmdForward_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdForward.Click
        '(not too DRY here) Go forward a step until we hit a record that is not
        'marked for deletion. If it is marked for deletion then the
        'loop will encompass the whole view. If it runs out of
        'records, a check is performed.
        Dim lngCount As Integer = 0
        Do
            ForwardOne()

            lngCount += 1
            If lngCount > m_view.Count - 1 Or m_listDeleted(m_index) = False Then
                Exit Do
            End If
        Loop
        If m_listDeleted(m_index) = False Then
            m_drv = m_view(m_index)
            DisplayData()
        Else
            If MessageBox.Show("No more records! Your selections will now be processed. OK? If you answer Cancel the form will still be closed but nothing will be processed.", _
                MGeneral.AppTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Information) _
                = Windows.Forms.DialogResult.OK = True Then
                ProcessSelections()
            End If
            ' ProcessSelections clears m_bRecordsProcessed, so after OK the closing handler does
            ' not ask again.
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Commands are queued in this order: former values deletes, main record delete, renumbering,
    ''' and last the problem pair delete. Nothing runs until ProcessSelections.
    ''' </summary>
    Private Sub cmdDeDupe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeDupe.Click
        Dim bOK As Boolean = False
        ' Versions are numbered from 1 in grid order.
        Dim lngVersion As Integer = 1
        Dim listOfCommands As New List(Of String)
        Dim dgvr As DataGridViewRow
        Dim s As String
        Dim SB As New StringBuilder("You have selected the following options (in this order):" & vbNewLine & vbNewLine)

        'First off, do all former values deletions
        If chkRemoveMarkedFV.Checked = True Then
            SB.Append("Removal of marked former values" & vbNewLine)
            For Each dgvr In dgvFormerValues.SelectedRows
                ' The last grid column is taken as the former values AutoID. The same column is
                ' used for matching and updating further down, so it has to stay last in that
                ' table.
                listOfCommands.Add("DELETE FROM " & MGeneral.Config().DataTableFromClass("QDFV") & " WHERE AutoID = " _
                    & dgvr.Cells(dgvFormerValues.Columns.Count - 1).Value.ToString)
            Next
        End If

        'Main table delete
        'Which AutoID is to be kept?
        If optRemoveFirstID.Checked = True Then
            SB.Append("Removal of the first AutoID record" & vbNewLine)
            listOfCommands.Add("DELETE FROM " & MGeneral.Config().DataTableFromClass(lblProvider.Text) _
                & " WHERE AutoID = " & m_drv(1).ToString)
        Else
            SB.Append("Removal of the second AutoID record" & vbNewLine)
            listOfCommands.Add("DELETE FROM " & MGeneral.Config().DataTableFromClass(lblProvider.Text) _
                & " WHERE AutoID = " & m_drv(2).ToString)
        End If

        'Renumbering options necessitate a new VersionID starting number
        If optRenumAll.Checked = True Then
            SB.Append("All remaining former values to be renumbered starting from 1 and finally the main record to be renumbered." & vbNewLine)
            'Renumber everything
            For Each dgvr1 As DataGridViewRow In dgvFormerValues.Rows
                bOK = False
                ' A selected former value is skipped only when it was removed above.
                For Each dgvr In dgvFormerValues.SelectedRows
                    If chkRemoveMarkedFV.Checked AndAlso dgvr1.Cells(dgvFormerValues.Columns.Count - 1).Value.ToString _
                        = dgvr.Cells(dgvFormerValues.Columns.Count - 1).Value.ToString Then
                        bOK = True
                        Exit For
                    End If
                Next
                If bOK = False Then
                    listOfCommands.Add("UPDATE tbl_QDFormerValues SET Version = '" _
                        & lngVersion.ToString & "' WHERE AutoID = " _
                        & dgvr1.Cells(dgvFormerValues.Columns.Count - 1).Value.ToString)
                    lngVersion += 1
                End If
            Next

            'Now finally renumber the main record, if it isn't removed, with the next
            'renumbered value.
            If optRemoveFirstID.Checked = True Then
                ' The renumber goes to the record that was not deleted above.
                listOfCommands.Add("UPDATE " & MGeneral.Config().DataTableFromClass(lblProvider.Text) _
                    & " SET Version = '" & lngVersion.ToString _
                    & "' WHERE AutoID = " & m_drv(2).ToString)
            Else
                listOfCommands.Add("UPDATE " & MGeneral.Config().DataTableFromClass(lblProvider.Text) _
                    & " SET Version = '" & lngVersion.ToString _
                    & "' WHERE AutoID = " & m_drv(1).ToString)
            End If
        ElseIf optRenumFVOnly.Checked = True Then
            SB.Append("Only remaining former values to be renumbered starting from 1." & vbNewLine)
            'Renumber the FV only
            For Each dgvr1 As DataGridViewRow In dgvFormerValues.Rows
                ' Rows removed above (marked, with the removal ticked) are not numbered.
                If Not (chkRemoveMarkedFV.Checked AndAlso dgvr1.Selected) Then
                    listOfCommands.Add("UPDATE tbl_QDFormerValues SET Version = '" _
                        & lngVersion.ToString & "' WHERE AutoID = " _
                        & dgvr1.Cells(dgvFormerValues.Columns.Count - 1).Value.ToString)
                    lngVersion += 1
                End If
            Next
        ElseIf optRenumMainOnlyFromLastFV.Checked = True Then
            SB.Append("Only main record to be renumbered from the last former value." & vbNewLine)
            'Renumber the main record only; with no former values it stays at version 1.
            If dgvFormerValues.Rows.Count > 0 Then lngVersion = CInt(Val(dgvFormerValues.Rows(dgvFormerValues.Rows.Count - 1).Cells(3).Value)) + 1
            If optRemoveFirstID.Checked = True Then
                'Keep the second ID
                listOfCommands.Add("UPDATE " & MGeneral.Config().DataTableFromClass(lblProvider.Text) _
                    & " SET Version = '" & lngVersion.ToString _
                    & "' WHERE AutoID = " & m_drv(2).ToString)
            Else
                'Keep the first ID
                listOfCommands.Add("UPDATE " & MGeneral.Config().DataTableFromClass(lblProvider.Text) _
                    & " SET Version = '" & lngVersion.ToString _
                    & "' WHERE AutoID = " & m_drv(1).ToString)
            End If
        Else
            SB.Append("No renumbering")
        End If

        'Finally remove the problem pair from the data so that
        'in theory it will not be picked up again
        SB.Append(vbNewLine & "Continue?")

        ' Always queued, so a pair resolved by hand is removed from tbl_AIDProblemPairs whatever
        ' options were chosen.
        listOfCommands.Add("DELETE FROM tbl_AIDProblemPairs WHERE Provider = '" _
            & lblProvider.Text.Replace("'", "''") & "' AND AID1 = " & m_drv(1).ToString _
            & " AND AID2 = " & m_drv(2).ToString)

        If MessageBox.Show(SB.ToString, MGeneral.AppTitle, _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
            = Windows.Forms.DialogResult.Yes = True Then

            'some changes - store these transaction changes...
            For Each s In listOfCommands
                listProcess.Add(s)
            Next

            'Transactions to be perfomed - so CANCEL on exit would mean NO CHANGE.
            m_bRecordsProcessed = True
            'Now, we need to mark this step as deleted
            m_listDeleted(m_index) = True
            ' Returns the options to their designer defaults for the next pair.
            If chkReset.Checked = True Then
                chkRemoveMarkedFV.Checked = False
                optRemoveSecondID.Checked = True
                optNoRenum.Checked = True
            End If
            ' Moves on to the next unflagged pair, or to the processing prompt when none are left.
            Me.cmdForward.PerformClick()
        End If
    End Sub

    Private Sub ProcessSelections()
        Dim bOK As Boolean = False
        Dim iProcessed As Integer = 0
        Dim sMSG As String = ""
        ' The return value is compared with listProcess.Count as the number of commands completed.
        iProcessed = MGeneral.cCommon.ExecuteNonQueryFromList(listProcess, bOK)
        If bOK = False Or (iProcessed < listProcess.Count) Then
            sMSG = "Some errors were encountered"
            If iProcessed < listProcess.Count Then
                sMSG = sMSG & ". Only " & iProcessed.ToString & " records of " _
                    & listProcess.Count.ToString & " successfully completed."
            End If
            sMSG = sMSG & vbNewLine & vbNewLine _
                & "It is usually a good idea to run the main de-duplication check again to see if any errors are left."
            MessageBox.Show(sMSG, MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End If
        'Dispense with these.
        m_bRecordsProcessed = False
        ' The queue is emptied even after errors, so failed commands are not retried.
        listProcess.Clear()
    End Sub

    Private Sub ScrollLeft(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGoLeft.Click
        Dim dgvc As DataGridViewCell
        If dgvAutoID1.Rows.Count > 0 Then
            dgvc = dgvAutoID1.Rows(0).Cells(0)
            dgvAutoID1.CurrentCell = dgvc
        End If
        If dgvAutoID2.Rows.Count > 0 Then
            dgvc = dgvAutoID2.Rows(0).Cells(0)
            dgvAutoID2.CurrentCell = dgvc
        End If
        If dgvFormerValues.Rows.Count > 0 Then
            dgvc = dgvFormerValues.Rows(0).Cells(0)
            dgvFormerValues.CurrentCell = dgvc
        End If
    End Sub

    Private Sub ScrollRight(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGoRight.Click
        Dim dgvc As DataGridViewCell
        If dgvAutoID1.Rows.Count > 0 Then
            dgvc = dgvAutoID1.Rows(0).Cells(dgvAutoID1.Rows(0).Cells.Count - 1)
            dgvAutoID1.CurrentCell = dgvc
        End If
        If dgvAutoID2.Rows.Count > 0 Then
            dgvc = dgvAutoID2.Rows(0).Cells(dgvAutoID2.Rows(0).Cells.Count - 1)
            dgvAutoID2.CurrentCell = dgvc
        End If
        If dgvFormerValues.Rows.Count > 0 Then
            dgvc = dgvFormerValues.Rows(0).Cells(dgvFormerValues.Rows(0).Cells.Count - 1)
            dgvFormerValues.CurrentCell = dgvc
        End If
    End Sub

    ''' <summary>
    ''' Works per provider through every stored pair and queues commands in listProcess, then runs
    ''' them all at once.
    ''' </summary>
    Private Sub cmdAutoResolve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAutoResolve.Click
        Dim dtProblems As New DataTable
        Dim dtAID As New DataTable
        Dim dtFV As New DataTable
        Dim dt As New DataTable
        Dim dr As DataRow = Nothing
        Dim bOK As Boolean = False
        Dim sbAutoConfirmation As New StringBuilder("")
        Dim listProviders As New List(Of String)
        Dim sProvider As String
        Dim sTable As String = ""
        Dim lngVersion As Integer = 1
        Dim lngProgress As Integer = 1

        'First select those unique providers from the problem pairs
        dt = MGeneral.cCommon.SelectRowsIntoDataTable("SELECT DISTINCT Provider FROM tbl_AIDProblemPairs", bOK)
        If bOK Then
            For Each dr In dt.Rows
                listProviders.Add(CStr(dr.Item("Provider")))
            Next
            For Each sProvider In listProviders
                sTable = MGeneral.Config().DataTableFromClass(sProvider)

                'Take the problem pairs of this provider
                dtProblems = MGeneral.cCommon.SelectRowsIntoDataTable("SELECT * FROM tbl_AIDProblemPairs WHERE Provider = '" & sProvider.Replace("'", "''") & "'", bOK)
                If bOK Then
                    ' The progress counter restarts for each provider.
                    lngProgress = 1
                    'Go through each pair of autoids of this provider
                    For Each dr In dtProblems.Rows
                        lblTotals.Text = "Auto-resolving " & lngProgress.ToString & " of " & dtProblems.Rows.Count.ToString
                        ' Lets the progress label repaint during the loop. This also lets other UI
                        ' events be handled meanwhile.
                        Application.DoEvents()
                        lngProgress += 1
                        dtAID = MGeneral.cCommon.SelectRowsIntoDataTable("SELECT QuakeID FROM " _
                            & sTable & " WHERE AutoID = " & dr.Item("AID1").ToString, bOK)
                        If bOK Then
                            'From this we get the quake ID to feed into the Former Values datatable...
                            'should be a list of revisions for that quake
                            For Each r1 As DataRow In dtAID.Rows
                                dtFV = MGeneral.cCommon.SelectRowsIntoDataTable("SELECT * FROM " _
                                    & MGeneral.Config().DataTableFromClass("QDFV") _
                                    & " WHERE QuakeID = '" _
                                    & r1.Item("QuakeID").ToString.Replace("'", "''") & "' ORDER BY autoID", bOK)
                                ' This branch runs whenever the former values lookup does not
                                ' report success, and it deletes the lower AutoID. If former
                                ' values exist but optRenumAll is unchecked, nothing is queued for
                                ' the pair and it stays in tbl_AIDProblemPairs.
                                If bOK = False Then
                                    'For a start, simply remove the earlier of the two
                                    '(i.e. the lowest AutoID value) from the Main Data
                                    'Table AND the problem pair.
                                    If CInt(dr.Item("AID1")) > CInt(dr.Item("AID2")) Then
                                        listProcess.Add("DELETE FROM " & MGeneral.Config().DataTableFromClass(sProvider) _
                                            & " WHERE AutoID = " & dr.Item("AID2").ToString)
                                    Else
                                        listProcess.Add("DELETE FROM " & MGeneral.Config().DataTableFromClass(sProvider) _
                                            & " WHERE AutoID = " & dr.Item("AID1").ToString)
                                    End If
                                    listProcess.Add("DELETE FROM tbl_AIDProblemPairs WHERE Provider = '" _
                                        & sProvider.Replace("'", "''") & "' AND AID1 = " & dr.Item("AID1").ToString _
                                        & " AND AID2 = " & dr.Item("AID2").ToString)
                                Else
                                    'Attempt to renumber the former values... such a situation
                                    'would occur where stuff has been re-inserted
                                    'into main table and qv table at the top level.
                                    'Let's sort these probs out first.
                                    If optRenumAll.Checked = True Then
                                        'The main record deletion comes first
                                        If CInt(dr.Item("AID1")) > CInt(dr.Item("AID2")) Then
                                            listProcess.Add("DELETE FROM " & MGeneral.Config().DataTableFromClass(sProvider) _
                                                & " WHERE AutoID = " & dr.Item("AID2").ToString)
                                        Else
                                            listProcess.Add("DELETE FROM " & MGeneral.Config().DataTableFromClass(sProvider) _
                                                & " WHERE AutoID = " & dr.Item("AID1").ToString)
                                        End If

                                        ' Numbering restarts at 1 for each quake ID. The
                                        ' main-table update below matches on QuakeID rather than
                                        ' AutoID, so it comes after the queued delete and lands on
                                        ' whichever record of the pair is left.
                                        lngVersion = 1

                                        For Each r2 As DataRow In dtFV.Rows
                                            listProcess.Add("UPDATE tbl_QDFormerValues SET Version = '" _
                                                & lngVersion.ToString & "' WHERE AutoID = " _
                                                & r2.Item("autoID").ToString)

                                            ' Versions stop growing at 100. With 120 former
                                            ' values, rows 100 to 120 all get 100, and the main
                                            ' record then also gets 100.
                                            If lngVersion < 100 Then
                                                lngVersion += 1
                                            End If
                                        Next
                                        'And the main record renumber
                                        '(after setting the former values straight)
                                        listProcess.Add("UPDATE " & sTable & " SET version = '" _
                                            & lngVersion.ToString & "' WHERE QuakeID = '" _
                                            & r1.Item(0).ToString.Replace("'", "''") & "'")
                                        listProcess.Add("DELETE FROM tbl_AIDProblemPairs WHERE Provider = '" _
                                            & sProvider.Replace("'", "''") & "' AND AID1 = " & dr.Item("AID1").ToString _
                                            & " AND AID2 = " & dr.Item("AID2").ToString)

                                    End If
                                End If
                            Next
                        End If
                    Next
                Else
                    MessageBox.Show("No data found", MGeneral.AppTitle, _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                    cmdBack.Enabled = False
                    cmdForward.Enabled = False
                    cmdDeDupe.Enabled = False
                End If
            Next
        Else
            MessageBox.Show("No data found", MGeneral.AppTitle, _
                MessageBoxButtons.OK, MessageBoxIcon.Information)
            cmdBack.Enabled = False
            cmdForward.Enabled = False
            cmdDeDupe.Enabled = False
        End If

        'Now the auto commands have been formed, process them.
        If listProcess.Count > 0 Then
            ' ProcessSelections empties the queue, and the processed pairs are gone from the
            ' table, so the view is rebuilt from a fresh load.
            ProcessSelections()

            'Hack thanks to process selection deleting the list of problems
            'So reconfigure the pairs here
            dtProblems = MGeneral.cCommon.SelectRowsIntoDataTable("SELECT * FROM tbl_AIDProblemPairs", bOK)
            If bOK Then
                'I'm gonna name it the "probs" table... owned by the form.
                dtProblems.TableName = "probs"
                m_view.Table = dtProblems
                ' The flags and index are rebuilt together with the new view so that they keep the
                ' same length.
                m_listDeleted.Clear()
                m_index = 0
                Dim i As Integer
                For i = 0 To m_view.Count - 1
                    'Configure the records to be deleted list... reset it
                    m_listDeleted.Add(False)
                Next
                'Get the first row
                m_drv = m_view(m_index)
                Me.DisplayData()
            Else
                MessageBox.Show("No data found", MGeneral.AppTitle, _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                cmdBack.Enabled = False
                cmdForward.Enabled = False
                cmdDeDupe.Enabled = False
            End If
        End If
    End Sub

End Class
