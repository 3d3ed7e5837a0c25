Imports System.Data.Sql
Imports System.Text
Imports System.IO
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports QVSCommonRoutines
Imports QVSEventsHandler
Public Class DataImportController

#Region "Single data file processing"

#Region "public events"
    ''' <summary>
    ''' Raised only by StartDownloads, when InitialiseComponent has not marked the controller
    ''' initialised, so the host can show the text in a message box and no job is attempted on that
    ''' call.
    ''' </summary>
    Public Event MessageBoxMsg(ByVal Message As String)
    ''' <summary>
    ''' Carries progress and result text to the host. Some raises are limited to program mode, but
    ''' those in StartJobFileProcessing and in both write passes are raised in any mode, so a
    ''' service host that handles the event receives them as well.
    ''' </summary>
    Public Event ProcessingMessage(ByVal Message As String)
    Public Shadows Event ValuedProcessingMessage(ByVal Message As String, ByRef ValueReturned As DialogResult)
    ''' <summary>
    ''' Raised only in program mode: between the load, matching and deletion phases of a write pass,
    ''' and at the end of LoadEarthquakeSet. This gives the host a point to act between the long
    ''' steps of a single job.
    ''' </summary>
    Public Event Yield()
#End Region

#Region "public properties and methods"

    'Copied for Ver 8b. Assumptions in the data import controller introduce problems related to formats 
    'and records from the Greek NOA. This section may be needed to provide Greek specific import methods
    Private importNOAJob As GRNOADataImport = Nothing
    ''' <summary>
    ''' Creates the GRNOA importer on first use and returns the same instance afterwards.
    ''' StartJobFileProcessing reuses this instance for GRNOA jobs, so anything a caller sets on it
    ''' stays in force for later imports run by this controller.
    ''' </summary>
    Public Function GreekDataImport() As GRNOADataImport
        If importNOAJob Is Nothing Then importNOAJob = New GRNOADataImport
        Return importNOAJob
    End Function
    'Global note: private variables; expose by properties; Public declarations of subs; private internal handlers
    Private importNOAArchive As GRNOAArchiveImport = Nothing
    ''' <summary>
    ''' Creates the archive importer once. On every call it then reapplies TextOrigin from TextStyle
    ''' and the current shared operation mode, so the instance always carries the settings of the
    ''' most recent caller.
    ''' </summary>
    Public Function GreekArchiveImport(ByVal TextStyle As Boolean) As GRNOAArchiveImport
        If importNOAArchive Is Nothing Then importNOAArchive = New GRNOAArchiveImport
        importNOAArchive.TextOrigin = TextStyle
        importNOAArchive.SetOperationMode(MDIGeneral.OperationMode)
        Return importNOAArchive
    End Function
    'Global note: private variables; expose by properties; Public declarations of subs; private internal handlers
    Dim cPT As New ParamTypes
    ''' <summary>
    ''' Default True. StartDownloads writes icounts.txt only while this is set, the controller is in
    ''' service mode and at least one job is configured.
    ''' </summary>
    Private m_bCreateNotificationFile As Boolean = True
    ''' <summary>
    ''' Result of the most recent CreateCSV: False when opening or writing the file threw.
    ''' StartJobFileProcessing copies it into qLocal.FileParseSuccess, so it becomes the CSV job's
    ''' overall success.
    ''' </summary>
    Private m_bCSVCreateSuccess As Boolean
    ''' <summary>
    ''' True only after InitiateADatedImport or InitiateATaiwanImport. The EMSC, NEWZ and TAIW
    ''' downloaders read it to choose the caller's dates over their rolling windows. StartDownloads
    ''' and InitSingleImport both reset it to False.
    ''' </summary>
    Private m_bDatedImport As Boolean
    Private m_bInitialised As Boolean
    ''' <summary>
    ''' Selects CSV mode. When True, StartJobFileProcessing parses into qLocal and writes a CSV file
    ''' instead of matching against the database, and it leaves the database counters, the
    ''' stored-key list and NQuakes untouched.
    ''' </summary>
    Private m_bOutputToCSV As Boolean
    ''' <summary>
    ''' Written by every Launch method from StartJobFileProcessing's result. StartDownloads reads it
    ''' straight after each launch to note OK or FAILED for that job.
    ''' </summary>
    Private m_bProcessDataFailed As Boolean
    Private m_bProcessLocationOnlyMismatch As Boolean
    ''' <summary>
    ''' Default True. Passed to ExecuteNonQueryFromList along with each job's statement list. When
    ''' set, a failed or short execution also writes the rolled-back notice and the stored error
    ''' lines to the diagnostics.
    ''' </summary>
    Private m_bStopOnError As Boolean = True
    Private m_bSuppressDownload As Boolean
    ''' <summary>
    ''' Read from the diagsService parameter in InitialiseComponent. Controls whether StartDownloads
    ''' sends its collected job lines and completion notices to the event log.
    ''' </summary>
    Private m_bVerbose As Boolean
    ''' <summary>
    ''' Offset added to each job's configured tick count in StartDownloads. With the default 5 and a
    ''' job setting of 10, the job runs only when the service tick count is a multiple of 15.
    ''' </summary>
    Private m_intServiceLapseTime As Integer = 5
    Private m_intServiceTicks As Integer = 0
    ''' <summary>
    ''' Job codes to run, replaced from configuration by InitialiseComponent. StartDownloads runs
    ''' them in list order and matches each entry exactly against its case labels, so an entry with
    ''' no matching case is passed over without any message.
    ''' </summary>
    Private m_listDataJobs As New List(Of String)
    ''' <summary>
    ''' Path that CreateCSV writes to. The single-job entry points set it from the caller's
    ''' argument, and OutputCSVFile sets it to a file under My Documents. Any file already at this
    ''' path is deleted before writing.
    ''' </summary>
    Private m_strCSVDataStore As String = ""
    Private m_strEndingDate As String = ""
    Private m_strStartingDate As String = ""
    ''' <summary>
    ''' Year and month of the Taiwan download as six characters: four for the year, then two for the
    ''' month. InitiateATaiwanImport sets it for dated runs; for scheduled runs
    ''' DownloadDatedTaiwanFile sets it from the current UTC date.
    ''' </summary>
    Private m_strTWStart As String = ""

    ' ReSharper disable once InconsistentNaming
    Private classEventLog As New QVSEventsHandler.QVSEventsHandler
    ''' <summary>
    ''' Stored events of the current job, loaded by LoadEarthquakeSet for the incoming file's date
    ''' range. Both write passes compare incoming events against it, fill the Amended values of its
    ''' entries and mark entries WasProcessed. Entries in the date range that the incoming file does
    ''' not account for become deletions.
    ''' </summary>
    Private EQuakes As EQJob = Nothing
    ' ReSharper disable once InconsistentNaming
    Private NQuakes As EQJob = Nothing
    ''' <summary>
    ''' Events parsed for a CSV-mode job. A new instance is made for each CSV job in
    ''' StartJobFileProcessing, and CreateCSVOutputFile writes it out.
    ''' </summary>
    Private qLocal As EQJob = Nothing

    ''' <summary>
    ''' Pair keys of the form PrimeEvent|MatchedEvent, read from tbl_DiscardPairs.
    ''' CreateAReviewRecord skips any stored-and-incoming pair whose key is here. InitialiseDiscards
    ''' only adds to the list, so its entries stay for later jobs run on the same instance.
    ''' </summary>
    Private m_listDiscards As New List(Of String)
    ''' <summary>
    ''' Keys of the stored events that LoadEarthquakeSet put into EQuakes, cleared at the start of
    ''' each database-mode job. BeginWriteLines decides by membership here whether an incoming event
    ''' is already stored.
    ''' </summary>
    Private m_listEQID As New List(Of String)
    ''' <summary>
    ''' Set by LoadEarthquakeSet when the stored-event read failed with operational errors. Both
    ''' write passes clear it just before the load, and when it is set afterwards they skip all
    ''' matching and writing.
    ''' </summary>
    Private m_bSubRoutineCriticalError As Boolean
    ''' <summary>
    ''' Set by each Launch method. When True, StartJobFileProcessing runs a job that is configured
    ''' but suspended. Scheduled runs pass False, so suspended jobs are left out of them.
    ''' </summary>
    Private m_bSingleFileImport As Boolean
    ''' <summary>
    ''' Source tag of the current job, such as usgs or noa. It limits LoadEarthquakeSet to rows with
    ''' that FileSource, is written into FileSource by CreateNewRecord, and fills the FileSrc column
    ''' of CSV rows for most jobs.
    ''' </summary>
    Private m_strJobFileSource As String = ""
    ''' <summary>
    ''' Full widths of the inner match window. CheckForNonIDNonVersionDuplicate searches half of
    ''' each width on either side of the incoming value. Both write passes reset these to defaults
    ''' and may then override them from configuration before any matching starts.
    ''' </summary>
    Private m_ndecLatVariance As Decimal
    Private m_ndecLonVariance As Decimal
    Private m_ndecMagVariance As Decimal
    Private m_ndecDepthVariance As Decimal
    Private m_ndecTimeVariance As Decimal
    ''' <summary>
    ''' Full widths of the outer window, used only when the inner window finds no stored event. Any
    ''' candidate found here sends the incoming event to review rather than revising a stored event.
    ''' </summary>
    Private m_ndecMaxLatVariance As Decimal
    Private m_ndecMaxLonVariance As Decimal
    Private m_ndecMaxMagVariance As Decimal
    Private m_ndecMaxDepthVariance As Decimal
    Private m_ndecMaxTimeVariance As Decimal

    ''' <summary>
    ''' Runs every configured job once for one service tick. For each job code it works out from the
    ''' tick count whether the job is due, launches it without the single-file override, and notes
    ''' the result. After the loop it logs those notes when verbose and, in service mode, writes the
    ''' icounts.txt summary. An exception anywhere abandons the jobs still left in the list.
    ''' </summary>
    Public Sub StartDownloads(ByVal serviceTicks As Integer)
        Dim bJobOK As Boolean = False
        Dim bTickToGo As Boolean = False
        Dim intLapseMinutes As Integer = 0
        Dim intServiceTicks As Integer = 0
        Dim listDownloadLines As New List(Of String)

        Try
            If m_bInitialised = True Then
                ' Counters and the alert list are cleared once per call rather than once per job,
                ' so icounts.txt totals every job launched in this run.
                MDIGeneral.eCounts.ClearCounts()
                MDIGeneral.NewAlertList.Clear()
                ' Scheduled runs always use the rolling download windows and write to the
                ' database, whatever an earlier single-job call left in these two flags.
                m_bDatedImport = False
                m_bOutputToCSV = False
                For Each singleJob In m_listDataJobs

                    ' Each branch repeats one pattern. Outside service mode the job runs on every
                    ' call. In service mode, a positive tick setting plus m_intServiceLapseTime
                    ' gives the interval, and the job runs only when serviceTicks is an exact
                    ' multiple of that interval.
                    Select Case singleJob
                        Case "AUST"
                            bTickToGo = True
                            If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSServ Then
                                intLapseMinutes = CInt(Val(MDIGeneral.qvsConfig().DataJobsParameter("AUST", QVSConfiguration.EnumSets.DataJobParams.djpJobTicks)))
                                If intLapseMinutes > 0 Then
                                    ' Worked example: a lapse of 5 and job ticks of 10 give 15.
                                    ' serviceTicks 45 leaves remainder 0 and the job runs; 50
                                    ' leaves 5 and the job is skipped. A tick setting of 0, or
                                    ' text that Val reads as 0, runs the job on every call, and
                                    ' serviceTicks 0 runs every job.
                                    intServiceTicks = m_intServiceLapseTime + intLapseMinutes
                                    If serviceTicks Mod intServiceTicks <> 0 Then
                                        bTickToGo = False
                                    End If
                                End If
                            End If
                            If bTickToGo Then
                                If m_bVerbose Then listDownloadLines.Add(singleJob & " is launching.")
                                ' False keeps suspended jobs out of scheduled runs.
                                ' m_bProcessDataFailed, read next, holds the result of this
                                ' launch.
                                Call LaunchAUST(False)
                                If m_bVerbose Then
                                    If m_bProcessDataFailed Then
                                        listDownloadLines.Add(singleJob & " has returned FAILED.")
                                    Else
                                        listDownloadLines.Add(singleJob & " has returned OK.")
                                    End If
                                End If
                            End If

                        Case "BGSUK"
                            bTickToGo = True
                            If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSServ Then
                                intLapseMinutes = CInt(Val(MDIGeneral.qvsConfig().DataJobsParameter("BGSUK", QVSConfiguration.EnumSets.DataJobParams.djpJobTicks)))
                                ' Unlike the other branches, BGSUK notes its tick arithmetic when
                                ' verbose, which shows why it did or did not launch on this tick.
                                If m_bVerbose Then listDownloadLines.Add("UK job ticks = " & intLapseMinutes.ToString)
                                If intLapseMinutes > 0 Then
                                    intServiceTicks = m_intServiceLapseTime + intLapseMinutes
                                    If m_bVerbose Then listDownloadLines.Add("Agregated UK job ticks = " & intServiceTicks.ToString)
                                    If serviceTicks Mod intServiceTicks <> 0 Then
                                        If m_bVerbose Then listDownloadLines.Add("Job will NOT launch.")
                                        bTickToGo = False
                                    End If
                                End If
                            End If
                            If bTickToGo Then
                                If m_bVerbose Then listDownloadLines.Add(singleJob & " is launching.")
                                Call LaunchBGSUK(False)
                                ' From this branch on, the OK or FAILED line is added whatever
                                ' m_bVerbose is. listDownloadLines still reaches the event log
                                ' only when m_bVerbose is set.
                                If m_bProcessDataFailed Then
                                    listDownloadLines.Add(singleJob & " has returned FAILED.")
                                Else
                                    listDownloadLines.Add(singleJob & " has returned OK.")
                                End If
                            End If

                        Case "NRCAN"
                            bTickToGo = True
                            If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSServ Then
                                intLapseMinutes = CInt(Val(MDIGeneral.qvsConfig().DataJobsParameter("NRCAN", QVSConfiguration.EnumSets.DataJobParams.djpJobTicks)))
                                If intLapseMinutes > 0 Then
                                    intServiceTicks = m_intServiceLapseTime + intLapseMinutes
                                    If serviceTicks Mod intServiceTicks <> 0 Then
                                        bTickToGo = False
                                    End If
                                End If
                            End If
                            If bTickToGo Then
                                If m_bVerbose Then listDownloadLines.Add(singleJob & " is launching.")
                                Call LaunchNRCAN(False)
                                If m_bProcessDataFailed Then
                                    listDownloadLines.Add(singleJob & " has returned FAILED.")
                                Else
                                    listDownloadLines.Add(singleJob & " has returned OK.")
                                End If
                            End If

                        Case "EMSC"
                            bTickToGo = True
                            If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSServ Then
                                intLapseMinutes = CInt(Val(MDIGeneral.qvsConfig().DataJobsParameter("EMSC", QVSConfiguration.EnumSets.DataJobParams.djpJobTicks)))
                                If intLapseMinutes > 0 Then
                                    intServiceTicks = m_intServiceLapseTime + intLapseMinutes
                                    If serviceTicks Mod intServiceTicks <> 0 Then
                                        bTickToGo = False
                                    End If
                                End If
                            End If
                            If bTickToGo Then
                                If m_bVerbose Then listDownloadLines.Add(singleJob & " is launching.")
                                Call LaunchEMSC(False)
                                If m_bProcessDataFailed Then
                                    listDownloadLines.Add(singleJob & " has returned FAILED.")
                                Else
                                    listDownloadLines.Add(singleJob & " has returned OK.")
                                End If
                            End If

                        Case "GFZP"
                            bTickToGo = True
                            If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSServ Then
                                intLapseMinutes = CInt(Val(MDIGeneral.qvsConfig().DataJobsParameter("GFZP", QVSConfiguration.EnumSets.DataJobParams.djpJobTicks)))
                                If intLapseMinutes > 0 Then
                                    intServiceTicks = m_intServiceLapseTime + intLapseMinutes
                                    If serviceTicks Mod intServiceTicks <> 0 Then
                                        bTickToGo = False
                                    End If
                                End If
                            End If
                            If bTickToGo Then
                                If m_bVerbose Then listDownloadLines.Add(singleJob & " is launching.")
                                Call LaunchPotsdam(False)
                                If m_bProcessDataFailed Then
                                    listDownloadLines.Add(singleJob & " has returned FAILED.")
                                Else
                                    listDownloadLines.Add(singleJob & " has returned OK.")
                                End If
                            End If

                        Case "GRNOA"
                            bTickToGo = True
                            If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSServ Then
                                intLapseMinutes = CInt(Val(MDIGeneral.qvsConfig().DataJobsParameter("GRNOA", QVSConfiguration.EnumSets.DataJobParams.djpJobTicks)))
                                If intLapseMinutes > 0 Then
                                    intServiceTicks = m_intServiceLapseTime + intLapseMinutes
                                    If serviceTicks Mod intServiceTicks <> 0 Then
                                        bTickToGo = False
                                    End If
                                End If
                            End If
                            If bTickToGo Then
                                If m_bVerbose Then listDownloadLines.Add(singleJob & " is launching.")
                                Call LaunchGRNOA(False)
                                If m_bProcessDataFailed Then
                                    listDownloadLines.Add(singleJob & " has returned FAILED.")
                                Else
                                    listDownloadLines.Add(singleJob & " has returned OK.")
                                End If
                            End If

                        Case "ICE"
                            bTickToGo = True
                            If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSServ Then
                                intLapseMinutes = CInt(Val(MDIGeneral.qvsConfig().DataJobsParameter("ICE", QVSConfiguration.EnumSets.DataJobParams.djpJobTicks)))
                                If intLapseMinutes > 0 Then
                                    intServiceTicks = m_intServiceLapseTime + intLapseMinutes
                                    If serviceTicks Mod intServiceTicks <> 0 Then
                                        bTickToGo = False
                                    End If
                                End If
                            End If
                            If bTickToGo Then
                                If m_bVerbose Then listDownloadLines.Add(singleJob & " is launching.")
                                ' The ICE job code launches through LaunchVEDUR, which runs under
                                ' the source tag vedur.
                                Call LaunchVEDUR(False)
                                If m_bProcessDataFailed Then
                                    listDownloadLines.Add(singleJob & " has returned FAILED.")
                                Else
                                    listDownloadLines.Add(singleJob & " has returned OK.")
                                End If
                            End If

                        Case "IRAN"
                            bTickToGo = True
                            If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSServ Then
                                intLapseMinutes = CInt(Val(MDIGeneral.qvsConfig().DataJobsParameter("IRAN", QVSConfiguration.EnumSets.DataJobParams.djpJobTicks)))
                                If intLapseMinutes > 0 Then
                                    intServiceTicks = m_intServiceLapseTime + intLapseMinutes
                                    If serviceTicks Mod intServiceTicks <> 0 Then
                                        bTickToGo = False
                                    End If
                                End If
                            End If
                            If bTickToGo Then
                                If m_bVerbose Then listDownloadLines.Add(singleJob & " is launching.")
                                Call LaunchIRAN(False)
                                If m_bProcessDataFailed Then
                                    listDownloadLines.Add(singleJob & " has returned FAILED.")
                                Else
                                    listDownloadLines.Add(singleJob & " has returned OK.")
                                End If
                            End If

                        Case "JMA"
                            bTickToGo = True
                            If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSServ Then
                                intLapseMinutes = CInt(Val(MDIGeneral.qvsConfig().DataJobsParameter("JMA", QVSConfiguration.EnumSets.DataJobParams.djpJobTicks)))
                                If intLapseMinutes > 0 Then
                                    intServiceTicks = m_intServiceLapseTime + intLapseMinutes
                                    If serviceTicks Mod intServiceTicks <> 0 Then
                                        bTickToGo = False
                                    End If
                                End If
                            End If
                            If bTickToGo Then
                                If m_bVerbose Then listDownloadLines.Add(singleJob & " is launching.")
                                Call LaunchJMA(False)
                                If m_bProcessDataFailed Then
                                    listDownloadLines.Add(singleJob & " has returned FAILED.")
                                Else
                                    listDownloadLines.Add(singleJob & " has returned OK.")
                                End If
                            End If

                        Case "TAIW"
                            bTickToGo = True
                            If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSServ Then
                                intLapseMinutes = CInt(Val(MDIGeneral.qvsConfig().DataJobsParameter("TAIW", QVSConfiguration.EnumSets.DataJobParams.djpJobTicks)))
                                If intLapseMinutes > 0 Then
                                    intServiceTicks = m_intServiceLapseTime + intLapseMinutes
                                    If serviceTicks Mod intServiceTicks <> 0 Then
                                        bTickToGo = False
                                    End If
                                End If
                            End If
                            If bTickToGo Then
                                If m_bVerbose Then listDownloadLines.Add(singleJob & " is launching.")
                                Call LaunchTAIWAN(False)
                                If m_bProcessDataFailed Then
                                    listDownloadLines.Add(singleJob & " has returned FAILED.")
                                Else
                                    listDownloadLines.Add(singleJob & " has returned OK.")
                                End If
                            End If

                        Case "NEWZ"
                            bTickToGo = True
                            If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSServ Then
                                intLapseMinutes = CInt(Val(MDIGeneral.qvsConfig().DataJobsParameter("NEWZ", QVSConfiguration.EnumSets.DataJobParams.djpJobTicks)))
                                If intLapseMinutes > 0 Then
                                    intServiceTicks = m_intServiceLapseTime + intLapseMinutes
                                    If serviceTicks Mod intServiceTicks <> 0 Then
                                        bTickToGo = False
                                    End If
                                End If
                            End If
                            If bTickToGo Then
                                If m_bVerbose Then listDownloadLines.Add(singleJob & " is launching.")
                                Call LaunchGeoNet(False)
                                If m_bProcessDataFailed Then
                                    listDownloadLines.Add(singleJob & " has returned FAILED.")
                                Else
                                    listDownloadLines.Add(singleJob & " has returned OK.")
                                End If
                            End If

                        ' The five USGS codes share one branch. The code itself is passed on, so
                        ' each one reads its own tick setting and is imported under its own job
                        ' class.
                        Case "US30M2", "US30M4", "US07M1", "US07M2", "US07M4"
                            bTickToGo = True
                            If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSServ Then
                                intLapseMinutes = CInt(Val(MDIGeneral.qvsConfig().DataJobsParameter(singleJob, QVSConfiguration.EnumSets.DataJobParams.djpJobTicks)))
                                If intLapseMinutes > 0 Then
                                    intServiceTicks = m_intServiceLapseTime + intLapseMinutes
                                    If serviceTicks Mod intServiceTicks <> 0 Then
                                        bTickToGo = False
                                    End If
                                End If
                            End If
                            If bTickToGo Then
                                If m_bVerbose Then listDownloadLines.Add(singleJob & " is launching.")
                                Call LaunchUSGS(singleJob, False)
                                If m_bProcessDataFailed Then
                                    listDownloadLines.Add(singleJob & " has returned FAILED.")
                                Else
                                    listDownloadLines.Add(singleJob & " has returned OK.")
                                End If
                            End If

                    End Select
                Next
                ' Job lines are held until every job has run and are then written together, so a
                ' verbose log shows one block per run followed by the completion line.
                If m_bVerbose Then
                    For Each downloadLine In listDownloadLines
                        classEventLog.WriteLogEntry(downloadLine, QVSEventsHandler.QVSLogEntryType.qetInformation, 100, "E4B43E3B46D0E6A2AFF4")
                    Next
                    classEventLog.WriteLogEntry("Data jobs completed", QVSEventsHandler.QVSLogEntryType.qetInformation, 100, "E4B43E3B46D0E6A2AFF4")
                End If

                ' The notice file is opened with append off, so each qualifying run overwrites it
                ' and it only ever describes the latest run.
                If m_bCreateNotificationFile AndAlso MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSServ AndAlso m_listDataJobs.Count > 0 Then
                    Dim writeNoticeFile As New StreamWriter(MDIGeneral.qvsConfig().ApplicationDataFolder & "\icounts.txt", False)
                    ' The first timestamp is local time and the second is UTC; both use a sortable
                    ' year-first pattern.
                    writeNoticeFile.WriteLine("Import Counts @" & Now.ToString("yyyy-MM-ddTHH:mm:ss"))
                    writeNoticeFile.WriteLine("UTC Date/Time: " & Now.ToUniversalTime.ToString("yyyy-MM-ddTHH:mm:ssZ"))
                    writeNoticeFile.WriteLine("New records: " & MDIGeneral.eCounts.NewRecords.ToString)
                    writeNoticeFile.WriteLine("Revisions: " & MDIGeneral.eCounts.Revisions.ToString)
                    writeNoticeFile.WriteLine("For Review: " & MDIGeneral.eCounts.ForReview.ToString)
                    writeNoticeFile.WriteLine("Existing Alternatives: " & MDIGeneral.eCounts.ExistingAlternates.ToString)
                    writeNoticeFile.WriteLine("New Alternatives: " & MDIGeneral.eCounts.NewAlternatives.ToString)
                    writeNoticeFile.WriteLine("Duplicates: " & MDIGeneral.eCounts.Duplicates.ToString)
                    writeNoticeFile.WriteLine("Deletions: " & MDIGeneral.eCounts.Deletions.ToString)
                    writeNoticeFile.WriteLine("Errors listed: " & MDIGeneral.ReadErrorCount.ToString)
                    writeNoticeFile.WriteLine("Warnings listed: " & MDIGeneral.ReadWarningCount.ToString)
                    ' The <==> lines enclose the new-event alerts. There is one alert per new
                    ' record, in the form date|magnitude|location|eventID|network|jobclass, as
                    ' built by the write passes.
                    writeNoticeFile.WriteLine("<==>")
                    For Each newDataAlert In MDIGeneral.NewAlertList
                        writeNoticeFile.WriteLine(newDataAlert)
                    Next
                    writeNoticeFile.WriteLine("<==>")
                    If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSServ Then
                        writeNoticeFile.WriteLine("Source: QVSDataService")
                    Else
                        writeNoticeFile.WriteLine("Source: QVS Program")
                    End If
                    writeNoticeFile.Close()
                End If
            Else
                ' Reached when InitialiseComponent has not run or found no jobs. No job is
                ' attempted, but the program-mode Ready message below is still raised.
                RaiseEvent MessageBoxMsg("The Data Controller has not been initialised. Speak to the programmer!!")
            End If
            If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSProg Then
                RaiseEvent ProcessingMessage("Ready")
            End If
            If m_bVerbose Then
                classEventLog.WriteLogEntry("Data jobs completed OK", QVSEventsHandler.QVSLogEntryType.qetInformation, 100, "E4B43E3B46D0E6A2AFF4")
            End If
        Catch ex As Exception
            ' The whole job loop sits inside this Try, so one exception also stops the jobs after
            ' it, and the counts gathered so far are not written to icounts.txt.
            classEventLog.WriteLogEntry("One or more data jobs may have failed.", QVSEventsHandler.QVSLogEntryType.qetWarning, 112, "E4B43E3B46D0E6A2AFF4")
            If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSProg Then RaiseEvent ProcessingMessage("Data import controller error.")
        End Try
    End Sub

    ''' <summary>
    ''' Runs one job by code, downloading its data and writing to the database. It passes
    ''' SuppressDownload False and an empty CSV path.
    ''' </summary>
    Public Sub InitiateAnImport(ByVal JOB As String)
        Call InitSingleImport(JOB, False, "")
    End Sub

    ''' <summary>
    ''' Runs one job. A path that is not blank after trimming is stored as m_strCSVDataStore and
    ''' SuppressDownload is set True. InitSingleImport still clears m_bOutputToCSV, so the job
    ''' writes to the database either way.
    ''' </summary>
    Public Sub InitiateAnImport(ByVal JOB As String, ByVal CSVDataFile As String)

        If CSVDataFile.Trim > "" Then
            Call InitSingleImport(JOB, True, CSVDataFile)
        Else
            Call InitSingleImport(JOB, False, "")
        End If

    End Sub

    ''' <summary>
    ''' Runs a job over a caller-chosen date range. The date strings are stored as given, and a
    ''' CSVDestination that is not blank switches the job to CSV output in place of the database
    ''' write.
    ''' </summary>
    Public Sub InitiateADatedImport(ByVal JOB As String, ByVal StartingDate As String, ByVal EndingDate As String, ByVal CSVDestination As String)
        m_strStartingDate = StartingDate
        m_strEndingDate = EndingDate
        m_bSuppressDownload = False
        m_bDatedImport = True
        If CSVDestination.Trim > "" Then
            m_strCSVDataStore = CSVDestination
            m_bOutputToCSV = True
        Else
            m_strCSVDataStore = ""
            m_bOutputToCSV = False
        End If

        ' Only these four codes launch; any other code stores the settings and returns without
        ' running. GRNOA and GFZP route to DownloadUndatedDataFiles, which does not read the
        ' stored dates, while EMSC and NEWZ do use them.
        Select Case JOB
            Case "EMSC"
                Call LaunchEMSC(True)
            Case "GRNOA"
                Call LaunchGRNOA(True)
            Case "GFZP"
                Call LaunchPotsdam(True)
            Case "NEWZ"
                Call LaunchGeoNet(True)
        End Select
    End Sub

    ''' <summary>
    ''' Runs the Taiwan job from one starting month, optionally into a CSV file, through the dated
    ''' branch of DownloadDatedTaiwanFile.
    ''' </summary>
    Public Sub InitiateATaiwanImport(ByVal StartingYear As Integer, ByVal StartingMonth As Integer, ByVal CSVDestination As String)

        ' Builds the month key: the year padded to four digits, then the month padded to two, so
        ' month 3 is written as 03 after the year.
        m_strTWStart = Format(StartingYear, "0000") & Format(StartingMonth, "00")
        m_bSuppressDownload = False
        m_bDatedImport = True
        If CSVDestination.Trim > "" Then
            m_strCSVDataStore = CSVDestination
            m_bOutputToCSV = True
        Else
            m_strCSVDataStore = ""
            m_bOutputToCSV = False
        End If

        ' Always launches with the single-file override, so a suspended Taiwan job still runs from
        ' here.
        Call LaunchTAIWAN(True)

    End Sub

    ''' <summary>
    ''' Shared body of the InitiateAnImport overloads. It sets the mode fields for a database write
    ''' and launches the job with the single-file override, so suspended jobs run too.
    ''' </summary>
    Private Sub InitSingleImport(ByVal JOB As String, ByVal SuppressDownload As Boolean, ByVal CSVDataStore As String)
        Dim headerLines As New List(Of String)
        Dim bDataFileSpecified As Boolean = False

        ' Records the caller's choice and CSV path; the job's route is still decided by
        ' m_bOutputToCSV, cleared below.
        m_bSuppressDownload = SuppressDownload
        m_strCSVDataStore = CSVDataStore
        m_bDatedImport = False
        m_bOutputToCSV = False

        Try
            ' An unknown code matches no case and nothing runs, yet the completion line below is
            ' still written.
            Select Case JOB
                Case "AUST"
                    Call LaunchAUST(True)
                Case "BGSUK"
                    Call LaunchBGSUK(True)
                Case "NRCAN"
                    Call LaunchNRCAN(True)
                Case "EMSC"
                    Call LaunchEMSC(True)
                Case "GRNOA"
                    Call LaunchGRNOA(True)
                Case "GFZP"
                    Call LaunchPotsdam(True)
                Case "ICE"
                    Call LaunchVEDUR(True)
                Case "IRAN"
                    Call LaunchIRAN(True)
                Case "US30M2", "US30M4", "US07M1", "US07M2", "US07M4"
                    Call LaunchUSGS(JOB, True)
                Case "NEWZ"
                    Call LaunchGeoNet(True)
                Case "JMA"
                    Call LaunchJMA(True)
                Case "TAIW"
                    Call LaunchTAIWAN(True)
            End Select
            ' This line does not consult m_bProcessDataFailed, so it is written after a failed job
            ' as well. Only an exception takes the warning path.
            classEventLog.WriteLogEntry("Data job " & JOB & " completed OK", QVSEventsHandler.QVSLogEntryType.qetInformation, 100, "D97AC696F5895AAC41A0")
            If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSProg Then
                RaiseEvent ProcessingMessage("Ready")
            End If
        Catch ex As Exception
            classEventLog.WriteLogEntry("One or more data jobs may have failed.", QVSEventsHandler.QVSLogEntryType.qetWarning, 112, "D97AC696F5895AAC41A0")
            If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSProg Then RaiseEvent ProcessingMessage("Data import controller error.")
        End Try

    End Sub

    'Friend files made public for VB6 library version
    Public Property CreateNotifyFile As Boolean
        Get
            Return m_bCreateNotificationFile
        End Get
        Set(value As Boolean)
            m_bCreateNotificationFile = value
        End Set
    End Property

    Public Property StopProcessingOnError As Boolean
        Get
            Return m_bStopOnError
        End Get
        Set(value As Boolean)
            m_bStopOnError = value
        End Set
    End Property

    Public WriteOnly Property ServiceTicks As Integer
        Set(value As Integer)
            m_intServiceTicks = value
        End Set
    End Property

    ''' <summary>
    ''' Changes the offset that StartDownloads adds to each job's tick setting; see
    ''' m_intServiceLapseTime for the arithmetic.
    ''' </summary>
    Public WriteOnly Property ServiceLapseTime As Integer
        Set(value As Integer)
            m_intServiceLapseTime = value
        End Set
    End Property


    ''' <summary>
    ''' Success of the last CSV write, for callers of the CSV entry points and OutputCSVFile.
    ''' </summary>
    Public ReadOnly Property CSVCreateSuccess As Boolean
        Get
            Return m_bCSVCreateSuccess
        End Get
    End Property

    ''' <summary>
    ''' Writes the shared MDIGeneral.OperationMode, so it changes the mode seen by every user of
    ''' that module, not just this controller.
    ''' </summary>
    Public WriteOnly Property SetOperationMode As QVSConfiguration.EnumSets.QVSOperationalMode
        Set(value As QVSConfiguration.EnumSets.QVSOperationalMode)
            MDIGeneral.OperationMode = value
        End Set
    End Property

