' Downloads one event-listing page per day for a chosen date range, turns each table row (time,
' position, depth, magnitude, place) into a comma-separated line, and merges them into one sorted
' CSV that can be imported into the local SQL Server Compact database. The begin button checks the
' dates and the CSV folder, then calls GetAChileFile, which fetches each day and parses it through
' SplitLinesOut. Unless CSV-only mode is chosen, it then makes sure the data table exists and
' passes the merged file to a DataImportController. The form-level m_strInfileName carries the
' merged file's path from the download to the import, the later delete and the preview viewer.
Option Explicit On
Option Compare Binary

Imports System.IO
Imports System.Text
Imports System.Data.SqlServerCe
Imports QVSConfiguration
Imports QVSDataClass
Imports QVSEventsHandler

Public Class FChileNet
    ''' <summary>
    ''' Captured once when the form is created, so the default range ends at that moment rather than
    ''' when the download starts.
    ''' </summary>
    Dim dteDateNowUTC As Date = Date.UtcNow
    Dim ndblDaysToGet As Double = -30.0
    ''' <summary>
    ''' The default start is 30 days before that UTC moment.
    ''' </summary>
    Dim dteDateFrom As Date = dteDateNowUTC.AddDays(ndblDaysToGet)
    ''' <summary>
    ''' Path of the merged CSV shared by the download, import, delete and preview steps; empty means
    ''' no file is held.
    ''' </summary>
    Dim m_strInfileName As String = ""
    ''' <summary>
    ''' Exists only for the length of one import and is set back to Nothing afterwards.
    ''' </summary>
    Private WithEvents cDI As DataImportController

    Private Const JOB_CLASS As String = "CHILE"  ' use this everywhere

    Private Sub FChileNet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateColourValue(Me.BackColor, Me.ForeColor)

        dtpStartDate.Value = dteDateFrom
        dtpEndDate.Value = dteDateNowUTC

        ' If the job is not initialised, the file can simply be saved to disk to be imported from CSV at a later date
        If Not CBool(Val(Config.DataJobsParameter(JOB_CLASS, EnumSets.DataJobParams.djpInitialised))) Then
            ' A job parameter that evaluates to zero forces CSV-only mode and disables both
            ' database options, so nothing can be imported before the job is set up.
            optSaveToCSVOnly.Checked = True
            optSaveToDB.Enabled = False
            optSaveToDBCSV.Enabled = False
            lblCSVOnly.Visible = True
        End If

    End Sub

    Private Sub CommenceDownload(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBeginDownload.Click
        Dim strRecomposed As String = ""
        Dim strSourceFilename As String = ""
        Dim strSaveDir As String = ""
        Dim blnSuccess As Boolean = False
        Dim nNextAction2 As Integer = 0
        Dim strLinesOut As New List(Of String)
        Dim nErrNumber As Integer = 10

        Me.lstProgress.Items.Clear()

        Me.lstProgress.Items.Add("Working.........")
        ' Selecting the last item scrolls the list so the newest message stays visible.
        Me.lstProgress.SelectedIndex = Me.lstProgress.Items.Count - 1
        ' DoEvents lets the list repaint before long work blocks the UI thread.
        Application.DoEvents()

        ' DateValue compares only the date parts, so different times on the same day pass.
        If DateValue(Me.dtpStartDate.Value) > DateValue(Me.dtpEndDate.Value) Then
            Me.lstProgress.Items.Add("The start date cannot be later than the end date")
            MessageBox.Show("The start date cannot be later than the end date", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Passed to GetAChileFile only as the place for the failed-days report; the merged CSV
        ' itself goes to DownloadFolderLocation.
        strSaveDir = Config.ApplicationDataFolder & "\QVS Data Folder\Data Files\CSV"

        If Not My.Computer.FileSystem.DirectoryExists(strSaveDir) Then
            Try
                My.Computer.FileSystem.CreateDirectory(strSaveDir)
            Catch ex As Exception
                MessageBox.Show("Failed to create the data storage folder " & strSaveDir, AppTitle,
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End Try
        End If
        Me.lstProgress.Items.Add("Store: " & strSaveDir)

        GetAChileFile(strSaveDir) ' This fills m_strInfileName

        If m_strInfileName.Trim > "" Then  ' a file was downloaded

            ' The table check runs only in a database mode; if creating the table fails, the
            ' merged CSV stays on disk and nothing is imported.
            If Not optSaveToCSVOnly.Checked AndAlso Not CheckChileDatabaseTable() Then Exit Sub

            Me.Cursor = Cursors.WaitCursor
            If optSaveToDB.Checked Or optSaveToDBCSV.Checked Then
                cDI = New DataImportController(EnumSets.QVSOperationalMode.modeQVSProg)

                Try
                    ' Importing while the data service runs needs explicit confirmation; Cancel
                    ' discards the controller and restores the cursor before leaving.
                    If QVSDataServiceRunning() Then
                        If MessageBox.Show("The QVS Data Service is running and collecting data automatically. You should only continue if " &
                            "you are sure this will not conflict.",
                        AppTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Cancel Then
                            cDI = Nothing
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    End If
                    ' The logged error number shows the failing stage: 10 for the service check,
                    ' 12 once the import itself has begun.
                    nErrNumber = 12
                    ' The import keeps going past bad records instead of stopping at the first
                    ' one.
                    cDI.StopProcessingOnError = False
                    cDI.InitiateAnImport(JOB_CLASS, m_strInfileName.Trim)   ' Do the import
                    ' Set only when InitiateAnImport returns without throwing; the delete below
                    ' depends on it.
                    blnSuccess = True

                Catch ex As Exception
                    MessageBox.Show("An error occured initialising the Chile import operation.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    QVSEventsLog.WriteLogEntry(ex.Message, QVSLogEntryType.qetGeneralError, nErrNumber, "356B9BE9879B5DE5C748")
                End Try

                cDI = Nothing
                Me.Cursor = Cursors.Default

                ' Checked after every database-mode run, whether or not the import threw.
                If ReviewRecordsWaiting() Then
                    MessageBox.Show("One or more records were not committed to the database as they fall outside permited parameters for revised records. These have been added to the records to be reviewed.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
            ' The merged CSV is deleted only in database-only mode once the import has run. Both
            ' CSV modes keep it on disk.
            If (Not optSaveToCSVOnly.Checked) AndAlso (Not optSaveToDBCSV.Checked) AndAlso blnSuccess Then
                My.Computer.FileSystem.DeleteFile(m_strInfileName) ' remove the temp file
                m_strInfileName = ""
            End If
        End If

    End Sub

    ''' <summary>
    ''' Lets the user pick an existing CSV; cancelling clears m_strInfileName instead of keeping the
    ''' previous path.
    ''' </summary>
    Private Sub GetImportFile()
        Dim ofd As New OpenFileDialog
        Dim strTheFile As String = ""

        With ofd
            .FileName = ""
            .Filter = "CV Files (*.csv)|*.csv"
            .CheckFileExists = True
            .Multiselect = False
            .Title = "Select file to import (Cancel to blank filename)"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                strTheFile = .FileName
            End If
        End With

        m_strInfileName = strTheFile.Trim
    End Sub

    ''' <summary>
    ''' Fetches one page per day from the start to the end picker date inclusive and parses each one
    ''' into a single list. It writes the sorted list as a CSV with a fixed header, deletes the
    ''' pages that downloaded and leaves the CSV path in m_strInfileName. StoreLocation receives
    ''' only the failed-days report.
    ''' </summary>
    Private Sub GetAChileFile(StoreLocation As String)
        Dim blnSuccess As Boolean = False
        Dim nNextAction2 As Integer = 0
        Dim strLinesOut As New List(Of String)
        Dim strSourceFilename As String = ""
        Dim strSaveDir As String = ""

        Dim strFilesDone As New List(Of String)
        Dim strFiledateErrors As New List(Of String)

        Dim nCount As Integer = 0
        Dim dteCurrentDate As Date

        Me.Cursor = Cursors.WaitCursor

        Me.lstProgress.Items.Add("Working.........")
        Me.lstProgress.SelectedIndex = Me.lstProgress.Items.Count - 1
        Application.DoEvents()

        nNextAction2 = CInt(DateDiff(DateInterval.Day, dtpStartDate.Value, dtpEndDate.Value))
        dteCurrentDate = dtpStartDate.Value

        ' Do...Loop Until always runs at least once, so equal start and end dates fetch one page,
        ' and a start two days before the end fetches three.
        Do
            strSourceFilename = "http://www.sismologia.cl/events/listados/" _
                 & dteCurrentDate.ToString("yyyy") & "/" _
                 & dteCurrentDate.ToString("MM") & "/" _
                 & dteCurrentDate.ToString("yyyyMMdd") & ".html"

            ' The last 13 characters are the page name: eight yyyyMMdd digits plus ".html".
            Me.lstProgress.Items.Add(Strings.Right(strSourceFilename, 13))
            Me.lstProgress.SelectedIndex = Me.lstProgress.Items.Count - 1
            Application.DoEvents()

            ' Each day's page is saved under its own dated name so SplitLinesOut can read it back
            ' from disk.
            strSaveDir = DownloadFolderLocation() & "\Chile_" _
                & dteCurrentDate.ToString("yyyyMMdd") & ".htm"

            blnSuccess = DownloadDataFile(strSourceFilename, strSaveDir)
            nCount += 1
            If blnSuccess Then
                SplitLinesOut(strSaveDir, strLinesOut)
                strFilesDone.Add(strSaveDir)
            Else
                ' The report records the page name just shown in the progress list for this day.
                strFiledateErrors.Add(CStr(lstProgress.Items(lstProgress.Items.Count - 1)))
            End If

            dteCurrentDate = dteCurrentDate.AddDays(1.0)

        Loop Until DateValue(dteCurrentDate) > DateValue(dtpEndDate.Value)

        ' Lines sort as plain strings, so the order follows the text of the leading local
        ' date-time field.
        strLinesOut.Sort()

        strSourceFilename = DownloadFolderLocation() & "\Chile_" _
            & dtpStartDate.Value.ToString("yyyyMMdd") & "-" _
            & dtpEndDate.Value.ToString("yyyyMMdd") _
            & ".csv"

        ' StreamWriter overwrites any earlier file of the same range name.
        Dim strWOut As New StreamWriter(strSourceFilename)
        'Write the header that has the right words
        strWOut.WriteLine("DateTime(Local),DateTime(UTC),Lat,Lon,Depth(Km),Mag,MagType,Agency,Place")

        For Each ln As String In strLinesOut
            strWOut.WriteLine(ln)
        Next

        strWOut.Close()
        strLinesOut.Clear()

        ' Write a list of the days that failed
        If strFiledateErrors.Count > 0 Then
            Dim mesg As String
            ' Clearing the name leaves m_strInfileName empty at the end, so a run with any failed
            ' day skips the import while the merged CSV stays in the download folder.
            strSourceFilename = ""
            ' Timestamped to the second so repeated runs keep separate reports.
            Dim wsman As New StreamWriter(StoreLocation & "\Date_Errors_" & Now.ToString("yyyyMMdd-HHmmss") & ".txt")
            For Each mesg In strFiledateErrors
                wsman.WriteLine(mesg)
            Next
            wsman.Close()
            MessageBox.Show("A file for one or more days was not downloaded, either because it does not exist on the server or there was problem. A list of these is in the download folder.",
                            AppTitle, MessageBoxButtons.OK)

        End If

        'Now remove the day files that downloaded successfuly
        For Each Fil As String In strFilesDone
            ' Only pages recorded as downloaded are deleted.
            My.Computer.FileSystem.DeleteFile(Fil)
        Next

        ' Any failed day reports FAILED even though the other days were merged.
        Me.lstProgress.Items.Add("Completed. Result = " & CStr(IIf(strFiledateErrors.Count = 0, "OK", "FAILED")))
        Me.lstProgress.SelectedIndex = Me.lstProgress.Items.Count - 1
        Application.DoEvents()
        Me.Cursor = Cursors.Default

        m_strInfileName = strSourceFilename.Trim

    End Sub

    ''' <summary>
    ''' Reads one saved page and appends one CSV line to LineStore for each table row that holds a
    ''' link under /events/sensibles/. Because LineStore is shared, rows from every day collect in
    ''' the same list.
    ''' </summary>
    Private Sub SplitLinesOut(ByVal FileToParse As String, ByRef LineStore As List(Of String))
        Dim Lines() As String
        Dim ls() As String
        Dim inStart As Boolean = False
        Dim Pos As Integer = 0
        Dim SR As New StreamReader(FileToParse)
        Dim strIn As String = ""
        Dim strRecomposed As String = ""

        Dim Store As New StringBuilder("")

        'Read to find start point
        Do Until SR.EndOfStream
            ' Everything up to the line containing "Fecha" is skipped; if none is found, this loop
            ' reads to the end and no rows are added.
            strIn = SR.ReadLine
            If strIn.Contains("Fecha") Then
                inStart = True
                Exit Do
            End If
        Loop

        Do Until SR.EndOfStream
            strIn = SR.ReadLine
            If inStart Then
                If strIn.Contains("/events/sensibles/") Then
                    Store.Length = 0
                    ' InStr is 1-based, so Pos lands on the first ">" after the first "/".
                    ' Substring(Pos) is 0-based, so it starts just after that ">" and drops the
                    ' link opening.
                    Pos = InStr(strIn, "/")
                    Pos = InStr(Pos + 1, strIn, ">")
                    Store.Append(strIn.Substring(Pos))
                    Store.Replace("</a>", "")
                    ' Closing cell tags become "|" separators and the other closing tags vanish,
                    ' so a row of N cells splits into N items.
                    Store.Replace("</td><td>", "|")
                    Store.Replace("</td></tr>", "")
                    Lines = Store.ToString.Split("|"c)

                    'Now get rid of the annoying space in place (EW)
                    ls = Lines(5).Split(" "c)
                    ' One word gets two empty fields added, two words get one, and three are
                    ' joined by commas, so this cell always yields three CSV fields. A cell with
                    ' more than three words keeps its spaces, and a row with fewer than six cells
                    ' makes Lines(5) throw.
                    Select Case ls.Length
                        Case 0
                            Lines(5) = ",,"
                        Case 1
                            Lines(5) = ls(0) & ",,"
                        Case 2
                            Lines(5) = ls(0) & "," & ls(1) & ","
                        Case 3
                            Lines(5) = ls(0) & "," & ls(1) & "," & ls(2)
                    End Select

                    'Recompose
                    Store.Length = 0
                    For Each strF As String In Lines
                        ' Each field is trimmed and followed by a comma.
                        Store.Append(strF.Trim & ",")
                    Next
                    ' Drops the trailing comma left by the loop.
                    Store.Remove(Store.Length - 1, 1)
                    LineStore.Add(Store.ToString)
                Else
                    ' The closing tbody tag ends the table, so later links on the page are not
                    ' parsed.
                    If strIn.Contains("/tbody") Then
                        Exit Do
                    End If
                End If
            End If
        Loop

        SR.Close()

    End Sub

    ''' <summary>
    ''' Ensures tbl_CHILEDataQVS exists in the compact database, running the SQL returned by
    ''' CreateQVSTable when it is missing. Returns False only when running that SQL throws, and True
    ''' when the table already exists.
    ''' </summary>
    Private Function CheckChileDatabaseTable() As Boolean
        Dim Success As Boolean = True
        Dim dBRows As New List(Of String)
        Dim tblTables As New DataTable
        Dim strSQLText As String
        Dim Trans As SqlCeTransaction = Nothing

        Dim ChileTables As New List(Of String)

        Dim strCompactDBAP As String
        Dim strCompactDBCS As String

        strCompactDBAP = CompactLocation()
        strCompactDBCS = "Data Source=" & strCompactDBAP & ";" & _
        "Encrypt Database=False;Max Database Size=4091;Persist Security Info=False;" & _
        "Max Buffer Size=1024;Password='';"

        Using compactConnection As New SqlCeConnection(strCompactDBCS)

            ' The adapter opens and closes the connection itself during Fill.
            Dim myCeDataAdapter As New SqlCeDataAdapter("SELECT * FROM INFORMATION_SCHEMA.TABLES", compactConnection)

            myCeDataAdapter.Fill(tblTables)

            If Not tblTables Is Nothing Then
                For Each rw As DataRow In tblTables.Rows
                    ' In INFORMATION_SCHEMA.TABLES, column 2 is TABLE_NAME and column 3 is
                    ' TABLE_TYPE, so only base tables are collected, not views.
                    If CStr(rw.Item(3)) = "TABLE" Then
                        ChileTables.Add(rw.Item(2).ToString)
                    End If
                Next
            End If

        End Using

        ' Do we have the required table?
        If Not ChileTables.Contains("tbl_CHILEDataQVS") Then
            Me.lstProgress.Items.Add("The Chile data table did not exist - creating it now.")
            Me.lstProgress.SelectedIndex = Me.lstProgress.Items.Count - 1
            Application.DoEvents()
            dBRows.Add(CreateQVSTable("tbl_CHILEDataQVS", "chile", "chile"))
        End If

        ' Now run the SQL
        If dBRows.Count > 0 Then
            Using compactConnection As New SqlCeConnection(strCompactDBCS)
                compactConnection.Open()
                Try
                    ' All statements run in one transaction committed immediately; any exception
                    ' shows a message and makes the function return False.
                    Trans = compactConnection.BeginTransaction(IsolationLevel.ReadCommitted)
                    Dim cmdCompact As New SqlCeCommand()
                    cmdCompact.Connection = compactConnection
                    cmdCompact.Transaction = Trans
                    For Each strSQLText In dBRows
                        cmdCompact.CommandText = strSQLText
                        cmdCompact.ExecuteNonQuery()
                    Next
                    Trans.Commit(CommitMode.Immediate)
                Catch exSQL As Exception
                    MessageBox.Show("An error occurred adding the table to the database.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Success = False
                End Try
            End Using
        End If

        Return Success
    End Function

    ''' <summary>
    ''' Builds a source URL from the job's configured file-name template and downloads it to
    ''' StoreLocation. The markers |1|, |2| and |3| are replaced in order by FrameDate formatted
    ''' with part formats 1 to 3, which default to yyyy, MM and yyyyMMdd.
    ''' </summary>
    Private Function DownloadDatedJob(ByVal FrameDate As Date, ByVal StoreLocation As String) As Boolean
        Dim blnSuccess As Boolean = False
        Dim Store As New StringBuilder("")
        Dim strPieces As New List(Of String)
        Dim strParam As String = ""
        Dim strFinalDate As String = ""
        Dim strFilenameToStore As String = ""
        Dim strTemplate As String = ""
        Dim strTempl As String = ""
        Dim strSourceUrl As String = ""
        Dim intPosStart As Double = 0
        Dim intPosPointer As Integer = 0

        ' get the parameter string
        strParam = Config.DataJobsParameter(JOB_CLASS, EnumSets.DataJobParams.djpIncomingFileName)
        ' and the file place to store
        strFilenameToStore = StoreLocation

        ' Get the format for the year
        strFinalDate = Config.DataJobsParameter(JOB_CLASS, EnumSets.DataJobParams.djpPartFormat1)
        If strFinalDate.Trim = "" Then strFinalDate = "yyyy"

        ' Get the start location for year
        intPosPointer = InStr(strParam, "|1|")
        ' If "|1|" is found at InStr position 5, Substring(0, 4) keeps the four characters before
        ' it, and Substring(7) below starts just past the three-character marker. A missing marker
        ' gives 0, and Substring(0, -1) throws.
        Store.Append(strParam.Substring(0, intPosPointer - 1) & FrameDate.ToString(strFinalDate))
        strTemplate = strParam.Substring(intPosPointer + 2)


        strFinalDate = Config.DataJobsParameter(JOB_CLASS, EnumSets.DataJobParams.djpPartFormat2)
        If strFinalDate.Trim = "" Then strFinalDate = "MM"
        intPosPointer = InStr(strTemplate, "|2|")
        Store.Append(strTemplate.Substring(0, intPosPointer - 1) & FrameDate.ToString(strFinalDate))
        strTemplate = strTemplate.Substring(intPosPointer + 2)

        strFinalDate = Config.DataJobsParameter(JOB_CLASS, EnumSets.DataJobParams.djpPartFormat3)
        If strFinalDate.Trim = "" Then strFinalDate = "yyyyMMdd"
        intPosPointer = InStr(strTemplate, "|3|")
        Store.Append(strTemplate.Substring(0, intPosPointer - 1) & FrameDate.ToString(strFinalDate))
        strTemplate = strTemplate.Substring(intPosPointer + 2)
        ' Any text after the third marker is appended unchanged.
        Store.Append(strTemplate)
        strSourceUrl = Store.ToString

        'now build the download call
        If strSourceUrl.Trim > "" AndAlso strFilenameToStore.Trim > "" Then
            blnSuccess = DownloadDataFile(strSourceUrl.Trim, strFilenameToStore.Trim)
        End If

        Return blnSuccess
    End Function

    Private Sub cmdHelp_Click(sender As Object, e As EventArgs) Handles cmdHelp.Click
        If MessageBox.Show("This will open a web page. OK?", AppTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
            ' If the browser cannot be launched, the address is put on the clipboard so the user
            ' can open it by hand.
            Try
                LaunchUrlOrDocument("http://docs.example/chilean-data-capture/")
            Catch ex As Exception
                MessageBox.Show("Failed to launch the browser. The web address has been copied to the clipboard so you can try manually.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Clipboard.Clear()
                Clipboard.SetText("http://docs.example/chilean-data-capture/", TextDataFormat.Text)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shows m_strInfileName in the text viewer, first asking for a CSV when none is held;
    ''' cancelling that dialog leaves the name empty, and nothing is shown.
    ''' </summary>
    Private Sub cmdPreview_Click(sender As Object, e As EventArgs)
        Dim txtView As New FTextViewer

        If m_strInfileName.Trim = "" Then
            ' No file exists yet - pop the open dialog
            GetImportFile()
        End If

        If m_strInfileName.Trim > "" Then
            Try
                txtView.ViewFile(m_strInfileName)
                txtView.ShowDialog()
            Catch ex As Exception
                MessageBox.Show("The built-in viewer failed. Sorry!", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

    End Sub
End Class
