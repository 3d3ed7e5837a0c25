' Holds the main form's tools-menu handlers: a three-pass maintenance routine over the
' former-values table, plus small handlers that open utility forms or build clipboard text. The
' maintenance routine first deletes exact duplicate former rows quake by quake. It then re-checks
' every quake while ignoring the version and deletes those duplicates in one batch. Finally it
' rewrites version values in the per-source main tables and the former table so the main record
' follows its latest former value. The menu item's Tag doubles as a running flag, and m_bBreakOP
' carries a stop request into the first pass's loop, which calls Application.DoEvents so that a
' second click can get through.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports System.Security.Permissions
Imports Microsoft.VisualBasic.PowerPacks
Imports QVSDataClass.QDQuakeData
Imports QVSDataClass.QDCatalogData
Imports QVSInformation
Imports System.Text
Imports QVSCommonRoutines
Imports QVSConfiguration.Configuration

Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Math
Imports QVSConfiguration
Imports QVSEventsHandler

Partial Public Class FQDMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs on the de-duplicate menu click; a second click while a run is active is treated as a
    ''' stop request instead of starting a new run.
    ''' </summary>
    Private Sub FixFormer(sender As System.Object, e As System.EventArgs) Handles mnuFixFormerValues.Click
        Dim dtb As New DataTable
        Dim dtbThisTable As DataTable
        Dim dtbOriginal As New DataTable
        dtbThisTable = New DataTable
        Dim bEngaged As Boolean = False
        Dim bChanged As Boolean = False
        Dim drw As DataRow = Nothing
        Dim nDeleted As Integer = 0
        Dim sSQL As String = ""
        Dim sPVersion As String = ""
        Dim sRadius As String = ""
        Dim bSuccess As Boolean = False
        Dim sWhere As String = ""
        Dim ls As New List(Of String)
        Dim lv As New List(Of Integer)
        Dim lAutoID As Integer = 0
        Dim i As Integer = 0
        Dim nTrimmed As Integer = 0
        Dim drowOriginal As DataRow = Nothing
        Dim drow As DataRow = Nothing
        Dim sID As String = ""
        Dim sTableName As String = ""
        Dim sQuakeID As String = ""


        ' A non-empty Tag marks a run already in progress, so this click only asks the running
        ' loop to stop and returns; the loop notices m_bBreakOP after it finishes its current
        ' quake.
        If mnuFixFormerValues.Tag.ToString > "" Then
            m_bBreakOP = True
            Exit Sub
        End If

        ' Button2 is the default, so pressing Enter answers No and nothing runs.
        If MessageBox.Show("This could be a lengthy operation on a compact database. It might be best to run this at a time when you are not busy on the computer." & vbCrLf & vbCrLf & "Continue?", MGeneral.AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        ' Clear any stop request left over from an earlier run before starting.
        m_bBreakOP = False
        sslblStatus.Text = "Running de-duplication tool...."
        Me.Cursor = Cursors.WaitCursor

        ' The distinct, ordered QuakeID list built here drives all three passes; each pass walks
        ' the same dtb rows.
        sSQL = "SELECT DISTINCT QuakeID FROM tbl_QDFormerValues "
        sQuakeID = CStr(MGeneral.Config.GetParameterForID(EnumSets.PValues.FormerVersionParameter))
        sSQL += "ORDER BY QuakeID"

        ' Nothing runs unless this first query reports bEngaged; otherwise the method falls
        ' straight through to restoring the cursor and status.
        dtb = MGeneral.cCommon.SelectRowsIntoDataTable(sSQL, bEngaged)


        If bEngaged Then
            ' Tag and caption turn the same menu item into a stop button for the first pass.
            mnuFixFormerValues.Tag = "running"
            mnuFixFormerValues.Text = "Stop the &de-duplication run"
            MessageBox.Show("You can stop the run. Use the same menu item - now called 'Stop the &de-duplication run' to stop.", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)

            For Each drow In dtb.Rows
                i += 1
                sslblStatus.Text = "Processing: " & i.ToString & "/" & dtb.Rows.Count
                ' DoEvents keeps the status label painting and lets the stop click be handled
                ' between quakes.
                Application.DoEvents()
                ' Former rows for one quake, highest Version first; apostrophes are doubled so a
                ' QuakeID containing a quote stays inside the SQL literal.
                dtbOriginal = MGeneral.cCommon.SelectRowsIntoDataTable("SELECT * FROM tbl_QDFormerValues WHERE QuakeID = '" & drow("QuakeID").ToString.Replace("'", "''") & "' ORDER BY Version DESC", bEngaged)
                If bEngaged Then
                    ' A quake with a single former row cannot hold a duplicate, so it is skipped.
                    If dtbOriginal.Rows.Count > 1 Then
                        bChanged = False
                        nDeleted = 0
                        nTrimmed = 0
                        ls.Clear()
                        For Each drw In dtbOriginal.Rows
                            lAutoID = CInt(drw("AutoID"))
                            sQuakeID = drw("QuakeID")
                            ' The first row (highest Version) is the reference; each later row is
                            ' compared with it, not with the row before it, and the reference
                            ' itself is never deleted.
                            If nTrimmed = 0 Then
                                drowOriginal = drw
                            Else
                                bChanged = False
                                ' All six fields, Version included, must match for a row to count
                                ' as a duplicate; the date is compared as text here. Example:
                                ' versions 3, 3, 2 with equal values: the second 3 is queued for
                                ' deletion and the 2 is kept because its Version differs.
                                If drw("DateTimeAsString").ToString <> drowOriginal("DateTimeAsString").ToString Then bChanged = True
                                If CDec(drw("Latitude")) <> CDec(drowOriginal("Latitude")) Then bChanged = True
                                If CDec(drw("Longitude")) <> CDec(drowOriginal("Longitude")) Then bChanged = True
                                If CDec(drw("Magnitude")) <> CDec(drowOriginal("Magnitude")) Then bChanged = True
                                If CDec(drw("Depth")) <> CDec(drowOriginal("Depth")) Then bChanged = True
                                If CStr(drw("Version")) <> CStr(drowOriginal("Version")) Then bChanged = True
                                If Not bChanged Then
                                    'Make this easy on the run - delete the duplicate.
                                    ls.Add("DELETE FROM tbl_QDFormerValues WHERE AutoID = " & CStr(drw("AutoID")))
                                    nDeleted += 1
                                End If
                            End If
                            nTrimmed += 1
                        Next
                        ' This quake's deletes run at once, so the second pass reads the table
                        ' after them.
                        If ls.Count > 0 Then
                            nDeleted = MGeneral.cCommon.ExecuteNonQueryFromList(ls, bSuccess)

                            ' A failed batch sets m_bBreakOP, which ends the loop and also skips
                            ' the second and third passes.
                            If Not bSuccess Then
                                'probably a corruption - tell and bail.
                                m_bBreakOP = True
                                MessageBox.Show("The system encountered an error removing the duplicates and has to cease this operation. If this condition persists please contact support at IxneNex.", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                        End If

                    End If
                End If
                ' Checked once per quake, after its deletes have run, so a stop never leaves a
                ' quake's batch half built.
                If m_bBreakOP Then Exit For
            Next
            ' The menu item gets its caption back whether the pass finished or was stopped.
            mnuFixFormerValues.Tag = ""
            mnuFixFormerValues.Text = "&De-Duplicate Former Values"

            If Not m_bBreakOP Then

                ' With the item disabled, the checking and renumbering passes cannot be stopped;
                ' it is enabled again only at the end of the method.
                mnuFixFormerValues.Enabled = False
                'Get a list of IDs we need to examine
                i = 0
                ls.Clear()
                For Each drow In dtb.Rows
                    i += 1
                    sslblStatus.Text = "Checking: " & i.ToString & "/" & dtb.Rows.Count
                    Application.DoEvents()

                    ' This time the newest row (highest AutoID) comes first, so the most recently
                    ' added former row is the one kept.
                    dtbOriginal = MGeneral.cCommon.SelectRowsIntoDataTable("SELECT * FROM tbl_QDFormerValues WHERE QuakeID = '" & CStr(drow("QuakeID")).Replace("'", "''") & "' ORDER BY AutoID DESC", bEngaged)
                    If bEngaged Then
                        If dtbOriginal.Rows.Count > 1 Then
                            nDeleted = 0
                            nTrimmed = 0
                            lv.Clear()
                            For Each drw In dtbOriginal.Rows
                                lAutoID = CInt(drw("AutoID"))
                                If nTrimmed = 0 Then
                                    drowOriginal = drw
                                Else
                                    bChanged = False
                                    ' The date is compared as a parsed date rather than as text,
                                    ' and Version is no longer compared, so rows that differ only
                                    ' in version or date formatting now count as duplicates.
                                    ' Example: AutoIDs 12, 9 and 5 with equal values and versions
                                    ' 3, 2, 1: 9 and 5 are deleted and 12 stays.
                                    If CDate(drw("DateTimeAsString")) <> CDate(drowOriginal("DateTimeAsString")) Then bChanged = True
                                    If CDec(drw("Latitude")) <> CDec(drowOriginal("Latitude")) Then bChanged = True
                                    If CDec(drw("Longitude")) <> CDec(drowOriginal("Longitude")) Then bChanged = True
                                    If CDec(drw("Magnitude")) <> CDec(drowOriginal("Magnitude")) Then bChanged = True
                                    If CDec(drw("Depth")) <> CDec(drowOriginal("Depth")) Then bChanged = True
                                    If Not bChanged Then
                                        lv.Add(CInt(drw("AutoID")))
                                        'Make this easy on the run - delete the duplicate.
                                        nDeleted += 1
                                    End If
                                End If
                                nTrimmed += 1
                            Next
                            If lv.Count > 0 Then
                                ' Deletes for all quakes are gathered in ls and run as one batch
                                ' after the loop.
                                For Each nAutoID As Integer In lv
                                    ls.Add("DELETE FROM tbl_QDFormerValues WHERE AutoID = " & CStr(nAutoID))
                                Next
                            End If
                        End If
                    End If
                Next
                If ls.Count > 0 Then
                    nDeleted = MGeneral.cCommon.ExecuteNonQueryFromList(ls, bSuccess)
                    ' bSuccess from this batch decides whether renumbering runs. If no duplicates
                    ' were found here, bSuccess keeps its value from the first pass, which is
                    ' still False if that pass ran nothing either, and renumbering is then
                    ' skipped.
                    If Not bSuccess Then
                        MessageBox.Show("The system encountered an error removing the duplicates and has to cease this operation. If this condition persists please contact support at IxneNex.", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If

                'The version run must be sequential with no gaps and start at the first letter of the 
                'alphabet, else 65. The version numbers are therefore renumbered here, now that the 
                'duplicates have been removed.

                'Renumbering
                If bSuccess Then
                    i = 0
                    ls.Clear()
                    For Each drow In dtb.Rows
                        i += 1
                        sslblStatus.Text = "Renumbering: " & i.ToString & "/" & dtb.Rows.Count
                        Application.DoEvents()

                        ' Remaining former rows for the quake, oldest first, so after the loop
                        ' below drw holds the newest former row and lv ends with its version code.
                        dtbOriginal = MGeneral.cCommon.SelectRowsIntoDataTable("SELECT * FROM tbl_QDFormerValues WHERE QuakeID = '" & CStr(drow("QuakeID")).Replace("'", "''") & "' ORDER BY AutoID ASC", bEngaged)
                        If bEngaged Then

                            ' The oldest former row's FileSource picks the main data table. A row
                            ' is present because neither earlier pass deletes a quake's reference
                            ' row.
                            drowOriginal = dtbOriginal.Rows(0)
                            sSQL = "SELECT * FROM "
                            sSQL += MGeneral.Config.DataTableNameFromFileSource(drowOriginal("FileSource").ToString)
                            sSQL += " WHERE QuakeID = '" & drow("QuakeID").ToString.Replace("'", "''") & "'"

                            ' The first matching main-table row is taken as the quake's current
                            ' record.
                            dtbThisTable = MGeneral.cCommon.SelectRowsIntoDataTable(sSQL, bEngaged)
                            If bEngaged Then
                                ' With several former rows, the main record's version is compared
                                ' with the newest of them; the single-row case is handled in the
                                ' Else branch further down.
                                If dtbOriginal.Rows.Count > 1 Then
                                    lv.Clear()
                                    ' From here drowOriginal switches from the former row to the
                                    ' current main-table record.
                                    drowOriginal = dtbThisTable.Rows(0)
                                    For Each drw In dtbOriginal.Rows
                                        ' Versions become integers: numeric text through Val,
                                        ' anything else as the character code of its upper-cased
                                        ' first letter, e.g. "b" becomes 66. Empty versions are
                                        ' skipped, so lv can be shorter than the row count.
                                        If IsNumeric(drw("Version")) Then
                                            lv.Add(CInt(Val(drw("Version"))))
                                        Else
                                            If drw("Version").ToString > "" Then
                                                lv.Add(Asc(drw("Version").ToString.ToUpper))
                                            End If
                                        End If
                                    Next
                                    If lv.Count > 0 Then
                                        ' A numeric main version is checked against numbers; any
                                        ' other non-empty main version is treated as a letter.
                                        If IsNumeric(drowOriginal("Version")) Then
                                            ' The main record should sit one above the newest
                                            ' former version. Example: former versions 3 and 4
                                            ' give 5; a main version of 7 fails the test and,
                                            ' being above 6, is rewritten below, while main
                                            ' versions of 6 or less are left alone.
                                            If Val(drowOriginal("Version")) <> (lv.Item(lv.Count - 1) + 1) Then
                                                'should be just one latest version of the record in the main table.
                                                'Find out what is the latest version in the former values.
                                                'If it's more than one number lower, upgrade.
                                                If Val(drowOriginal("Version")) > 6 Then
                                                    ' sPVersion holds an optional second update for the
                                                    ' former table and is queued only when it has been
                                                    ' set.
                                                    sPVersion = ""
                                                    sSQL = "UPDATE "
                                                    ' Maps the FileSource code to that source's main
                                                    ' data table.
                                                    Select Case drowOriginal("FileSource").ToString
                                                        Case "usgs" : sSQL += "tbl_USGSDataQVS"
                                                        Case "emsc" : sSQL += "tbl_EMSCDataQVS"
                                                        Case "newz" : sSQL += "tbl_GNTNZDataQVS"
                                                        Case "vedur" : sSQL += "tbl_ICEDataQVS"
                                                        Case "grnoa" : sSQL += "tbl_GRNOADataQVS"
                                                        Case "jma" : sSQL += "tbl_JMADataQVS"
                                                        Case "cana" : sSQL += "tbl_NRCANDataQVS"
                                                    End Select

                                                    ' drw is still the last loop row, the newest former
                                                    ' value. For usgs with a main version above it, the
                                                    ' main record becomes 6 when the former version is
                                                    ' below 6, otherwise the former version plus one.
                                                    ' Example: main 9 with former 4 gives 6; with former
                                                    ' 7 it gives 8.
                                                    If Val(drowOriginal("Version")) > Val(drw("Version")) AndAlso drowOriginal("FileSource").ToString = "usgs" Then
                                                        If Val(drw("Version")) < 6 Then
                                                            sSQL += " SET Version = '" & "6" & "'"
                                                        Else
                                                            sSQL += " SET Version = '" & (Val(drw("Version")) + 1) & "'"
                                                        End If
                                                    Else
                                                        ' Otherwise, a newest former version above 9 sets
                                                        ' the main record to the oldest former version
                                                        ' (lv(0)) plus two and every former row for the
                                                        ' quake to lv(0) plus one; below that, main becomes
                                                        ' the newest former version plus one. Example: lv(0)
                                                        ' = 10 gives main 12 and former 11.
                                                        If Val(drw("Version")) > 9 Then
                                                            sSQL += " SET Version = '" & lv(0) + 2 & "'"
                                                            sPVersion = "UPDATE tbl_QDFormerValues SET Version = '" & lv(0) + 1 & "'"
                                                        Else
                                                            sSQL += " SET Version = '" & (Val(drw("Version")) + 1) & "'"
                                                        End If
                                                    End If
                                                    ' The WHERE on QuakeID limits each update to this
                                                    ' quake's rows.
                                                    sSQL += " WHERE QuakeID = '" & drow("QuakeID").ToString.Replace("'", "''") & "'"
                                                    ls.Add(sSQL)
                                                    If sPVersion.Trim > "" Then
                                                        sPVersion += " WHERE QuakeID = '" & drow("QuakeID").ToString.Replace("'", "''") & "'"
                                                        ls.Add(sPVersion)
                                                    End If
                                                End If
                                            End If
                                        ElseIf drowOriginal("Version").ToString > "" Then
                                            'presently set by latest ID
                                            If Val(Asc(drowOriginal("Version").ToString)) < lv.Item(lv.Count - 1) Then
                                                'The version for deleting is around the wrong way
                                                'correct here
                                                sSQL = "UPDATE "
                                                Select Case drowOriginal("FileSource").ToString
                                                    Case "usgs" : sSQL += "tbl_USGSDataQVS"
                                                    Case "emsc" : sSQL += "tbl_EMSCDataQVS"
                                                    Case "newz" : sSQL += "tbl_GNTNZDataQVS"
                                                    Case "vedur" : sSQL += "tbl_ICEDataQVS"
                                                    Case "grnoa" : sSQL += "tbl_GRNOADataQVS"
                                                    Case "jma" : sSQL += "tbl_JMADataQVS"
                                                    Case "cana" : sSQL += "tbl_NRCANDataQVS"
                                                End Select

                                                ' Sets the main record to the letter after the
                                                ' newest former one, taken from drw's first
                                                ' character. Example: newest former "C" (67) and
                                                ' main "B" (66): main becomes "D".
                                                sSQL += " SET Version = '" & Chr(Asc(drw("Version").ToString) + 1) & "'"
                                                sSQL += " WHERE QuakeID = '" & drow("QuakeID").ToString.Replace("'", "''") & "'"
                                                ls.Add(sSQL)
                                            ElseIf Val(Asc(drowOriginal("Version").ToString)) > lv.Item(lv.Count - 1) + 1 Then
                                                nDeleted = lv.Item(lv.Count - 1)
                                                If nDeleted > 64 Then
                                                    If lv.Count > 2 Then
                                                        'It's too soon to make this change for these characters
                                                        If drowOriginal("Version").ToString <> "M" Or drowOriginal("Version").ToString <> "Q" Then
                                                            If drowOriginal("Filesource").ToString <> "usgs" Then
                                                            End If
                                                        End If

                                                    End If
                                                End If
                                            End If

                                        End If
                                    Else
                                        'lv.Count = 0 So there is only a Latest record in the database.
                                        If drowOriginal("Version").ToString = "" And drw("Version").ToString = "" Then
                                            'Running out of alphabet - or a fault in the record
                                            sPVersion = ""
                                            ' Reached when no former row had a usable version; if
                                            ' the main version is empty as well, main is set to 2
                                            ' and every former row for the quake to 1.
                                            sSQL = "UPDATE "
                                            Select Case drowOriginal("FileSource").ToString
                                                Case "usgs" : sSQL += "tbl_USGSDataQVS"
                                                Case "emsc" : sSQL += "tbl_EMSCDataQVS"
                                                Case "newz" : sSQL += "tbl_GNTNZDataQVS"
                                                Case "vedur" : sSQL += "tbl_ICEDataQVS"
                                                Case "grnoa" : sSQL += "tbl_GRNOADataQVS"
                                                Case "jma" : sSQL += "tbl_JMADataQVS"
                                                Case "cana" : sSQL += "tbl_NRCANDataQVS"
                                            End Select
                                            sSQL += " SET Version = '" & "2" & "'"

                                            sSQL += " WHERE QuakeID = '" & drow("QuakeID").ToString.Replace("'", "''") & "'"
                                            ls.Add(sSQL)

                                            sPVersion = "UPDATE tbl_QDFormerValues SET Version = '1' WHERE QuakeID = '" & drow("QuakeID").ToString.Replace("'", "''") & "'"
                                            ls.Add(sPVersion)
                                        End If
                                    End If
                                Else
                                    ' Exactly one former row: it is both the oldest and the
                                    ' newest, so the checks above repeat against that row alone.
                                    drowOriginal = dtbThisTable.Rows(0)
                                    drw = dtbOriginal.Rows(0)
                                    lv.Clear()
                                    If IsNumeric(drw("Version")) Then
                                        lv.Add(CInt(Val(drw("Version"))))
                                    ElseIf drw("Version").ToString > "" Then
                                        lv.Add(Asc(drw("Version").ToString.ToUpper))
                                    End If
                                    If IsNumeric(drowOriginal("Version")) Then
                                        ' Main should equal the single former version plus one,
                                        ' and mismatches are rewritten only when main is above 6.
                                        ' Example: former 2 and main 8: usgs gets 6 because the
                                        ' former version is below 6, and other sources get 3.
                                        If Val(drowOriginal("Version").ToString) <> Val(drw("Version").ToString) + 1 Then
                                            If Val(drowOriginal("Version").ToString) > 6 Then
                                                'Version is out of sync with the data as it should be one higher than the last FORMER version number. 
                                                sSQL = "UPDATE "
                                                Select Case drowOriginal("FileSource").ToString
                                                    Case "usgs" : sSQL += "tbl_USGSDataQVS"
                                                    Case "emsc" : sSQL += "tbl_EMSCDataQVS"
                                                    Case "newz" : sSQL += "tbl_GNTNZDataQVS"
                                                    Case "vedur" : sSQL += "tbl_ICEDataQVS"
                                                    Case "grnoa" : sSQL += "tbl_GRNOADataQVS"
                                                    Case "jma" : sSQL += "tbl_JMADataQVS"
                                                    Case "cana" : sSQL += "tbl_NRCANDataQVS"
                                                End Select

                                                If Val(drowOriginal("Version").ToString) > Val(drw("Version").ToString) AndAlso drowOriginal("FileSource").ToString = "usgs" Then
                                                    If Val(drw("Version").ToString) < 6 Then
                                                        sSQL += " SET Version = '" & "6" & "'"
                                                    Else
                                                        sSQL += " SET Version = '" & (Val(drw("Version").ToString) + 1) & "'"
                                                    End If
                                                Else
                                                    sSQL += " SET Version = '" & (Val(drw("Version").ToString) + 1) & "'"
                                                End If
                                                sSQL += " WHERE QuakeID = '" & drow("QuakeID").ToString.Replace("'", "''") & "'"
                                                ls.Add(sSQL)
                                            End If
                                        End If
                                    ElseIf lv.Count > 0 AndAlso drowOriginal("Version").ToString > "" Then
                                        ' Letter case for one former row: a main letter below the
                                        ' former one is moved to the letter after it. Example:
                                        ' former "C" and main "A" gives main "D".
                                        If Val(Asc(drowOriginal("Version").ToString)) < lv.Item(lv.Count - 1) Then
                                            'The version for deleting is around the wrong way
                                            'correct here
                                            If Chr(Asc(drw("Version").ToString) + 1) <> drowOriginal("Version").ToString Then
                                                sSQL = "UPDATE "
                                                Select Case drowOriginal("FileSource").ToString
                                                    Case "usgs" : sSQL += "tbl_USGSDataQVS"
                                                    Case "emsc" : sSQL += "tbl_EMSCDataQVS"
                                                    Case "newz" : sSQL += "tbl_GNTNZDataQVS"
                                                    Case "vedur" : sSQL += "tbl_ICEDataQVS"
                                                    Case "grnoa" : sSQL += "tbl_GRNOADataQVS"
                                                    Case "jma" : sSQL += "tbl_JMADataQVS"
                                                    Case "cana" : sSQL += "tbl_NRCANDataQVS"
                                                End Select

                                                sSQL += " SET Version = '" & Chr(Asc(drw("Version").ToString) + 1) & "'"
                                                sSQL += " WHERE QuakeID = '" & drow("QuakeID").ToString.Replace("'", "''") & "'"
                                                ls.Add(sSQL)
                                            End If
                                        ElseIf Val(Asc(drowOriginal("Version").ToString)) > lv.Item(lv.Count - 1) + 1 Then
                                            nDeleted = lv.Item(lv.Count - 1)
                                            If nDeleted > 64 Then
                                                If lv.Count > 2 Then
                                                    'It's too soon to make this change for these characters
                                                    If drowOriginal("Version").ToString <> "M" Or drowOriginal("Version").ToString <> "Q" Then
                                                        If drowOriginal("Filesource").ToString <> "usgs" Then
                                                            sSQL = "UPDATE "

                                                        End If
                                                    End If

                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next
                    ' The renumbering updates for every quake run as one batch.
                    If ls.Count > 0 Then
                        nDeleted = MGeneral.cCommon.ExecuteNonQueryFromList(ls, bSuccess)
                        If Not bSuccess Then
                            MessageBox.Show("The system encountered an error removing the duplicates and has to cease this operation. If this condition persists please contact support at IxneNex.", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                    End If
                End If
            End If

        End If
        ' Restores the menu, cursor and status after completion, after a stop or after a failed
        ' query; the early exits at the top skip this.
        mnuFixFormerValues.Enabled = True
        Me.Cursor = Cursors.Default
        sslblStatus.Text = "Ready"
    End Sub


    ''' <summary>
    ''' Opens the comparison form modally; the handler returns only after the form closes.
    ''' </summary>
    Private Sub mnuMagDiffClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMagDiffCalc.Click
        Dim frm = New FMMSCompare

        frm.ShowDialog()
    End Sub


    ''' <summary>
    ''' Modal dialog, closed before the handler returns.
    ''' </summary>
    Private Sub GetPlaceName(sender As System.Object, e As System.EventArgs) Handles mnuPlaceNameFind.Click
        Dim frm As New FPlaceNames

        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Modal dialog, closed before the handler returns.
    ''' </summary>
    Private Sub GetFEPlaces(sender As System.Object, e As System.EventArgs) Handles mnuFENameFinder.Click
        Dim frm As New FFEGLLookup

        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opened as a non-modal MDI child of this form, so it can stay open alongside other windows.
    ''' </summary>
    Private Sub MaintainSIA(sender As System.Object, e As System.EventArgs) Handles mnuCreateSIA.Click
        Dim frm As New FSIAMaint

        frm.MdiParent = Me
        frm.Show()

    End Sub


    ''' <summary>
    ''' Modal dialog, closed before the handler returns.
    ''' </summary>
    Private Sub URLBuilder(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuURLBuilder.Click
        Dim frm As New IEBUrlBuilder

        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Modal dialog, closed before the handler returns.
    ''' </summary>
    Private Sub ImagesSeriesDownload(sender As System.Object, e As System.EventArgs) Handles mnuISDownloader.Click
        Dim frm As New ISCollectionForm

        frm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Builds image-link markup from a pasted link and places it on the clipboard. A blank entry,
    ''' or a cancelled InputBox that returns an empty string, does nothing.
    ''' </summary>
    Private Sub ATSLinkTool(sender As System.Object, e As System.EventArgs) Handles mnuATSLinked.Click

        Dim sLink As String = ""
        Dim sName As String = ""
        Dim sb As New System.Text.StringBuilder("[url=")


        sLink = InputBox("Paste the full image link from the ATS Upload Centre", "ATS Linked Image Code Tool", "")
        If sLink.Trim > "" Then
            ' The result is "[url=" + link + "][pic]" + name + "[/pic][/url]" followed by a line
            ' of small text, where the name comes from NameFromPathAndFilename applied to the
            ' link.
            sb.Append(sLink & "][pic]")
            sName = MGeneral.NameFromPathAndFilename(sLink, False)
            sb.Append(sName & "[/pic][/url]" & vbCrLf)
            sb.Append("[size=-2]Click the image to enlarge[/size]")
            System.Windows.Forms.Clipboard.SetText(sb.ToString)

            System.Windows.Forms.MessageBox.Show("The code has been placed in the clipboard ready to paste to ATS", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    ''' <summary>
    ''' Shown as a non-modal MDI child, with WebPlotMode switched off before Show is called.
    ''' </summary>
    Private Sub ImageViewer(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImageViewer.Click
        Dim frm As New FSlideViewer

        frm.MdiParent = Me
        frm.WebPlotMode = False
        frm.Show()
    End Sub

    ''' <summary>
    ''' Modal dialog, closed before the handler returns.
    ''' </summary>
    Private Sub SetHelis(sender As System.Object, e As System.EventArgs) Handles mnuSetHelis.Click
        Dim frm As New FHeliBuilder

        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Modal dialog, closed before the handler returns.
    ''' </summary>
    Private Sub MapMaker(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMapMaker.Click

        Dim frm As New FGMapper

        frm.ShowDialog()

    End Sub

End Class