#End Region

#Region "private subroutines"

    ''' <summary>
    ''' Every Launch method follows this shape: record whether the run is a single-file import, call
    ''' StartJobFileProcessing with the job class and its source tag, and store the inverse of its
    ''' result in m_bProcessDataFailed for StartDownloads.
    ''' </summary>
    Private Sub LaunchAUST(ByVal SingleFileImport As Boolean)
        m_bSingleFileImport = SingleFileImport
        If Not StartJobFileProcessing("AUST", "aust") Then
            m_bProcessDataFailed = True
        Else
            m_bProcessDataFailed = False
        End If
    End Sub

    ''' <summary>
    ''' EMSC downloads through DownloadEMSCDatedFile, so a dated import uses the stored start and
    ''' end dates.
    ''' </summary>
    Private Sub LaunchEMSC(ByVal SingleFileImport As Boolean)
        m_bSingleFileImport = SingleFileImport
        If Not StartJobFileProcessing("EMSC", "emsc") Then
            m_bProcessDataFailed = True
        Else
            m_bProcessDataFailed = False
        End If
    End Sub

    ''' <summary>
    ''' NEWZ runs under the tag newz; its download goes through DownloadDatedDataFiles.
    ''' </summary>
    Private Sub LaunchGeoNet(ByVal SingleFileImport As Boolean)
        m_bSingleFileImport = SingleFileImport
        If Not StartJobFileProcessing("NEWZ", "newz") Then
            m_bProcessDataFailed = True
        Else
            m_bProcessDataFailed = False
        End If
    End Sub

    ''' <summary>
    ''' All five USGS job codes share the tag usgs, so within any one table LoadEarthquakeSet's
    ''' FileSource filter does not tell them apart.
    ''' </summary>
    Private Sub LaunchUSGS(ByVal JOBCODE As String, ByVal SingleFileImport As Boolean)
        m_bSingleFileImport = SingleFileImport
        If Not StartJobFileProcessing(JOBCODE, "usgs") Then
            m_bProcessDataFailed = True
        Else
            m_bProcessDataFailed = False
        End If
    End Sub

    ''' <summary>
    ''' BGSUK stores its rows under the tag bgs.
    ''' </summary>
    Private Sub LaunchBGSUK(ByVal SingleFileImport As Boolean)
        m_bSingleFileImport = SingleFileImport
        If Not StartJobFileProcessing("BGSUK", "bgs") Then
            m_bProcessDataFailed = True
        Else
            m_bProcessDataFailed = False
        End If
    End Sub

    ''' <summary>
    ''' NRCAN runs under the tag nrcan and is parsed by NRCANDataImport's JSON importer.
    ''' </summary>
    Private Sub LaunchNRCAN(ByVal SingleFileImport As Boolean)
        m_bSingleFileImport = SingleFileImport
        If Not StartJobFileProcessing("NRCAN", "nrcan") Then
            m_bProcessDataFailed = True
        Else
            m_bProcessDataFailed = False
        End If
    End Sub

    ''' <summary>
    ''' GFZP runs under the tag gfzp. Its download is undated, so a dated import fetches the same
    ''' file as a scheduled run.
    ''' </summary>
    Private Sub LaunchPotsdam(ByVal SingleFileImport As Boolean)
        m_bSingleFileImport = SingleFileImport
        If Not StartJobFileProcessing("GFZP", "gfzp") Then
            m_bProcessDataFailed = True
        Else
            m_bProcessDataFailed = False
        End If
    End Sub

    ''' <summary>
    ''' GRNOA runs under the tag noa, and CreateCSV writes noa as the CSV source for this class.
    ''' </summary>
    Private Sub LaunchGRNOA(ByVal SingleFileImport As Boolean)
        m_bSingleFileImport = SingleFileImport
        If Not StartJobFileProcessing("GRNOA", "noa") Then
            m_bProcessDataFailed = True
        Else
            m_bProcessDataFailed = False
        End If
    End Sub

    ''' <summary>
    ''' IRAN runs under the tag iran and is parsed by the same ICEDataImport as ICE, but unlike ICE
    ''' it goes through the ID-based write pass.
    ''' </summary>
    Private Sub LaunchIRAN(ByVal SingleFileImport As Boolean)
        m_bSingleFileImport = SingleFileImport
        If Not StartJobFileProcessing("IRAN", "iran") Then
            m_bProcessDataFailed = True
        Else
            m_bProcessDataFailed = False
        End If
    End Sub

    ''' <summary>
    ''' ESPANA has an empty case in the importer Select, so no parser runs. NQuakes.FileParseSuccess
    ''' keeps the False set just before that Select, and the job reports failure.
    ''' </summary>
    Private Sub LaunchSPAIN(ByVal SingleFileImport As Boolean)
        m_bSingleFileImport = SingleFileImport
        If Not StartJobFileProcessing("ESPANA", "spain") Then
            m_bProcessDataFailed = True
        Else
            m_bProcessDataFailed = False
        End If
    End Sub

    ''' <summary>
    ''' TAIW downloads through DownloadDatedTaiwanFile, and CreateCSV writes taiw as its CSV source.
    ''' </summary>
    Private Sub LaunchTAIWAN(ByVal SingleFileImport As Boolean)
        m_bSingleFileImport = SingleFileImport
        If Not StartJobFileProcessing("TAIW", "taiw") Then
            m_bProcessDataFailed = True
        Else
            m_bProcessDataFailed = False
        End If
    End Sub

    ''' <summary>
    ''' TURK matches no importer case and falls to Case Else, so, as with ESPANA, the job ends with
    ''' FileParseSuccess False.
    ''' </summary>
    Private Sub LaunchTURKEY(ByVal SingleFileImport As Boolean)
        m_bSingleFileImport = SingleFileImport
        If Not StartJobFileProcessing("TURK", "turk") Then
            m_bProcessDataFailed = True
        Else
            m_bProcessDataFailed = False
        End If
    End Sub

    ''' <summary>
    ''' JMA, like ICE, goes through BeginNONIDWriteLines, where events are matched by position,
    ''' magnitude, depth and time rather than by ID.
    ''' </summary>
    Private Sub LaunchJMA(ByVal SingleFileImport As Boolean)
        m_bSingleFileImport = SingleFileImport
        If Not StartJobFileProcessing("JMA", "jma") Then
            m_bProcessDataFailed = True
        Else
            m_bProcessDataFailed = False
        End If
    End Sub

    ''' <summary>
    ''' ICE stores its rows under the tag vedur and uses the value-window write pass.
    ''' </summary>
    Private Sub LaunchVEDUR(ByVal SingleFileImport As Boolean)
        m_bSingleFileImport = SingleFileImport
        If Not StartJobFileProcessing("ICE", "vedur") Then
            m_bProcessDataFailed = True
        Else
            m_bProcessDataFailed = False
        End If
    End Sub

    ''' <summary>
    ''' Splits a Windows path at its last backslash. For C:\data\file.txt, InStrRev finds the
    ''' backslash at position 8, so ExtractPath True returns Substring(0, 7), which is C:\data, and
    ''' False returns Substring(8), which is file.txt. A string without a backslash comes back
    ''' unchanged in both modes.
    ''' </summary>
    Private Function NameFromPathAndFilename(ByVal PathAndFileName As String, ByVal ExtractPath As Boolean) As String
        Dim lastSlash As Integer = 0
        Dim rtnString As String = ""

        lastSlash = InStrRev(PathAndFileName, "\")
        If lastSlash > 0 Then
            If ExtractPath Then
                rtnString = PathAndFileName.Substring(0, lastSlash - 1)
            Else
                rtnString = PathAndFileName.Substring(lastSlash)
            End If
        Else
            rtnString = PathAndFileName

        End If
        Return rtnString
    End Function

    ''' <summary>
    ''' Must run before StartDownloads. It loads the job list from configuration and sets
    ''' m_bInitialised only when the list is non-empty. With an empty list it logs each
    ''' configuration error, or a hint about suspended jobs when there are none, and leaves the
    ''' controller uninitialised.
    ''' </summary>
    Public Sub InitialiseComponent()
        classEventLog.InitialiseEventLog(("QVSDataClass"))
        m_listDataJobs = MDIGeneral.qvsConfig().GetDataJobsList
        ' An empty list has two causes, told apart by whether the configuration recorded errors.
        If m_listDataJobs.Count = 0 Then
            If MDIGeneral.qvsConfig().ConfigErrors.Count > 0 Then
                MDIGeneral.LogEntryPassThru("The data jobs list failed to initialise properly", EventLogEntryType.Information, 3010, "176F3230288C61869EFE")
                For Each singleError In MDIGeneral.qvsConfig().ConfigErrors
                    MDIGeneral.LogEntryPassThru("The data jobs list failed to initialise properly: " & singleError.Message, EventLogEntryType.Information, 3010, "176F3230288C61869EFE")
                Next
            Else
                MDIGeneral.LogEntryPassThru("The data jobs list has no entries. Check the suspended status of each job.", EventLogEntryType.Information, 3011, "176F3230288C61869EFE")
            End If
            m_bInitialised = False
        Else
            MDIGeneral.LogEntryPassThru("CommonRoutines Component initialised with " & m_listDataJobs.Count & " jobs.", EventLogEntryType.Information, 3009, "176F3230288C61869EFE")
            m_bInitialised = True

            ' Verbose diagnostics are read only on this success path, so an uninitialised
            ' controller keeps m_bVerbose at its previous value.
            m_bVerbose = CBool(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.diagsService, False))
            MDIGeneral.LogEntryPassThru("Verbose diagnostics is " & IIf(m_bVerbose, "ON", "OFF"), EventLogEntryType.Information, 3009, "176F3230288C61869EFE")
        End If
    End Sub

    ''' <summary>
    ''' Lets the host check whether InitialiseComponent found any jobs before it calls
    ''' StartDownloads.
    ''' </summary>
    Public ReadOnly Property WasInitialised As Boolean
        Get
            Return m_bInitialised
        End Get
    End Property

    ''' <summary>
    ''' Writes events already parsed into Events (the NOA Updater's month) as the job ClassCode,
    ''' file source JobFileSource, through the write pass of the sources without IDs, after the
    ''' per-job reset StartJobFileProcessing does. Stored events are matched between Events'
    ''' EarliestFileDate and LatestFileDate.
    ''' </summary>
    Public Sub WriteNonIDEvents(ByVal ClassCode As String, ByVal JobFileSource As String, ByVal Events As EQJob)
        MDIGeneral.ZeroWECounts()
        m_listEQID.Clear()
        MDIGeneral.DiagsMessages.Clear()
        ' A fresh stored-event set, which BeginNONIDWriteLines fills through LoadEarthquakeSet
        ' using the date range of Events.
        EQuakes = New EQJob
        ' NQuakes now refers to the caller's EQJob, so flags set on its events during the write
        ' pass are visible to the caller afterwards.
        NQuakes = Events
        ' ProcessedIncoming must be True for BeginNONIDWriteLines to load the stored events and
        ' discard pairs. An empty Events leaves it False, and the pass then has nothing to match
        ' or write.
        NQuakes.IncomingRecords = NQuakes.Quakes.Count
        NQuakes.ProcessedIncoming = NQuakes.Quakes.Count > 0
        ' CurrentJobClass picks the table, the SQL texts and the variance group for the pass.
        MDIGeneral.CurrentJobClass = ClassCode
        ' The source tag limits which stored rows LoadEarthquakeSet loads for comparison.
        m_strJobFileSource = JobFileSource
        Call BeginNONIDWriteLines()
    End Sub

    ''' <summary>
    ''' The only constructor. It sets the shared operation mode, which the rest of the class
    ''' consults through MDIGeneral.
    ''' </summary>
    Public Sub New(ByVal Mode As QVSConfiguration.EnumSets.QVSOperationalMode)
        MDIGeneral.OperationMode = Mode
    End Sub

#End Region

#Region "Single job file processing methods"

    ''' <summary>
    ''' Runs one job end to end and returns whether it succeeded. It resets the per-job state for
    ''' the mode in force, checks the job's configuration flags, downloads the file, and parses it
    ''' with the importer for the job class. It then matches and writes to the database, or writes a
    ''' CSV file, and in database mode finally archives or deletes the downloaded file. The result
    ''' is NQuakes.FileParseSuccess, or qLocal.FileParseSuccess in CSV mode, after each later step
    ''' has had the chance to change it.
    ''' </summary>
    Private Function StartJobFileProcessing(ByVal ClassCode As String, ByVal JobFileSource As String) As Boolean
        Dim lastLines As New List(Of String)
        Dim bSuccess As Boolean = False
        Dim bOKtoStart As Boolean = False
        Dim intServiceFileOption As Integer = 0
        Dim strMessage As String = ""
        Dim strNewName As String = ""
        Dim lastMessage As String = ""
        Dim serviceStoreFileName As String = ""
        Dim intServiceFileRemovalDays As Integer = 0

        ' Database mode clears the counters, the stored-key list and the diagnostics, and reuses
        ' the two EQJob objects. CSV mode only replaces qLocal, leaving NQuakes, EQuakes and the
        ' counters as they were.
        If Not m_bOutputToCSV Then
            MDIGeneral.ZeroWECounts()
            m_listEQID.Clear()
            MDIGeneral.DiagsMessages.Clear()
            ' Existing objects are reset rather than replaced, so anything else holding them sees
            ' the cleared state.
            If EQuakes Is Nothing Then
                EQuakes = New EQJob
            Else
                EQuakes.ResetEQJob()
            End If
            If NQuakes Is Nothing Then
                NQuakes = New EQJob
            Else
                NQuakes.ResetEQJob()
            End If
            NQuakes.FileParseSuccess = False    'Setting the value in case the class load is skipped by the Greek stuff
        Else
            qLocal = New EQJob
        End If
        ' CurrentJobClass is shared state in MDIGeneral. The configuration checks, the downloader
        ' and importer selection, the table names and the SQL texts below all read it, so it must
        ' be set before anything else in the job.
        MDIGeneral.CurrentJobClass = ClassCode

        m_strJobFileSource = JobFileSource

        'Single file processing (ie. not downloaded)CSV
        If CBool(MDIGeneral.qvsConfig.DataJobsParameter(MDIGeneral.CurrentJobClass, QVSConfiguration.EnumSets.DataJobParams.djpInitialised)) AndAlso Not CBool(MDIGeneral.qvsConfig.DataJobsParameter(MDIGeneral.CurrentJobClass, QVSConfiguration.EnumSets.DataJobParams.djpSuspended)) Then
            ' A configured job that is not suspended may run in any mode.
            bOKtoStart = True
        ElseIf CBool(MDIGeneral.qvsConfig.DataJobsParameter(MDIGeneral.CurrentJobClass, QVSConfiguration.EnumSets.DataJobParams.djpInitialised)) AndAlso m_bSingleFileImport Then
            ' A configured but suspended job still runs when started singly; only the single-job
            ' entry points pass True to the Launch methods.
            bOKtoStart = True
        End If
        If bOKtoStart Then
            RaiseEvent ProcessingMessage("Commencing the " & MDIGeneral.CurrentJobClass & " download.")
            ' DownloadDataFiles picks the downloader by job class. On failure nothing is parsed,
            ' and in database mode the download messages go to the diagnostics.
            If DownloadDataFiles() Then
                If Not m_bOutputToCSV Then
                    For Each downloadMessage In MDIGeneral.downloadMessages
                        strMessage = downloadMessage
                        MDIGeneral.WriteDiagnostic(strMessage, "75CFAED8E3C108A73DD4")
                    Next
                    strMessage = "Starting " & MDIGeneral.CurrentJobClass & " processing"
                End If
                If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSProg AndAlso Not m_bOutputToCSV Then MDIGeneral.DLLProcessMessage(strMessage)
                If Not m_bOutputToCSV Then
                    MDIGeneral.WriteDiagnostic(strMessage, "75CFAED8E3C108A73DD4")
                    ' Cleared before parsing, although the downloader had set it True, so the job
                    ' ends as failed unless the importer sets it again.
                    NQuakes.FileParseSuccess = False
                Else
                    qLocal.FileParseSuccess = False
                End If
                ' Each case builds a fresh importer, except GRNOA, and passes it the EQJob for the
                ' current mode.
                Select Case MDIGeneral.CurrentJobClass
                    Case "NRCAN"
                        Dim importNRCANJob As New NRCANDataImport
                        If Not m_bOutputToCSV Then
                            importNRCANJob.ImportCanadianJSONFile(NQuakes)
                        Else
                            importNRCANJob.ImportCanadianJSONFile(qLocal)
                        End If
                    Case "EMSC"
                        Dim importEMSCJob As New EMSCDataImport
                        If Not m_bOutputToCSV Then
                            importEMSCJob.ImportEMSCJSONDataFile(NQuakes)
                        Else
                            importEMSCJob.ImportEMSCJSONDataFile(qLocal)
                        End If
                    Case "GFZP"
                        Dim importGFZPotsdamJob As New GFZPDataImport
                        If Not m_bOutputToCSV Then
                            importGFZPotsdamJob.ImportGFZPotsdamFile(NQuakes)
                        Else
                            importGFZPotsdamJob.ImportGFZPotsdamFile(qLocal)
                        End If
                    Case "GRNOA"
                        ' GRNOA reuses importNOAJob, the same instance that GreekDataImport hands
                        ' out.
                        If importNOAJob Is Nothing Then importNOAJob = New GRNOADataImport
                        If Not m_bOutputToCSV Then
                            importNOAJob.ImportNOAXMLFile(NQuakes)
                        Else
                            importNOAJob.ImportNOAXMLFile(qLocal)
                        End If
                    ' ICE and IRAN share ICEDataImport; only the write pass chosen below differs
                    ' between them.
                    Case "ICE", "IRAN"
                        Dim importICEJob As New ICEDataImport
                        If Not m_bOutputToCSV Then
                            importICEJob.ImportICEDataFile(NQuakes)
                        Else
                            importICEJob.ImportICEDataFile(qLocal)
                        End If
                    Case "JMA"
                        Dim importJMAJob As New JMADataImport
                        If Not m_bOutputToCSV Then
                            importJMAJob.ImportJMADataFile(NQuakes)
                        Else
                            importJMAJob.ImportJMADataFile(qLocal)
                        End If
                    Case "NEWZ"
                        Dim importNewzJob As New NEWZDataImport
                        If Not m_bOutputToCSV Then
                            importNewzJob.ImportGeoNetCSVFile(NQuakes)
                        Else
                            importNewzJob.ImportGeoNetCSVFile(qLocal)
                        End If
                    Case "AUST"
                        Dim importAUSTJob As New AUSTDataImport
                        If Not m_bOutputToCSV Then
                            importAUSTJob.ImportAustralianHTMLFile(NQuakes)
                        Else
                            importAUSTJob.ImportAustralianHTMLFile(qLocal)
                        End If
                    Case "ESPANA"
                    Case "TAIW"
                        Dim importTAIWANJob As New TAIWDataImport
                        If Not m_bOutputToCSV Then
                            importTAIWANJob.ImportTaiwanData(NQuakes)
                        Else
                            importTAIWANJob.ImportTaiwanData(qLocal)
                        End If
                    Case "BGSUK"
                        Dim importBGSJob As New BGSUKDataImport
                        If Not m_bOutputToCSV Then
                            importBGSJob.ImportBGSXMLFile(NQuakes)
                        Else
                            importBGSJob.ImportBGSXMLFile(qLocal)
                        End If
                    Case "US30M2", "US30M4", "US07M1", "US07M2", "US07M4"
                        Dim importUSGSJob As New USGSDataImport
                        If Not m_bOutputToCSV Then
                            importUSGSJob.ImportUSGSJSONFile(NQuakes)
                        Else
                            importUSGSJob.ImportUSGSJSONFile(qLocal)
                        End If
                    Case Else
                End Select
                ' Reconciles the parse flag with the parsed events. Events present with the flag
                ' set give IncomingRecords equal to the event count and ProcessedIncoming True.
                ' Events present with the flag clear give 0 and False. No events at all force the
                ' flag False, so nothing is written.
                If Not m_bOutputToCSV Then
                    If NQuakes.Quakes.Count > 0 Then    'Sometimes flags can be out of step
                        If NQuakes.FileParseSuccess Then
                            NQuakes.IncomingRecords = NQuakes.Quakes.Count
                            NQuakes.ProcessedIncoming = True
                        Else
                            NQuakes.IncomingRecords = 0
                            NQuakes.ProcessedIncoming = False
                        End If
                    Else
                        NQuakes.FileParseSuccess = False
                    End If
                    If NQuakes.FileParseSuccess Then
                        RaiseEvent ProcessingMessage("Writing the " & MDIGeneral.CurrentJobClass & " data.")
                        ' ICE and JMA are matched by value windows in BeginNONIDWriteLines; every
                        ' other class is matched by ID in BeginWriteLines.
                        Select Case MDIGeneral.CurrentJobClass
                            Case "ICE", "JMA"
                                ' The write pass's return value replaces the parse flag and
                                ' becomes the job's result; each pass returns its stored-event
                                ' load result.
                                NQuakes.FileParseSuccess = BeginNONIDWriteLines()
                            Case Else
                                NQuakes.FileParseSuccess = BeginWriteLines()
                        End Select
                    Else
                        RaiseEvent ProcessingMessage("The " & MDIGeneral.CurrentJobClass & " data download FAILED.")
                        ' A failed parse still writes a diagnostics file, flagged as unsuccessful.
                        MDIGeneral.WriteDiagnosticsFile(False, False, Nothing)
                    End If
                Else
                    ' In CSV mode the parsed events are written out only after a successful parse,
                    ' and the CSV result becomes the job result.
                    If qLocal.FileParseSuccess Then
                        CreateCSVOutputFile()
                        qLocal.FileParseSuccess = m_bCSVCreateSuccess
                    End If
                End If
            Else
                ' A failed download in database mode logs any download messages under a [30]
                ' warning heading; CSV mode logs nothing here.
                If Not m_bOutputToCSV Then
                    If MDIGeneral.downloadMessages.Count > 0 Then
                        MDIGeneral.WriteDiagnostic("[30]Warnings in Start File Processing.", "75CFAED8E3C108A73DD4")
                        For Each downloadMessage In MDIGeneral.downloadMessages
                            strMessage = downloadMessage
                            MDIGeneral.WriteDiagnostic(strMessage, "75CFAED8E3C108A73DD4")
                        Next
                    End If
                End If
            End If
        Else
            ' Reached when the job is not configured, or is suspended and was not started singly.
            RaiseEvent ProcessingMessage("The information required for the " & MDIGeneral.CurrentJobClass & " job was not found.")
        End If
        ' In database mode the downloaded file is post-processed whenever StoreFileName is set,
        ' even after a failed parse or write.
        If Not m_bOutputToCSV Then
            If NQuakes.StoreFileName.Trim > "" Then
                Try
                    ' genRenameMoveAction values: 0 deletes the file if genDeleteAfterImport
                    ' is set. 1 moves it to the archive under its own name, replacing an older
                    ' copy. 2 moves it with a timestamp. Other values leave the file in place.
                    ' Nothing happens at all unless filesArchiveLocation is non-blank.
                    intServiceFileRemovalDays = CInt(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.genRenameMoveAction)))
                    ' This value only gates the block. In service mode the files go to a fixed
                    ' folder under the temp directory rather than to this location.
                    serviceStoreFileName = MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.filesArchiveLocation).ToString
                    If serviceStoreFileName.Trim > "" Then
                        If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSServ Then
                            Select Case intServiceFileRemovalDays
                                Case 0
                                    If CBool(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.genDeleteAfterImport)) Then My.Computer.FileSystem.DeleteFile(NQuakes.StoreFileName)
                                Case 1, 2
                                    ' Service archives always go to QVS Service Archive under the
                                    ' user's temp folder, which is created the first time it is
                                    ' needed.
                                    serviceStoreFileName = My.Computer.FileSystem.SpecialDirectories.Temp & "\" & "QVS Service Archive"
                                    If Not My.Computer.FileSystem.DirectoryExists(serviceStoreFileName) Then
                                        My.Computer.FileSystem.CreateDirectory(serviceStoreFileName)
                                    End If
                                    If intServiceFileRemovalDays = 1 Then
                                        lastMessage = NameFromPathAndFilename(NQuakes.StoreFileName, False)  'Don not timestamp retained original name
                                        My.Computer.FileSystem.MoveFile(NQuakes.StoreFileName, serviceStoreFileName & "\" & lastMessage, True)
                                    Else
                                        ' Worked example: a store file named feed with the
                                        ' extension json becomes feed_ followed by the
                                        ' yyyyMMddHHmmss stamp and .json. A second run within the
                                        ' same second would replace that copy, because MoveFile is
                                        ' told to overwrite.
                                        lastMessage = MDIGeneral.FileOrExtensionFromPath(NQuakes.StoreFileName, False)
                                        strNewName = MDIGeneral.FileOrExtensionFromPath(NQuakes.StoreFileName, True)
                                        lastMessage = lastMessage & "_" & Now.ToString("yyyyMMddHHmmss") & "." & strNewName
                                        My.Computer.FileSystem.MoveFile(NQuakes.StoreFileName, serviceStoreFileName & "\" & lastMessage, True)
                                        'Call the routine to check for last folder entry age?
                                        Dim serviceCheckDelegate As JobServiceFileRemovalDelegate = AddressOf ServiceJobCheckLogName
                                        ' Pruning of old timestamped copies runs as an
                                        ' asynchronous delegate call, so the job does not wait for
                                        ' it; JobFileRemovalComplete ends that call.
                                        serviceCheckDelegate.BeginInvoke(NQuakes.StoreFileName.Trim, AddressOf JobFileRemovalComplete, Nothing)
                                    End If
                            End Select
                        Else
                            'manual storage
                            If My.Computer.FileSystem.DirectoryExists(serviceStoreFileName) Then
                                ' In program mode the configured archive folder must already
                                ' exist; otherwise the file is left where it is.
                                Select Case intServiceFileRemovalDays
                                    Case 0 ' Delete the processed data files
                                        If CBool(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.genDeleteAfterImport)) Then My.Computer.FileSystem.DeleteFile(NQuakes.StoreFileName)
                                    Case 1
                                        lastMessage = NameFromPathAndFilename(NQuakes.StoreFileName, False)
                                        My.Computer.FileSystem.MoveFile(NQuakes.StoreFileName, serviceStoreFileName & "\" & lastMessage, True)
                                    Case 2
                                        lastMessage = MDIGeneral.FileOrExtensionFromPath(NQuakes.StoreFileName, False)
                                        ' Program-mode timestamped copies always get a .txt
                                        ' extension, whatever the original extension was.
                                        lastMessage = lastMessage & "_" & Now.ToString("yyyyMMddHHmmss") & ".txt"
                                        My.Computer.FileSystem.MoveFile(NQuakes.StoreFileName, serviceStoreFileName & "\" & lastMessage, True)
                                End Select
                            End If
                        End If
                    End If
                Catch exf As Exception
                    ' A failed archive move or delete is logged but does not change the job's
                    ' result.
                    MDIGeneral.WriteDiagnostic("[SJP-112]Error in begin StartFileProcessing: A file post-process operation failed.", "75CFAED8E3C108A73DD4")
                    MDIGeneral.WriteDiagnostic(exf.Message, "75CFAED8E3C108A73DD4")
                    MDIGeneral.WriteDiagnostic(exf.StackTrace, "75CFAED8E3C108A73DD4")
                End Try
            End If
            ' The job result, after the download, parse and write steps have each had the chance
            ' to clear it.
            bSuccess = NQuakes.FileParseSuccess
        Else
            bSuccess = qLocal.FileParseSuccess
        End If

        Return bSuccess

    End Function

    ''' <summary>
    ''' Writes any EQJob to a CSV file in My Documents under OutputFileName, labelled with JobCode.
    ''' The FileSrc column takes m_strJobFileSource from the last job run, unless JobCode is TAIW or
    ''' GRNOA.
    ''' </summary>
    Public Sub OutputCSVFile(ByRef qData As EQJob, ByVal OutputFileName As String, ByVal JobCode As String)
        MDIGeneral.CurrentJobClass = JobCode
        m_strCSVDataStore = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & OutputFileName
        CreateCSV(qData)
    End Sub

