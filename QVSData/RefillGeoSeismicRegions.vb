' Fills the seismic region, area and sub-area columns of a chosen data table from each row's
' latitude and longitude. The Begin handler builds a SELECT from the table, start, finish and
' checkbox choices. It then walks the rows, gets the three codes from a MireZa object and issues
' one UPDATE per row keyed by autoID. The loop runs on the UI thread and calls
' Application.DoEvents, so the Pause and End buttons and form closing can change m_bPause and
' m_bEnd, which the loop checks after each row.
Imports MireZa
Imports QVSConfiguration
Public Class RefillGeoSeismicRegions
    ''' <summary>
    ''' True while StartTheProcess is looping; the closing handler asks for confirmation only when
    ''' it is set.
    ''' </summary>
    Private m_bRunning As Boolean = False
    ''' <summary>
    ''' Toggled by the Pause button; the row loop polls it after each row and waits while it stays
    ''' set.
    ''' </summary>
    Private m_bPause As Boolean = False
    ''' <summary>
    ''' Asks the loop to stop after the current row; set by End and by a confirmed close, and
    ''' cleared at each start.
    ''' </summary>
    Private m_bEnd As Boolean = False

    Private Sub StartTheProcess(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBegin.Click
        ' Location is added to this column list only when the location option stays on, because
        ' the row loop reads that column only in that case.
        Const TABLES_SELTOKEN As String = "SELECT autoID, latitude, longitude"
        Dim tRow As DataRow
        Dim SQL As New System.Text.StringBuilder(TABLES_SELTOKEN)
        Dim dt As New DataTable
        Dim bErr As Boolean = False
        Dim vData As New List(Of Object)
        Dim bUpdateAll As Boolean = False
        Dim imireza As New MireZa.MireZa
        Dim fepstyle As MireZa.FEGLPlaceStyles
        Dim dataclass As String = ""
        Dim sLocation As String = ""
        Dim lngNumRows As Integer = 0
        Dim iPauseCount As Integer = 0
        Dim tt As QVSConfiguration.CfgLists.TT = Nothing
        m_bRunning = True
        m_bEnd = False
        cmdBegin.Enabled = False
        cmdPause.Enabled = True
        cmdEnd.Enabled = True
        lstMsgs.Items.Clear()

        If (chkUpdateLocations.Checked) Then
            'we may have to turn off this option
            If MessageBox.Show("Please be aware that filling locations using this method is fixed " & _
            "to type 4 (FE or GL Location only). If you want to have other variaions please use the " & _
            "spcific location filler provided rhather than this. Do you wish to turn the LOCATION fill off?", _
                MGeneral.AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then

                ' Clearing the box keeps the SELECT and the row loop in step, since the loop
                ' checks the same box before reading Location.
                chkUpdateLocations.Checked = False
                SQL.Append(" FROM ")
            Else
                SQL.Append(", Location FROM ")
            End If
        Else
            SQL.Append(" FROM ")
        End If

        ' SecondEntry supplies the table name used in both the SELECT and every UPDATE, and is
        ' also used to look up the data class passed to the code lookup.
        tt = CType(cboTables.SelectedItem, QVSConfiguration.CfgLists.TT)

        dataclass = MGeneral.Config().DataClassFromTableName(tt.SecondEntry)
        SQL.Append(tt.SecondEntry)

        ' With chkNoFillCompleted checked, each start choice also limits rows to those whose three
        ' seismic codes are still all zero.
        Select Case cboStartAt.SelectedIndex
            Case 0 'beginning of time
                If (chkNoFillCompleted.Checked) Then
                    SQL.Append(" WHERE (SeismicRegion = 0 AND SeismicArea = 0 AND SeismicSubArea = 0)")
                End If
            Case 1 'Last 10 Years
                If (chkNoFillCompleted.Checked) Then
                    SQL.Append(" WHERE (SeismicRegion = 0 AND SeismicArea = 0 AND SeismicSubArea = 0)")
                    ' LEFT(...,7) takes the year-month prefix, which is compared as text; the
                    ' month is zero padded (3 becomes "03") so that text order matches date order.
                    SQL.Append(" AND LEFT(DateTimeAsString,7) >= '" & Date.Today().AddYears(-10).Year.ToString & "-" & Format(Date.Today().Month(), "00") & "'")
                Else
                    SQL.Append(" WHERE LEFT(DateTimeAsString,7) >= '" & Date.Today().AddYears(-10).Year.ToString & "-" & Format(Date.Today().Month(), "00") & "'")
                End If
            Case 2 'last year
                If (chkNoFillCompleted.Checked) Then
                    SQL.Append(" WHERE (SeismicRegion = 0 AND SeismicArea = 0 AND SeismicSubArea = 0)")
                    SQL.Append(" AND LEFT(DateTimeAsString,7) >= '" & Date.Today().AddYears(-1).Year.ToString & "-" & Format(Date.Today().Month(), "00") & "'")
                Else
                    SQL.Append(" WHERE LEFT(DateTimeAsString,7) >= '" & Date.Today().AddYears(-1).Year.ToString & "-" & Format(Date.Today().Month(), "00") & "'")
                End If
            Case 3 'choose
                If (chkNoFillCompleted.Checked) Then
                    SQL.Append(" WHERE (SeismicRegion = 0 AND SeismicArea = 0 AND SeismicSubArea = 0)")
                    ' A chosen start date compares the full timestamp from midnight of that day.
                    SQL.Append(" AND DateTimeAsString >= '" & dtpStartDate.Value.ToString("yyyy-MM-dd") & "T00:00:00.000Z'")
                Else
                    SQL.Append(" WHERE DateTimeAsString >= '" & dtpStartDate.Value.ToString("yyyy-MM-dd") & "T00:00:00.000Z'")
                End If
        End Select
        ' Finish index 1 adds no upper bound.
        Select Case cboFinishAt.SelectedIndex
            Case 0 'choose a date
                ' A WHERE already exists unless start was "beginning" without the no-fill filter.
                If (SQL.ToString.Contains(" WHERE ")) Then
                    SQL.Append(" AND ")
                Else
                    SQL.Append(" WHERE ")
                End If
                ' From the beginning, the bound is the last millisecond of the finish day;
                ' otherwise it compares year-month prefixes, so the whole finish month is
                ' included.
                If (cboStartAt.SelectedIndex = 0) Then
                    SQL.Append(" DateTimeAsString <= '" & dtpFinishDate.Value.ToString("yyyy-MM-dd") & "T23:59:59.999Z'")
                Else
                    SQL.Append(" LEFT(DateTimeAsString,7) <= '" & dtpFinishDate.Value.Year.ToString & "-" & Format(dtpFinishDate.Value.Month(), "00") & "'")
                End If
            Case 1 'today or the end of records
        End Select

        If (chkGLCodes.Checked) Then
            fepstyle = MireZa.FEGLPlaceStyles.psGLOnly
        Else
            fepstyle = MireZa.FEGLPlaceStyles.psFEOnly
        End If

        ' All matching rows are loaded before any update, so the loop works over a fixed set even
        ' as it changes the table.
        dt = MGeneral.cCommon().SelectRowsIntoDataTable(SQL.ToString, bErr)
        If (bErr) Then
            lstMsgs.Items.Add("Found " & dt.Rows.Count.ToString & " rows to process.")
        End If

        For Each tRow In dt.Rows
            SQL.Clear()
            If (chkUpdateLocations.Checked) Then
                sLocation = tRow("Location").ToString
            Else
                sLocation = ""
            End If
            SQL.Append("UPDATE " & tt.SecondEntry & " SET SeismicRegion = ")
            vData.Clear()
            ' Only elements 1, 2 and 3 of the returned list are used, as region, area and
            ' sub-area; each is converted with CInt.
            vData = imireza.ApplyStyleReturnAll(CDec(tRow("Latitude")), CDec(tRow("Longitude")), _
                                    sLocation, fepstyle, _
                                    chkGLCodes.Checked, dataclass)
            SQL.Append(CInt(vData(1)).ToString & ",")
            SQL.Append("SeismicArea = " & CInt(vData(2)).ToString & ",")
            SQL.Append("SeismicSubArea = " & CInt(vData(3)).ToString)

            If (chkUpdateLocations.Checked) Then
                'nothing needed as of V2.1.44

            End If
            SQL.Append(" WHERE autoID = " & tRow("autoID").ToString)
            ' Success means exactly one affected row; any other count is logged at the top of the
            ' list, and processing continues.
            If (MGeneral.cCommon().ExecuteNonQueryFromText(SQL.ToString, bErr) <> 1) Then
                lstMsgs.Items.Insert(0, "Update failed for autoID " & tRow("autoID").ToString & ".")
            End If
            'allow pause and end processing
            Application.DoEvents()

            ' The wait runs in 30 steps of 10 seconds, so it resumes on its own after 300 seconds;
            ' after the first step the label reads "290 secs remain". DoEvents in each step lets
            ' Resume or End clear m_bPause, which is noticed only after the current sleep ends.
            If (m_bPause) Then
                'wait until pause switched off
                cmdFinished.Enabled = False
                iPauseCount = 30 '30x10 (each time we sleep 10 seconds)
                Do
                    System.Threading.Thread.Sleep(10 * 1000)
                    iPauseCount -= 1
                    If (iPauseCount = 0) Then
                        m_bPause = False
                        Me.cmdPause.Text = "&Pause Processing"
                    End If
                    lblUnpausing.Text = (iPauseCount * 10).ToString() & " secs remain"
                    Application.DoEvents()
                    If (Not m_bPause) Then
                        cmdFinished.Enabled = True
                        lblUnpausing.Text = ""
                        Exit Do
                    End If
                Loop
            End If
            ' Rows whose update failed are counted too; End is checked only after any pause wait,
            ' so a stop takes effect after the current row.
            lngNumRows += 1
            If (m_bEnd) Then Exit For

            ' A progress line is added every 1000 rows, at 1000, 2000 and so on.
            If ((lngNumRows Mod 1000) = 0) Then
                lstMsgs.Items.Insert(0, "Processed " & (lngNumRows).ToString & " records.")
                Application.DoEvents()
            End If
        Next 'row
        lstMsgs.Items.Insert(0, "Processed " & (lngNumRows).ToString & " records.")
        lstMsgs.Items.Insert(0, "++Process completed or terminated++")
        ' Resetting these flags and buttons re-arms the form for another run whether the loop
        ' finished or was ended.
        m_bRunning = False
        cmdBegin.Enabled = True
        cmdPause.Enabled = False
        cmdEnd.Enabled = False
    End Sub

    ''' <summary>
    ''' Only a user close during a run asks; No cancels the close, while Yes sets m_bEnd and clears
    ''' m_bPause so the loop can leave at its next check.
    ''' </summary>
    Private Sub RefillGeoSeismicRegions_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If (e.CloseReason = CloseReason.UserClosing AndAlso m_bRunning = True) Then
            If (MessageBox.Show("Do you wish to stop the process and exit the form?", _
                MGeneral.AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No) Then

                e.Cancel = True
            Else
                m_bEnd = True
                m_bPause = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Defaults to starting at the beginning and finishing at the last finish entry, which leaves
    ''' both date pickers in step with those choices.
    ''' </summary>
    Private Sub RefillGeoSeismicRegions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lts As New List(Of QVSConfiguration.CfgLists.TT)
        lts = MGeneral.Config().DataTableList(False)
        cboTables.DataSource = lts
        cboStartAt.SelectedIndex = 0
        cboFinishAt.SelectedIndex = cboFinishAt.Items.Count - 1
    End Sub

    Private Sub StartAt_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboStartAt.SelectionChangeCommitted
        ' The start date picker is used only by start choice 3, so it is enabled only then.
        If Me.cboStartAt.SelectedIndex = 3 Then
            Me.dtpStartDate.Enabled = True
        Else
            Me.dtpStartDate.Enabled = False
        End If
    End Sub

    Private Sub FinishAt_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFinishAt.SelectionChangeCommitted
        ' The finish date picker is read only for finish choice 0.
        If Me.cboFinishAt.SelectedIndex = 0 Then
            Me.dtpFinishDate.Enabled = True
        Else
            Me.dtpFinishDate.Enabled = False
        End If
    End Sub

    Private Sub cmdFinished_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFinished.Click

        Me.Close()
    End Sub

    Private Sub cmdPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPause.Click
        ' Toggles the shared pause flag and relabels the button; the row loop does the actual
        ' waiting.
        If (m_bPause = False) Then
            m_bPause = True
            Me.cmdPause.Text = "&Resume Processing"
        Else
            m_bPause = False
            Me.cmdPause.Text = "&Pause Processing"
        End If
    End Sub

    Private Sub cmdEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnd.Click
        m_bEnd = True
        ' Clearing pause lets a waiting loop leave its wait after the current sleep and then see
        ' m_bEnd; DoEvents processes the pending button relabel.
        If (m_bPause = True) Then
            m_bPause = False
            Me.cmdPause.Text = "&Pause Processing"
            Application.DoEvents()
        End If
    End Sub

End Class
