' Lets a user review pairs of earthquake records queued in tbl_WaitReview and decide what the
' import does with each pair. The first Timer1 tick after Load reads every queued row, splits its
' ValuesString into the stored event and the incoming one, and fills one CImportRecord per row in
' cRecs. ProcessDuplicateMessage shows the pair at the 1-based position m_intMarker, which the
' Forward and Back buttons move, and the action buttons write a code into that record's Marker.
' Process All gives unmarked records the default code, builds the SQL each code needs, and after a
' last confirmation sends every statement as one list to the shared database helper, then closes
' the form.
Option Explicit On 
Option Strict On

Public Class FImportMsgProcess
    Private m_listMessages As New System.Collections.Generic.List(Of String)
    ''' <summary>
    ''' Holds one review record per queued row. Add is given the row's AutoID and the record is then
    ''' read back under the key "R" &amp; AutoID, while ProcessDuplicateMessage and the action
    ''' buttons index it by position through m_intMarker.
    ''' </summary>
    Private cRecs As New CImportRecords
    ''' <summary>
    ''' The position of the record on screen, starting at 1. cmdForward_Click and cmdBack_Click wrap
    ''' it so it stays between 1 and cRecs.Count.
    ''' </summary>
    Private m_intMarker As Integer = 1

    Private Sub ImportMessageFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MGeneral.CreateColourValue(Me.BackColor, Me.ForeColor)
        ' The status strip copies the form's back colour so it matches whatever colour the form
        ' has at this point.
        StatusStrip1.BackColor = BackColor
        ' The value boxes of both sides too short for a line of text size to their text, so a font
        ' taller than the designer's (Mono's stand-in for Microsoft Sans Serif) still shows them.
        For Each lbl As Label In GroupBox1.Controls.OfType(Of Label)().Concat(GroupBox2.Controls.OfType(Of Label)()).Where(Function(l) l.Height <= l.Font.Height)
            lbl.AutoSize = True
        Next
        ' Loading is deferred to the first Timer1 tick, which turns the timer off again, so the
        ' database work runs once, after Load has returned.
        Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Builds cRecs from tbl_WaitReview, fills the default-action list, and shows the first pair.
    ''' Any exception, including a failed CDec, CInt, CShort or CBool on a field, stops the load at
    ''' that row and is reported in a message box; records added before it stay in cRecs.
    ''' </summary>
    Private Sub FormLoadComplete(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim FailStringList() As String
        Dim FailSubString() As String
        Dim FailItems() As String
        Dim EventsFound As Boolean = False
        Dim dtbl As New DataTable
        Dim NewEventItems(), OldEventItems() As String
        Dim EClass As QVSDataClass.CEquake
        Dim NClass As QVSDataClass.CEquake
        Dim I1, I2 As Integer       ' AutoID numeric base of ROWID's
        Dim itemsCB As Integer = 0             ' misc counters for loop

        Dim lastverno As String = ""
        Dim RowsAffected As Integer
        Dim AutoIDLoop As Integer = 0

        Dim row As DataRow
        Dim s1, s2 As String
        Dim ItemData As String
        Dim Marker As String

        Dim FileSource As String
        Dim DateTimeString As String
        Dim NewDateTimeString As String
        Dim OldDateTime As Date
        Dim NewDateTime As Date
        Dim DateDiffSecs As Integer

        Try
            ' Ticks repeat until the timer is disabled, so this is done first to keep the load
            ' from running a second time.
            Timer1.Enabled = False
            Cursor = System.Windows.Forms.Cursors.WaitCursor
            sslblStatus.Text = "Loading the records for review.....Please wait....."
            ' Each entry pairs a caption with the marker code that cmdProcessAll_Click matches: R,
            ' ND, N and D.
            cboDefaultAction.Items.Add(New QVSConfiguration.CfgLists.TT("Revise Existing", "R"))
            cboDefaultAction.Items.Add(New QVSConfiguration.CfgLists.TT("Keep New, Discard Existing", "ND"))
            cboDefaultAction.Items.Add(New QVSConfiguration.CfgLists.TT("New Record", "N"))
            cboDefaultAction.Items.Add(New QVSConfiguration.CfgLists.TT("Discard As Duplicate", "D"))
            ' Index 3 is "Discard As Duplicate", so D is the default action until the user picks
            ' another.
            cboDefaultAction.SelectedIndex = 3
            ' Rows come back oldest import first, so positions 1 to Count follow import order.
            ' EventsFound is tested afterwards to decide whether anything was found.
            dtbl = MGeneral.cCommon.SelectRowsIntoDataTable("SELECT * FROM tbl_WaitReview ORDER BY [ImportDate]", EventsFound)
            If EventsFound = True Then
                For Each row In dtbl.Rows
                    I1 = CInt(row.Item("AutoID"))
                    s1 = row.Item("ValuesString").ToString
                    ' ValuesString holds two records split by "|". Element 0 is the stored event
                    ' and element 1 is the new one. Each record is comma-separated, and its
                    ' position decides the field. A location containing commas is joined back
                    ' into field 14, so the eight fields after it keep their positions.
                    FailStringList = s1.Split("|"c)
                    ' The record is keyed "R" plus the AutoID, for example AutoID 57 gives "R57".
                    ' cmdProcessAll_Click strips the first character of ID to get 57 back for the
                    ' DELETE from tbl_WaitReview.
                    cRecs.Add(I1)  ' Forced as to R1 on 20 Aug 2009
                    With cRecs.Item("R" & I1.ToString)
                        .ImportDate = row.Item("Importdate").ToString
                        .ReviewReasons = CType(row.Item("FailureReason"), String)
                        .Provider = CType(row.Item("Provider"), String)
                        '   ********** Prepare the existing record *********
                        OldEventItems = FailStringList(0).Split(","c)
                        ' A record normally has 23 fields, numbered 0 to 22. With two commas in
                        ' the location the split gives 25 items, so Take(14) keeps items 0 to 13,
                        ' Join rejoins 25 - 22 = 3 items (14, 15, 16) into one location, and
                        ' Skip(17) keeps the last 8. That makes 23 again.
                        If OldEventItems.Length > 23 Then OldEventItems = OldEventItems.Take(14).Concat({String.Join(",", OldEventItems, 14, OldEventItems.Length - 22)}).Concat(OldEventItems.Skip(OldEventItems.Length - 8)).ToArray
                        itemsCB = 0
                        ' The field's position picks the property. Positions 19 and 20 match no
                        ' case and are ignored, and only the existing record reads Revised (21)
                        ' and AutoID (22). CDec and the other conversions parse with the current
                        ' culture.
                        For Each ItemData In OldEventItems
                            Select Case itemsCB
                                Case 0
                                    .EQuake.EventID = ItemData
                                Case 1
                                    .EQuake.NetworkSource = ItemData
                                Case 2
                                    ' The file source is normalised through CFSS before it is
                                    ' stored.
                                    .FileSource1 = CFSS(ItemData)
                                Case 3
                                    .EQuake.VersionNumber = ItemData
                                Case 4
                                    .EQuake.EventDateAsString = ItemData
                                Case 5
                                    .EQuake.Latitude = CDec(ItemData)
                                Case 6
                                    .EQuake.Longitude = CDec(ItemData)
                                Case 7
                                    .EQuake.Magnitude = CDec(ItemData)
                                Case 8
                                    .EQuake.MagMw = CDec(ItemData)
                                Case 9
                                    .EQuake.MagType = ItemData
                                Case 10
                                    .EQuake.Energy = CDec(ItemData)
                                Case 11
                                    .EQuake.EnergyMw = CDec(ItemData)
                                Case 12
                                    .EQuake.NumOfStations = CShort(ItemData)
                                Case 13
                                    .EQuake.Depth = CDec(ItemData)
                                Case 14
                                    .EQuake.Location = ItemData
                                Case 15
                                    .EQuake.SeismicRegion = CInt(ItemData)
                                Case 16
                                    .EQuake.SeismicArea = CInt(ItemData)
                                Case 17
                                    .EQuake.SeismicSubArea = CInt(ItemData)
                                Case 18
                                    .EQuake.SeismicLocality = ItemData
                                Case 21
                                    .EQuake.Revised = CBool(ItemData)
                                Case 22
                                    .EQuake.AutoID = CInt(ItemData)
                            End Select

                            itemsCB += 1
                        Next
                        ' ********** Prepare the new record *********
                        NewEventItems = FailStringList(1).Split(","c)
                        If NewEventItems.Length > 23 Then NewEventItems = NewEventItems.Take(14).Concat({String.Join(",", NewEventItems, 14, NewEventItems.Length - 22)}).Concat(NewEventItems.Skip(NewEventItems.Length - 8)).ToArray
                        itemsCB = 0
                        ' Only positions 0 to 18 are read for the new record. Its Revised flag and
                        ' AutoID are never set from the string.
                        For Each ItemData In NewEventItems
                            Select Case itemsCB
                                Case 0
                                    .NQuake.EventID = ItemData
                                Case 1
                                    .NQuake.NetworkSource = ItemData
                                Case 2
                                    .FileSource2 = CFSS(ItemData)
                                Case 3
                                    .NQuake.VersionNumber = ItemData
                                Case 4
                                    .NQuake.EventDateAsString = ItemData
                                Case 5
                                    .NQuake.Latitude = CDec(ItemData)
                                Case 6
                                    .NQuake.Longitude = CDec(ItemData)
                                Case 7
                                    .NQuake.Magnitude = CDec(ItemData)
                                Case 8
                                    .NQuake.MagMw = CDec(ItemData)
                                Case 9
                                    .NQuake.MagType = ItemData
                                Case 10
                                    .NQuake.Energy = CDec(ItemData)
                                Case 11
                                    .NQuake.EnergyMw = CDec(ItemData)
                                Case 12
                                    .NQuake.NumOfStations = CShort(ItemData)
                                Case 13
                                    .NQuake.Depth = CDec(ItemData)
                                Case 14
                                    .NQuake.Location = ItemData
                                Case 15
                                    .NQuake.SeismicRegion = CInt(ItemData)
                                Case 16
                                    .NQuake.SeismicArea = CInt(ItemData)
                                Case 17
                                    .NQuake.SeismicSubArea = CInt(ItemData)
                                Case 18
                                    .NQuake.SeismicLocality = ItemData
                            End Select

                            itemsCB += 1
                        Next
                    End With
                Next
                sslblRecords.Text = cRecs.Count.ToString()
                ' m_intMarker is still 1 here, so the first record in import order is shown.
                ProcessDuplicateMessage()
            End If
        Catch ex As Exception
            MessageBox.Show("Problem!" & ex.Message, MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            sslblStatus.Text = ""
            Cursor = System.Windows.Forms.Cursors.Default
        End Try
        ' ********** Check the outcome *********
        If EventsFound = False Then
            MessageBox.Show("No records were found to review", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Maps a source name to the lower-case form stored with the record. "USGSTXT" in any case
    ''' becomes "usgs", and anything else is only lower-cased, so "GA" becomes "ga". Running it
    ''' again on its own result returns the same value.
    ''' </summary>
    Private Function CFSS(ByVal JobType As String) As String
        If JobType.ToUpper = "USGSTXT" Then
            Return "usgs"
        Else
            Return JobType.ToLower
        End If
    End Function

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a '...' SQL literal, for example
    ''' "Bird's Head" becomes "Bird''s Head". Nothing becomes an empty string, so the literal is ''.
    ''' </summary>
    Private Function QuoteSql(ByVal Value As String) As String
        If Value Is Nothing Then Return ""
        Return Value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Copies the record at m_intMarker into the two label columns and marks in red each new value
    ''' that differs from the stored one. Every compared label is set to red or back to ControlText
    ''' each time, because the same labels are reused as the user moves between records.
    ''' </summary>
    Private Sub ProcessDuplicateMessage()
        Dim EventsPresent As Boolean = False
        Dim dtbl As New DataTable
        Dim OldDateTime As Date
        Dim NewDateTime As Date
        Dim DateDiffSecs As Integer

        Dim NewDateTimeString As String = ""                       ' 11 May  2009

        Dim DateTimeString As String = ""                          ' 11 May 2009
        DateDiffSecs = 0
        Dim ValueFound As Boolean = False
        Dim TempStr As String = ""
        ' Show the pos
        sslblPos.Text = m_intMarker.ToString
        ' The position must lie between 1 and cRecs.Count.
        With cRecs.Item(m_intMarker)
            lblMarker.Text = .Marker
            lblImportDate.Text = .ImportDate.ToString
            lblOldEventID.Text = .EQuake.EventID
            lblOldNetwork.Text = .EQuake.NetworkSource
            lblOldFileSource.Text = .FileSource1
            lblOldEventDate.Text = .EQuake.EventDateAsString
            lblOldLatitude.Text = CStr(.EQuake.Latitude)
            lblOldLongitude.Text = CStr(.EQuake.Longitude)
            lblOldMagnitude.Text = CStr(.EQuake.Magnitude)
            lblOldMagType.Text = .EQuake.MagType
            lblOldStations.Text = CStr(.EQuake.NumOfStations)
            lblOldDepth.Text = CStr(.EQuake.Depth)
            lblOldLocation.Text = .EQuake.Location
            lblProvider.Text = .Provider
            ' ********** The new event *******************
            lblNewEventID.Text = .NQuake.EventID
            lblNewNetwork.Text = .NQuake.NetworkSource
            lblNewFileSource.Text = .FileSource2
            lblNewEventDate.Text = .NQuake.EventDateAsString
            ' The dates are compared only when both strings look like ISO UTC stamps, with a "T"
            ' and a trailing "Z". Otherwise the new date is left in the normal colour.
            If .EQuake.EventDateAsString.EndsWith("Z") AndAlso .EQuake.EventDateAsString.Contains("T") Then
                OldDateTime = CDate(.EQuake.EventDateAsString).ToUniversalTime
                If .NQuake.EventDateAsString.EndsWith("Z") AndAlso .NQuake.EventDateAsString.Contains("T") Then
                    NewDateTime = CDate(.NQuake.EventDateAsString).ToUniversalTime
                    ' DateDiff returns a Long number of seconds, from old to new. With nudDiff at
                    ' 10, an old time of 12:00:00Z and a new one of 12:00:15Z give 15, which is
                    ' shown red, while 12:00:08Z gives 8 and stays black.
                    DateDiffSecs = CInt(DateDiff(DateInterval.Second, OldDateTime, NewDateTime))
                    If DateDiffSecs < -Convert.ToInt32(nudDiff.Value) Or DateDiffSecs > Convert.ToInt32(nudDiff.Value) Then
                        lblNewEventDate.ForeColor = System.Drawing.Color.Red
                    Else
                        lblNewEventDate.ForeColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.ControlText)
                    End If
                Else
                    lblNewEventDate.ForeColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.ControlText)
                End If
            Else
                lblNewEventDate.ForeColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.ControlText)
            End If
            lblNewLatitude.Text = CStr(.NQuake.Latitude)
            If .NQuake.Latitude <> .EQuake.Latitude Then
                lblNewLatitude.ForeColor = System.Drawing.Color.Red
            Else
                lblNewLatitude.ForeColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.ControlText)
            End If
            lblNewLongitude.Text = CStr(.NQuake.Longitude)
            If .NQuake.Longitude <> .EQuake.Longitude Then
                lblNewLongitude.ForeColor = System.Drawing.Color.Red
            Else
                lblNewLongitude.ForeColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.ControlText)
            End If
            lblNewMagnitude.Text = CStr(.NQuake.Magnitude)
            If .NQuake.Magnitude <> .EQuake.Magnitude Then
                lblNewMagnitude.ForeColor = System.Drawing.Color.Red
            Else
                lblNewMagnitude.ForeColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.ControlText)
            End If
            lblNewMagType.Text = .NQuake.MagType
            lblNewStations.Text = CStr(.NQuake.NumOfStations)
            lblNewDepth.Text = CStr(.NQuake.Depth)
            If .NQuake.Depth <> .EQuake.Depth Then
                lblNewDepth.ForeColor = System.Drawing.Color.Red
            Else
                lblNewDepth.ForeColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.ControlText)
            End If
            lblNewLocation.Text = .NQuake.Location
            ' Location is compared without regard to case. Magnitude type, station count and
            ' network are shown but not compared.
            If .NQuake.Location.ToLower <> .EQuake.Location.ToLower Then
                lblNewLocation.ForeColor = System.Drawing.Color.Red
            Else
                lblNewLocation.ForeColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.ControlText)
            End If
        End With
    End Sub


    Private Sub DasControlBox1_CloseForm() Handles DasControlBox1.CloseForm
        Me.Close()
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
    End Sub

    ''' <summary>
    ''' One handler serves all five action buttons. The button's Tag holds the marker code, and
    ''' clicking again overwrites the record's earlier choice. A code other than R, ND, N or D
    ''' matches no case in cmdProcessAll_Click, so it queues no statements and the row stays in
    ''' tbl_WaitReview.
    ''' </summary>
    Private Sub cmdRevisionToExisting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRevisionToExisting.Click, cmdSaveAsNew.Click, cmdDiscardDuplicate.Click, cmdKeepNewDiscardOld.Click, cmdRetainCheck.Click
        Dim btn As System.Windows.Forms.Button = Nothing
        Dim val As String = ""
        btn = TryCast(sender, System.Windows.Forms.Button)
        If btn IsNot Nothing Then
            val = CStr(btn.Tag)
            With cRecs.Item(m_intMarker)
                lblMarker.Text = val
                .Marker = val
                sslblActioned.Text = cRecs.ActionedCount.ToString
            End With
        End If
    End Sub

    Private Sub cmdForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForward.Click
        ' Move to the next record.
        m_intMarker += 1
        ' With Count at 5, moving forward from 5 goes to 1.
        If m_intMarker > cRecs.Count Then
            m_intMarker = 1        ' Loop to first
        End If
        ProcessDuplicateMessage()

    End Sub

    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        ' Move to the prevous record.
        m_intMarker -= 1
        ' With Count at 5, moving back from 1 goes to 5.
        If m_intMarker < 1 Then
            m_intMarker = cRecs.Count
        End If
        ProcessDuplicateMessage()

    End Sub

    ''' <summary>
    ''' Runs in two passes. The first pass gives each record a marker and lets the builder methods
    ''' store SQL on it. After the final confirmation, the second pass gathers that SQL, plus the
    ''' tbl_WaitReview deletes and the discard-pair inserts, into one list that is executed
    ''' together.
    ''' </summary>
    Private Sub cmdProcessAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProcessAll.Click
        ' Check for certain reeords which have not been selected - supply the default action
        Dim msg As String = "You have not specifically marked each record. Records you have not marked will be processed as '"
        Dim SelectedRecordaction As QVSConfiguration.CfgLists.TT = CType(cboDefaultAction.SelectedItem, QVSConfiguration.CfgLists.TT)
        Dim ListOfSeparateData As New System.Collections.Generic.List(Of String)
        Dim ListOfSeparatePendingData As New System.Collections.Generic.List(Of String)
        Dim ListOfMainData As New System.Collections.Generic.List(Of String)
        Dim CanContinue As Boolean = False
        Dim db1 As Boolean = False
        Dim Success As Boolean = False
        Dim RowsAffected As Integer = 0
        Dim delsuccess As Boolean = False
        Dim delrowsaffected As Integer = 0
        Dim RecCommands As CImportRecord
        Dim AnItem As String
        ' The message ends with the default's caption and code, for example "'Discard As
        ' Duplicate' (D)".
        msg &= SelectedRecordaction.FirstEntry & "' (" & SelectedRecordaction.SecondEntry & ")"
        If cRecs.ActionedCount < cRecs.Count Then
            ' Button2 (Cancel) is the default button, so pressing Enter abandons the run. No
            ' prompt is shown when every record already has a marker.
            If MessageBox.Show(msg, MGeneral.AppTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        For Each RecCommands In cRecs
            ' Blank markers are filled in before the final confirmation. If the user then cancels,
            ' these defaults stay on the records while the form remains open.
            If RecCommands.Marker.Trim = "" Then
                RecCommands.Marker = SelectedRecordaction.SecondEntry
            End If

            Select Case RecCommands.Marker
                Case "R"
                    UpdateRevisionToDatabase(RecCommands)
                Case "ND"
                    KeepNewDiscardExisting(RecCommands)
                Case "N"
                    CreateNewKeepExisting(RecCommands)
                Case "D"  ' Nothing to do.
            End Select
        Next

        If MessageBox.Show("The records have been prepared.This is the final opportunity to abandon your selections. Do you wish to continue (OK) or Cancel?", MGeneral.AppTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.OK Then

            ' Each record adds its statements in the order shown. Every case except an unmatched
            ' code ends with removing the row from tbl_WaitReview, so reviewed pairs are not
            ' offered again.
            For Each RecCommands In cRecs
                AnItem = RecCommands.Marker
                Select Case AnItem
                    Case "R"
                        ListOfMainData.Add(RecCommands.INSERT_COMMAND)
                        ListOfMainData.Add(RecCommands.UPDATE_COMMAND)
                        'Delete this record from WaitReview
                        ListOfMainData.Add("DELETE FROM tbl_WaitReview WHERE AutoID = " & RecCommands.ID.Substring(1))
                    Case "ND"
                        ' Insert new. Delete old. Associate with 'Base' record.
                        ' Delete this record from WaitReview
                        ListOfMainData.Add(RecCommands.INSERT_COMMAND)
                        ListOfMainData.Add(RecCommands.DELETE_COMMAND)
                        ListOfMainData.Add(RecCommands.UPDATE_COMMAND)
                        ListOfMainData.Add("DELETE FROM tbl_WaitReview WHERE AutoID = " & RecCommands.ID.Substring(1))
                    Case "N"
                        ListOfMainData.Add(RecCommands.INSERT_COMMAND)
                        'Delete this record from WaitReview
                        ListOfMainData.Add("DELETE FROM tbl_WaitReview WHERE AutoID = " & RecCommands.ID.Substring(1))
                    Case "D"   ' Add to discardedPairs

                        ' Records the pair under the same PrimeEvent and MatchedEvent columns that
                        ' ThisExists looks up.
                        AnItem = _
                            "INSERT INTO tbl_DiscardPairs (DateTimeAsString,PrimeEvent,MatchedEvent) VALUES ('" & _
                            QuoteSql(RecCommands.EQuake.EventDateAsString) & "','" & _
                            QuoteSql(RecCommands.EQuake.EventID) & "','" & _
                            QuoteSql(RecCommands.NQuake.EventID) & "')"
                        ListOfMainData.Add(AnItem)
                        'Delete this record from WaitReview
                        ListOfMainData.Add("DELETE FROM tbl_WaitReview WHERE AutoID = " & RecCommands.ID.Substring(1))
                End Select
            Next

            ' CanContinue is set to True here, so every statement is copied, and the flag goes
            ' into the execute call as True.
            For Each PRecord As String In ListOfMainData
                CanContinue = True
                If CanContinue Then
                    ListOfSeparateData.Add(PRecord)
                End If
            Next
            If ListOfSeparateData.Count > 0 Then
                ' Now we call some action to execute these statements
                MGeneral.cCommon.SendingRoutine = "AE482759EBC5F3758C8A"

                ' The execute call is given the whole list at once. CanContinue is read afterwards
                ' to learn whether a statement failed.
                RowsAffected = MGeneral.cCommon.ExecuteNonQueryFromList(ListOfSeparateData, CanContinue, True)
                If CanContinue = False Then
                    MessageBox.Show("An update failed. The run was been terninated. You should check for database integrity.", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
            ' The form closes after an execution whether or not a statement failed, and also when
            ' there was nothing to execute.
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Returns True when tbl_DiscardPairs already holds a row for this pair. The answer is read
    ''' from the found flag, not from the rows returned.
    ''' </summary>
    Private Function ThisExists(ByVal PrimeEvent As String, ByVal SecondaryEvent As String) As Boolean
        Dim fnd As Boolean
        Dim dtbl1 As New DataTable
        Dim sql As String = "SELECT * FROM tbl_DiscardPairs WHERE [PrimeEvent] = '" & QuoteSql(PrimeEvent) & "' AND [MatchedEvent] = '" & QuoteSql(SecondaryEvent) & "'"
        fnd = False
        dtbl1 = MGeneral.cCommon.SelectRowsIntoDataTable(sql, fnd)
        Return fnd
    End Function

    ''' <summary>
    ''' Builds two statements for an R marker. The INSERT is the provider's configured revision text
    ''' with the existing event's AutoID appended. The UPDATE rewrites the stored row with the new
    ''' values. If anything throws, both are set to empty strings.
    ''' </summary>
    Private Sub UpdateRevisionToDatabase(ByRef RevisionRecord As CImportRecord)

        Dim AValue As String = ""
        Dim UpdateSQL As New Text.StringBuilder("")
        Dim OldVersion As Integer = 0
        Dim NewVersion As Integer = 0
        With RevisionRecord
            Try
                AValue = MGeneral.Config.FetchSQLT(QVSConfiguration.EnumSets.SQLTextID.stRevisionInsert, .Provider.ToUpper)
                AValue &= .EQuake.AutoID.ToString
                .INSERT_COMMAND = AValue
                ' Build the update statement.
                UpdateSQL.Length = 0
                ' Version is always written, so the SET list is never empty. Every later piece
                ' ends with a comma that the closing [Revised]=1 completes, for example "SET
                ' [Version]='2',[Depth]=33,[Revised]=1 WHERE [AutoID] = 57" when only the depth
                ' changed.
                UpdateSQL.Append("UPDATE " & MGeneral.Config.DataTableFromClass(.Provider.ToUpper) & " SET [Version]='" & QuoteSql(.NQuake.VersionNumber) & "',")
                ' The two date strings are compared through their hash codes, and equal strings
                ' always hash alike.
                OldVersion = .EQuake.EventDateAsString.GetHashCode()
                NewVersion = .NQuake.EventDateAsString.GetHashCode()
                If OldVersion <> NewVersion Then
                    UpdateSQL.Append("[DateTimeAsString]='" & QuoteSql(.NQuake.EventDateAsString) & "',")
                End If
                If .EQuake.Latitude <> .NQuake.Latitude Then
                    UpdateSQL.Append("[Latitude]=" & .NQuake.Latitude.ToString & ",")
                End If
                If .EQuake.Longitude <> .NQuake.Longitude Then
                    UpdateSQL.Append("[Longitude]=" & .NQuake.Longitude.ToString & ",")
                End If
                ' A change in magnitude also writes MagMw. The block further down writes Energy
                ' and EnergyMw on the same magnitude test, not on a test of the energy values.
                If .EQuake.Magnitude <> .NQuake.Magnitude Then
                    UpdateSQL.Append("[Magnitude]=" & .NQuake.Magnitude.ToString & ",")
                    UpdateSQL.Append("[MagMw]=" & .NQuake.MagMw.ToString & ",")
                End If
                If .EQuake.MagType.ToLower <> .NQuake.MagType.ToLower Then
                    UpdateSQL.Append("[MagType]='" & QuoteSql(.NQuake.MagType) & "',")
                End If
                If .EQuake.Magnitude <> .NQuake.Magnitude Then
                    UpdateSQL.Append("[Energy]=" & .NQuake.Energy.ToString & ",")
                    UpdateSQL.Append("[EnergyMw]=" & .NQuake.EnergyMw.ToString & ",")
                End If
                If .EQuake.NumOfStations <> .NQuake.NumOfStations Then
                    UpdateSQL.Append("[NumReportingStations]=" & .NQuake.NumOfStations.ToString & ",")
                End If
                If .EQuake.Depth <> .NQuake.Depth Then
                    UpdateSQL.Append("[Depth]=" & .NQuake.Depth.ToString & ",")
                End If
                ' Text columns are compared without regard to case, so a change in capitals alone
                ' is not written.
                If .EQuake.Location.ToLower <> .NQuake.Location.ToLower Then
                    UpdateSQL.Append("[Location]='" & QuoteSql(.NQuake.Location) & "',")
                End If
                If .EQuake.SeismicRegion <> .NQuake.SeismicRegion Then
                    UpdateSQL.Append("[SeismicRegion]=" & .NQuake.SeismicRegion.ToString & ",")
                End If
                If .EQuake.SeismicArea <> .NQuake.SeismicArea Then
                    UpdateSQL.Append("[SeismicArea]=" & .NQuake.SeismicArea.ToString & ",")
                End If
                If .EQuake.SeismicSubArea <> .NQuake.SeismicSubArea Then
                    UpdateSQL.Append("[SeismicSubArea]=" & .NQuake.SeismicSubArea.ToString & ",")
                End If
                If .EQuake.SeismicLocality.ToLower <> .NQuake.SeismicLocality.ToLower Then
                    UpdateSQL.Append("[SeismicLocality]='" & QuoteSql(.NQuake.SeismicLocality) & "',")
                End If
                ' Set the revised flag. The where clause needs to reference the correct ID - assume here its for the EQuake. Close the statement by referring to the AutoID
                UpdateSQL.Append("[Revised]=1 ")
                ' The WHERE uses the existing event's AutoID, taken from position 22 of the stored
                ' record string.
                UpdateSQL.Append("WHERE [AutoID] = " & .EQuake.AutoID.ToString)
                .UPDATE_COMMAND = UpdateSQL.ToString
            Catch ex As Exception
                .INSERT_COMMAND = "" : .UPDATE_COMMAND = ""
            End Try
        End With
    End Sub
    ''' <summary>
    ''' Called for ND records. The ND case in cmdProcessAll_Click then queues the record's
    ''' INSERT_COMMAND, DELETE_COMMAND and UPDATE_COMMAND followed by the tbl_WaitReview delete.
    ''' </summary>
    Private Sub KeepNewDiscardExisting(ByRef RevisionRecord As CImportRecord)
    End Sub

    ''' <summary>
    ''' Builds a full INSERT for the new event. The values follow the column order of the stNewRecordInsert
    ''' SQL text for this provider.
    ''' </summary>
    Private Sub CreateNewKeepExisting(ByRef RevisionRecord As CImportRecord)
        Dim AValue As String = ""
        Dim InsertSQL As New Text.StringBuilder("")
        With RevisionRecord
            Try
                ' This uses the provider as stored, while UpdateRevisionToDatabase upper-cases it
                ' for its lookups. " (" opens the VALUES list that the fixed tail closes.
                AValue = MGeneral.SQLText(QVSConfiguration.EnumSets.SQLTextID.stNewRecordInsert, .Provider) & " ("
                InsertSQL = New Text.StringBuilder(AValue & "'" & QuoteSql(.NQuake.EventID) & "',")
                InsertSQL.Append("'" & QuoteSql(.NQuake.NetworkSource) & "',")
                ' FileSource2 already went through CFSS during load, and applying it again leaves
                ' the value unchanged.
                InsertSQL.Append("'" & QuoteSql(CFSS(.FileSource2)) & "',")
                InsertSQL.Append("'" & QuoteSql(.NQuake.VersionNumber) & "',")
                InsertSQL.Append("'" & QuoteSql(.NQuake.EventDateAsString) & "',")
                InsertSQL.Append(.NQuake.Latitude.ToString & ",")
                InsertSQL.Append(.NQuake.Longitude.ToString & ",")
                InsertSQL.Append(.NQuake.Magnitude.ToString & ",")
                InsertSQL.Append(.NQuake.MagMw.ToString & ",")
                InsertSQL.Append("'" & QuoteSql(.NQuake.MagType) & "',")
                InsertSQL.Append(CStr(.NQuake.Energy) & ",")
                InsertSQL.Append(CStr(.NQuake.EnergyMw) & ",")
                InsertSQL.Append(.NQuake.NumOfStations.ToString & ",")
                InsertSQL.Append(.NQuake.Depth.ToString & ",")
                InsertSQL.Append("'" & QuoteSql(.NQuake.Location) & "',")  ' string
                InsertSQL.Append(CStr(.NQuake.SeismicRegion) & ",")
                InsertSQL.Append(CStr(.NQuake.SeismicArea) & ",")
                InsertSQL.Append(CStr(.NQuake.SeismicSubArea) & ",")
                InsertSQL.Append("'" & QuoteSql(.NQuake.SeismicLocality) & "',")
                ' Four constant values end the list after SeismicLocality and close the
                ' parenthesis. If anything throws, the exception is swallowed and INSERT_COMMAND
                ' is not assigned.
                InsertSQL.Append("0,'U','',0)")
                .INSERT_COMMAND = InsertSQL.ToString
            Catch ex As Exception
            End Try
        End With
    End Sub
    Private Sub DeleteExisting(ByRef RevisionRecord As CImportRecord)
        Dim DeleteSQL As New Text.StringBuilder("")
    End Sub
End Class