#Region "CSV Writer method"

    ''' <summary>
    ''' CSV-mode step of StartJobFileProcessing: writes the events the importer put in qLocal.
    ''' </summary>
    Private Sub CreateCSVOutputFile()
        CreateCSV(qLocal)
    End Sub

    ''' <summary>
    ''' Writes one header line and then one row per event, with the 23 fields in the same order as
    ''' the header columns. Values are joined with commas as they stand, and Yes or No stands for
    ''' the felt and revised flags. The outcome is left in m_bCSVCreateSuccess rather than returned.
    ''' </summary>
    Private Sub CreateCSV(ByRef QuakeDataSet As EQJob)
        Dim CreateCSVSuccess As Boolean = True
        Dim singleEvent As EQEvent
        Dim csvFile As StreamWriter = Nothing
        Dim eventEnum As IEnumerator = QuakeDataSet.Quakes.GetEnumerator
        Dim stb As New Text.StringBuilder("")

        ' Any existing file at the path is removed first, so the output holds only this set. A
        ' blank path skips the delete, and the StreamWriter constructor then throws, which the
        ' Catch turns into failure.
        If m_strCSVDataStore.Trim > "" Then
            If My.Computer.FileSystem.FileExists(m_strCSVDataStore) Then
                My.Computer.FileSystem.DeleteFile(m_strCSVDataStore)
            End If
        End If

        Try
            csvFile = New StreamWriter(m_strCSVDataStore, False)
            csvFile.WriteLine("QuakeID,NetworkSrc,FileSrc,Version,DateTime,Latitude,Longitude,Magnitude,MagMw,MagType,Energy(KJ),EnergyMw,NumStations,Depth(Km),Location,SeismicRegion,SeismicArea,SeismicSubArea,SeismicLocality,Felt,Status,UniqueID,Revised")

            ' Reset puts the enumerator before the first event; MoveNext then visits each event
            ' once.
            eventEnum.Reset()
            While eventEnum.MoveNext
                singleEvent = DirectCast(eventEnum.Current, EQEvent)
                With singleEvent
                    stb.Length = 0
                    stb.Append(.EventID & ",")
                    stb.Append(.NetworkCode & ",")
                    ' TAIW and GRNOA rows carry fixed source tags; every other job uses
                    ' m_strJobFileSource.
                    Select Case MDIGeneral.CurrentJobClass
                        Case "TAIW"
                            stb.Append("taiw,")
                        Case "GRNOA"
                            stb.Append("noa,")
                        Case Else
                            stb.Append(m_strJobFileSource & ",")
                    End Select
                    stb.Append(.Original.Version & ",")
                    stb.Append(.Original.EventDateAsString & ",")
                    stb.Append(.Original.Latitude & ",")
                    stb.Append(.Original.Longitude & ",")
                    stb.Append(.Original.Magnitude & ",")
                    stb.Append(.Original.MagMw & ",")
                    stb.Append(.Original.MagType & ",")
                    stb.Append(.Original.EnergyKJ & ",")
                    stb.Append(.Original.EnergyMwKJ & ",")
                    stb.Append(.Original.NumberOfStations & ",")
                    stb.Append(.Original.Depth & ",")
                    stb.Append(.Original.Location & ",")
                    stb.Append(.Original.SeismicRegion & ",")
                    stb.Append(.Original.SeismicArea & ",")
                    stb.Append(.Original.SeismicSubArea & ",")
                    stb.Append(.Original.SeismicLocality & ",")
                    ' IIf returns Object, which the concatenation turns back into the text Yes or
                    ' No.
                    stb.Append(IIf(.Original.FeltFlag, "Yes", "No") & ",")
                    stb.Append(.Original.Status & ",")
                    stb.Append(.Original.UniqueID & ",")
                    stb.Append(IIf(.Original.Revised, "Yes", "No"))
                    csvFile.WriteLine(stb.ToString)

                End With
            End While

        Catch ex As Exception
            ' Any error while opening or writing marks the whole file as failed; rows written
            ' before the error remain in it.
            CreateCSVSuccess = False
        Finally
            ' Flushing and closing in Finally releases the file even when a row failed part-way.
            If Not csvFile Is Nothing Then
                csvFile.Flush()
                csvFile.Close()
            End If
        End Try
        ' Set on every path, so the property always reflects this call.
        m_bCSVCreateSuccess = CreateCSVSuccess
    End Sub

#End Region

