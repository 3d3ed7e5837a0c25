' Menu handlers of the main MDI window that open viewer, analysis, plot and web forms, send
' selected grid rows to a fly-to group, and back up and compact the local SQL Server Compact
' database file. FlyToQuakeGroup finds the listing grid inside the active data child and suspends
' that form's auto-refresh with TurnDataRefreshOFF. It then copies each selected row into a
' QuakeEventData, hands the set to CFlyTo, and restores refresh with TurnDataRefreshON. Raw table
' views all go through ReadRawDataTable, which selects every row of one table into an FRawDataGrid
' child. Compacting first runs BackupCompactDatabase and goes on only when the shared
' m_bBackupSuccess flag comes back True; the same routine sets m_bBackupBeforeAbandoned when it
' runs as the backup step of a restore and does not finish. The header helpers build CSV, HTML
' table and bullet field lists from fixed grid column positions, so they must match the listing's
' column layout.
Imports QVSData.MGeneral
Imports ImageDownloadClass
Imports System.Data.SqlServerCe
Imports QVSData.QVSConfiguration
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports MireZa
Imports QVSData.QuavoVo
Imports WeifenLuo.WinFormsUI.Docking

Partial Public Class FQDMain
    Inherits System.Windows.Forms.Form

    'Seismogram plot
    Private Sub mnuSeismoWaveClick(sender As Object, e As EventArgs) Handles mnuLocateEventInFile.Click
        ' Opens FSWCalc modally from the locate-event-in-file menu item, so the handler returns
        ' only after that dialog closes.
        Dim calcForm As New FSWCalc
        calcForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sends the selected rows of the active data listing to a CFlyTo group; MapGroup True gives
    ''' the map display and False the earth display. It has no Handles clause, so it runs only when
    ''' another handler calls it with the MapGroup choice.
    ''' </summary>
    Private Sub FlyToQuakeGroup(ByVal sender As System.Object, ByVal e As System.EventArgs, ByVal MapGroup As Boolean)
        Dim active = Me.ActiveMdiChild
        Dim childForm As Form = Nothing
        Dim aryOfControls() As String = Nothing
        Dim FlyToObj As New CFlyTo
        Dim dataPanel As DockPanel
        Dim eDataGrid As DataGridView = Nothing
        Dim IsDataGridError As Boolean = False
        Dim IsDataFormError As Boolean = False
        Dim FlyToScript As String = ""

        ' With no active MDI child nothing happens and no message is shown.
        If active IsNot Nothing Then
            ' Only children tagged "DATA" host the docked listing; any other child gets the
            ' not-a-data-form message.
            If active.Tag.ToString = "DATA" Then
                Try
                    Try
                        ' The If with two operands takes the dock panel's active content, or its
                        ' active document when that is Nothing. An exception here, such as a child
                        ' without a dockPanel control, is caught and marks the form lookup as
                        ' failed.
                        dataPanel = active.Controls("dockPanel")
                        childForm = If(dataPanel.ActiveContent, dataPanel.ActiveDocument)

                        ' Only an FDisplayDataView holds the listing grid that this method reads
                        ' by column position.
                        If childForm.Name <> "FDisplayDataView" Then
                            MessageBox.Show("Can't determine the active form. Please click the listing once and try again.", AppTitle, MessageBoxButtons.OK)
                            Return
                        End If

                    Catch ex As Exception
                        IsDataFormError = True
                    End Try

                    If Not IsDataFormError Then
                        ' The grid is looked up by its control name. A missing control gives
                        ' Nothing rather than an exception, which is why a separate Nothing check
                        ' follows.
                        eDataGrid = childForm.Controls("EA8BD8266812D198")

                        If eDataGrid Is Nothing Then
                            IsDataGridError = True
                        End If
                    End If

                Catch ex As Exception
                    IsDataGridError = True
                End Try

                ' Both failure paths end with the same prompt, asking the user to click the
                ' listing so it becomes the active content.
                If IsDataFormError Or IsDataGridError Then
                    MessageBox.Show("Can't determine the active form. Please click the listing once and try again.", AppTitle, MessageBoxButtons.OK)
                    Return
                End If

                ' Auto-refresh is suspended while the selected rows are read and sent. The Finally
                ' resumes it, also when a row's cell can't be converted.
                TurnDataRefreshOFF(childForm)

                Try
                    With FlyToObj
                        .ClearEventData()

                        .IsQuakeEvent = True
                        .IsStationLocation = False
                        ' The group name is "eqgrp" followed by the current local time as
                        ' yyyyMMdd_HHmmss. Two groups sent within the same second therefore get
                        ' the same name.
                        .GroupFileName = "eqgrp" & Now.ToString("yyyyMMdd_HHmmss")

                        Dim row As DataGridViewRow
                        Dim Qdp As QuakeEventData

                        ' Cell positions are fixed: 0 event ID, 1 network source, 3 version, 4
                        ' event date text, 5 latitude, 6 longitude, 7 magnitude, 8 magnitude type,
                        ' 10 station count, 11 depth, 12 location and 20 revised flag. A DBNull or
                        ' non-numeric cell makes CDec, CShort or CBool throw, which leaves the
                        ' method through the Finally.
                        For Each row In eDataGrid.SelectedRows
                            Qdp = New QuakeEventData
                            Qdp.Depth = CDec(row.Cells(11).Value)
                            Qdp.EventDateAsString = CStr(row.Cells(4).Value)
                            Qdp.EventID = CStr(row.Cells(0).Value)
                            Qdp.Location = CStr(row.Cells(12).Value)
                            Qdp.Latitude = CDec(row.Cells(5).Value)
                            Qdp.Longitude = CDec(row.Cells(6).Value)
                            Qdp.Magnitude = CDec(row.Cells(7).Value)
                            Qdp.MagType = CStr(row.Cells(8).Value)
                            Qdp.NetworkSource = CStr(row.Cells(1).Value)
                            Qdp.NumOfStations = CShort(row.Cells(10).Value)
                            Qdp.Revised = CBool(row.Cells(20).Value)
                            Qdp.VersionNumber = CStr(row.Cells(3).Value)

                            .AddEventDataToGroup(Qdp)
                        Next

                        ' MapGroup False takes the earth display; True takes the map display.
                        If Not MapGroup Then
                            .FlyAsEarthGroup()
                        Else
                            .FlyAsMapGroup()
                        End If

                    End With

                    FlyToObj = Nothing
                Finally
                    TurnDataRefreshON(childForm)
                End Try

            Else

                FlyToScript = "Sorry, not a data form!"
                MessageBox.Show(FlyToScript, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        End If

    End Sub

    Private Sub ReviewProblems(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReviewDuplicates.Click
        ' Forms shown with ShowDialog are not disposed when they close, so the explicit Dispose
        ' releases this one once the user is done.
        Dim impForm As New FImportMsgProcess
        impForm.ShowDialog()
        impForm.Dispose()
    End Sub

    Private Sub QuakeDataAnalysis(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEQDCon.Click
        Dim qeaForm As New QuakeAnalysis
        ' The analysis form is a non-modal, maximized MDI child, so several can be open at the
        ' same time.
        qeaForm.MdiParent = Me              'tell our object who the parent is
        qeaForm.WindowState = FormWindowState.Maximized
        qeaForm.Show()      'open the analysis form
    End Sub

    Private Sub ReadFormerData(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReadFormerData.Click
        ReadRawDataTable("tbl_QDFormerValues")
    End Sub

    Private Sub ReadDeletedData(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReadDeletedData.Click
        ReadRawDataTable("tbl_QuakeDataDeleted")
    End Sub

    ''' <summary>
    ''' Shows every row of one table in a raw grid child. The table name is concatenated straight
    ''' into the SQL text, so callers pass fixed table names.
    ''' </summary>
    Private Sub ReadRawDataTable(ByVal TableName As String)
        Dim sqlStmt = "SELECT * FROM " & TableName
        Dim sDataTable As New DataTable
        Dim sActiveFound As Boolean = False

        ' The grid opens only when the flag is True after this call. Otherwise a no-data message
        ' is shown and the table is not displayed.
        sDataTable = cCommon.SelectRowsIntoDataTable(sqlStmt, sActiveFound)

        If sActiveFound Then
            Dim rawForm As New FRawDataGrid

            ' The two named tables get their own titles; any other name is labelled as the main
            ' events table, which covers the names ReadMainData passes.
            Select Case TableName
                Case "tbl_QDFormerValues"
                    rawForm.Text = "Raw Data View [Table: Former Data (Revised Events)]"
                Case "tbl_QuakeDataDeleted"
                    rawForm.Text = "Raw Data View [Table: Deleted Events Data]"
                Case Else
                    rawForm.Text = "Raw Data View [Table: Main Events Data]"
            End Select

            ' The table is bound as the grid's DataSource of a non-modal MDI child, so the handler
            ' returns straight away.
            rawForm.MdiParent = Me
            rawForm.DataGridView1.DataSource = sDataTable
            rawForm.Show()

        Else
            MessageBox.Show("That table appears to contain no data!", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    Private Sub ReadMainData(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim menuOption As ToolStripMenuItem
        Dim classCode As String = ""

        ' The sender must be a ToolStripMenuItem or the CType throws. Its Tag holds a class code
        ' that Config.DataTableFromClass turns into a table name; with no Tag the name stays
        ' empty.
        menuOption = CType(sender, ToolStripMenuItem)

        If menuOption.Tag IsNot Nothing Then
            classCode = Config.DataTableFromClass(menuOption.Tag.ToString())
        End If

        ReadRawDataTable(classCode)

    End Sub

    ''' <summary>
    ''' Joins the grid's column names with Separator; a tab separator is written as three spaces.
    ''' ShortVersion keeps only columns 0, 1, 5, 6, 7, 11, 12 and 18, plus column 4, whose text
    ''' always comes from HeaderTimeZone. Output follows grid column order, not the order of the
    ''' Case list.
    ''' </summary>
    Private Function GetCSVHeader(ByRef dGrid As DataGridView, ByVal ShortVersion As Boolean, Optional ByVal Separator As String = ",") As String
        Dim sLine As New StringBuilder("")
        Dim LenSpace As Integer = 0
        Dim SepVal As String = ","

        If Separator = vbTab Then
            SepVal = "   "
        Else
            SepVal = Separator
        End If

        For Each hCol As DataGridViewColumn In dGrid.Columns
            Select Case hCol.Index
                Case 4  'the name of the time column depends on the time zone
                    sLine.Append(HeaderTimeZone(hCol.Name, SepVal))
                Case Else
                    If Not ShortVersion Then
                        sLine.Append(hCol.Name)
                        sLine.Append(SepVal)
                    Else
                        Select Case hCol.Index
                            Case 0, 5, 6, 7, 11, 12, 1, 18
                                sLine.Append(hCol.Name)
                                sLine.Append(SepVal)
                        End Select

                    End If
            End Select
        Next

        ' Drops the last SepVal.Length characters. Example: with "," and columns "ID" and "Net"
        ' the builder holds "ID,Net," (7 characters), 7 - 1 = 6 keeps "ID,Net"; with a tab
        ' separator three spaces are removed.
        LenSpace = sLine.ToString.Length - SepVal.Length

        Return sLine.ToString.Substring(0, LenSpace)

    End Function

    ''' <summary>
    ''' HTML table header with a leading "Prov" cell, followed by the columns of the short display
    ''' line (0, 1, 4, 5, 6, 7, 11, 12 and 18) that the data rows give.
    ''' </summary>
    Private Function GetTabularHeader(ByRef dGrid As DataGridView) As String
        Dim sLine As New StringBuilder("")
        Dim Headers As New List(Of String)

        ' Names are gathered in grid column order, and the data rows must emit their cells in that
        ' same order after the leading Prov cell.
        For Each hCol As DataGridViewColumn In dGrid.Columns
            Select Case hCol.Index
                Case 0, 1, 4, 5, 6, 7, 11, 12, 18
                    Headers.Add(hCol.Name)
            End Select
        Next

        ' Returns a complete thead block with line breaks around the single row, ready to be
        ' placed inside a table element.
        sLine.Append("<thead><tr>" & vbCrLf)
        sLine.Append("<th>Prov</th>")

        For Each sVal In Headers
            sLine.Append("<th>" & sVal & "</th>")
        Next

        sLine.Append(vbCrLf & "</tr></thead>" & vbCrLf)

        Return sLine.ToString

    End Function

    ''' <summary>
    ''' Columns 4, 5, 6, 7, 11 and 12, the fields of the bullet style.
    ''' </summary>
    Private Function GetULFields(ByRef dGrid As DataGridView) As List(Of String)
        Dim Headers As New List(Of String)

        ' Columns missing from the grid are skipped, so the list can hold fewer than six names, in
        ' grid column order.
        For Each hCol As DataGridViewColumn In dGrid.Columns
            Select Case hCol.Index
                Case 4, 5, 6, 7, 11, 12
                    Headers.Add(hCol.Name)
            End Select
        Next

        Return Headers

    End Function

    'turn off the auto-refresh facility for the form
    Private Sub TurnDataRefreshOFF(ByRef activeChild As Form)
        ' Works on the first open form whose Name matches the given child. The refresh caption
        ' under the top panel and main bar keeps its state in Tag: "1" is on and "-1" is
        ' suspended. Only "1" is changed, so a form whose refresh was already off is left
        ' untouched.
        Dim checkForm As Form

        For Each checkForm In System.Windows.Forms.Application.OpenForms
            If checkForm.Name = activeChild.Name Then
                If checkForm.Controls(DF_TOPPANEL_NAME).Controls(DF_MAINBAR_NAME).Controls(DF_REFRESH_CAPTION).Tag.ToString = "1" Then
                    With checkForm.Controls(DF_TOPPANEL_NAME).Controls(DF_MAINBAR_NAME).Controls(DF_REFRESH_CAPTION)
                        .Tag = "-1"
                        .Text = "Suspended"
                    End With
                End If
                ' The loop stops at the first name match whether or not the caption changed.
                Exit For
            End If
        Next

    End Sub

    'turn on the auto-refresh facility for the form if it was on.
    Private Sub TurnDataRefreshON(ByRef activeChild As Form)
        ' Undoes only the "-1" state that TurnDataRefreshOFF sets. Example: Tag "1" becomes "-1"
        ' during the fly-to and "1" again here; any other value stays as it is, so refresh that
        ' was off before stays off.
        Dim checkForm As Form

        For Each checkForm In System.Windows.Forms.Application.OpenForms
            If checkForm.Name = activeChild.Name Then
                If checkForm.Controls(DF_TOPPANEL_NAME).Controls(DF_MAINBAR_NAME).Controls(DF_REFRESH_CAPTION).Tag.ToString = "-1" Then
                    With checkForm.Controls(DF_TOPPANEL_NAME).Controls(DF_MAINBAR_NAME).Controls(DF_REFRESH_CAPTION)
                        .Tag = "1"
                        .Text = "Auto-Refresh ON"
                    End With
                End If
                Exit For
            End If
        Next

    End Sub

    Private Sub RefillLocationFields(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLocationsRefill.Click
        ' The location refill runs as a modal dialog.
        Dim consForm As New RefillLocationData
        consForm.ShowDialog()
    End Sub

#Region "Database Maintenance Code"

    Private Sub CreateNewCompactDB(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCreateDatabase.Click
        ' Database creation runs as a modal dialog, so the handler waits until it closes.
        Dim frmNew As New FCompactCreate()

        frmNew.ShowDialog()

    End Sub

    ''' <summary>
    ''' Copies QDCData.sdf from the application data folder to a timestamped .qdbak file in the
    ''' stored backup folder. m_bBackupSuccess is reset first, so CompactTheDatabase sees True only
    ''' from this run. When m_bBackupBeforeRestore is set, a cancelled prompt, a cancelled folder
    ''' choice or a failed copy sets m_bBackupBeforeAbandoned so the restore stops.
    ''' </summary>
    Private Sub BackupCompactDatabase(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBackupDatabase.Click
        Dim CBPath As String = ""
        Dim CurrentDB As String = Config.ApplicationDataFolder & "\QDCData.sdf"
        Dim ContinueOK As Boolean = True
        m_bBackupSuccess = False

        Dim backupDBResult = MessageBox.Show("This will make a copy of your database in the specified location. In order to do that any open viewer forms and the database have to be closed. OK to continue?", AppTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Question)

        ' Clicking Close All shuts the viewers and the database before the file is copied.
        ' DoEvents lets the status text repaint before and after.
        If backupDBResult = Windows.Forms.DialogResult.OK Then
            sslblStatus.Text = "Closing the database...."
            Application.DoEvents()
            mnuCloseAll.PerformClick()
            sslblStatus.Text = "Database and forms closed."
            Application.DoEvents()
        Else
            If m_bBackupBeforeRestore Then
                m_bBackupBeforeAbandoned = True 'this switch ends the restore procedure as the backup failed.
            End If

            ContinueOK = False
        End If

        If ContinueOK Then
            CBPath = CompactBackupLocation()    'get the stored location (if one exists)

            ' A blank stored folder means no backup folder was chosen yet. The user picks one, and
            ' it is saved for later backups.
            If CBPath.Trim = "" Then
                With FolderBrowserDialog1
                    .ShowNewFolderButton = True     'reset in case it is already visible.
                    .Description = "Select the folder for the backup. This will be used for all backups in the future."
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        CBPath = .SelectedPath
                        'Now save it for future use

                        If Not Config.SetParameterForID(QVSConfiguration.EnumSets.PValues.serverBackupLocn, CBPath) Then
                            MessageBox.Show("Failed to set the backup folder. This is not a critical error but if it persists please advise Bluefin Studio. The backup will now continue.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If

                    Else    'the user has abandoned the backup.
                        CBPath = ""
                        If m_bBackupBeforeRestore Then
                            m_bBackupBeforeAbandoned = True 'this switch ends the restore procedure as the backup failed.
                        End If
                    End If
                End With
            End If

            ' Trim > "" is True for any path that is not blank, so the copy is skipped when no
            ' folder was chosen.
            If CBPath.Trim > "" Then

                Try

                    ' Names the copy QDCData_ followed by yyyyMMdd_HHmmss and .qdbak. Overwrite is
                    ' True, so a second backup in the same second replaces the first.
                    My.Computer.FileSystem.CopyFile(CurrentDB, CBPath & "\QDCData_" & Now.ToString("yyyyMMdd_HHmmss") & ".qdbak", True)
                    If m_bBackupBeforeRestore Then
                        MessageBox.Show("The database was backed up. The process will now continue.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        sslblStatus.Text = "Returning to Restore"
                        Application.DoEvents()
                    Else
                        MessageBox.Show("The database was backed up. The connection will open automatically next time it is required.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        sslblStatus.Text = "Ready"
                        Application.DoEvents()
                    End If

                    ' Set only after the copy and its message have both completed.
                    m_bBackupSuccess = True

                Catch ex As Exception
                    If m_bBackupBeforeRestore Then
                        MessageBox.Show("The database backup failed. [" & ex.Message & "]", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        m_bBackupBeforeAbandoned = True 'this switch ends the restore procedure as the backup failed.

                    Else
                        MessageBox.Show("The database backup failed. [" & ex.Message & "]" & vbCrLf & vbCrLf & "The connection will open automatically next time it is required.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End Try

            End If
        End If

    End Sub

    Private Sub CompactTheDatabase(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCompactDatabase.Click
        ' The backup runs first. Compacting starts only when it succeeds in this same call, so
        ' there is always a fresh copy to restore from.
        BackupCompactDatabase(sender, e)

        If m_bBackupSuccess Then
            Me.Cursor = Cursors.WaitCursor

            Try
                Dim sz As New SqlCeEngine("Data Source=" & Config.ApplicationDataFolder & "\QDCData.sdf")
                ' Compact with Nothing rebuilds the file in place with the same connection
                ' settings.
                sz.Compact(Nothing)

            Catch ex As Exception
                MessageBox.Show("Something went wrong. You should restore from the backup. [" & ex.Message & "]", AppTitle, MessageBoxButtons.OK)
            End Try

            ' The cursor is reset after the Try, so it returns to normal when the compact fails as
            ' well.
            Me.Cursor = Cursors.Default
        Else
            MessageBox.Show("The backup process failed. Database compact will not take place. If this condition persists please contact Bluefin Studio.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub RepairTheDatabase(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRepairDatabase.Click
        ' Shows the under-construction notice only; no repair is done.
        UnderConstruction()
    End Sub

    Private Sub CumulativeValues(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCumulative.Click
        LaunchPlotForm(CUM_COUNT)
    End Sub

    Private Sub MagnitudePlot(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMagnitude.Click
        LaunchPlotForm(MAG_ONLY)
    End Sub

    Private Sub MagnitudeAndDepth(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMagnitudeAndDepth.Click
        ' Magnitude-and-depth plotting only shows a not-available message.
        MessageBox.Show("Sorry this function is not available just yet.", AppTitle, MessageBoxButtons.OK)
    End Sub

    Private Sub CumulativeEnergy(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCumulativeEnergy.Click
        LaunchPlotForm(CUM_ENERGY)
    End Sub

    Private Sub DailyEnergy(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDailyEner.Click
        LaunchPlotForm(DAILY_ENERGY)
    End Sub

    ''' <summary>
    ''' One FCPlot serves every plot kind. PlotCode is set before Show, so the value is in place
    ''' before the form is displayed.
    ''' </summary>
    Private Sub LaunchPlotForm(ByVal PlotCode As String)
        Dim baseForm As New FCPlot

        baseForm.PlotCode = PlotCode
        baseForm.MdiParent = Me
        baseForm.Show()
    End Sub

    Private Sub LaunchMagnitudeReports(ByVal sender As System.Object, ByVal e As MouseEventArgs) Handles mnuMagnitudeReports.MouseUp
        ' A left-button release opens the magnitude reports as an MDI child, with load errors
        ' caught and shown. Any other button opens the help page instead.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Try
                Dim baseForm As New MagnitudesReport
                baseForm.MdiParent = Me
                baseForm.Show()

            Catch ex As Exception
                MessageBox.Show("Oops, something went wrong. Failed to load the form. [" & vbCrLf & vbCrLf & "The error message was: " & ex.Message & "]", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try
        Else
            MGeneral.LaunchHelpPage("magnitude-reports.html", "http://docs.example/magnitude-reports")
        End If

    End Sub

#End Region

    Private Sub OpenSpaceWeather(sender As Object, e As EventArgs) Handles mnuSpaceWeather.Click
        ' Space weather opens as a non-modal MDI child.
        Dim baseForm As New FSpaceWeather
        baseForm.MdiParent = Me
        baseForm.Show()
    End Sub

    Private Sub ReadDarwinVAAC(sender As Object, e As EventArgs) Handles mnuReadVAAC.Click
        ' Offers only the public volcanic ash advisory page; Yes opens it through
        ' LaunchUrlOrDocument and No does nothing.
        Dim msg As String = "This feature is currently under construction. Would you like to go to the Darwin VAAC web site?"

        If MessageBox.Show(msg, MGeneral.AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
            LaunchUrlOrDocument("http://www.bom.gov.au/products/Volc_ash_recent.shtml")

        End If

    End Sub

    Private Sub mnuGoToWeb_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mnuGoToWeb.MouseUp
        Dim WebSite As String = ""

        ' The address is asked for before the button is checked. A blank entry, or the empty
        ' string a cancelled InputBox returns, does nothing.
        WebSite = InputBox("Please type the web site, or paste it in.", "Go to web...")

        If WebSite.Trim > "" Then
            ' A left click uses LaunchWebSite. Other buttons use LaunchSiteLocally with the
            ' address as both target and title.
            If e.Button = Windows.Forms.MouseButtons.Left Then
                LaunchWebSite(WebSite)

            Else
                LaunchSiteLocally(WebSite, WebSite)
            End If
        End If

    End Sub

    Private Sub MyHelicorders(ByVal sender As System.Object, ByVal e As MouseEventArgs) Handles mnuMyHelis.MouseUp
        ' The personal helicorder page is a fixed HTML file in the application data folder;
        ' without it the user is told to create one from the tools menu.
        Dim HelicorderListFile As String = Config.ApplicationDataFolder & "\qvswebhelis.html"

        If My.Computer.FileSystem.FileExists(HelicorderListFile) Then
            ' A left click opens the file with LaunchUrlOrDocument. Other buttons open it with
            ' LaunchSiteLocally under a fixed title.
            If e.Button = Windows.Forms.MouseButtons.Left Then
                LaunchUrlOrDocument(HelicorderListFile)
            Else
                LaunchSiteLocally(HelicorderListFile, "My Helicorder List")
            End If

        Else
            MessageBox.Show("You have not created a personal helicorder page yet. Go to the tools menu to create one.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    Private Sub IRISAudioSoundBuilder(sender As Object, e As EventArgs) Handles mnuIRISAudio.Click
        ' The sound builder runs as a modal dialog.
        Dim baseForm As New FWebSounds
        baseForm.ShowDialog()

    End Sub

    Private Sub LoadSACFiles(sender As Object, e As EventArgs) Handles mnuLoadSeismoData.Click
        ' The seismogram loader opens as a non-modal MDI child.
        Dim baseForm As New FLoadSeismo
        baseForm.MdiParent = Me
        baseForm.Show()

    End Sub

    Private Sub mnuPlayFile_Click(sender As Object, e As EventArgs) Handles mnuPlayFile.Click
        Dim WaveLocation As String = ""
        Dim ShowOK As Boolean = False

        ' CheckFileExists and CheckPathExists make the dialog reject names that do not exist.
        ' Browsing starts in WaveFolderLocation, limited to .wav files.
        With OpenFileDialog1
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "Wav Files (*.wav)|*.wav"
            .FileName = ""
            .InitialDirectory = WaveFolderLocation

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                WaveLocation = .FileName
                ShowOK = True
            End If
        End With

        If ShowOK Then
            Try
                ' The stop item and its separator appear before loading, so playback can be
                ' stopped once it starts.
                sepPlayStop.Visible = True
                mnuStopPlaying.Visible = True

                Dim fs As New FileStream(WaveLocation, FileMode.Open)
                ' LoadSound receives the open file stream rather than the path.
                LoadSound(fs)

            Catch ex As Exception
                MessageBox.Show("Unable to play the file. Try Windows Media Player or similar intead.[Error: " & ex.Message & "]", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)

            End Try

        End If

    End Sub

    Private Sub StopPlayingFile(sender As Object, e As EventArgs) Handles mnuStopPlaying.Click
        Try
            ' The stop item and separator are hidden only after StopSound returns; when it throws
            ' they stay visible.
            StopSound()
            sepPlayStop.Visible = False
            mnuStopPlaying.Visible = False
            sepPlayStop.Visible = False
        Catch ex As Exception   ' don't show the error. It's not important.

        End Try

    End Sub

End Class
