Imports System
Imports System.Threading
Public Class srvcQVSData
    ''' <summary>
    ''' Stays Nothing until OnStart creates the worker, so OnStop, OnPause and OnContinue each check
    ''' it first.
    ''' </summary>
    Dim workerThread As Thread = Nothing
    Private classEventLog As New QVSEventsHandler.QVSEventsHandler
    ''' <summary>
    ''' Shared and created unsignalled; OnStart and OnContinue set it, and OnPause and OnStop reset it.
    ''' </summary>
    Private Shared pause As New ManualResetEvent(False)


    Protected Overrides Sub OnStart(ByVal args() As String)
        ' Add code here to start your service. 
        ' Start a thread that will perform the main task of the service.
        classEventLog.InitialiseEventLog("QVSDataService")
        ' The event log is set up first so this and every later entry has a source.
        WriteLogEntry("The QVSDataService is starting", QVSEventsHandler.QVSLogEntryType.qetInformation, 1001)
        Try
            ' We use a thread rather than a timer so that we do not 
            ' create new threads every 'tick' when it is unnecessary.
            If (workerThread Is Nothing) OrElse _
               ((workerThread.ThreadState And Threading.ThreadState.Unstarted Or _
                   Threading.ThreadState.Stopped) <> 0) Then
                ' Create a new thread. This will allow us to control its
                '   state independent of the main thread (see Pause/Continue)
                workerThread = New Thread(AddressOf Me.ServiceWorkerMethod)
                pause.Set()
                workerThread.Start()
                WriteLogEntry("OnStart completed. Activated jobs are running.", QVSEventsHandler.QVSLogEntryType.qetInformation, 1002)
            Else
                WriteLogEntry("OnStart completed. Activated jobs are NOT running.", QVSEventsHandler.QVSLogEntryType.qetInformation, 1003)
                'Nothing to do here.
            End If
        Catch ex As Exception
            WriteLogEntry("An error occured starting the worker thread operation: " & ex.Message, QVSEventsHandler.QVSLogEntryType.qetGeneralError, 1999)
            ' Runs the stop path so a worker that may have started is shut down after a start
            ' failure.
            OnStop()
        End Try

    End Sub

    Protected Overrides Sub OnStop()
        ' Add code here to perform any tear-down necessary to stop your service.
        WriteLogEntry("The QVSDataService is stopping", QVSEventsHandler.QVSLogEntryType.qetInformation, 1004)
        ' Asks the service control manager for four more seconds before it treats the stop as
        ' hung. Mono's service host has no such request and throws NotImplementedException.
        Try
            RequestAdditionalTime(4000)
        Catch ex As NotImplementedException
        End Try
        If workerThread IsNot Nothing Then
            If workerThread.IsAlive Then
                pause.Reset()

                ' Wait for the thread to abort
                ' There is probably a better way to do this, but this will work 
                ' without going into an infinte loop although the thread may be 
                ' aborted in mid log entry!
                Thread.Sleep(5000)
                ' Abort raises ThreadAbortException in the worker, so its catch blocks log entries
                ' 1098, 1099 or 1999 while it stops.
                workerThread.Abort()
            End If
        End If

        ' Indicate successful completion of this method
        Me.ExitCode = 0
    End Sub
    Protected Overrides Sub OnPause()
        If workerThread IsNot Nothing Then
            If workerThread.IsAlive Then
                If (workerThread.ThreadState And _
                    (Threading.ThreadState.Suspended Or _
                    Threading.ThreadState.SuspendRequested)) = 0 Then
                    ' Pause NOT already requested
                    pause.Reset()
                    Thread.Sleep(5000)
                End If
            End If
        End If
    End Sub
    Protected Overrides Sub OnContinue()
        If workerThread IsNot Nothing Then
            If (workerThread.ThreadState And _
           Threading.ThreadState.Suspended Or _
           Threading.ThreadState.SuspendRequested) Then
                ' Set the event so the thread can resume at the 
                '   beginning of the loop
                pause.Set()
            End If
        End If
    End Sub


    Public Sub ServiceWorkerMethod()
        Dim oDataFilesImporter As QVSDataClass.DataImportController = New QVSDataClass.DataImportController(QVSConfiguration.EnumSets.QVSOperationalMode.modeQVSServ)
        Dim bExecutionException As Boolean = False
        Dim oConfig As New QVSConfiguration.QVSConfig
        Dim iMinutes As Integer = 0
        Dim iMilliseconds As Integer = 0
        Dim iInterlapse As Integer = 0
        'Store the time just before the downloads are launched and the time just after they have completed.
        Dim istartProcess As Integer = 0
        Dim iEndProcess As Integer = 0
        Dim iProcessTime As Integer = 0
        Dim bImmediateLaunch As Boolean = False
        Dim iMinuteOfDay As Integer = 0
        Dim iNowTicks As Integer = 0
        Dim bVerboseDiagnostics As Boolean = False
        Dim dLastSlot As Date = Date.MinValue

        Try
            ' The ImmediateDataLaunch parameter; when False the worker waits one full lapse before its
            ' first run.
            bImmediateLaunch = oConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.zservImmediateDataLaunch, False)
            WriteLogEntry("Checking verbose diagnostics flag.", QVSEventsHandler.QVSLogEntryType.qetInformation, 1028)
            bVerboseDiagnostics = oConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.diagsService, False)
            If bVerboseDiagnostics Then
                WriteLogEntry("Verbose diagnostics is ON", QVSEventsHandler.QVSLogEntryType.qetInformation, 1101)
            End If


            iMinutes = oConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.zservDataLapseTime, 5)
            ' Minutes to milliseconds, e.g. 5 minutes gives 300000.
            iMilliseconds = iMinutes * 60 * 1000
            '2 hours max
            If iMilliseconds > 7200000 Then
                iMilliseconds = 7200000
            End If
            ' A tenth of the lapse, e.g. 30000 ms for a 5 minute lapse; the loop sleeps this long,
            ' but never more than 10 seconds, between clock checks.
            iInterlapse = (iMilliseconds \ 10)
            If bVerboseDiagnostics Then
                WriteLogEntry("The lapse milliseconds value is: " & iMilliseconds.ToString, QVSEventsHandler.QVSLogEntryType.qetInformation, 1101)
                WriteLogEntry("The inter lapse milliseconds value is: " & iInterlapse.ToString, QVSEventsHandler.QVSLogEntryType.qetInformation, 1101)
            End If

        Catch ex As Exception
            ' A failed configuration read falls back to a 5 minute lapse with no initial wait.
            iMinutes = 5
            iMilliseconds = 300000
            iInterlapse = iMilliseconds \ 10
            bImmediateLaunch = False
        Finally
            ' Configuration is read only here, so changed values need a service restart.
            oConfig = Nothing
        End Try
        WriteLogEntry("Initialising with a lapse time of " & iMinutes.ToString & " minutes", QVSEventsHandler.QVSLogEntryType.qetInformation, 1021)
        Try
            'Determine the work mode accordingly
            WriteLogEntry("This is the standard data service. Setting the mode accordingly.", QVSEventsHandler.QVSLogEntryType.qetInformation, 1023)
            'Start execution here       
            WriteLogEntry("Starting the data import component.", QVSEventsHandler.QVSLogEntryType.qetInformation, 1022)
            oDataFilesImporter.InitialiseComponent()
            oDataFilesImporter.ServiceLapseTime = iMinutes

            If bImmediateLaunch = False Then
                WriteLogEntry("Sleeping for " & (iMilliseconds \ 1000 \ 60) & " minutes", QVSEventsHandler.QVSLogEntryType.qetInformation, 1024)
                Thread.Sleep(iMilliseconds)
                WriteLogEntry("Waking", QVSEventsHandler.QVSLogEntryType.qetInformation, 1025)
            End If


            Do
                'Sync
                WriteLogEntry("Synchronising", QVSEventsHandler.QVSLogEntryType.qetInformation, 1026)
                ' Minutes since UTC midnight, e.g. 14:35 gives 875, and 875 Mod 5 = 0 starts the
                ' run. A lapse of zero makes Mod throw, which ends the worker through the outer
                ' catch.
                iMinuteOfDay = (Hour(Now.ToUniversalTime) * 60) + Minute(Now.ToUniversalTime)
                If iMinuteOfDay Mod iMinutes > 0 Then
                    ' Polls every 10 seconds until the minute of day is a multiple of the lapse.
                    ' With a lapse that does not divide 1440, such as 7, the last gap before
                    ' midnight is shorter (1435 then 0).
                    Thread.Sleep(10000)
                Else
                    WriteLogEntry("Running", QVSEventsHandler.QVSLogEntryType.qetInformation, 1027)
                    Exit Do
                End If
            Loop
            Try
                Do
                    Try
                        pause.WaitOne()
                        iMinuteOfDay = (Hour(Now.ToUniversalTime) * 60) + Minute(Now.ToUniversalTime)
                        If bVerboseDiagnostics Then
                            WriteLogEntry("Current ticks: " & iMinuteOfDay.ToString, QVSEventsHandler.QVSLogEntryType.qetInformation, 1101)
                        End If
                        If iMinuteOfDay Mod iMinutes = 0 AndAlso Now.ToUniversalTime.Date.AddMinutes(iMinuteOfDay) <> dLastSlot Then
                            dLastSlot = Now.ToUniversalTime.Date.AddMinutes(iMinuteOfDay)
                            If bVerboseDiagnostics Then
                                ' Milliseconds since UTC midnight at whole-second precision, e.g.
                                ' 14:35:07 gives 52507000. The largest value, 86399000, fits in an
                                ' Integer.
                                istartProcess = ((((Hour(Now.ToUniversalTime) * 60) + Minute(Now.ToUniversalTime)) * 60) + Second(Now.ToUniversalTime)) * 1000
                                WriteLogEntry("Launch start: " & istartProcess.ToString, QVSEventsHandler.QVSLogEntryType.qetInformation, 1102)
                            End If

                            ' The minute of day is passed so the importer can match its jobs to
                            ' this slot.
                            oDataFilesImporter.StartDownloads(iMinuteOfDay)

                            If bVerboseDiagnostics Then
                                iEndProcess = ((((Hour(Now.ToUniversalTime) * 60) + Minute(Now.ToUniversalTime)) * 60) + Second(Now.ToUniversalTime)) * 1000
                                WriteLogEntry("Launch end: " & iEndProcess.ToString, QVSEventsHandler.QVSLogEntryType.qetInformation, 1103)

                                If iEndProcess >= istartProcess Then
                                    iProcessTime = iEndProcess - istartProcess
                                Else
                                    ' A run that crosses UTC midnight ends with a smaller value,
                                    ' so one day in milliseconds is added. For example, a start of
                                    ' 86395000 and an end of 2000 gives 7000.
                                    iProcessTime = (iEndProcess + 86400000) - istartProcess
                                End If
                                WriteLogEntry("Process time: " & iProcessTime.ToString, QVSEventsHandler.QVSLogEntryType.qetInformation, 1104)

                                If iProcessTime < iMilliseconds Then
                                    WriteLogEntry("The job selections took less than the maximum lapse interval.", QVSEventsHandler.QVSLogEntryType.qetInformation, 1105)
                                Else
                                    WriteLogEntry("The job selections took longer than the lapse time. The lapse time should be increased.", QVSEventsHandler.QVSLogEntryType.qetInformation, 1029)
                                End If
                            End If
                        End If

                        Thread.Sleep(Math.Min(iInterlapse, 10000))
                    Catch ex1 As Exception
                        ' Any exception sets the flag, so after this entry the loop and the worker
                        ' thread end.
                        WriteLogEntry("Execution exception: " & ex1.Message, QVSEventsHandler.QVSLogEntryType.qetInformation, 1098)
                        bExecutionException = True
                    End Try
                Loop Until bExecutionException = True
            Catch ex2 As Exception
                WriteLogEntry("Stop exception: " & ex2.Message, QVSEventsHandler.QVSLogEntryType.qetInformation, 1099)
            End Try

        Catch e As Exception
            WriteLogEntry("An error occurred: " & e.Message, QVSEventsHandler.QVSLogEntryType.qetInformation, 1999)
        End Try
    End Sub

    ''' <summary>
    ''' Logging failures are swallowed so a broken event log never ends the worker loop or a control
    ''' handler.
    ''' </summary>
    Private Sub WriteLogEntry(ByVal ErrorMessage As String, ByVal MsgType As QVSEventsHandler.QVSLogEntryType, ByVal EventID As Integer)
        Try
            classEventLog.WriteLogEntry(ErrorMessage, MsgType, EventID)
        Catch ex As Exception
            'Nothing more to do. We can't log events
        End Try
    End Sub

End Class
