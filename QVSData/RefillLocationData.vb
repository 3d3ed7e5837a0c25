' A form that recomputes the Location column of rows in one of two QVS tables from each row's
' latitude and longitude, writing each result back one row at a time. Start disables its buttons
' and calls ProcessLocationData with m_strTableCode, which selects the rows, asks MireZa for each
' sub-area name and issues one UPDATE per row keyed on AutoID. Problems go to a per-table error
' file, which is deleted when a run logs none. m_strLastDateTime keeps the DateTimeAsString of the
' last counted row, and Quit saves it with the table code to LastRLDInfo.txt.
Imports System.Text

Public Class RefillLocationData
    ''' <summary>
    ''' Polled inside the row loop after each update attempt. When True, the loop ends and the
    ''' remaining rows are left unchanged, while rows already updated keep their new values.
    ''' </summary>
    Private m_bStop As Boolean = False
    Private m_bRunning As Boolean = False
    Private m_strTableCode As String = ""
    Private m_strLastDateTime As String = ""

    ''' <summary>
    ''' Builds one SELECT from the checkbox and date-picker settings, then walks the rows in
    ''' DateTimeAsString order, looking up and writing each location separately.
    ''' </summary>
    Private Sub ProcessLocationData(ByVal TableCode As String)
        Dim GeoLookup As MireZa.GeoDat
        Dim cLoc As New MireZa.MireZa
        Dim dt As New DataTable
        Dim TargetTable As String = ""
        Dim bError As Boolean = False
        Dim bHadError As Boolean = False
        Dim bUseGLCodes As Boolean = False
        Dim sbError As New System.Text.StringBuilder("")
        Dim strLoc As String = ""
        Dim strError As String = ""
        Dim file As System.IO.StreamWriter = Nothing
        Dim i As Integer = 0
        Dim strTargetError As String = ""
        GeoLookup = New MireZa.GeoDat

        ' AndAlso short-circuits, so the prompt appears only when neither the blank-only nor the
        ' date filter is ticked. Answering No exits before the error file is created.
        If chkBlankOnly.Checked = False AndAlso chkUseDates.Checked = False AndAlso
            MessageBox.Show("Warning! Selecting ALL locations and no date parameters could place considerable stress on your system and take a " & _
                            "very long time. Continue?", AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        'decide whether to use new FE or new GL locations
        bUseGLCodes = chkUseGLCodes.Checked

        ' Only "ANSS" and "CENT" are accepted. Any other code exits before a file is opened, so
        ' nothing needs cleaning up.
        If TableCode = "ANSS" Then
            TargetTable = "tbl_ANSSDataQVS"
            strTargetError = Config.ApplicationDataFolder & "\ANSSLocationsErrors.txt"
        ElseIf TableCode = "CENT" Then
            TargetTable = "tbl_CENTDataQVS"
            strTargetError = Config.ApplicationDataFolder & "\CENTLocationsErrors.txt"
        Else
            MessageBox.Show("Table name was not recognised!", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'create the file
        file = New System.IO.StreamWriter(strTargetError, False)

        'fetch the data
        sbError.Append("SELECT * FROM " & TargetTable)
        If chkUseDates.Checked Then
            ' Dates are compared as strings, which works because the yyyy-MM-dd…Z form sorts in
            ' time order. The upper bound is the day after the second picker at midnight and is
            ' exclusive, so every time on the second picker's day is included.
            sbError.Append(" WHERE (DateTimeAsString >= '" & Format(DateTimePicker1.Value.ToString("yyyy-MM-dd"), ""))
            sbError.Append("T00:00:00.000Z'")
            sbError.Append(" AND DateTimeAsString < '" & Format(DateTimePicker2.Value.AddDays(1).ToString("yyyy-MM-dd"), ""))
            sbError.Append("T00:00:00.000Z')")

            If chkBlankOnly.Checked Then sbError.Append(" AND Location = '' ")
        Else
            If chkBlankOnly.Checked Then sbError.Append(" WHERE Location = '' ")
        End If
        sbError.Append(" ORDER BY DateTimeAsString")

        ' sbError holds the SELECT here and is later cleared and reused for each UPDATE.
        dt = cCommon.SelectRowsIntoDataTable(sbError.ToString, bError)

        If bError Then
            Try
                For Each dr As DataRow In dt.Rows
                    GeoLookup = cLoc.LookUpAll(CDec(dr("Latitude")), CDec(dr("Longitude")), bUseGLCodes)
                    strLoc = GeoLookup.SubAreaName

                    If strLoc.Trim > "" Then
                        If strLoc <> "*error*" Then
                            sbError.Clear()
                            ' Single quotes are doubled so the name stays inside the SQL literal,
                            ' e.g. "St John's" becomes 'St John''s'.
                            sbError.Append("UPDATE " & TargetTable & " SET Location = '" & strLoc.Replace("'", "''") & "'")
                            sbError.Append("  WHERE AutoID = " & dr("AutoID").ToString)
                            cCommon.ExecuteNonQueryFromText(sbError.ToString, bError)
                            If bError = False Then
                                strError = "FAILED: Location = '" & strLoc & "' WHERE AutoID = " & dr("AutoID").ToString & " AND Latitude = " & dr("Latitude").ToString _
                                    & " AND Longitude = " & dr("Longitude").ToString
                                file.WriteLine(strError)
                                bHadError = True
                            Else
                                i += 1
                                ' i is the replacement count shown at the end, and this is the
                                ' last row reached in that branch.
                                m_strLastDateTime = CStr(dr("DateTimeAsString"))
                            End If
                            ' Lets the form handle clicks and repaint during a long loop, which is
                            ' how a stop request can take effect mid-run.
                            Application.DoEvents()

                            If m_bStop Then Exit For
                        Else
                            ' A sub-area name of "*error*" is logged with the row's coordinates,
                            ' is not written to the table and is not counted.
                            strError = "Location = '" & strLoc & "' WHERE AutoID = " & dr("AutoID").ToString & " AND Latitude = " & dr("Latitude").ToString _
                                & " AND Longitude = " & dr("Longitude").ToString
                            file.WriteLine(strError)
                            bHadError = True
                        End If
                    Else
                        strError = "FAILED: strLoc returned no value."
                        file.WriteLine(strError)
                        bHadError = True
                    End If
                Next
            Catch ex As Exception
                file.WriteLine("FAILED: Error message - " & ex.Message)
                file.WriteLine("++Run Terminated++")
                bHadError = True
            End Try
            MessageBox.Show("All done! " & i.ToString & " replacements were made.", AppTitle, MessageBoxButtons.OK)
        Else
            MessageBox.Show("Nothing to do!", AppTitle, MessageBoxButtons.OK)
        End If
        ' The writer is closed before the file is deleted or opened, so its contents are flushed
        ' and it is no longer held open.
        file.Close()
        If bHadError Then
            If MessageBox.Show("Error were encountered. Do you wish to view the error file?", AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Try
                    LaunchUrlOrDocument(strTargetError)
                Catch ex As Exception
                    MessageBox.Show("Launch of text file '" & strTargetError & "' failed.", AppTitle, MessageBoxButtons.OK)
                End Try
            End If
        Else
            My.Computer.FileSystem.DeleteFile(strTargetError)
        End If
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        Dim sbhelp As StringBuilder = New StringBuilder("The location is calculated from the latitude and longitude of the event and the result, based on the style of " _
                                                        & "location that has been selected, overwrites any current location data.")
        sbhelp.Append(vbNewLine & vbNewLine)
        sbhelp.Append("You can stop the process at any time as each change is written to the database in real time.")
    End Sub

    ''' <summary>
    ''' Start stays disabled unless the configuration returns at least one table, in which case the
    ''' first one is preselected.
    ''' </summary>
    Private Sub RefillLocationData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DataTables As List(Of QVSConfiguration.CfgLists.TT) = New List(Of QVSConfiguration.CfgLists.TT)

        DataTables = Config.DataTableList(False)

        If DataTables.Count > 0 Then
            For Each dt As QVSConfiguration.CfgLists.TT In DataTables
                cboTable.Items.Add(dt)
            Next
            cboTable.SelectedIndex = 0
            cmdStart.Enabled = True
        End If
    End Sub

    Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
        With Config
            ' Overwrites the file with two lines: the table code and the last DateTimeAsString
            ' recorded during processing.
            Dim strFile As String = .ApplicationDataFolder & "\LastRLDInfo.txt"
            Dim sw As New System.IO.StreamWriter(strFile)
            sw.WriteLine("Table = " & m_strTableCode)
            sw.WriteLine("Last Date = " & m_strLastDateTime)
            sw.Close()
            cmdHelp.Enabled = True
        End With
    End Sub

    ''' <summary>
    ''' Because the loop calls DoEvents, clicks are handled while it runs. Disabling Start and Help
    ''' keeps them from being triggered again until ProcessLocationData returns.
    ''' </summary>
    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        m_bRunning = True
        cmdStart.Enabled = False
        cmdHelp.Enabled = False
        ProcessLocationData(m_strTableCode)
        m_bRunning = False
        cmdStart.Enabled = True
        cmdHelp.Enabled = True
    End Sub
End Class
