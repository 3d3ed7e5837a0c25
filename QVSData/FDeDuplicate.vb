Public Class FDeDuplicate

    Private Sub DeDuplicateTheData(sender As System.Object, e As System.EventArgs) Handles cmdGO.Click
        '******************************************************************************************************
        ' Routine:      DeDuplicateTheData
        ' Description:  This will look for duplicate records of the selected provider in the date range and remove them.
        ' Created:      8.09.10
        '******************************************************************************************************
        Dim sSQL As String = ""
        Dim sDateStart As String = ""
        Dim sDateEnd As String = ""
        Dim sDeleteList As String = ""
        Dim sDeleteAIDs As New List(Of String)
        Dim lCount As Integer = 0
        Dim sProblemList As New List(Of String)
        Dim lProbCount As Integer = 0
        Dim dtSelect As New DataTable
        Dim bSuccess As Boolean = False
        Dim sOriginalLocation As String = ""
        Dim bLoopStarted As Boolean = False
        Dim previousRow As DataRow = Nothing
        Dim iRecord As Integer = 0
        Dim thisTableClass As New QVSConfiguration.CfgLists.TT

        lstInfo.Items.Clear()
        lstInfo.Items.Add("Comencing run.....")
        'setup some variables
        sDateStart = Format(dtpStartDate.Value, "yyyy-MM-ddTHH:mm:ss.fffZ")

        If chkToNow.Checked = False Then
            ' The end day is pushed forward one day and compared with <, so all of it is included.
            ' For example, an end of 10 Mar gives < 11 Mar 00:00.
            sDateEnd = Format(dtpEndDate.Value.AddDays(1), "yyyy-MM-ddTHH:mm:ss.fffZ")
        End If

        thisTableClass = cboProviders.SelectedItem

        sSQL = "SELECT * FROM " & Config().DataTableFromClass(thisTableClass.SecondEntry) & " WHERE [DateTimeAsString] "
        sSQL = sSQL & ">= '" & sDateStart & "'"
        ' With To NOW checked, sDateEnd stays empty and there is no upper bound.
        If sDateEnd.Trim > "" Then
            sSQL = sSQL & " AND [DateTimeAsString] < '" & sDateEnd & "'"
        End If
        ' AutoID DESC puts the highest AutoID first among rows with the same time string, so that
        ' row is kept and the later ones are tested against it.
        sSQL = sSQL & " ORDER BY [DateTimeAsString] ASC, AutoID DESC"

        'execute the command
        dtSelect = cCommon.SelectRowsIntoDataTable(sSQL, bSuccess)
        If bSuccess Then
            'OK we have our data now lets cycle thru and action - We cycle thru from the top and given the sort we check the current record against the previous one including the AutoID.
            'If the lat and long are the same we know we have a duplicate. delete it. We do not need to bother with the problems stuff as QuakeML or a re-issue will resolve should we have deleted
            'the wrong one.
            For Each thisRow As DataRow In dtSelect.Rows
                iRecord += 1
                'If we have started the loop then check against the previous record
                If bLoopStarted Then
                    ' previousRow stays fixed while column 0 repeats, so every following row with
                    ' that value is compared with the first row of the run, not with its
                    ' neighbour.
                    If thisRow(0).ToString() = sOriginalLocation Then
                        ' bSuccess is reused here as the match flag. The query result was already
                        ' checked.
                        bSuccess = True
                        ' Columns 0 to 12 must all match as strings for a row to count as an exact
                        ' duplicate.
                        For iLoop As Integer = 0 To 12
                            If thisRow(iLoop).ToString() <> previousRow(iLoop).ToString() Then
                                bSuccess = False
                                Exit For
                            End If
                        Next
                        If bSuccess Then
                            ' The last column is taken as AutoID. Only the later row of the pair
                            ' is deleted.
                            sDeleteAIDs.Add("DELETE FROM " & Config().DataTableFromClass(thisTableClass.SecondEntry) & " WHERE AutoID = " & thisRow(dtSelect.Columns.Count - 1).ToString())
                        Else
                            ' A near-duplicate stores the later row's AutoID first, then the kept
                            ' row's.
                            sProblemList.Add("INSERT INTO tbl_AIDProblemPairs (Provider,AID1,AID2) VALUES ('" & thisTableClass.SecondEntry & "'," & thisRow(dtSelect.Columns.Count - 1).ToString() & "," & previousRow(dtSelect.Columns.Count - 1).ToString() & ")")
                        End If
                    Else
                        ' A new column 0 value starts a new run with this row as the kept one.
                        sOriginalLocation = thisRow(0) 'just use lat fields as test
                        previousRow = thisRow
                    End If
                Else 'looks like we are in the first record so we look to remember the data and carry on.
                    previousRow = thisRow
                    sOriginalLocation = thisRow(0)

                    bLoopStarted = True
                End If

            Next

            lstInfo.Items.Add("Data prepared. " & iRecord.ToString & " records were examined. ")
            lstInfo.Items.Add(sDeleteAIDs.Count.ToString & " records were found for deletion.")
            If sDeleteAIDs.Count > 0 Then
                ' All deletes run before the problem pairs are inserted.
                lProbCount = cCommon.ExecuteNonQueryFromList(sDeleteAIDs)
                lstInfo.Items.Add(lProbCount.ToString & " records were processed and deleted.")
            End If

            lstInfo.Items.Add(sProblemList.Count.ToString & " problem records were found.")
            If sProblemList.Count > 0 Then
                lCount = cCommon.ExecuteNonQueryFromList(sProblemList)
                lstInfo.Items.Add(lCount.ToString & " records were added to the problems table.")
            End If

            lstInfo.Items.Add("++ Finished ++")

        Else
            ' A failed select with no recorded errors adds nothing more to the list.
            If cCommon.OperationalErrors.Count > 0 Then
                For Each error_loopVariable As QVSCR.CommonRoutines.ErrorData In cCommon.OperationalErrors
                    lstInfo.Items.Add(error_loopVariable.sMessage)
                Next

                lstInfo.Items.Add("++ Finished ++")
            End If
        End If


    End Sub

    Private Sub FDeDuplicate_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        CreateColourValue(Me.BackColor, Me.ForeColor)
        dtpStartDate.Value = Today.AddDays(-7)
        dtpEndDate.Value = Today
        cboProviders.Items.Add(New QVSConfiguration.CfgLists.TT("Australia", "AUST"))
        cboProviders.Items.Add(New QVSConfiguration.CfgLists.TT("Canada", "NRCAN"))
        cboProviders.Items.Add(New QVSConfiguration.CfgLists.TT("EMSC", "EMSC"))
        cboProviders.Items.Add(New QVSConfiguration.CfgLists.TT("Greece", "GRNOA"))
        cboProviders.Items.Add(New QVSConfiguration.CfgLists.TT("GFZ Potsdam", "GFZP"))
        cboProviders.Items.Add(New QVSConfiguration.CfgLists.TT("Japan", "JMA"))
        cboProviders.Items.Add(New QVSConfiguration.CfgLists.TT("New Zealand", "NEWZ"))
        cboProviders.Items.Add(New QVSConfiguration.CfgLists.TT("USGS", "USGS"))
        ' Selecting the first provider here means SelectedItem is set when GO is clicked.
        cboProviders.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The end date can be edited only when To NOW is unchecked. The form starts checked, with the
    ''' end date disabled.
    ''' </summary>
    Private Sub chkToNow_Click(sender As System.Object, e As System.EventArgs) Handles chkToNow.Click
        If chkToNow.Checked Then
            dtpEndDate.Enabled = False
        Else
            dtpEndDate.Enabled = True
        End If

    End Sub
End Class