#Region "SQL building methods"

    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a quoted SQL literal; for example, d'Or
    ''' becomes d''Or. Numeric values are appended without it.
    ''' </summary>
    Private Shared Function SqlValue(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Write pass for feeds that carry event IDs. It sets the match windows and loads the stored
    ''' events in the file's date range. Each incoming event then becomes a revision, a rejected
    ''' duplicate, or an insert. Stored events in range whose ID is absent from the file become
    ''' deletions. The statements go to the database as one list only when no error has been
    ''' counted, and the method returns the load result.
    ''' </summary>
    Private Function BeginWriteLines() As Boolean
        Dim bPartialEnable As Boolean = True
        Dim bSuccess As Boolean = True
        Dim bDontCheckMissing As Boolean = False
        Dim counter As Integer
        Dim depthLower As Decimal
        Dim depthUpper As Decimal
        Dim latitudeLower As Decimal
        Dim latitudeUpper As Decimal
        Dim longitudeLower As Decimal
        Dim longitudeUpper As Decimal
        Dim magLower As Decimal
        Dim magUpper As Decimal
        Dim maxdepthLower As Decimal
        Dim maxdepthUpper As Decimal
        Dim maxlatitudeLower As Decimal
        Dim maxlatitudeUpper As Decimal
        Dim maxlongitudeLower As Decimal
        Dim maxlongitudeUpper As Decimal
        Dim maxmagLower As Decimal
        Dim maxmagUpper As Decimal
        Dim maxtimeLower As Date
        Dim maxtimeUpper As Date
        Dim timeLower As Date
        Dim timeUpper As Date
        Dim deletionQuake As EQEvent
        Dim deletionSQL As String
        Dim selectSQL As String
        Dim checkString As String = ""
        Dim stb As New StringBuilder("")
        Dim strBad As String = ""
        Dim strFriendlyString As String = ""
        Dim dt As New DataTable
        Dim dr As DataRow = Nothing
        Dim lastError As String = ""
        Dim allTokens() As String
        Dim EarthQuakeArray() As EQEvent
        Dim valuesString As String = ""
        Dim failureReason As String = ""
        Dim sqlCommand As String = ""
        Dim countEQuakes As Integer = 0
        Dim locationCheck As Integer = 0
        Dim searchKey As String = ""
        Dim scoreKey As String = ""
        Dim bestScore As Decimal = 0
        Dim bestKey As String = ""
        Dim strPartials As String = ""
        Dim newQuakeFields() As String
        Dim existQuakeFields() As String
        Dim partAttr(4) As String
        Dim lastMagValue As String = ""
        Dim bestScores(4, 26) As Integer
        Dim theseScores(4) As Integer
        Dim attributeScore As Integer = 0
        Dim lastMagSource As String = ""
        Dim thisMagSource As String = ""
        Dim dtMissing As New DataTable
        Dim lastNewValue As String = ""
        Dim lastExistValue As String = ""
        Dim bMatched As Boolean = False
        Dim dblParamValue As Decimal = 0.0
        Dim bHasRevisions As Boolean
        Dim lastCount As Integer
        Dim bIncludeMajorOrigin As Boolean = False
        Dim bIncludeMajorMw As Boolean = False
        Dim bIncludeMajorMb As Boolean = False
        Dim bIncludeMajorMs As Boolean = False

        Dim bDataStoreError As Boolean = False
        Dim bDataRetrieved As Boolean = False
        Dim bHasAutoid As Boolean = False
        Dim bIncludeMajorML As Boolean = False
        Dim bIncludeMajorMlr As Boolean = False
        Dim bRecentData As Boolean = True
        Dim closeEarthquakeKey As String = ""
        Dim bRevisionMatch As Boolean = False
        Dim lastDepthScored As Integer
        Dim updateStatements As New List(Of String)
        Dim lastLines As New List(Of String)
        Dim minimumDate As String = ""
        Dim maximumDate As String = ""

        MDIGeneral.WriteDiagnostic("<<Begin Write Lines>>", "0329C5B0E77178468ACF")

        Dim quakeID As String = ""
        Dim lastSQL As String = ""
        Dim accumulatedSQL As String = ""
        Dim serviceVersion As String = ""
        Dim serviceDateTimeAsString As String = ""
        Dim serviceLongitude As String = ""
        Dim serviceLatitude As String = ""
        Dim serviceMagMw As String = ""
        Dim serviceMagnitude As String = ""
        Dim serviceMagType As String = ""
        Dim serviceEnergyKJ As String = ""
        Dim serviceEnergyKJMw As String = ""
        Dim serviceDepth As String = ""
        Dim lastValue As String = ""
        Dim serviceLocation As String = ""
        Dim serviceNoOfStations As Integer = 0
        Dim serviceScore As Boolean = True
        Dim serviceEarthquakeStoreString As String = ""
        Dim lastQDFVSQL As String = ""      'Added for Ver 6.06 change
        Dim serviceNetworkSource As String = ""
        Dim revisionDiagnostics As New List(Of String)
        Dim hexFiveValue As Integer
        Dim serviceRevisionCounter As Integer
        Dim ServiceInsertString As String = ""
        Dim serviceImportFailureLine As Integer
        Dim serviceFindQuakeID As String = ""
        Dim serviceSeismicRegion As Integer
        Dim serviceSeismicLocality As String = ""
        Dim serviceData As Boolean = True
        Dim emscNewVersion As Boolean = False
        Dim serviceFileRemovalDays As Integer

        Dim stbDiags As New Text.StringBuilder("")
        Dim serviceQuakeDataSet As New EQJob

        ' serviceQuakeDataSet becomes another name for NQuakes; the EQJob created on its
        ' declaration is dropped.
        serviceQuakeDataSet = NQuakes

        Dim eventEnum As IEnumerator
        Dim singleEvent As EQEvent = Nothing

        ' Built-in full widths for each field, with time in minutes as the later AddMinutes calls
        ' show. They apply unless the job's variance group is 1 to 5.
        m_ndecLatVariance = 0.1
        m_ndecLonVariance = 0.1
        m_ndecMagVariance = 0.1
        m_ndecDepthVariance = 50
        m_ndecTimeVariance = 120
        m_ndecMaxLatVariance = 0.15
        m_ndecMaxLonVariance = 0.15
        m_ndecMaxMagVariance = 0.15
        m_ndecMaxDepthVariance = 150
        m_ndecMaxTimeVariance = 300

        ' The group number comes from cPT under the job class plus APrimes. Each group reads its
        ' own ten variance parameters, and CInt rounds the time widths to whole minutes.
        Select Case cPT.GetParameter(MDIGeneral.CurrentJobClass & "APrimes")
            Case 1
                m_ndecLatVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLatitudeInner)))
                m_ndecLonVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLongitudeInner)))
                m_ndecMagVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varMagnitudeInner)))
                m_ndecDepthVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varDepthInner)))
                m_ndecTimeVariance = CInt(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varTimeInner)))
                m_ndecMaxLatVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLatitudeOuter)))
                m_ndecMaxLonVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLongitudeOuter)))
                m_ndecMaxMagVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varMagnitudeOuter)))
                m_ndecMaxDepthVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varDepthOuter)))
                m_ndecMaxTimeVariance = CInt(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varTimeOuter)))
            Case 2
                m_ndecLatVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLatInnerGrp2)))
                m_ndecLonVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLonInnerGrp2)))
                m_ndecMagVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varMagInnerGrp2)))
                m_ndecDepthVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varDepthInnerGrp2)))
                m_ndecTimeVariance = CInt(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varTimeInnerGrp2)))
                m_ndecMaxLatVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLatOuterGrp2)))
                m_ndecMaxLonVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLonOuterGrp2)))
                m_ndecMaxMagVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varMagOuterGrp2)))
                m_ndecMaxDepthVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varDepthOuterGrp2)))
                m_ndecMaxTimeVariance = CInt(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varTimeOuterGrp2)))
            Case 3
                m_ndecLatVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLatInnerGrp3)))
                m_ndecLonVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLonInnerGrp3)))
                m_ndecMagVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varMagInnerGrp3)))
                m_ndecDepthVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varDepthInnerGrp3)))
                m_ndecTimeVariance = CInt(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varTimeInnerGrp3)))
                m_ndecMaxLatVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLatOuterGrp3)))
                m_ndecMaxLonVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLonOuterGrp3)))
                m_ndecMaxMagVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varMagOuterGrp3)))
                m_ndecMaxDepthVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varDepthOuterGrp3)))
                m_ndecMaxTimeVariance = CInt(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varTimeOuterGrp3)))
            Case 4
                m_ndecLatVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLatInnerGrp4)))
                m_ndecLonVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLonInnerGrp4)))
                m_ndecMagVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varMagInnerGrp4)))
                m_ndecDepthVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varDepthInnerGrp4)))
                m_ndecTimeVariance = CInt(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varTimeInnerGrp4)))
                m_ndecMaxLatVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLatOuterGrp4)))
                m_ndecMaxLonVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLonOuterGrp4)))
                m_ndecMaxMagVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varMagOuterGrp4)))
                m_ndecMaxDepthVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varDepthOuterGrp4)))
                m_ndecMaxTimeVariance = CInt(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varTimeOuterGrp4)))
            Case 5
                m_ndecLatVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLatInnerGrp5)))
                m_ndecLonVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLonInnerGrp5)))
                m_ndecMagVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varMagInnerGrp5)))
                m_ndecDepthVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varDepthInnerGrp5)))
                m_ndecTimeVariance = CInt(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varTimeInnerGrp5)))
                m_ndecMaxLatVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLatOuterGrp5)))
                m_ndecMaxLonVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLonOuterGrp5)))
                m_ndecMaxMagVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varMagOuterGrp5)))
                m_ndecMaxDepthVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varDepthOuterGrp5)))
                m_ndecMaxTimeVariance = CInt(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varTimeOuterGrp5)))
        End Select
        ' True when varProcessLocMismatch reads as any non-zero number; text that Val cannot read
        ' counts as zero.
        m_bProcessLocationOnlyMismatch = Not CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varProcessLocMismatch))) = 0

        ' The stored set is loaded only when the incoming set holds parsed events; otherwise
        ' bDataRetrieved stays False and the pass returns False.
        If serviceQuakeDataSet.ProcessedIncoming Then
            m_bSubRoutineCriticalError = False
            bDataRetrieved = LoadEarthquakeSet()
            ' A failed load or a critical read error stops all matching and writing for this job.
            If Not bDataRetrieved OrElse m_bSubRoutineCriticalError Then bSuccess = False
            MDIGeneral.WriteDiagnostic(MDIGeneral.qvsConfig.DataJobsParameter(MDIGeneral.CurrentJobClass, QVSConfiguration.EnumSets.DataJobParams.djpIncomingFileName) & " - Existing quakes: " & IIf(bDataRetrieved, "Loaded OK", "Not found or Failed"), "0329C5B0E77178468ACF")
            RaiseEvent ProcessingMessage(MDIGeneral.qvsConfig.DataJobsParameter(MDIGeneral.CurrentJobClass, QVSConfiguration.EnumSets.DataJobParams.djpIncomingFileName) & " - Existing quakes: " & IIf(bDataRetrieved, "Loaded OK", "Not found or Failed"))
        End If

        If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSProg Then
            RaiseEvent Yield()
        End If

        If bSuccess Then

            ' m_listEQID now holds the key of every loaded stored event.
            m_listEQID.Sort()
            Try
                If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSProg Then
                    MDIGeneral.DLLProcessMessage("Comencing the " & MDIGeneral.CurrentJobClass & " data processing")
                End If
                If serviceQuakeDataSet.Quakes.Count > 0 Then
                    MDIGeneral.WriteDiagnostic(MDIGeneral.qvsConfig.DataJobsParameter(MDIGeneral.CurrentJobClass, QVSConfiguration.EnumSets.DataJobParams.djpIncomingFileName) & " - Number of events to process: " & CStr(serviceQuakeDataSet.IncomingRecords), "0329C5B0E77178468ACF")
                    If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSProg Then
                        MDIGeneral.DLLProcessMessage(MDIGeneral.qvsConfig.DataJobsParameter(MDIGeneral.CurrentJobClass, QVSConfiguration.EnumSets.DataJobParams.djpIncomingFileName) & " - Number of events to process: " & CStr(serviceQuakeDataSet.IncomingRecords))
                    Else
                        MDIGeneral.WriteDiagnostic(MDIGeneral.qvsConfig.DataJobsParameter(MDIGeneral.CurrentJobClass, QVSConfiguration.EnumSets.DataJobParams.djpIncomingFileName) & " - Number of events to process: " & CStr(serviceQuakeDataSet.IncomingRecords), "0329C5B0E77178468ACF")
                    End If
                    ' The incoming count is passed to the shared counters for the run summary.
                    MDIGeneral.eCounts.IncomingRecords = serviceQuakeDataSet.IncomingRecords
                    eventEnum = serviceQuakeDataSet.Quakes.GetEnumerator
                    eventEnum.Reset()
                    While eventEnum.MoveNext
                        singleEvent = DirectCast(eventEnum.Current, EQEvent)
                        stbDiags.Length = 0
                        stbDiags.Append("Incoming Quake: ID " & singleEvent.ID)
                        ' Membership is tested by exact key, so an incoming event matches only
                        ' when its ID has the same form as the key Quakes.Add returned during the
                        ' load.
                        If m_listEQID.Contains(singleEvent.ID) Then
                            stbDiags.Append(" was found in the list")
                            ' Flags the stored copy as seen. The deletion check in this pass goes
                            ' by ID instead, so this flag is not what spares the event from
                            ' deletion here.
                            EQuakes.Quakes.Item(singleEvent.ID).WasProcessed = True

                            ' Compares every field of the stored copy with the incoming one. It
                            ' fills the stored event's Amended values and sets IsRevision on the
                            ' incoming event when anything differs.
                            CheckForNonVersionDuplicate(singleEvent)

                            'Is the quake a revision? This routine contains logic to identify
                            'quakes at differing versions as revisions.
                            If singleEvent.IsRevision Then
                                MDIGeneral.eCounts.Revisions = 1
                                stbDiags.Append(" and identified as a revision")
                                ' ProcessARevision returns two statements joined by |. The first
                                ' copies the current row into tbl_QDFormerValues, or is * when no
                                ' copy is wanted; the second is the UPDATE of the stored row.
                                allTokens = ProcessARevision(singleEvent.ID).Split("|".ToCharArray)
                                ' NOTE: 2012-03-24 in v7.19 we are not deleting the old quake in v4 and above so only create a new quake allTokens(0)
                                If allTokens(0).Trim = "" OrElse allTokens(1).Trim = "" Then
                                    ' A blank part means the revision was dropped: either an error
                                    ' occurred, or only the location changed, in which case
                                    ' ProcessARevision returns *| with an empty UPDATE. The event
                                    ' then counts as neither new nor revised.
                                    singleEvent.IsAmended = False
                                    singleEvent.IsNew = False
                                    singleEvent.IsRevision = False
                                    singleEvent.WasProcessed = True
                                    stbDiags.Append(" but the revision records creation failed.")
                                Else
                                    ' * means no former-values copy is needed, so only the UPDATE
                                    ' is queued.
                                    If allTokens(0) = "*" Then
                                        ' Revisions and new records are inserted at the front of
                                        ' the list. They therefore run before the deletions
                                        ' appended later, and in reverse processing order.
                                        updateStatements.Insert(0, allTokens(1))
                                        stbDiags.Append(vbCrLf & allTokens(1))
                                    Else
                                        ' Putting the copy at index 0 and the UPDATE at index 1
                                        ' keeps the copy of the old row ahead of the change to
                                        ' that row.
                                        updateStatements.Insert(0, allTokens(0))
                                        updateStatements.Insert(1, allTokens(1))
                                        stbDiags.Append(vbCrLf & allTokens(0))
                                        stbDiags.Append(vbCrLf & allTokens(1))
                                    End If
                                    singleEvent.IsNew = False
                                    singleEvent.WasProcessed = True
                                End If
                            Else
                                ' Same ID and no field changed, so the incoming event is a
                                ' duplicate and nothing is written for it.
                                singleEvent.IsNew = False
                                singleEvent.WasProcessed = True
                                MDIGeneral.eCounts.Duplicates = 1
                                stbDiags.Append(" and was rejected as a duplicate.")
                            End If
                        Else

                            stbDiags.Append(" was NOT found in the list.")


                            ' An incoming ID that is not among the stored keys is treated as new.
                            ' CreateNewRecord returns an INSERT, or an empty string on failure.
                            strBad = CreateNewRecord(singleEvent)

                            stbDiags.Append(vbCrLf & strBad)
                            If strBad.Trim > "" Then
                                updateStatements.Insert(0, strBad)
                                ' The alert names the event's own network source when it has one
                                ' and falls back to the network code.
                                If singleEvent.Original.NetworkSource.Trim > "" Then
                                    serviceNetworkSource = singleEvent.Original.NetworkSource.Trim
                                Else
                                    serviceNetworkSource = singleEvent.NetworkCode
                                End If
                                ' Alert lines join date, magnitude, location, event ID, network
                                ' and job class with |, and end up in icounts.txt.
                                MDIGeneral.NewAlertList.Add(singleEvent.Original.EventDateAsString & "|" & singleEvent.Original.Magnitude.ToString & "|" & singleEvent.Original.Location & "|" & singleEvent.EventID & "|" & serviceNetworkSource & "|" & MDIGeneral.CurrentJobClass)
                                MDIGeneral.eCounts.NewRecords = 1
                            Else
                                ' An empty INSERT counts as a failed new record. CreateNewRecord
                                ' has already raised the error count, so the write step below is
                                ' skipped for the whole job.
                                MDIGeneral.eCounts.FailedNew = 1
                            End If

                        End If

                        MDIGeneral.WriteDiagnostic(stbDiags.ToString, "0329C5B0E77178468ACF")
                    End While
                    singleEvent = Nothing
                End If
            Catch exl As Exception
                ' The error count is raised twice here; any non-zero count already blocks the
                ' write step below.
                MDIGeneral.WriteDiagnostic("[5]Error in begin write lines processing quakes.", "0329C5B0E77178468ACF")
                MDIGeneral.WriteDiagnostic(exl.Message, "0329C5B0E77178468ACF")
                MDIGeneral.WriteDiagnostic(exl.StackTrace, "0329C5B0E77178468ACF")
                MDIGeneral.IncrementErrorCount()
                MDIGeneral.IncrementErrorCount()

            End Try
            If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSProg Then RaiseEvent Yield()

            Try
                If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSProg Then
                    MDIGeneral.DLLProcessMessage(MDIGeneral.CurrentJobClass & " - Checking for deletions")
                End If
                ' Deletions are checked only when the file held events, and only over the date
                ' span the file covers.
                If serviceQuakeDataSet.Quakes.Count > 0 Then
                    minimumDate = serviceQuakeDataSet.EarliestFileDate
                    maximumDate = serviceQuakeDataSet.LatestFileDate
                    eventEnum = EQuakes.Quakes.GetEnumerator

                    'Check any quakes which are NOT in this file for a possible deletion
                    eventEnum.Reset()
                    While eventEnum.MoveNext
                        singleEvent = DirectCast(eventEnum.Current, EQEvent)
                        ' The date strings are compared as text, so the range test relies on the
                        ' year-first form of EventDateAsString. A stored event in range whose ID
                        ' is absent from the incoming set is deleted.
                        If (singleEvent.Original.EventDateAsString >= minimumDate And singleEvent.Original.EventDateAsString <= maximumDate) AndAlso Not serviceQuakeDataSet.Quakes.Contains(singleEvent.ID) Then
                            'deletion routine
                            MDIGeneral.eCounts.Deletions = 1
                            ' Only events above magnitude 5 are first copied to
                            ' tbl_QuakeDataDeleted, using the row as it stands in the database
                            ' rather than the loaded copy. An event of exactly 5 is deleted
                            ' without a copy.
                            If singleEvent.Original.Magnitude > 5 Then
                                stbDiags.Clear()
                                stbDiags.Append("SELECT QuakeID,NetworkSource,FileSource,Version,DateTimeAsString,Latitude,Longitude,")
                                stbDiags.Append("Magnitude,MagType,Energy,NumReportingStations,Depth,Location,SeismicRegion,SeismicArea,")
                                stbDiags.Append("SeismicSubArea,SeismicLocality,FeltFlag,Status,uniqueID,Revised FROM ")
                                stbDiags.Append(MDIGeneral.qvsConfig.DataTableFromClass(MDIGeneral.CurrentJobClass) & " WHERE AutoID = " & singleEvent.Original.AutoID.ToString)

                                MDIGeneral.WriteDiagnostic("Collecting the original data for the earthquake that has been deleted", "0329C5B0E77178468ACF")
                                MDIGeneral.WriteDiagnostic(stbDiags.ToString, "0329C5B0E77178468ACF")

                                dt = MDIGeneral.cCommon.SelectRowsIntoDataTable(stbDiags.ToString, bDataRetrieved)
                                If bDataRetrieved Then
                                    dr = dt.Rows(0)
                                    stbDiags.Clear()
                                    stbDiags.Append("INSERT INTO tbl_QuakeDataDeleted (QuakeID,NetworkSource,FileSource,Version,DateTimeAsString,Latitude,Longitude,")
                                    stbDiags.Append("Magnitude,MagType,Energy,NumReportingStations,Depth,Location,SeismicRegion,SeismicArea,")
                                    stbDiags.Append("SeismicSubArea,SeismicLocality,FeltFlag,Status,uniqueID,Revised) VALUES (")
                                    stbDiags.Append("'" & SqlValue(dr("QuakeID").ToString) & "',")
                                    stbDiags.Append("'" & SqlValue(dr("NetworkSource").ToString) & "',")
                                    stbDiags.Append("'" & SqlValue(dr("FileSource").ToString) & "',")
                                    stbDiags.Append("'" & SqlValue(dr("Version").ToString) & "',")
                                    stbDiags.Append("'" & SqlValue(dr("DateTimeAsString").ToString) & "',")
                                    stbDiags.Append(dr("Latitude").ToString & ",")
                                    stbDiags.Append(dr("Longitude").ToString & ",")
                                    stbDiags.Append(dr("Magnitude").ToString & ",")
                                    stbDiags.Append("'" & SqlValue(dr("MagType").ToString) & "',")
                                    stbDiags.Append(dr("Energy").ToString & ",")
                                    stbDiags.Append(dr("NumReportingStations").ToString & ",")
                                    stbDiags.Append(dr("Depth").ToString & ",")
                                    stbDiags.Append("'" & SqlValue(dr("Location").ToString) & "',")
                                    stbDiags.Append(dr("SeismicRegion").ToString & ",")
                                    stbDiags.Append(dr("SeismicArea").ToString & ",")
                                    stbDiags.Append(dr("SeismicSubArea").ToString & ",")
                                    stbDiags.Append("'" & SqlValue(dr("SeismicLocality").ToString) & "',")
                                    stbDiags.Append(IIf(CBool(dr("FeltFlag")), "1", "0") & ",")
                                    stbDiags.Append("'" & SqlValue(dr("Status").ToString) & "',")
                                    stbDiags.Append("'" & SqlValue(dr("uniqueID").ToString) & "',")
                                    stbDiags.Append(IIf(CBool(dr("Revised")), "1", "0") & ")")
                                    ' The copy is appended before the DELETE that follows, so it
                                    ' comes first in the list.
                                    updateStatements.Add(stbDiags.ToString)
                                Else
                                    MDIGeneral.WriteDiagnostic("ERROR Collecting the original data for the earthquake  revision store ignored.", "0329C5B0E77178468ACF")
                                    ' When the row cannot be read, a * entry takes the copy's
                                    ' place in the list.
                                    updateStatements.Add("*")
                                End If

                            End If

                            ' The DELETE text from SQLText for this job class is completed with
                            ' the row's AutoID.
                            updateStatements.Add(MDIGeneral.SQLText(QVSConfiguration.EnumSets.SQLTextID.stDeleteDataInQuakeDataAutoID, MDIGeneral.CurrentJobClass) & CStr(singleEvent.Original.AutoID))

                        End If
                    End While
                End If
            Catch exl As Exception
                MDIGeneral.WriteDiagnostic("[6]Error in begin write lines. Ckeck of deletions failed.", "0329C5B0E77178468ACF")
                MDIGeneral.WriteDiagnostic(exl.Message, "0329C5B0E77178468ACF")
                MDIGeneral.WriteDiagnostic(exl.StackTrace, "0329C5B0E77178468ACF")
                MDIGeneral.IncrementErrorCount()

            End Try

            ' Nothing is written if any error was counted. One failed CreateNewRecord, for
            ' example, holds back every revision, insert and deletion of this job.
            If MDIGeneral.ReadErrorCount = 0 Then

                If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSProg Then
                    MDIGeneral.DLLProcessMessage("Writing processed data.")
                End If

                Try
                    If updateStatements.Count > 0 Then
                        ' A final statement trims former values older than 60 days before today,
                        ' compared as text in the same year-first form with a Z suffix. It is
                        ' added only when there is something else to write.
                        Dim qdfDeletionThreshold As String = "DELETE FROM tbl_QDFormerValues WHERE DateTimeAsString < '" & Today.AddDays(-60).ToString("yyyy-MM-ddT00:00:00.000Z") & "'"
                        updateStatements.Add(qdfDeletionThreshold)
                        MDIGeneral.WriteDiagnostic("Added the final QDFV deletion: " & qdfDeletionThreshold, "0329C5B0E77178468ACF")
                        ' Hands the whole statement list to the common data routine, together with
                        ' m_bStopOnError.
                        MDIGeneral.cCommon.ExecuteNonQueryFromList(updateStatements, bDataStoreError, m_bStopOnError)
                        ' The difference between the original and actioned counts. Any non-zero
                        ' value, like a reported failure, is logged as error [7] and counted.
                        lastCount = MDIGeneral.cCommon.OriginalRecordCount - MDIGeneral.cCommon.OperationRecordsCount
                        If Not MDIGeneral.cCommon.OperationSuccess Or lastCount <> 0 Then
                            MDIGeneral.WriteDiagnostic("[7]An error or errors occurred during processing. Original record count: " & MDIGeneral.cCommon.OriginalRecordCount.ToString & " Actioned record count: " & MDIGeneral.cCommon.OperationRecordsCount, "0329C5B0E77178468ACF")
                            MDIGeneral.IncrementErrorCount()
                            'rollback code

                            If m_bStopOnError Then
                                ' With m_bStopOnError set, the notice says the batch was rolled
                                ' back and the stored error lines are listed.
                                MDIGeneral.WriteDiagnostic("The records were rolled back. Nothing was written to the database", "0329C5B0E77178468ACF")
                                If MDIGeneral.cCommon.ErrorLines.Count > 0 Then
                                    For Each errorline In MDIGeneral.cCommon.ErrorLines
                                        MDIGeneral.WriteDiagnostic("[800]Error line: " & errorline, "0329C5B0E77178468ACF")
                                    Next
                                End If
                                If MDIGeneral.cCommon.OperationalErrors.Count > 0 Then
                                    For Each operror In MDIGeneral.cCommon.ErrorLines
                                        MDIGeneral.WriteDiagnostic("[801]Op Error line: " & operror, "0329C5B0E77178468ACF")
                                    Next
                                End If
                            End If

                        End If
                    End If

                Catch exl As Exception
                    MDIGeneral.WriteDiagnostic("[8]Error in begin write lines", "0329C5B0E77178468ACF")
                    MDIGeneral.WriteDiagnostic(exl.Message, "0329C5B0E77178468ACF")
                    MDIGeneral.WriteDiagnostic(exl.StackTrace, "0329C5B0E77178468ACF")
                    MDIGeneral.IncrementErrorCount()

                End Try
            End If    'End of part 1 the File Write for non-rejected data
        End If

        ' The diagnostics file is written whatever the outcome, carrying the success and load
        ' flags.
        MDIGeneral.WriteDiagnosticsFile(bSuccess, bDataRetrieved, lastLines)

        ' Returns the stored-event load result rather than bSuccess. Failures in matching or
        ' writing show in the error count and the diagnostics instead.
        Return bDataRetrieved
    End Function

    ''' <summary>
    ''' Write pass for feeds without usable IDs and for WriteNonIDEvents. Each incoming event is
    ''' looked up by ID and, in either outcome, compared by value windows with the stored events.
    ''' One close match with differences becomes a revision; several matches or a loose match go to
    ''' review; an unmatched event still flagged new is inserted. Stored events in range that
    ''' neither appear by ID nor were matched are deleted, and statements are queued in processing
    ''' order.
    ''' </summary>
    Private Function BeginNONIDWriteLines() As Boolean
        Dim bPartialEnable As Boolean = True
        Dim bSuccess As Boolean = True
        Dim bDontCheckMissing As Boolean = False
        Dim counter As Integer
        Dim depthLower As Decimal
        Dim depthUpper As Decimal
        Dim latitudeLower As Decimal
        Dim latitudeUpper As Decimal
        Dim longitudeLower As Decimal
        Dim longitudeUpper As Decimal
        Dim magLower As Decimal
        Dim magUpper As Decimal
        Dim maxdepthLower As Decimal
        Dim maxdepthUpper As Decimal
        Dim maxlatitudeLower As Decimal
        Dim maxlatitudeUpper As Decimal
        Dim maxlongitudeLower As Decimal
        Dim maxlongitudeUpper As Decimal
        Dim maxmagLower As Decimal
        Dim maxmagUpper As Decimal
        Dim maxtimeLower As Date
        Dim maxtimeUpper As Date
        Dim timeLower As Date
        Dim timeUpper As Date
        Dim deletionQuake As EQEvent
        Dim deletionSQL As String
        Dim selectSQL As String
        Dim checkString As String = ""
        Dim stb As New StringBuilder("")
        Dim strBad As String = ""
        Dim strFriendlyString As String = ""
        Dim dt As New DataTable
        Dim dr As DataRow = Nothing
        Dim lastError As String = ""
        Dim allTokens() As String
        Dim EarthQuakeArray() As EQEvent
        Dim valuesString As String = ""
        Dim failureReason As String = ""
        Dim sqlCommand As String = ""
        Dim countEQuakes As Integer = 0
        Dim locationCheck As Integer = 0
        Dim searchKey As String = ""
        Dim scoreKey As String = ""
        Dim bestScore As Decimal = 0
        Dim bestKey As String = ""
        Dim strPartials As String = ""
        Dim newQuakeFields() As String
        Dim existQuakeFields() As String
        Dim partAttr(4) As String
        Dim lastMagValue As String = ""
        Dim bestScores(4, 26) As Integer
        Dim theseScores(4) As Integer
        Dim attributeScore As Integer = 0
        Dim lastMagSource As String = ""
        Dim thisMagSource As String = ""
        Dim dtMissing As New DataTable
        Dim lastNewValue As String = ""
        Dim lastExistValue As String = ""
        Dim bMatched As Boolean = False
        Dim dblParamValue As Decimal = 0.0
        Dim bHasRevisions As Boolean
        Dim lastCount As Integer
        Dim bIncludeMajorOrigin As Boolean = False
        Dim bIncludeMajorMw As Boolean = False
        Dim bIncludeMajorMb As Boolean = False
        Dim bIncludeMajorMs As Boolean = False

        Dim bDataStoreError As Boolean = False
        Dim bDataRetrieved As Boolean = False
        Dim bHasAutoid As Boolean = False
        Dim bIncludeMajorML As Boolean = False
        Dim bIncludeMajorMlr As Boolean = False
        Dim bRecentData As Boolean = True
        Dim closeEarthquakeKey As String = ""
        Dim bRevisionMatch As Boolean = False
        Dim lastDepthScored As Integer

        Dim quakeID As String = ""
        Dim lastSQL As String = ""
        Dim accumulatedSQL As String = ""
        Dim serviceVersion As String = ""
        Dim serviceDateTimeAsString As String = ""
        Dim serviceLongitude As String = ""
        Dim serviceLatitude As String = ""
        Dim serviceMagMw As String = ""
        Dim serviceMagnitude As String = ""
        Dim serviceMagType As String = ""
        Dim serviceEnergyKJ As String = ""
        Dim serviceEnergyKJMw As String = ""
        Dim serviceDepth As String = ""
        Dim lastValue As String = ""
        Dim serviceLocation As String = ""
        Dim serviceNoOfStations As Integer = 0
        Dim serviceScore As Boolean = True
        Dim serviceEarthquakeStoreString As String = ""
        Dim lastQDFVSQL As String = ""      'Added for Ver 6.06 change
        Dim serviceNetworkSource As String = ""
        Dim revisionDiagnostics As New List(Of String)
        Dim hexFiveValue As Integer
        Dim serviceRevisionCounter As Integer
        Dim ServiceInsertString As String = ""
        Dim serviceImportFailureLine As Integer
        Dim serviceFindQuakeID As String = ""
        Dim serviceSeismicRegion As Integer
        Dim serviceSeismicLocality As String = ""
        Dim serviceData As Boolean = True
        Dim emscNewVersion As Boolean = False
        Dim serviceFileRemovalDays As Integer
        Dim minimumDate As String = ""
        Dim maximumDate As String = ""

        Dim stbDiags As New StringBuilder("")
        Dim serviceQuakeDataSet As New EQJob

        ' Alias of NQuakes, as in BeginWriteLines.
        serviceQuakeDataSet = NQuakes

        Dim eventEnum As IEnumerator
        Dim singleEvent As EQEvent = Nothing

        MDIGeneral.WriteDiagnostic("<<Begin NON_ID Write Lines>>", "E33CF550CB68FE371C8C")

        ' Same defaults and group override as BeginWriteLines, applied again so this pass does not
        ' depend on an earlier one.
        m_ndecLatVariance = 0.1
        m_ndecLonVariance = 0.1
        m_ndecMagVariance = 0.1
        m_ndecDepthVariance = 50
        m_ndecTimeVariance = 120
        m_ndecMaxLatVariance = 0.15
        m_ndecMaxLonVariance = 0.15
        m_ndecMaxMagVariance = 0.15
        m_ndecMaxDepthVariance = 150
        m_ndecMaxTimeVariance = 300

        Select Case cPT.GetParameter(MDIGeneral.CurrentJobClass & "APrimes")
            Case 1
                m_ndecLatVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLatitudeInner)))
                m_ndecLonVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLongitudeInner)))
                m_ndecMagVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varMagnitudeInner)))
                m_ndecDepthVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varDepthInner)))
                m_ndecTimeVariance = CInt(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varTimeInner)))
                m_ndecMaxLatVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLatitudeOuter)))
                m_ndecMaxLonVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLongitudeOuter)))
                m_ndecMaxMagVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varMagnitudeOuter)))
                m_ndecMaxDepthVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varDepthOuter)))
                m_ndecMaxTimeVariance = CInt(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varTimeOuter)))
            Case 2
                m_ndecLatVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLatInnerGrp2)))
                m_ndecLonVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLonInnerGrp2)))
                m_ndecMagVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varMagInnerGrp2)))
                m_ndecDepthVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varDepthInnerGrp2)))
                m_ndecTimeVariance = CInt(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varTimeInnerGrp2)))
                m_ndecMaxLatVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLatOuterGrp2)))
                m_ndecMaxLonVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLonOuterGrp2)))
                m_ndecMaxMagVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varMagOuterGrp2)))
                m_ndecMaxDepthVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varDepthOuterGrp2)))
                m_ndecMaxTimeVariance = CInt(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varTimeOuterGrp2)))
            Case 3
                m_ndecLatVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLatInnerGrp3)))
                m_ndecLonVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLonInnerGrp3)))
                m_ndecMagVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varMagInnerGrp3)))
                m_ndecDepthVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varDepthInnerGrp3)))
                m_ndecTimeVariance = CInt(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varTimeInnerGrp3)))
                m_ndecMaxLatVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLatOuterGrp3)))
                m_ndecMaxLonVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLonOuterGrp3)))
                m_ndecMaxMagVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varMagOuterGrp3)))
                m_ndecMaxDepthVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varDepthOuterGrp3)))
                m_ndecMaxTimeVariance = CInt(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varTimeOuterGrp3)))
            Case 4
                m_ndecLatVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLatInnerGrp4)))
                m_ndecLonVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLonInnerGrp4)))
                m_ndecMagVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varMagInnerGrp4)))
                m_ndecDepthVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varDepthInnerGrp4)))
                m_ndecTimeVariance = CInt(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varTimeInnerGrp4)))
                m_ndecMaxLatVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLatOuterGrp4)))
                m_ndecMaxLonVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLonOuterGrp4)))
                m_ndecMaxMagVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varMagOuterGrp4)))
                m_ndecMaxDepthVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varDepthOuterGrp4)))
                m_ndecMaxTimeVariance = CInt(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varTimeOuterGrp4)))
            Case 5
                m_ndecLatVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLatInnerGrp5)))
                m_ndecLonVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLonInnerGrp5)))
                m_ndecMagVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varMagInnerGrp5)))
                m_ndecDepthVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varDepthInnerGrp5)))
                m_ndecTimeVariance = CInt(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varTimeInnerGrp5)))
                m_ndecMaxLatVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLatOuterGrp5)))
                m_ndecMaxLonVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varLonOuterGrp5)))
                m_ndecMaxMagVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varMagOuterGrp5)))
                m_ndecMaxDepthVariance = CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varDepthOuterGrp5)))
                m_ndecMaxTimeVariance = CInt(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varTimeOuterGrp5)))
        End Select
        m_bProcessLocationOnlyMismatch = Not CDec(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.varProcessLocMismatch))) = 0

        If serviceQuakeDataSet.ProcessedIncoming Then
            m_bSubRoutineCriticalError = False
            bDataRetrieved = LoadEarthquakeSet()
            ' Unlike BeginWriteLines, only a critical read error stops the pass here. A load that
            ' found nothing still sends every incoming event through the value match, where
            ' finding no candidates leads towards new records.
            If m_bSubRoutineCriticalError Then bSuccess = False
            MDIGeneral.WriteDiagnostic(MDIGeneral.qvsConfig.DataJobsParameter(MDIGeneral.CurrentJobClass, QVSConfiguration.EnumSets.DataJobParams.djpIncomingFileName) & " - Existing quakes: " & IIf(bDataRetrieved, "Loaded OK", "Not found or Failed"), "E33CF550CB68FE371C8C")
            RaiseEvent ProcessingMessage(MDIGeneral.qvsConfig.DataJobsParameter(MDIGeneral.CurrentJobClass, QVSConfiguration.EnumSets.DataJobParams.djpIncomingFileName) & " - Existing quakes: " & IIf(bDataRetrieved, "Loaded OK", "Not found or Failed"))

            ' Discard pairs dated from the file's earliest date onward are loaded for
            ' CreateAReviewRecord. A failure is logged, and processing continues with whatever the
            ' list already holds.
            If Not InitialiseDiscards(MDIGeneral.CurrentJobClass, NQuakes.EarliestFileDate) Then
                MDIGeneral.WriteDiagnostic("[50]Error in begin write lines: Discards were not initialised properly.", "E33CF550CB68FE371C8C")
            End If


        End If

        If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSProg Then
            RaiseEvent Yield()
        End If

        ' The statement list is created per pass, so nothing queued by an earlier job carries
        ' over.
        Dim updateStatements As New List(Of String)
        Dim lastLines As New List(Of String)

        If bSuccess Then

            Try
                If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSProg Then
                    MDIGeneral.DLLProcessMessage("Comencing the " & MDIGeneral.CurrentJobClass & " data processing")
                End If
                If serviceQuakeDataSet.Quakes.Count > 0 Then
                    MDIGeneral.WriteDiagnostic(MDIGeneral.qvsConfig.DataJobsParameter(MDIGeneral.CurrentJobClass, QVSConfiguration.EnumSets.DataJobParams.djpIncomingFileName) & " - Number of events to process: " & CStr(serviceQuakeDataSet.IncomingRecords), "E33CF550CB68FE371C8C")
                    If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSProg Then
                        MDIGeneral.DLLProcessMessage(MDIGeneral.qvsConfig.DataJobsParameter(MDIGeneral.CurrentJobClass, QVSConfiguration.EnumSets.DataJobParams.djpIncomingFileName) & " - Number of events to process: " & CStr(serviceQuakeDataSet.IncomingRecords))
                    Else
                        MDIGeneral.WriteDiagnostic(MDIGeneral.qvsConfig.DataJobsParameter(MDIGeneral.CurrentJobClass, QVSConfiguration.EnumSets.DataJobParams.djpIncomingFileName) & " - Number of events to process: " & CStr(serviceQuakeDataSet.IncomingRecords), "E33CF550CB68FE371C8C")
                    End If
                    MDIGeneral.eCounts.IncomingRecords = serviceQuakeDataSet.IncomingRecords
                    eventEnum = serviceQuakeDataSet.Quakes.GetEnumerator
                    eventEnum.Reset()
                    While eventEnum.MoveNext
                        singleEvent = DirectCast(eventEnum.Current, EQEvent)
                        stbDiags.Length = 0
                        stbDiags.Append("Incoming Quake: ID " & singleEvent.ID)
                        'Query! Do we need to quit this quake if the location string is empty to bypass 
                        If EQuakes.Quakes.Contains(singleEvent.ID) Then
                            ' Found by ID, yet the value check still runs, so an ID match can
                            ' still end as a revision, a review or a duplicate.
                            stbDiags.Append(" was found in the list")
                            EQuakes.Quakes.Item(singleEvent.ID).WasProcessed = True

                            ' Searches the stored set by value windows. A single close candidate
                            ' is compared field by field; several candidates, or loose ones, set
                            ' RequiresReview.
                            CheckForNonIDNonVersionDuplicate(singleEvent)

                            'Is the quake a revision? This routine contains logic to identify
                            'quakes at differing versions as revisions.
                            If singleEvent.IsRevision Then
                                MDIGeneral.eCounts.Revisions = 1
                                stbDiags.Append(" and identified as a revision")
                                ' ProcessARevision is given the incoming event's own ID, so it
                                ' builds its statements from the Amended values of the stored
                                ' event with that key.
                                allTokens = ProcessARevision(singleEvent.ID).Split("|".ToCharArray)
                                ' NOTE: 2012-03-24 in v7.19 we are not deleting the old quake in v4 and above so only create a new quake allTokens(0)
                                If allTokens(0).Trim = "" OrElse allTokens(1).Trim = "" Then
                                    ' A blank part, which includes the location-only case
                                    ' returning *|, drops the revision, and the event counts as
                                    ' neither new nor revised.
                                    singleEvent.IsAmended = False
                                    singleEvent.IsNew = False
                                    singleEvent.IsRevision = False
                                    singleEvent.WasProcessed = True
                                    stbDiags.Append(" but the revision records creation failed or nothing but the location was changed. If no preceding error has been recorded this can be ignored.")
                                Else
                                    ' Both parts are appended as returned, the copy first and then
                                    ' the UPDATE.
                                    updateStatements.Add(allTokens(0))
                                    updateStatements.Add(allTokens(1))
                                    stbDiags.Append(vbCrLf & allTokens(0))
                                    stbDiags.Append(vbCrLf & allTokens(1))
                                    singleEvent.IsNew = False
                                    singleEvent.WasProcessed = True
                                End If
                            ElseIf singleEvent.RequiresReview Then
                                ' A review row is built for each candidate not listed in the
                                ' discards. An empty list means every pairing was discarded or
                                ' already waiting, or the build failed, and the event is then
                                ' treated as a duplicate.
                                Dim listReviews As List(Of String) = CreateAReviewRecord(singleEvent)
                                If listReviews.Count > 0 Then
                                    For Each reviewSQL In listReviews
                                        updateStatements.Add(reviewSQL)
                                    Next
                                    MDIGeneral.eCounts.ForReview = 1
                                    stbDiags.Append(" but requires review by a human.")
                                Else
                                    singleEvent.IsNew = False
                                    singleEvent.WasProcessed = True
                                    MDIGeneral.eCounts.Duplicates = 1
                                    stbDiags.Append(" and was rejected as a duplicate.")
                                End If
                            Else
                                singleEvent.IsNew = False
                                singleEvent.WasProcessed = True
                                MDIGeneral.eCounts.Duplicates = 1
                                stbDiags.Append(" and was rejected as a duplicate.")
                            End If
                        Else

                            stbDiags.Append(" was NOT found in the list and is being checked.")

                            ' Not found by ID, so the value match alone decides what happens to
                            ' the event.
                            CheckForNonIDNonVersionDuplicate(singleEvent)

                            If singleEvent.IsRevision Then
                                stbDiags.Append(" It was identified as a revision")
                                MDIGeneral.eCounts.Revisions = 1
                                ' PossibleMatches holds the key of the stored event
                                ' CheckForRevision compared, so the UPDATE targets that stored
                                ' row.
                                allTokens = ProcessARevision(singleEvent.PossibleMatches).Split("|".ToCharArray)
                                If allTokens(0).Trim = "" OrElse allTokens(1).Trim = "" Then
                                    singleEvent.IsAmended = False
                                    singleEvent.IsNew = False
                                    singleEvent.IsRevision = False
                                    singleEvent.WasProcessed = True
                                    stbDiags.Append(" but the revision records creation failed.")
                                Else
                                    updateStatements.Add(allTokens(0))
                                    updateStatements.Add(allTokens(1))
                                    stbDiags.Append(vbCrLf & allTokens(0))
                                    stbDiags.Append(vbCrLf & allTokens(1))
                                    singleEvent.IsNew = False
                                    singleEvent.WasProcessed = True
                                End If
                            ElseIf singleEvent.RequiresReview Then
                                ' Unlike the found-by-ID branch, the review count is taken here
                                ' even when no review row was built.
                                Dim listReviews As List(Of String) = CreateAReviewRecord(singleEvent)
                                For Each reviewSQL In listReviews
                                    updateStatements.Add(reviewSQL)
                                Next
                                MDIGeneral.eCounts.ForReview = 1
                                stbDiags.Append(" It requires review by a human.")
                            ElseIf singleEvent.IsNew Then
                                ' An event is inserted only when no candidate was found and it is
                                ' still flagged new.
                                strBad = CreateNewRecord(singleEvent)
                                stbDiags.Append(" It was identified as a new record")
                                stbDiags.Append(vbCrLf & strBad)
                                If strBad.Trim > "" Then
                                    updateStatements.Add(strBad)

                                    stbDiags.Append(vbCrLf & strBad)
                                    ' New-event alerts from this pass always use the network code.
                                    MDIGeneral.NewAlertList.Add(singleEvent.Original.EventDateAsString & "|" & singleEvent.Original.Magnitude.ToString & "|" & singleEvent.Original.Location & "|" & singleEvent.EventID & "|" & singleEvent.NetworkCode & "|" & MDIGeneral.CurrentJobClass)
                                    MDIGeneral.eCounts.NewRecords = 1
                                Else
                                    MDIGeneral.eCounts.FailedNew = 1
                                    stbDiags.Append(vbCrLf & "Creation of the new record failed")
                                End If
                            Else
                                ' Reached when the value match found one close candidate with no
                                ' differences, or when the event was no longer flagged new.
                                singleEvent.IsNew = False
                                singleEvent.WasProcessed = True
                                MDIGeneral.eCounts.Duplicates = 1
                                stbDiags.Append(" and was rejected as a duplicate.")
                            End If

                        End If
                        MDIGeneral.WriteDiagnostic(stbDiags.ToString, "E33CF550CB68FE371C8C")
                    End While
                    singleEvent = Nothing
                End If
            Catch exl As Exception
                MDIGeneral.WriteDiagnostic("[5]Error in begin write lines processing quakes.", "E33CF550CB68FE371C8C")
                MDIGeneral.WriteDiagnostic(exl.Message, "E33CF550CB68FE371C8C")
                MDIGeneral.WriteDiagnostic(exl.StackTrace, "E33CF550CB68FE371C8C")
                MDIGeneral.IncrementErrorCount()
                MDIGeneral.IncrementErrorCount()

            End Try
            If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSProg Then RaiseEvent Yield()

            Try
                If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSProg Then
                    MDIGeneral.DLLProcessMessage(MDIGeneral.CurrentJobClass & " - Checking for deletions")
                End If
                If serviceQuakeDataSet.Quakes.Count > 0 Then
                    minimumDate = serviceQuakeDataSet.EarliestFileDate
                    maximumDate = serviceQuakeDataSet.LatestFileDate
                    eventEnum = EQuakes.Quakes.GetEnumerator

                    'Check any quakes which are NOT in this file for a possible deletion
                    eventEnum.Reset()
                    While eventEnum.MoveNext
                        singleEvent = DirectCast(eventEnum.Current, EQEvent)
                        ' Besides the date-range and ID tests, stored events matched by value in
                        ' this run are spared, because CheckForNonIDNonVersionDuplicate marked
                        ' them WasProcessed.
                        If (singleEvent.Original.EventDateAsString >= minimumDate And singleEvent.Original.EventDateAsString <= maximumDate) AndAlso Not serviceQuakeDataSet.Quakes.Contains(singleEvent.ID) AndAlso Not singleEvent.WasProcessed Then
                            'deletion routine
                            MDIGeneral.eCounts.Deletions = 1
                            ' A deleted event is copied to the former-values table and then
                            ' removed, both keyed by AutoID. Each SQLText fragment is completed
                            ' with the AutoID.
                            updateStatements.Add(MDIGeneral.SQLText(QVSConfiguration.EnumSets.SQLTextID.stRevisionInsert, MDIGeneral.CurrentJobClass) & CStr(singleEvent.Original.AutoID))
                            updateStatements.Add(MDIGeneral.SQLText(QVSConfiguration.EnumSets.SQLTextID.stDeleteDataInQuakeDataAutoID, MDIGeneral.CurrentJobClass) & CStr(singleEvent.Original.AutoID))

                        End If
                    End While
                End If
            Catch exl As Exception
                MDIGeneral.WriteDiagnostic("[6]Error in begin write lines. Ckeck of deletions failed.", "E33CF550CB68FE371C8C")
                MDIGeneral.WriteDiagnostic(exl.Message, "E33CF550CB68FE371C8C")
                MDIGeneral.WriteDiagnostic(exl.StackTrace, "E33CF550CB68FE371C8C")
                MDIGeneral.IncrementErrorCount()

            End Try

            If MDIGeneral.ReadErrorCount = 0 Then

                If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSProg Then
                    MDIGeneral.DLLProcessMessage("Writing processed data.")
                End If

                Try
                    If updateStatements.Count > 0 Then

                        ' Hands the queued statements, in processing order, to the common data
                        ' routine together with m_bStopOnError.
                        MDIGeneral.cCommon.ExecuteNonQueryFromList(updateStatements, bDataStoreError, m_bStopOnError)
                        lastCount = MDIGeneral.cCommon.OriginalRecordCount - MDIGeneral.cCommon.OperationRecordsCount
                        If Not MDIGeneral.cCommon.OperationSuccess Or lastCount <> 0 Then
                            MDIGeneral.WriteDiagnostic("[7]An error or errors occurred during processing. Original record count: " & MDIGeneral.cCommon.OriginalRecordCount.ToString & " Actioned record count: " & MDIGeneral.cCommon.OperationRecordsCount, "E33CF550CB68FE371C8C")
                            MDIGeneral.IncrementErrorCount()
                            'rollback code

                            If m_bStopOnError Then
                                MDIGeneral.WriteDiagnostic("The records were rolled back. Nothing was written to the database", "E33CF550CB68FE371C8C")
                                If MDIGeneral.cCommon.ErrorLines.Count > 0 Then
                                    For Each errorline In MDIGeneral.cCommon.ErrorLines
                                        MDIGeneral.WriteDiagnostic("[800]Error line: " & errorline, "E33CF550CB68FE371C8C")
                                    Next
                                End If
                                If MDIGeneral.cCommon.OperationalErrors.Count > 0 Then
                                    For Each operror In MDIGeneral.cCommon.ErrorLines
                                        MDIGeneral.WriteDiagnostic("[801]Op Error line: " & operror, "E33CF550CB68FE371C8C")
                                    Next
                                End If
                            End If
                        End If
                    End If
                Catch exl As Exception
                    MDIGeneral.WriteDiagnostic("[8]Error in begin write lines", "E33CF550CB68FE371C8C")
                    MDIGeneral.WriteDiagnostic(exl.Message, "E33CF550CB68FE371C8C")
                    MDIGeneral.WriteDiagnostic(exl.StackTrace, "E33CF550CB68FE371C8C")
                    MDIGeneral.IncrementErrorCount()
                    ' Only this pass clears bSuccess on a write exception. That changes the
                    ' success flag of the diagnostics file, not the returned value.
                    bSuccess = False
                End Try
            End If    'End of part 1 the File Write for non-rejected data
        End If


        MDIGeneral.WriteDiagnosticsFile(bSuccess, bDataRetrieved, lastLines)

        ' As in BeginWriteLines, the result is the stored-event load result.
        Return bDataRetrieved
    End Function


    ''' <summary>
    ''' Builds INSERTs into tbl_WaitReview, one for each stored candidate named in the incoming
    ''' event's PossibleMatches. Each ValuesString holds the stored event's 23 fields, a |, and the
    ''' incoming event's 21 fields followed by 0,0. A pair already in the discards, or already
    ''' waiting with the same ValuesString, is skipped, and any error empties the list.
    ''' </summary>
    Private Function CreateAReviewRecord(ByVal Quake As EQEvent) As List(Of String)
        Dim versionID As Integer = 0
        Dim EQuake As EQEvent = New EQEvent
        Dim reviewReasons As String
        Dim existValues As String = ""
        Dim newValues As String = ""
        Dim insertString As New StringBuilder("")
        Dim insertValues As New StringBuilder("")
        Dim reviewStatementList As New List(Of String)
        Dim checkTable As New DataTable
        Dim bDataReturned As Boolean = False
        Dim allTokens() As String
        Dim review As String

        Try
            ' Candidate keys are split on @, and blank pieces, such as those a trailing @ leaves,
            ' are skipped.
            allTokens = Quake.PossibleMatches.Split("@".ToCharArray)  '@ as separator
            For Each review In allTokens
                If review.Trim > "" Then
                    EQuake = EQuakes.Quakes.Item(review)    'Finds the individual quake that is a review candidate
                    ' The discard key puts the stored event's ID first and the incoming event's ID
                    ' second, matching the PrimeEvent|MatchedEvent form built by
                    ' InitialiseDiscards.
                    If Not m_listDiscards.Contains(EQuake.EventID & "|" & Quake.EventID) Then

                        'Start of non-repeating code unit
                        'Candidate first (part1 of the key, part 2 gets attached to it when there is a match

                        'For the discards create the first part of the value to be inserted to reject this candidate and move to accepted action

                        insertValues.Append(EQuake.EventID & ",")
                        insertValues.Append(EQuake.NetworkCode & ",")
                        insertValues.Append(m_strJobFileSource & ",")
                        insertValues.Append(EQuake.Original.Version & ",")
                        insertValues.Append(EQuake.Original.EventDateAsString & ",")
                        insertValues.Append(EQuake.Original.Latitude.ToString & ",")
                        insertValues.Append(EQuake.Original.Longitude.ToString & ",")
                        insertValues.Append(EQuake.Original.Magnitude.ToString & ",")
                        insertValues.Append(EQuake.Original.MagMw.ToString & ",")
                        insertValues.Append(EQuake.Original.MagType & ",")
                        insertValues.Append(EQuake.Original.EnergyKJ.ToString & ",")
                        insertValues.Append(EQuake.Original.EnergyMwKJ.ToString & ",")
                        insertValues.Append(EQuake.Original.NumberOfStations.ToString & ",")
                        insertValues.Append(EQuake.Original.Depth.ToString & ",")
                        Dim firstpos As Integer = 0
                        Dim newLocation As String = ""
                        If EQuake.Original.Location.Contains("'") Then
                            firstpos = InStr(EQuake.Original.Location, "'")
                            ' Replaces the first apostrophe in the stored location with character
                            ' code 146, which changes the loaded event too. For Bay d'Or, InStr
                            ' gives 6, so Substring(0, 5) keeps Bay d and Substring(6) keeps Or
                            ' around the new character; any later apostrophes stay.
                            newLocation = EQuake.Original.Location.Substring(0, firstpos - 1) & Chr(146) & EQuake.Original.Location.Substring(firstpos)
                            EQuake.Original.Location = newLocation
                        End If
                        insertValues.Append(EQuake.Original.Location & ",")
                        insertValues.Append(EQuake.Original.SeismicRegion & ",")
                        insertValues.Append(EQuake.Original.SeismicArea & ",")
                        insertValues.Append(EQuake.Original.SeismicSubArea & ",")
                        insertValues.Append(EQuake.Original.SeismicLocality & ",")
                        insertValues.Append(IIf(EQuake.Original.FeltFlag, "1", "0") & ",")
                        insertValues.Append(EQuake.Original.Status & ",")
                        insertValues.Append(IIf(EQuake.Original.Revised, "1", "0") & ",")
                        insertValues.Append(EQuake.Original.AutoID.ToString)

                        ' The stored half ends here with |, the separator between the old and new
                        ' parts of the pair.
                        existValues = insertValues.ToString & "|"
                        insertValues.Clear()

                        'For the discards create the 2nd part of the value to be inserted to reject this candidate and move to accepted action
                        insertValues.Append(Quake.EventID & ",")
                        insertValues.Append(Quake.NetworkCode & ",")
                        insertValues.Append(m_strJobFileSource & ",")
                        insertValues.Append(Quake.Original.Version & ",")
                        insertValues.Append(Quake.Original.EventDateAsString & ",")
                        insertValues.Append(Quake.Original.Latitude.ToString & ",")
                        insertValues.Append(Quake.Original.Longitude.ToString & ",")
                        insertValues.Append(Quake.Original.Magnitude.ToString & ",")
                        insertValues.Append(Quake.Original.MagMw.ToString & ",")
                        insertValues.Append(Quake.Original.MagType & ",")
                        insertValues.Append(Quake.Original.EnergyKJ.ToString & ",")
                        insertValues.Append(Quake.Original.EnergyMwKJ.ToString & ",")
                        insertValues.Append(Quake.Original.NumberOfStations.ToString & ",")
                        insertValues.Append(Quake.Original.Depth.ToString & ",")
                        insertValues.Append(Quake.Original.Location & ",")
                        insertValues.Append(Quake.Original.SeismicRegion & ",")
                        insertValues.Append(Quake.Original.SeismicArea & ",")
                        insertValues.Append(Quake.Original.SeismicSubArea & ",")
                        insertValues.Append(Quake.Original.SeismicLocality & ",")
                        insertValues.Append(IIf(Quake.Original.FeltFlag, "1", "0") & ",")
                        insertValues.Append(Quake.Original.Status & ",")
                        ' The incoming half ends with zeros in the Revised and AutoID positions,
                        ' so both halves have 23 fields.
                        insertValues.Append("0,0")

                        'Combined result
                        existValues += insertValues.ToString
                        insertValues.Clear()

                        'Create the value string comprising both parts of the key (old|new)
                        '2011-08-23 Added the table prefix, the double checking (both) parts previous suppressed
                        checkTable = MDIGeneral.cCommon.SelectRowsIntoDataTable("SELECT ValuesString FROM tbl_WaitReview WHERE ValuesString = '" & SqlValue(existValues) & "'", bDataReturned)
                        ' A pair is queued only when no identical ValuesString is already waiting,
                        ' so repeated imports of the same pair add no further rows.
                        If Not bDataReturned Then
                            ' getdate() stamps the import time on the database side. Provider
                            ' records the job class, and FailureReason the incoming event's review
                            ' reason.
                            reviewStatementList.Add("INSERT INTO tbl_WaitReview (ImportDate,Provider,ValuesString,FailureReason) VALUES (" & "getdate(),'" & MDIGeneral.CurrentJobClass & "','" & SqlValue(existValues) & "','" & SqlValue(Quake.ReviewReason) & "')")
                        End If
                    End If

                End If
            Next
        Catch ex As Exception
            MDIGeneral.WriteDiagnostic("Error in review record", "488AB98CB549B4EDC4EB")
            MDIGeneral.WriteDiagnostic(ex.Message, "488AB98CB549B4EDC4EB")
            MDIGeneral.WriteDiagnostic(ex.StackTrace, "488AB98CB549B4EDC4EB")
            MDIGeneral.IncrementErrorCount()
            ' Any exception discards every review row built so far for this event and raises the
            ' error count, which stops the job's write step.
            reviewStatementList.Clear()
        End Try

        Return reviewStatementList
    End Function

    ''' <summary>
    ''' Adds to m_listDiscards the PrimeEvent|MatchedEvent pairs dated on or after EarliestFileDate.
    ''' A failed read adds nothing but still returns True; only an exception returns False.
    ''' </summary>
    Private Function InitialiseDiscards(ByVal Provider As String, ByVal EarliestFileDate As String) As Boolean

        Dim GetDiscards As String = ""
        Dim bReadSuccess As Boolean = False
        Dim bSuccess As Boolean = True
        Dim discardsList As DataTable
        Dim discardsRecord As DataRow

        Try
            ' The date test is inclusive and textual, and EarliestFileDate is escaped with
            ' SqlValue before it is quoted.
            GetDiscards = "SELECT DISTINCT [DateTimeAsString],[PrimeEvent],[MatchedEvent] FROM tbl_DiscardPairs WHERE [DateTimeAsString] >= '" & SqlValue(EarliestFileDate) & "'"
            discardsList = New DataTable
            discardsList = MDIGeneral.cCommon.SelectRowsIntoDataTable(GetDiscards, bReadSuccess)
            If bReadSuccess Then
                For Each discardsRecord In discardsList.Rows
                    ' Items 1 and 2 are PrimeEvent and MatchedEvent, by the SELECT's column order.
                    m_listDiscards.Add(discardsRecord.Item(1).ToString & "|" & discardsRecord.Item(2).ToString)
                Next
            End If

        Catch ex As Exception
            MDIGeneral.WriteDiagnostic("Warning in Initialise discards", "17C6C2E517AEBFAB367E")
            MDIGeneral.WriteDiagnostic(ex.Message, "17C6C2E517AEBFAB367E")
            MDIGeneral.WriteDiagnostic(ex.StackTrace, "17C6C2E517AEBFAB367E")
            bSuccess = False
        End Try

        Return bSuccess
    End Function

    'Routine added 2011-08-15 for build 7.04 - for qvs benefit (loading existing file for relevance search)
    Private Function LoadEarthquakeSet() As Boolean
        ' Loads into EQuakes the stored events of the current job class that have this job's
        ' source tag and dates between the incoming file's earliest and latest dates, and adds
        ' their keys to m_listEQID. Returns False only after a critical read error or an
        ' exception; an empty or failed read without operational errors still returns True.
        Dim bDataRetrieved As Boolean
        Dim maximumFileAge As Long
        Dim sb As New StringBuilder("")
        Dim uniqueQuakeID As String = ""
        Dim thisAutoid As String = ""
        Dim thisInternalversion As String = ""
        Dim thisLatitude As String = ""
        Dim thisMagnitude As String = ""
        Dim strTempValue As String = ""
        Dim minimumDate As String = ""

        Dim dr As DataRow
        Dim dt As New DataTable
        Dim bDataStoreSuccess As Boolean
        Dim bReadSuccess As Boolean
        Dim bSuccess As Boolean = True
        Dim bRetrieved As Boolean = True
        Dim bFirstRun As Boolean = False
        Dim maxFileAge As Long = 172800

        Try
            ' The FirstRun parameter marks a job that has never loaded stored rows. A failed read
            ' on a first run is expected and stays quiet, and the flag is cleared after the first
            ' successful load.
            bFirstRun = CBool(MDIGeneral.qvsConfig.GetParameterForName(MDIGeneral.CurrentJobClass & "FirstRun", 1))
            minimumDate = NQuakes.EarliestFileDate

            sb.Clear()
            sb.Append("SELECT QuakeID,NetworkSource,FileSource,Version,DateTimeAsString,Latitude,Longitude,")
            sb.Append("Magnitude,MagType,Energy,NumReportingStations,Depth,Location,SeismicRegion,SeismicArea,")
            sb.Append("SeismicSubArea,SeismicLocality,FeltFlag,Status,uniqueID,Revised,AutoID FROM ")
            ' The range is inclusive at both ends and compared as text, so it relies on
            ' DateTimeAsString sharing the file dates' year-first form.
            sb.Append(MDIGeneral.qvsConfig.DataTableFromClass(MDIGeneral.CurrentJobClass) & " WHERE (DateTimeAsString >= '")
            sb.Append(SqlValue(minimumDate) & "' AND DateTimeAsString <= '" & SqlValue(NQuakes.LatestFileDate))
            sb.Append("') AND FileSource = '" & SqlValue(m_strJobFileSource) & "' ORDER BY DateTimeAsString")

            MDIGeneral.WriteDiagnostic(sb.ToString, "DE221D311C3577D9A467")
            dt = MDIGeneral.cCommon.SelectRowsIntoDataTable(sb.ToString, bReadSuccess)
            If bReadSuccess Then
                bRetrieved = True
            Else
                ' Three failure cases follow: a first run, which stays quiet; operational errors,
                ' which set the critical flag and fail the load; and anything else, logged as no
                ' data found.
                If Not bReadSuccess AndAlso bFirstRun Then
                    bRetrieved = False
                Else
                    If MDIGeneral.cCommon.OperationalErrors.Count > 0 Then
                        m_bSubRoutineCriticalError = True
                        bSuccess = False
                        bRetrieved = False
                    Else
                        MDIGeneral.WriteDiagnostic("[50] - No data found for existing quakes for " & MDIGeneral.CurrentJobClass, "DE221D311C3577D9A467")
                        bRetrieved = False
                    End If
                End If
            End If

            If bRetrieved Then
                MDIGeneral.WriteDiagnostic("Commencing load of existing events for " & MDIGeneral.CurrentJobClass, "DE221D311C3577D9A467")

                For Each dr In dt.Rows
                    ' Quakes.Add builds the key from QuakeID and NetworkSource and returns it;
                    ' that key is the one m_listEQID and all later lookups use.
                    uniqueQuakeID = EQuakes.Quakes.Add(CStr(dr.Item(0)), CStr(dr.Item(1)))
                    m_listEQID.Add(uniqueQuakeID)
                    ' Fills the loaded event's Original values from the row by column position, so
                    ' the SELECT's column order above must stay as it is.
                    With EQuakes.Quakes.Item(uniqueQuakeID).Original
                        .Version = CStr(dr.Item(3))
                        .DateTimeIn = CStr(dr.Item(4))
                        .Latitude = CDec(dr.Item(5))
                        .Longitude = CDec(dr.Item(6))
                        .Magnitude = CDec(dr.Item(7))
                        .MagType = CStr(dr.Item(8))
                        .EnergyKJ = CDec(dr.Item(9))
                        .NumberOfStations = CInt(dr.Item(10))
                        .Depth = CDec(dr.Item(11))
                        .Location = CStr(dr.Item(12))
                        .SeismicRegion = CInt(dr.Item(13))
                        .SeismicArea = CInt(dr.Item(14))
                        .SeismicSubArea = CInt(dr.Item(15))
                        .SeismicLocality = CStr(dr.Item(16))
                        .FeltFlag = CBool(dr.Item(17))
                        .Status = CStr(dr.Item(18))
                        .UniqueID = CStr(dr.Item(19))
                        .Revised = CBool(dr.Item(20))
                        .AutoID = CInt(dr.Item(21))
                    End With
                Next
                MDIGeneral.WriteDiagnostic("Records for comparison loaded: " & CStr(dt.Rows.Count), "DE221D311C3577D9A467")

                ' Cleared only after rows were loaded, so a first run that finds no stored rows
                ' stays a first run.
                If bFirstRun Then
                    MDIGeneral.qvsConfig.SetParameterByName(MDIGeneral.CurrentJobClass & "FirstRun", "0", QVSConfiguration.EnumSets.ParamDataTypes.usrInteger)
                End If
                If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSProg Then
                    MDIGeneral.DLLProcessMessage("Records for comparison loaded: " & CStr(dt.Rows.Count))
                End If
            ElseIf Not bRetrieved AndAlso Not bFirstRun Then
                ' A read that found nothing outside a first run is an advice note, shown in
                ' program mode as a dialog, not an error.
                MDIGeneral.WriteDiagnostic("[30]Advice only - No data found for existing quakes for " & MDIGeneral.CurrentJobClass, "DE221D311C3577D9A467")
                If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSProg Then
                    Dim dlg As New DASMsgDialog.DialogBox
                    dlg.CheckboxVisible = False
                    dlg.Caption = "Missing events check"
                    dlg.MessageFontSize = 14
                    dlg.DialogText("No events were found for the time period covered by the file being imported for " & MDIGeneral.CurrentJobClass & ". If you KNOW this is because of the short time span you do not need to take any action." & ControlChars.CrLf & ControlChars.CrLf & "If there should have been events found you need to investigate or contact Northwind Systems.")
                    dlg.ButtonText("OK")
                    dlg.ButtonReturnValues(DialogResult.OK)
                    dlg.ShowMessageBox()
                End If
            End If
        Catch ex As Exception
            MDIGeneral.WriteDiagnostic("[40]Error in LoadEarthquakeSet loading existing quakes.", "DE221D311C3577D9A467")
            MDIGeneral.WriteDiagnostic(ex.Message, "DE221D311C3577D9A467")
            MDIGeneral.WriteDiagnostic(ex.StackTrace, "DE221D311C3577D9A467")
            MDIGeneral.IncrementErrorCount()
            ' An exception, for example from CStr or CDec meeting a null column value, raises the
            ' error count and fails the load.
            bSuccess = False

        End Try
        If MDIGeneral.OperationMode = QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSProg Then RaiseEvent Yield()

        Return bSuccess
    End Function

    ''' <summary>
    ''' Builds the INSERT of one new event into the job's table. For the USGS job codes, an event ID
    ''' already stored is first passed to FixQuakeID. If that fails, or anything throws, the result
    ''' is an empty string and the error count is raised.
    ''' </summary>
    Private Function CreateNewRecord(ByVal Quake As EQEvent) As String
        Dim rtnSQL As String = ""
        Dim sql As New StringBuilder("")
        Dim serviceNetworkSource As String = ""
        Dim nextID As String = ""
        Dim bIDsuccess As Boolean = True
        Dim lastID As String = ""
        Dim serviceFileDate As String
        Dim bIDExists As Boolean = False
        Dim lastIDUsed As Short = 0
        Dim lastRecordCount As Integer = 0

        Try

            ' Prefers the event's own network source and falls back to its network code.
            If Quake.Original.NetworkSource.Trim > "" Then
                serviceNetworkSource = Quake.Original.NetworkSource.Trim
            Else
                serviceNetworkSource = Quake.NetworkCode
            End If
            'Check if a quake of this ID already exists. If one does, a check may be needed
            Select Case MDIGeneral.CurrentJobClass
                Case "US30M2", "US30M4", "US07M1", "US07M2", "US07M4" 'This may be a dutiful feature but when importing from usgs three files are relevant for the importing of historic data
                    'so we need to be able to overrule earlier value, but in this multiple file sitiation we want the revisions to be treated as a file import revision and not as original eEvents
                    nextID = MDIGeneral.cCommon.QuakeExists(MDIGeneral.CurrentJobClass, Quake.EventID, serviceNetworkSource, NQuakes.EarliestFileDate, lastRecordCount)
                    ' An existing ID is acted on only when QuakeExists returned a non-blank ID and
                    ' a positive count.
                    If nextID > "" AndAlso lastRecordCount > 0 Then
                        ' Worked example: a returned ID starting 1234 gives lastIDUsed 1234,
                        ' Substring(2) keeps 34, and FixQuakeID receives 34 followed by the event
                        ' ID alongside the plain event ID.
                        lastIDUsed = CShort(Val(Mid(nextID, 1, 4)))
                        If Not MDIGeneral.cCommon.FixQuakeID(MDIGeneral.CurrentJobClass, CStr(lastIDUsed).Substring(2) & Quake.EventID, Quake.EventID, lastRecordCount) Then
                            bIDsuccess = False
                        End If
                    End If
                Case Else
            End Select
            If bIDsuccess Then
                ' The fixed part of the INSERT comes from SQLText for this job class, and the
                ' values below must stay in the column order that text expects.
                rtnSQL = CStr(MDIGeneral.SQLText(QVSConfiguration.EnumSets.SQLTextID.stNewRecordInsert, MDIGeneral.CurrentJobClass))
                sql.Append(rtnSQL & " ('" & SqlValue(Quake.EventID) & "',")
                sql.Append("'" & SqlValue(serviceNetworkSource) & "',")
                sql.Append("'" & SqlValue(m_strJobFileSource) & "',")
                ' An EMSC event with a blank version is stored as version 1, since Hex(1) is 1;
                ' ProcessARevision later counts up from it in hexadecimal.
                If MDIGeneral.CurrentJobClass = "EMSC" AndAlso Quake.Original.Version.Trim = "" Then Quake.Original.Version = Hex(1)
                sql.Append("'" & SqlValue(Quake.Original.Version) & "',")
                sql.Append("'" & SqlValue(Quake.Original.EventDateAsString) & "',")
                sql.Append(Quake.Original.Latitude.ToString & ",")
                sql.Append(Quake.Original.Longitude.ToString & ",")
                sql.Append(Quake.Original.Magnitude.ToString & ",")
                sql.Append(Quake.Original.MagMw.ToString & ",")
                sql.Append("'" & SqlValue(Quake.Original.MagType) & "',")
                sql.Append(Quake.Original.EnergyKJ.ToString & ",")
                sql.Append(Quake.Original.EnergyMwKJ.ToString & ",")
                sql.Append(Quake.Original.NumberOfStations.ToString & ",")
                sql.Append(Quake.Original.Depth.ToString & ",")
                sql.Append("'" & SqlValue(Quake.Original.Location) & "',")
                sql.Append(Quake.Original.SeismicRegion & ",")
                sql.Append(Quake.Original.SeismicArea & ",")
                sql.Append(Quake.Original.SeismicSubArea & ",")
                sql.Append("'" & SqlValue(Quake.Original.SeismicLocality) & "',")
                ' Booleans are stored as 1 or 0, and the closing 0 marks the new row as not
                ' revised.
                sql.Append(IIf(Quake.Original.FeltFlag, "1", "0") & ",")
                sql.Append("'" & SqlValue(Quake.Original.Status) & "',")
                sql.Append("'" & SqlValue(Quake.Original.UniqueID) & "',")
                sql.Append("0)")
            Else
                MDIGeneral.WriteDiagnostic("Error in create new record: Unable to continue - probable failure of duplicated ID routines.", "BB4904CBC2AA543D6BB6")
                MDIGeneral.IncrementErrorCount()
                ' Clearing the builder makes the result empty, which BeginWriteLines counts as a
                ' failed new record.
                sql.Length = 0
            End If

        Catch ex As Exception
            MDIGeneral.WriteDiagnostic("[112]Error in create new record", "BB4904CBC2AA543D6BB6")
            MDIGeneral.WriteDiagnostic(ex.Message, "BB4904CBC2AA543D6BB6")
            MDIGeneral.WriteDiagnostic(ex.StackTrace, "BB4904CBC2AA543D6BB6")
            MDIGeneral.IncrementErrorCount()
            sql.Clear()

        End Try

        Return sql.ToString
    End Function

    ''' <summary>
    ''' Compares the stored event holding the incoming event's ID, field by field, and copies every
    ''' difference into the stored event's Amended values with its Changed flag. Unless an exception
    ''' occurs, the incoming event is marked not new, and is marked a revision when anything
    ''' differed. Version is not compared. On an exception the error is counted and the flags are
    ''' left as they were.
    ''' </summary>
    Private Sub CheckForNonVersionDuplicate(ByRef NewQuake As EQEvent)
        Dim bHasNonVersionChanges As Boolean = False
        Dim lastHashcode As Integer = 0
        Dim thisHashcode As Integer = 0
        Dim singleEvent As EQEvent

        'Local variables
        Dim lastDateTime As String = ""

        Try
            singleEvent = EQuakes.Quakes.Item(NewQuake.ID)
            ' The date strings are compared through their hash codes; equal strings always give
            ' equal codes.
            lastHashcode = singleEvent.Original.EventDateAsString.GetHashCode
            thisHashcode = NewQuake.Original.EventDateAsString.GetHashCode
            'datetime
            If lastHashcode <> thisHashcode Then
                singleEvent.Amended.DateTimeIn = NewQuake.Original.EventDateAsString
                singleEvent.Amended.DateTimeChanged = True
                bHasNonVersionChanges = True
            End If
            If singleEvent.Original.Latitude <> NewQuake.Original.Latitude Then
                singleEvent.Amended.Latitude = NewQuake.Original.Latitude
                singleEvent.Amended.LatitudeChanged = True
                bHasNonVersionChanges = True
            End If
            If singleEvent.Original.Longitude <> NewQuake.Original.Longitude Then
                singleEvent.Amended.Longitude = NewQuake.Original.Longitude
                singleEvent.Amended.LongitudeChanged = True
                bHasNonVersionChanges = True
            End If
            'magnitude

            If singleEvent.Original.Magnitude <> NewQuake.Original.Magnitude Then
                ' A magnitude change also takes the incoming magnitude type and energy, so all
                ' three reach the UPDATE together.
                singleEvent.Amended.Magnitude = NewQuake.Original.Magnitude
                singleEvent.Amended.MagnitudeChanged = True
                singleEvent.Amended.MagType = NewQuake.Original.MagType
                singleEvent.Amended.MagTypeChanged = True
                singleEvent.Amended.EnergyKJ = NewQuake.Original.EnergyKJ
                singleEvent.Amended.EnergyKJChanged = True
                bHasNonVersionChanges = True
            ElseIf singleEvent.Original.MagType <> NewQuake.Original.MagType Then
                ' A type change without a magnitude change updates the type alone.
                singleEvent.Amended.MagType = NewQuake.Original.MagType
                singleEvent.Amended.MagTypeChanged = True
                bHasNonVersionChanges = True
            End If
            'depth
            If singleEvent.Original.Depth <> NewQuake.Original.Depth Then
                singleEvent.Amended.Depth = NewQuake.Original.Depth
                singleEvent.Amended.DepthChanged = True
                bHasNonVersionChanges = True
            End If
            'location
            If NewQuake.Original.Location <> singleEvent.Original.Location Then
                'set location
                singleEvent.Amended.Location = NewQuake.Original.Location
                singleEvent.Amended.LocationChanged = True
                bHasNonVersionChanges = True
            End If
            'seismic region
            If singleEvent.Original.SeismicRegion <> NewQuake.Original.SeismicRegion Then
                'set region
                singleEvent.Amended.SeismicRegion = NewQuake.Original.SeismicRegion
                singleEvent.Amended.SeismicRegionChanged = True
                bHasNonVersionChanges = True
            End If
            'seismic area
            If singleEvent.Original.SeismicArea <> NewQuake.Original.SeismicArea Then
                'set area
                singleEvent.Amended.SeismicArea = NewQuake.Original.SeismicArea
                singleEvent.Amended.SeismicAreaChanged = True
                bHasNonVersionChanges = True
            End If
            'seismic subarea
            If singleEvent.Original.SeismicSubArea <> NewQuake.Original.SeismicSubArea Then
                'set subarea
                singleEvent.Amended.SeismicSubArea = NewQuake.Original.SeismicSubArea
                singleEvent.Amended.SeismicSubAreaChanged = True
                bHasNonVersionChanges = True
            End If
            'seismic locality
            If singleEvent.Original.SeismicLocality <> NewQuake.Original.SeismicLocality Then
                'set locality
                singleEvent.Amended.SeismicLocality = NewQuake.Original.SeismicLocality
                singleEvent.Amended.SeismicLocalityChanged = True
                bHasNonVersionChanges = True
            End If
            'felt flag
            If singleEvent.Original.FeltFlag <> NewQuake.Original.FeltFlag Then
                singleEvent.Amended.FeltFlag = NewQuake.Original.FeltFlag
                singleEvent.Amended.FeltFlagChanged = True
                bHasNonVersionChanges = True
            End If
            'status
            If singleEvent.Original.Status <> NewQuake.Original.Status Then
                singleEvent.Amended.Status = NewQuake.Original.Status
                singleEvent.Amended.StatusChanged = True
                bHasNonVersionChanges = True
            End If
            'uniqueID
            If singleEvent.Original.UniqueID <> NewQuake.Original.UniqueID Then
                singleEvent.Amended.UniqueID = NewQuake.Original.UniqueID
                singleEvent.Amended.UniqueIDChanged = True
                bHasNonVersionChanges = True
            End If
            ' IsNew is cleared in both outcomes, because an event found by ID is not inserted
            ' again.
            If bHasNonVersionChanges Then
                NewQuake.IsNew = False
                NewQuake.IsRevision = True
            Else
                NewQuake.IsNew = False
                NewQuake.IsRevision = False
            End If
            singleEvent = Nothing

        Catch ex As Exception
            MDIGeneral.WriteDiagnostic("[112]Error in check for duplicate.", "0BF2880A5866A554D2CC")
            MDIGeneral.WriteDiagnostic(ex.Message, "0BF2880A5866A554D2CC")
            MDIGeneral.WriteDiagnostic(ex.StackTrace, "0BF2880A5866A554D2CC")
            MDIGeneral.IncrementErrorCount()
        End Try

    End Sub


    ''' <summary>
    ''' Works like CheckForNonVersionDuplicate, but also compares versions and has no type-only
    ''' branch for magnitude.
    ''' </summary>
    Private Sub CheckForVersionedDuplicate(ByRef NewQuake As EQEvent)
        Dim bHasNonVersionChanges As Boolean = False
        Dim lastHashcode As Integer = 0
        Dim thisHashcode As Integer = 0
        Dim singleEvent As EQEvent

        'Local variables
        Dim lastDateTime As String = ""

        Try

            singleEvent = EQuakes.Quakes.Item(NewQuake.ID)
            lastHashcode = singleEvent.Original.EventDateAsString.GetHashCode
            thisHashcode = NewQuake.Original.EventDateAsString.GetHashCode
            'datetime
            If lastHashcode <> thisHashcode Then
                singleEvent.Amended.DateTimeIn = NewQuake.Original.EventDateAsString
                singleEvent.Amended.DateTimeChanged = True
                bHasNonVersionChanges = True
            End If
            'version ?
            If IsNumeric(NewQuake.Original.Version) Then
                ' A numeric incoming version counts as a change only when it is larger: 3 after a
                ' stored 2 changes, 2 after a stored 3 does not.
                If Val(singleEvent.Original.Version) < Val(NewQuake.Original.Version) Then
                    singleEvent.Amended.Version = NewQuake.Original.Version
                    singleEvent.Amended.VersionChanged = True
                    bHasNonVersionChanges = True
                End If
            Else
                ' A non-numeric incoming version after a numeric stored one always counts as a
                ' change.
                If IsNumeric(singleEvent.Original.Version) Then
                    singleEvent.Amended.Version = NewQuake.Original.Version
                    singleEvent.Amended.VersionChanged = True
                    bHasNonVersionChanges = True
                Else
                    ' Two non-numeric versions are compared by the code of their first character.
                    ' B after A changes; A after B does not; AB after AC does not, since both
                    ' begin with A.
                    If Asc(singleEvent.Original.Version) < Asc(NewQuake.Original.Version) Then
                        singleEvent.Amended.Version = NewQuake.Original.Version
                        singleEvent.Amended.VersionChanged = True
                        bHasNonVersionChanges = True
                    End If
                End If
            End If

            If singleEvent.Original.Latitude <> NewQuake.Original.Latitude Then
                singleEvent.Amended.Latitude = NewQuake.Original.Latitude
                singleEvent.Amended.LatitudeChanged = True
                bHasNonVersionChanges = True
            End If
            If singleEvent.Original.Longitude <> NewQuake.Original.Longitude Then
                singleEvent.Amended.Longitude = NewQuake.Original.Longitude
                singleEvent.Amended.LongitudeChanged = True
                bHasNonVersionChanges = True
            End If
            'magnitude

            If singleEvent.Original.Magnitude <> NewQuake.Original.Magnitude Then
                singleEvent.Amended.Magnitude = NewQuake.Original.Magnitude
                singleEvent.Amended.MagnitudeChanged = True
                singleEvent.Amended.MagType = NewQuake.Original.MagType
                singleEvent.Amended.MagTypeChanged = True
                singleEvent.Amended.EnergyKJ = NewQuake.Original.EnergyKJ
                singleEvent.Amended.EnergyKJChanged = True
                bHasNonVersionChanges = True
            End If
            'depth
            If singleEvent.Original.Depth <> NewQuake.Original.Depth Then
                singleEvent.Amended.Depth = NewQuake.Original.Depth
                singleEvent.Amended.DepthChanged = True
                bHasNonVersionChanges = True
            End If
            'location
            If NewQuake.Original.Location <> singleEvent.Original.Location Then
                'set location
                singleEvent.Amended.Location = NewQuake.Original.Location
                singleEvent.Amended.LocationChanged = True
                bHasNonVersionChanges = True
            End If
            'seismic region
            If singleEvent.Original.SeismicRegion <> NewQuake.Original.SeismicRegion Then
                'set region
                singleEvent.Amended.SeismicRegion = NewQuake.Original.SeismicRegion
                singleEvent.Amended.SeismicRegionChanged = True
                bHasNonVersionChanges = True
            End If
            'seismic area
            If singleEvent.Original.SeismicArea <> NewQuake.Original.SeismicArea Then
                'set area
                singleEvent.Amended.SeismicArea = NewQuake.Original.SeismicArea
                singleEvent.Amended.SeismicAreaChanged = True
                bHasNonVersionChanges = True
            End If
            'seismic subarea
            If singleEvent.Original.SeismicSubArea <> NewQuake.Original.SeismicSubArea Then
                'set subarea
                singleEvent.Amended.SeismicSubArea = NewQuake.Original.SeismicSubArea
                singleEvent.Amended.SeismicSubAreaChanged = True
                bHasNonVersionChanges = True
            End If
            'seismic locality
            If singleEvent.Original.SeismicLocality <> NewQuake.Original.SeismicLocality Then
                'set locality
                singleEvent.Amended.SeismicLocality = NewQuake.Original.SeismicLocality
                singleEvent.Amended.SeismicLocalityChanged = True
                bHasNonVersionChanges = True
            End If
            'felt flag
            If singleEvent.Original.FeltFlag <> NewQuake.Original.FeltFlag Then
                singleEvent.Amended.FeltFlag = NewQuake.Original.FeltFlag
                singleEvent.Amended.FeltFlagChanged = True
                bHasNonVersionChanges = True
            End If
            'status
            If singleEvent.Original.Status <> NewQuake.Original.Status Then
                singleEvent.Amended.Status = NewQuake.Original.Status
                singleEvent.Amended.StatusChanged = True
                bHasNonVersionChanges = True
            End If
            'uniqueID
            If singleEvent.Original.UniqueID <> NewQuake.Original.UniqueID Then
                singleEvent.Amended.UniqueID = NewQuake.Original.UniqueID
                singleEvent.Amended.UniqueIDChanged = True
                bHasNonVersionChanges = True
            End If
            If bHasNonVersionChanges Then
                NewQuake.IsNew = False
                NewQuake.IsRevision = True
            Else
                NewQuake.IsNew = False
                NewQuake.IsRevision = False
            End If
            singleEvent = Nothing

        Catch ex As Exception
            MDIGeneral.WriteDiagnostic("[112]Error in check for duplicate.", "C5B7B042FD98B45966FE")
            MDIGeneral.WriteDiagnostic(ex.Message, "C5B7B042FD98B45966FE")
            MDIGeneral.WriteDiagnostic(ex.StackTrace, "C5B7B042FD98B45966FE")
            MDIGeneral.IncrementErrorCount()
        End Try

    End Sub


    ''' <summary>
    ''' Searches the stored events by value windows around the incoming event. A single candidate in
    ''' the inner window is compared field by field by CheckForRevision; two or more, or any
    ''' candidate found only in the outer window, send the event to review. Every candidate found is
    ''' marked WasProcessed. With no candidate in either window, the flags are left untouched.
    ''' </summary>
    Private Sub CheckForNonIDNonVersionDuplicate(ByRef NewQuake As EQEvent)
        Dim duplicateCandidates As New List(Of String)
        Dim searchcriteria As New List(Of Object)
        Dim marginDivd As New Decimal
        Dim bHasNonVersionChanges As Boolean = False
        Dim ChangeDescription As String = ""

        Try

            'Start of key fields check
            searchcriteria.Add(NewQuake.Original.Latitude - (m_ndecLatVariance / 2))
            ' Worked example with the default inner widths: latitude 38.20 gives the range 38.15
            ' to 38.25, magnitude 4.0 gives 3.95 to 4.05, and the 120-minute time width gives an
            ' hour either side.
            searchcriteria.Add(NewQuake.Original.Latitude + (m_ndecLatVariance / 2))
            searchcriteria.Add(NewQuake.Original.Longitude - (m_ndecLonVariance / 2))
            searchcriteria.Add(NewQuake.Original.Longitude + (m_ndecLonVariance / 2))
            searchcriteria.Add(NewQuake.Original.Magnitude - (m_ndecMagVariance / 2))
            searchcriteria.Add(NewQuake.Original.Magnitude + (m_ndecMagVariance / 2))
            searchcriteria.Add(NewQuake.Original.Depth - (m_ndecDepthVariance / 2))
            searchcriteria.Add(NewQuake.Original.Depth + (m_ndecDepthVariance / 2))
            searchcriteria.Add(NewQuake.Original.EventDate.AddMinutes(-m_ndecTimeVariance / 2))
            searchcriteria.Add(NewQuake.Original.EventDate.AddMinutes(m_ndecTimeVariance / 2))
            ' The ten bounds are passed in pairs, lower then upper, for latitude, longitude,
            ' magnitude, depth and time; the returned keys index EQuakes.Quakes.
            duplicateCandidates = EQuakes.Quakes.ContainsLatLon(searchcriteria)

            If duplicateCandidates.Count > 0 Then
                If duplicateCandidates.Count = 1 Then
                    ' The stored event is in this feed (perhaps under another ID), so the check
                    ' for deletions passes it over.
                    EQuakes.Quakes.Item(duplicateCandidates.Item(0)).WasProcessed = True
                    ' When CheckForRevision finds no differences, the event is a plain duplicate:
                    ' not new, not for review, and already processed.
                    If Not CheckForRevision(duplicateCandidates.Item(0), NewQuake) Then
                        NewQuake.RequiresReview = False
                        NewQuake.WasProcessed = True
                        NewQuake.IsAmended = False
                        NewQuake.IsNew = False
                    End If
                Else
                    ' Two or more close candidates cannot be told apart, so the event goes to
                    ' review with the reason text below.
                    For Each foundQuake In duplicateCandidates
                        EQuakes.Quakes.Item(foundQuake).WasProcessed = True
                        NewQuake.IsNew = False
                        NewQuake.PossibleMatches = foundQuake
                        NewQuake.RequiresReview = True
                        NewQuake.ReviewReason = "Inside the minimun parameters but more than one quake"
                    Next

                End If
            Else
                ' The outer window uses the max widths. By default, 0.15 gives 0.075 either side
                ' and 300 minutes gives 150 minutes either side.
                searchcriteria.Clear()
                searchcriteria.Add(NewQuake.Original.Latitude - (m_ndecMaxLatVariance / 2))
                searchcriteria.Add(NewQuake.Original.Latitude + (m_ndecMaxLatVariance / 2))
                searchcriteria.Add(NewQuake.Original.Longitude - (m_ndecMaxLonVariance / 2))
                searchcriteria.Add(NewQuake.Original.Longitude + (m_ndecMaxLonVariance / 2))
                searchcriteria.Add(NewQuake.Original.Magnitude - (m_ndecMaxMagVariance / 2))
                searchcriteria.Add(NewQuake.Original.Magnitude + (m_ndecMaxMagVariance / 2))
                searchcriteria.Add(NewQuake.Original.Depth - (m_ndecMaxDepthVariance / 2))
                searchcriteria.Add(NewQuake.Original.Depth + (m_ndecMaxDepthVariance / 2))
                searchcriteria.Add(NewQuake.Original.EventDate.AddMinutes(-m_ndecMaxTimeVariance / 2))
                searchcriteria.Add(NewQuake.Original.EventDate.AddMinutes(m_ndecMaxTimeVariance / 2))
                duplicateCandidates = EQuakes.Quakes.ContainsLatLon(searchcriteria)

                ' Any outer-window candidate, even a single one, sends the event to review.
                If duplicateCandidates.Count > 0 Then
                    For Each foundQuake In duplicateCandidates
                        EQuakes.Quakes.Item(foundQuake).WasProcessed = True
                        NewQuake.IsNew = False
                        NewQuake.PossibleMatches = foundQuake
                        NewQuake.RequiresReview = True
                        NewQuake.ReviewReason = "Within the parameters range but not a close match"
                    Next
                End If
            End If

        Catch ex As Exception
            MDIGeneral.WriteDiagnostic("[112]Error in check for duplicate.", "8FAA753FE9EDA95F9FF7")
            MDIGeneral.WriteDiagnostic(ex.Message, "8FAA753FE9EDA95F9FF7")
            MDIGeneral.WriteDiagnostic(ex.StackTrace, "8FAA753FE9EDA95F9FF7")
            MDIGeneral.IncrementErrorCount()
        End Try

    End Sub

    ''' <summary>
    ''' Compares one stored candidate with the incoming event and records every difference in the
    ''' candidate's Amended set, with its Changed flag. Returns True, and marks the incoming event
    ''' as a revision of that candidate (kept in its PossibleMatches), when anything differs. There
    ''' is no Try here, so an exception reaches the handler in CheckForNonIDNonVersionDuplicate.
    ''' </summary>
    Private Function CheckForRevision(ByVal FoundQuake As String, ByRef NewQuake As EQEvent) As Boolean
        Dim bHasNonVersionChanges As Boolean = False
        Dim lastHashcode As Integer = 0
        Dim thisHashcode As Integer = 0
        Dim singleEvent As EQEvent
        Dim ChangeDescription As String = ""

        singleEvent = EQuakes.Quakes.Item(FoundQuake)
        lastHashcode = singleEvent.Original.EventDateAsString.GetHashCode
        thisHashcode = NewQuake.Original.EventDateAsString.GetHashCode
        'datetime
        If lastHashcode <> thisHashcode Then
            singleEvent.Amended.DateTimeIn = NewQuake.Original.EventDateAsString
            singleEvent.Amended.DateTimeChanged = True
            bHasNonVersionChanges = True
        End If
        If singleEvent.Original.Latitude <> NewQuake.Original.Latitude Then
            singleEvent.Amended.Latitude = NewQuake.Original.Latitude
            singleEvent.Amended.LatitudeChanged = True
            bHasNonVersionChanges = True
        End If
        If singleEvent.Original.Longitude <> NewQuake.Original.Longitude Then
            singleEvent.Amended.Longitude = NewQuake.Original.Longitude
            singleEvent.Amended.LongitudeChanged = True
            bHasNonVersionChanges = True
        End If
        'magnitude

        If singleEvent.Original.Magnitude <> NewQuake.Original.Magnitude Then
            singleEvent.Amended.Magnitude = NewQuake.Original.Magnitude
            singleEvent.Amended.MagnitudeChanged = True
            singleEvent.Amended.MagType = NewQuake.Original.MagType
            singleEvent.Amended.MagTypeChanged = True
            singleEvent.Amended.EnergyKJ = NewQuake.Original.EnergyKJ
            singleEvent.Amended.EnergyKJChanged = True
            bHasNonVersionChanges = True
        End If
        'depth
        If singleEvent.Original.Depth <> NewQuake.Original.Depth Then
            singleEvent.Amended.Depth = NewQuake.Original.Depth
            singleEvent.Amended.DepthChanged = True
            bHasNonVersionChanges = True
        End If
        'location

        If NewQuake.Original.Location <> singleEvent.Original.Location Then
            ' A {F} marker that appears in the new location but not the stored one records
            ' FeltFlagAdded, which keeps ProcessARevision from treating the change as
            ' location-only.
            If NewQuake.Original.Location.Contains("{F}") And Not singleEvent.Original.Location.Contains("{F}") Then
                singleEvent.Amended.FeltFlagAdded = True
                bHasNonVersionChanges = True
            End If
            ' The placeholder *Unknown (Locn Error)* replaces only a blank stored location;
            ' against a real stored location it is ignored.
            If NewQuake.Original.Location = "*Unknown (Locn Error)*" Then  'Special treatment of Greek value problems
                If singleEvent.Original.Location.Trim = "" Then
                    singleEvent.Amended.Location = NewQuake.Original.Location
                    singleEvent.Amended.LocationChanged = True
                    bHasNonVersionChanges = True
                End If
            Else
                'set location
                singleEvent.Amended.Location = NewQuake.Original.Location
                singleEvent.Amended.LocationChanged = True
                bHasNonVersionChanges = True
            End If
        End If


        'seismic region
        If singleEvent.Original.SeismicRegion <> NewQuake.Original.SeismicRegion Then
            'set region
            singleEvent.Amended.SeismicRegion = NewQuake.Original.SeismicRegion
            singleEvent.Amended.SeismicRegionChanged = True
            bHasNonVersionChanges = True
        End If
        'seismic area
        If singleEvent.Original.SeismicArea <> NewQuake.Original.SeismicArea Then
            'set area
            singleEvent.Amended.SeismicArea = NewQuake.Original.SeismicArea
            singleEvent.Amended.SeismicAreaChanged = True
            bHasNonVersionChanges = True
        End If
        'seismic subarea
        If singleEvent.Original.SeismicSubArea <> NewQuake.Original.SeismicSubArea Then
            'set subarea
            singleEvent.Amended.SeismicSubArea = NewQuake.Original.SeismicSubArea
            singleEvent.Amended.SeismicSubAreaChanged = True
            bHasNonVersionChanges = True
        End If
        'seismic locality
        If singleEvent.Original.SeismicLocality <> NewQuake.Original.SeismicLocality Then
            'set locality
            singleEvent.Amended.SeismicLocality = NewQuake.Original.SeismicLocality
            singleEvent.Amended.SeismicLocalityChanged = True
            bHasNonVersionChanges = True
        End If
        'felt flag
        If NewQuake.Original.FeltFlag <> singleEvent.Original.FeltFlag Then
            singleEvent.Amended.FeltFlag = NewQuake.Original.FeltFlag
            singleEvent.Amended.FeltFlagChanged = True
            bHasNonVersionChanges = True
        End If
        'status
        If NewQuake.Original.Status <> singleEvent.Original.Status Then
            singleEvent.Amended.Status = NewQuake.Original.Status
            singleEvent.Amended.StatusChanged = True
            bHasNonVersionChanges = True
        End If
        'uniqueID
        If singleEvent.Original.UniqueID <> NewQuake.Original.UniqueID Then
            singleEvent.Amended.UniqueID = NewQuake.Original.UniqueID
            singleEvent.Amended.UniqueIDChanged = True
            bHasNonVersionChanges = True
        End If
        ' PossibleMatches is set to the compared key so that the caller can pass it to
        ' ProcessARevision.
        If bHasNonVersionChanges Then
            NewQuake.IsNew = False
            NewQuake.IsRevision = True
            NewQuake.PossibleMatches = FoundQuake
        End If
        singleEvent = Nothing

        Return bHasNonVersionChanges
    End Function

    ''' <summary>
    ''' Builds the statements for one revised stored event and returns them as copy|update. The copy
    ''' is an INSERT of the current database row into tbl_QDFormerValues, or * when the magnitude is
    ''' below the limiter or the row could not be read. The update sets every changed Amended field,
    ''' raises a hexadecimal version and sets Revised. A location-only change returns *| with no
    ''' update, and an error returns both parts blank.
    ''' </summary>
    Private Function ProcessARevision(ByVal QuakeID As String) As String
        Dim versionID As Integer = 0
        Dim EQuake As EQEvent = New EQEvent
        Dim bvalueChanged As Boolean = True
        Dim dmlString As String = ""
        Dim dmlStringRevise As String = ""
        Dim updateRecord As New StringBuilder("")
        Dim updateStatementRevise As String = ""
        Dim updateStatement As String = ""
        Dim insertString As New StringBuilder("")
        Dim insertValues As New StringBuilder("")
        Dim newVersion As Integer = 0
        Dim sqlSELECTinFORMER As String = ""
        Dim oldFormValues As String = ""
        Dim selectcriteria As New DataTable
        Dim bDataReturned As Boolean = False
        Dim updateStatementArray() As String = Nothing
        Dim updateStatementList As New List(Of String)
        Dim checkTable As New DataTable
        Dim checkDataRow As DataRow = Nothing
        Dim bDataRetrieved As Boolean = False
        Dim insertfail As String = ""
        Dim lastVersionID As Integer = 0
        Dim hexFiveValue As Integer
        Dim alterString As New StringBuilder("")

        Dim selectString As New StringBuilder("")
        Dim reportStatements As Boolean = True
        Dim bHasAutoid As Boolean = False
        Dim allTokens() As String

        Try
            EQuake = EQuakes.Quakes.Item(QuakeID)
            ' Location-only test: the stored location is not blank, only the location changed, no
            ' other Changed flag is set and no felt marker was added. In that case the revision is
            ' returned as * with an empty update.
            If EQuake.Original.Location.Trim > "" AndAlso EQuake.Amended.LocationChanged Then
                If EQuake.Amended.DateTimeChanged Then reportStatements = False
                If EQuake.Amended.DepthChanged Then reportStatements = False
                If EQuake.Amended.EnergyKJChanged Then reportStatements = False
                If EQuake.Amended.EnergyMwKJChanged Then reportStatements = False
                If EQuake.Amended.LatitudeChanged Then reportStatements = False
                If EQuake.Amended.LongitudeChanged Then reportStatements = False
                If EQuake.Amended.MagnitudeChanged Then reportStatements = False
                If EQuake.Amended.MagMwChanged Then reportStatements = False
                If EQuake.Amended.MagTypeChanged Then reportStatements = False
                If EQuake.Amended.NumOfStationsChanged Then reportStatements = False
                If EQuake.Amended.VersionChanged Then reportStatements = False
                If EQuake.Amended.FeltFlagChanged Then reportStatements = False
                If EQuake.Amended.StatusChanged Then reportStatements = False
                If EQuake.Amended.SeismicRegionChanged Then reportStatements = False
                If EQuake.Amended.SeismicAreaChanged Then reportStatements = False
                If EQuake.Amended.SeismicSubAreaChanged Then reportStatements = False
                If EQuake.Amended.SeismicLocalityChanged Then reportStatements = False
                If EQuake.Amended.UniqueIDChanged Then reportStatements = False
                If reportStatements AndAlso Not EQuake.Amended.FeltFlagAdded Then '2012-02-28
                    ' bDataRetrieved is reused here to mark the revision as already decided, so
                    ' the UPDATE below is not built.
                    bDataRetrieved = True
                    updateStatement = "*"
                End If
            End If

            If Not bDataRetrieved Then
                ' The extra intelligence we add here. Build the revision reporting SELECT string to bypass this quake from
                ' revision reporting. 
                If EQuake.Original.Magnitude >= CDec(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.jobRevisionsLimiter, 5)) Then
                    ' When the stored magnitude is at or above jobRevisionsLimiter, the current
                    ' row is copied to tbl_QDFormerValues before it is updated. With a limiter of
                    ' 5, a stored 5.4 is copied and a 4.9 gets *.
                    insertString.Clear()
                    insertString.Append("SELECT QuakeID,NetworkSource,FileSource,Version,DateTimeAsString,Latitude,Longitude,")
                    insertString.Append("Magnitude,MagType,Energy,NumReportingStations,Depth,Location,SeismicRegion,SeismicArea,")
                    insertString.Append("SeismicSubArea,SeismicLocality,FeltFlag,Status,uniqueID,Revised FROM ")
                    insertString.Append(MDIGeneral.qvsConfig.DataTableFromClass(MDIGeneral.CurrentJobClass) & " WHERE AutoID = " & EQuake.Original.AutoID.ToString)

                    MDIGeneral.WriteDiagnostic("Collecting the original data for the earthquake that has been revised", "5E58CEF48892975A6944")
                    MDIGeneral.WriteDiagnostic(insertString.ToString, "5E58CEF48892975A6944")

                    checkTable = MDIGeneral.cCommon.SelectRowsIntoDataTable(insertString.ToString, bDataReturned)
                    If bDataReturned Then

                        ' Only the first returned row is copied.
                        checkDataRow = checkTable.Rows.Item(0)

                        insertString.Clear()
                        insertString.Append("INSERT INTO tbl_QDFormerValues (QuakeID,NetworkSource,FileSource,Version,DateTimeAsString,Latitude,Longitude,")
                        insertString.Append("Magnitude,MagType,Energy,NumReportingStations,Depth,Location,SeismicRegion,SeismicArea,")
                        insertString.Append("SeismicSubArea,SeismicLocality,FeltFlag,Status,uniqueID,Revised) VALUES (")
                        insertString.Append("'" & SqlValue(checkDataRow.Item("QuakeID").ToString) & "',")
                        insertString.Append("'" & SqlValue(checkDataRow.Item("NetworkSource").ToString) & "',")
                        insertString.Append("'" & SqlValue(checkDataRow.Item("FileSource").ToString) & "',")
                        insertString.Append("'" & SqlValue(checkDataRow.Item("Version").ToString) & "',")
                        insertString.Append("'" & SqlValue(checkDataRow.Item("DateTimeAsString").ToString) & "',")
                        insertString.Append(checkDataRow.Item("Latitude").ToString & ",")
                        insertString.Append(checkDataRow.Item("Longitude").ToString & ",")
                        insertString.Append(checkDataRow.Item("Magnitude").ToString & ",")
                        insertString.Append("'" & SqlValue(checkDataRow.Item("MagType").ToString) & "',")
                        insertString.Append(checkDataRow.Item("Energy").ToString & ",")
                        insertString.Append(checkDataRow.Item("NumReportingStations").ToString & ",")
                        insertString.Append(checkDataRow.Item("Depth").ToString & ",")
                        insertString.Append("'" & SqlValue(checkDataRow.Item("Location").ToString) & "',")
                        insertString.Append(checkDataRow.Item("SeismicRegion").ToString & ",")
                        insertString.Append(checkDataRow.Item("SeismicArea").ToString & ",")
                        insertString.Append(checkDataRow.Item("SeismicSubArea").ToString & ",")
                        insertString.Append("'" & SqlValue(checkDataRow.Item("SeismicLocality").ToString) & "',")
                        insertString.Append(IIf(CBool(checkDataRow.Item("FeltFlag")), "1", "0") & ",")
                        insertString.Append("'" & SqlValue(checkDataRow.Item("Status").ToString) & "',")
                        insertString.Append("'" & SqlValue(checkDataRow.Item("uniqueID").ToString) & "',")
                        insertString.Append(IIf(CBool(checkDataRow.Item("Revised")), "1", "0") & ")")
                        updateStatement = insertString.ToString
                    Else
                        MDIGeneral.WriteDiagnostic("ERROR Collecting the original data for the earthquake  revision store ignored.", "5E58CEF48892975A6944")
                        updateStatement = "*"
                    End If
                Else
                    ' * tells the callers there is no former-values copy to run.
                    updateStatement = "*"
                End If
                updateRecord.Clear()

                ' When the feed gave no new version, the stored version is read as hexadecimal and
                ' raised by one: 9 becomes A, and F becomes 10. U3, or any text that is not
                ' hexadecimal, is treated as 9 and becomes A.
                If EQuake.Amended.Version.Trim = "" AndAlso EQuake.Original.Version.Trim > "" Then
                    Try
                        If EQuake.Original.Version.Trim = "U3" Then
                            newVersion = Convert.ToInt32("9", 16)
                        Else
                            newVersion = Convert.ToInt32(EQuake.Original.Version, 16)
                        End If
                    Catch ex As Exception
                        newVersion = Convert.ToInt32("9", 16)
                    End Try

                    EQuake.Amended.Version = Hex(newVersion + 1)
                    EQuake.Amended.VersionChanged = True
                End If
                ' Each changed field adds name=value followed by a comma, and Revised=1 always
                ' closes the list, so the SET clause stays valid even when only the version
                ' changed.
                updateRecord.Append("UPDATE ")
                updateRecord.Append(MDIGeneral.qvsConfig.DataTableFromClass(MDIGeneral.CurrentJobClass))
                updateRecord.Append(" SET ")
                If EQuake.Amended.VersionChanged Then
                    updateRecord.Append("Version='" & SqlValue(EQuake.Amended.Version) & "',")
                End If
                If EQuake.Amended.DateTimeChanged Then
                    updateRecord.Append("DateTimeAsString='" & SqlValue(EQuake.Amended.EventDateAsString) & "',")
                End If
                If EQuake.Amended.LatitudeChanged Then
                    updateRecord.Append("Latitude=" & EQuake.Amended.Latitude.ToString & ",")
                End If
                If EQuake.Amended.LongitudeChanged Then
                    updateRecord.Append("Longitude=" & EQuake.Amended.Longitude.ToString & ",")
                End If
                If EQuake.Amended.MagnitudeChanged Then
                    updateRecord.Append("Magnitude=" & EQuake.Amended.Magnitude.ToString & ",")
                End If
                If EQuake.Amended.MagMwChanged Then
                    updateRecord.Append("MagMw=" & EQuake.Amended.MagMw.ToString & ",")
                End If
                If EQuake.Amended.MagTypeChanged Then
                    updateRecord.Append("MagType='" & SqlValue(EQuake.Amended.MagType) & "',")
                End If
                If EQuake.Amended.EnergyKJChanged Then
                    updateRecord.Append("Energy=" & EQuake.Amended.EnergyKJ & ",")
                End If
                If EQuake.Amended.EnergyMwKJChanged Then
                    updateRecord.Append("EnergyMw=" & EQuake.Amended.EnergyMwKJ & ",")
                End If
                If EQuake.Amended.DepthChanged Then
                    updateRecord.Append("Depth=" & EQuake.Amended.Depth.ToString & ",")
                End If
                If EQuake.Amended.NumOfStationsChanged Then
                    updateRecord.Append("NumReportingStations=" & EQuake.Amended.NumberOfStations.ToString & ",")
                End If
                If EQuake.Amended.LocationChanged Then
                    updateRecord.Append("Location='" & SqlValue(EQuake.Amended.Location) & "',")
                End If
                If EQuake.Amended.SeismicRegionChanged Then
                    updateRecord.Append("SeismicRegion=" & EQuake.Amended.SeismicRegion & ",")
                End If
                If EQuake.Amended.SeismicAreaChanged Then
                    updateRecord.Append("SeismicArea=" & EQuake.Amended.SeismicArea & ",")
                End If
                If EQuake.Amended.SeismicSubAreaChanged Then
                    updateRecord.Append("SeismicSubArea=" & EQuake.Amended.SeismicSubArea & ",")
                End If
                If EQuake.Amended.SeismicLocalityChanged Then
                    updateRecord.Append("SeismicLocality='" & SqlValue(EQuake.Amended.SeismicLocality) & "',")
                End If
                If EQuake.Amended.FeltFlagChanged Then
                    updateRecord.Append("FeltFlag=" & IIf(EQuake.Amended.FeltFlag, "1", "0") & ",")
                End If
                If EQuake.Amended.StatusChanged Then
                    updateRecord.Append("Status='" & SqlValue(EQuake.Amended.Status) & "',")
                End If
                If EQuake.Amended.UniqueIDChanged Then
                    updateRecord.Append("uniqueID='" & SqlValue(EQuake.Amended.UniqueID) & "',")
                End If
                updateRecord.Append("Revised=1 ")
                ' The row is addressed by the AutoID loaded with it, not by QuakeID.
                updateRecord.Append("WHERE AutoID = " & EQuake.Original.AutoID)
            End If
        Catch ex As Exception
            MDIGeneral.WriteDiagnostic("[112]Error in process a revision.", "5E58CEF48892975A6944")
            MDIGeneral.WriteDiagnostic(ex.Message, "5E58CEF48892975A6944")
            MDIGeneral.WriteDiagnostic(ex.StackTrace, "5E58CEF48892975A6944")
            MDIGeneral.IncrementErrorCount()
            ' An error clears both parts, which the callers treat as a dropped revision.
            updateStatement = ""
            updateRecord.Length = 0
        End Try

        Return updateStatement & "|" & updateRecord.ToString
    End Function

#Region "Data file download methods"

    ''' <summary>
    ''' Picks the downloader by job class. EMSC, NEWZ and TAIW have date-aware downloaders, and
    ''' every other class uses the undated job download.
    ''' </summary>
    Private Function DownloadDataFiles() As Boolean
        Dim bDownloadSuccess As Boolean

        Select Case MDIGeneral.CurrentJobClass
            Case "EMSC"
                bDownloadSuccess = DownloadEMSCDatedFile()
            Case "NEWZ"
                bDownloadSuccess = DownloadDatedDataFiles()
            Case "TAIW"
                bDownloadSuccess = DownloadDatedTaiwanFile()
            Case Else
                bDownloadSuccess = DownloadUndatedDataFiles()
        End Select

        Return bDownloadSuccess
    End Function

    ''' <summary>
    ''' Downloads the job's configured file. When the download reports a good file, it copies the
    ''' stored file names, the ten seek strings and the terminator string into NQuakes for the
    ''' importer. The return value is the download status alone.
    ''' </summary>
    Private Function DownloadUndatedDataFiles() As Boolean
        Dim bDownloadSuccess As Boolean = False
        Dim bStatus As Boolean = False
        Dim intCounter As Integer = 0
        bStatus = MDIGeneral.DownloadFileJob(MDIGeneral.CurrentJobClass)

        If MDIGeneral.DLV.FileParseSuccess Then
            With NQuakes
                .FileParseSuccess = True    'Sets info from download control
                .StoreFileName = MDIGeneral.DLV.StoreFileName
                .SecondStoreFileName = MDIGeneral.DLV.SecondStoreFileName
                ' SeekString is assigned once for each index 0 to 9, in that order.
                For intCounter = 0 To 9
                    .SeekString = MDIGeneral.DLV.GetSeekString(intCounter)
                Next
                .TerminatorString = MDIGeneral.DLV.TerminatorString
            End With
        End If

        If bStatus Then bDownloadSuccess = True
        Return bDownloadSuccess
    End Function

    ''' <summary>
    ''' Builds the EMSC JSON URL, either for the last 7 days or for the caller's start and end day
    ''' strings, and downloads it. On a good file it fills the EQJob of the current mode. A blank
    ''' URL fails without any download.
    ''' </summary>
    Private Function DownloadEMSCDatedFile() As Boolean
        Dim bDownloadSuccess As Boolean
        Dim EMSCURL As New QVSConfiguration.EMSCUrlGenerator
        Dim counter As Integer = 0
        Dim destURL As String = ""
        Dim sglNumDays As Double = 7.0

        If Not m_bDatedImport Then
            ' Scheduled runs ask for a fixed 7-day span; the start and end strings are left unset.
            EMSCURL.NumberOfDays = CInt(sglNumDays)
        Else
            EMSCURL.StartDayString = m_strStartingDate
            EMSCURL.EndDayString = m_strEndingDate
        End If
        EMSCURL.CreateEMSCJsonURL()
        destURL = EMSCURL.EMSCJsonURL
        ' Any text that is not blank after trimming counts as a URL to fetch.
        If destURL.Trim > "" Then
            bDownloadSuccess = MDIGeneral.DownloadFile(destURL, MDIGeneral.CurrentJobClass)
            If MDIGeneral.DLV.FileParseSuccess Then
                With If(m_bOutputToCSV, qLocal, NQuakes)
                    .FileParseSuccess = True
                    .StoreFileName = MDIGeneral.DLV.StoreFileName
                    For counter = 0 To 9
                        .SeekString = MDIGeneral.DLV.GetSeekString(counter)
                    Next
                    .TerminatorString = MDIGeneral.DLV.TerminatorString
                End With
            End If
        Else
            bDownloadSuccess = False
        End If

        Return bDownloadSuccess
    End Function

    ''' <summary>
    ''' Downloads a dated job over a UTC date window and fills the EQJob of the current mode.
    ''' Scheduled runs cover the last filesDefaultDataDownloadDays days. Dated imports use the
    ''' caller's dates, falling back to the rolling window when either date is blank or not a valid
    ''' date.
    ''' </summary>
    Private Function DownloadDatedDataFiles() As Boolean
        Dim bDownloadSuccess As Boolean = False
        Dim startDate As Date
        Dim endDate As Date
        Dim counter As Integer = 0
        Dim sglNumberOfDays As Double
        Dim sglStartDay As Double = 0.0
        sglNumberOfDays = 8.0
        ' The configured value replaces the 8 set just above, and 8 is also passed into the
        ' parameter call.
        sglNumberOfDays = CDbl(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.filesDefaultDataDownloadDays, 8)))
        ' The rolling window runs from UtcNow minus filesDefaultDataDownloadDays days up to UtcNow.
        sglStartDay = -sglNumberOfDays

        If Not m_bDatedImport Then
            endDate = DateTime.UtcNow
            startDate = endDate.AddDays(sglStartDay)
        Else
            If m_strStartingDate.Trim > "" AndAlso m_strEndingDate.Trim > "" Then
                If IsDate(m_strStartingDate) AndAlso IsDate(m_strEndingDate) Then
                    ' One day is added to the end date so that events on the end day itself fall
                    ' inside the window; an end date of the 10th gives a window running to
                    ' midnight at the start of the 11th.
                    endDate = CDate(m_strEndingDate).AddDays(1)
                    startDate = CDate(m_strStartingDate)
                Else
                    endDate = DateTime.UtcNow
                    startDate = endDate.AddDays(sglStartDay)
                End If
            Else
                endDate = DateTime.UtcNow
                startDate = endDate.AddDays(sglStartDay)
            End If

        End If

        bDownloadSuccess = MDIGeneral.DownloadDatedJob(MDIGeneral.CurrentJobClass, startDate, endDate)

        If MDIGeneral.DLV.FileParseSuccess Then
            With If(m_bOutputToCSV, qLocal, NQuakes)
                .FileParseSuccess = True    'Sets info from download control
                .StoreFileName = MDIGeneral.DLV.StoreFileName
                .SecondStoreFileName = MDIGeneral.DLV.SecondStoreFileName
                For counter = 0 To 9
                    .SeekString = MDIGeneral.DLV.GetSeekString(counter)
                Next
                .TerminatorString = MDIGeneral.DLV.TerminatorString
            End With
        End If


        Return bDownloadSuccess
    End Function

    ''' <summary>
    ''' Downloads Taiwan monthly data. A scheduled run fetches the current UTC month and, during
    ''' that month's first 7 days, also the month that holds the date filesDefaultDataDownloadDays
    ''' back. A dated import fetches the month held in m_strTWStart.
    ''' </summary>
    Private Function DownloadDatedTaiwanFile() As Boolean
        Dim bDownloadSuccess As Boolean = False
        Dim searchdate As DateTime
        Dim earlyDate As DateTime
        Dim counter As Integer = 0
        Dim strEarlyYearMonth As String = ""
        Dim bResetBackToPreviousMonth As Boolean = False
        Dim sglNumberOfDays As Double = 8.0
        Dim sglStartDay As Double = 0.0
        sglNumberOfDays = CDbl(Val(MDIGeneral.qvsConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.filesDefaultDataDownloadDays, 8)))
        sglStartDay = -sglNumberOfDays

        If Not m_bDatedImport Then
            searchdate = DateTime.UtcNow

            ' Worked example with the default 8 days: on the 5th, 8 days back falls in the
            ' previous month, so that month is fetched first and the current one second with the
            ' reset flag set. From the 8th onward, only the current month is fetched.
            If DateAndTime.Day(searchdate) < 8 Then
                earlyDate = searchdate.AddDays(sglStartDay)
                strEarlyYearMonth = Format(Year(earlyDate), "0000") & Format(Month(earlyDate), "00")
                m_strTWStart = Format(Year(searchdate), "0000") & Format(Month(searchdate), "00")
                bResetBackToPreviousMonth = True
            Else
                m_strTWStart = Format(Year(searchdate), "0000") & Format(Month(searchdate), "00")
            End If
        Else
            If m_strTWStart = "" Then
                m_strTWStart = Format(Year(searchdate), "0000") & Format(Month(searchdate), "00")
            End If
        End If
        If bResetBackToPreviousMonth Then
            bDownloadSuccess = MDIGeneral.DownloadTaiwanStyleJob(MDIGeneral.CurrentJobClass, strEarlyYearMonth, False)
        End If
        ' Only this call's status is returned; the status of the earlier call is overwritten.
        bDownloadSuccess = MDIGeneral.DownloadTaiwanStyleJob(MDIGeneral.CurrentJobClass, m_strTWStart, bResetBackToPreviousMonth)

        If MDIGeneral.DLV.FileParseSuccess Then
            ' In CSV mode this downloader fills qLocal, as the EMSC and NEWZ dated downloads do.
            ' The undated download always fills NQuakes.
            If Not m_bOutputToCSV Then
                With NQuakes
                    .FileParseSuccess = True    'Sets info from download control
                    .StoreFileName = MDIGeneral.DLV.StoreFileName
                    .SecondStoreFileName = MDIGeneral.DLV.SecondStoreFileName
                    For counter = 0 To 9
                        .SeekString = MDIGeneral.DLV.GetSeekString(counter)
                    Next
                    .TerminatorString = MDIGeneral.DLV.TerminatorString
                End With
            Else
                With qLocal
                    .FileParseSuccess = True    'Sets info from download control
                    .StoreFileName = MDIGeneral.DLV.StoreFileName
                    For counter = 0 To 9
                        .SeekString = MDIGeneral.DLV.GetSeekString(counter)
                    Next
                    .TerminatorString = MDIGeneral.DLV.TerminatorString
                End With
            End If
        End If

        Return bDownloadSuccess
    End Function

    ''' <summary>
    ''' Keeps at most 100 timestamped archive copies of the current store file in the service
    ''' archive folder. Matching files are those with the file name, an underscore, any text and the
    ''' extension. They are sorted by name, which for the yyyyMMddHHmmss suffix is oldest first, and
    ''' the oldest are deleted until 100 remain. An error ends the pruning without a message.
    ''' </summary>
    Private Sub ServiceJobCheckLogName(ByVal StoreFileName As String)
        Dim filesFound As Integer = 0
        Dim tokens(0) As String
        Dim foundFiles As New List(Of String)
        Dim extension As String = ""
        Dim prefix As String = ""
        Dim folder As String = ""
        Dim lastFile As String

        If StoreFileName.Trim > "" Then
            folder = My.Computer.FileSystem.SpecialDirectories.Temp & "\" & "QVS Service Archive"
            prefix = MDIGeneral.FileOrExtensionFromPath(NQuakes.StoreFileName, False)
            extension = MDIGeneral.FileOrExtensionFromPath(NQuakes.StoreFileName, True)
            tokens(0) = prefix & "_*." & extension
            ' Only the top level of the archive folder is searched.
            For Each lastFile In My.Computer.FileSystem.GetFiles(folder, FileIO.SearchOption.SearchTopLevelOnly, tokens)
                foundFiles.Add(lastFile)
            Next

            foundFiles.Sort()

            ' Worked example: 103 matching files lead to three deletions, those with the three
            ' earliest names.
            If foundFiles.Count > 100 Then
                Try
                    While foundFiles.Count > 100
                        ' Deleting index 0 each time removes the oldest name still left in the
                        ' sorted list.
                        My.Computer.FileSystem.DeleteFile(foundFiles.Item(0))
                        foundFiles.RemoveAt(0)
                    End While
                Catch exh As Exception
                End Try
            End If
        End If
    End Sub

    'added 2013-12-09
    Private Sub JobFileRemovalComplete(ByVal ar As IAsyncResult)
        ' Completion callback for the pruning call. It recovers the delegate from the AsyncResult
        ' and calls EndInvoke, which finishes the asynchronous call and rethrows any exception the
        ' pruning raised.
        Dim serviceCheck As JobServiceFileRemovalDelegate
        Dim result As System.Runtime.Remoting.Messaging.AsyncResult = ar
        serviceCheck = CType(result.AsyncDelegate(), JobServiceFileRemovalDelegate)
        serviceCheck.EndInvoke(ar)
    End Sub

#End Region

#End Region

#End Region

#End Region

#Region "Public Events and declarations"

    ''' <summary>
    ''' Signature of the asynchronous pruning call started after a timestamped archive move;
    ''' ServiceJobCheckLogName matches it.
    ''' </summary>
    Public Delegate Sub JobServiceFileRemovalDelegate(ByVal StoreFileName As String)

#End Region

End Class
