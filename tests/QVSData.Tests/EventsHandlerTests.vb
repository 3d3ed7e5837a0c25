Imports QVSEventsHandler

Public Class EventsHandlerTests

    <Fact>
    Public Sub EntriesGoToTheDaysLogFileAndAreCounted()
        Dim cls As String = "TestLog" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim log As New QVSEventsHandler.QVSEventsHandler()
        log.InitialiseEventLog(cls)
        log.WriteLogEntry("first, entry", QVSLogEntryType.qetOperationalError, 7, "R1")
        log.WriteLogEntry("second entry", QVSLogEntryType.qetWarning)
        log.WriteLogEntry("third entry", QVSLogEntryType.qetInformation)

        Dim folder As String = IO.Path.Combine(New CommonApplicationData().ApplicationFolderPath, "Logs")
        Dim file As String = IO.Path.Combine(folder, cls & "_" & Today.ToString("yyyyMMdd") & ".log")
        Dim lines As String() = IO.File.ReadAllLines(file)
        Assert.Equal(4, lines.Length)
        Assert.EndsWith(",OpError,7,R1,first entry", lines(1))
        Assert.Contains(",Warning,0,,second entry", lines(2))
        Assert.Equal(1, log.SessionErrorsCount)
        Assert.Equal(1, log.OperationErrorsCount)
        Assert.Equal(1, log.SessionWarningsCount)
        IO.File.Delete(file)
    End Sub

End Class
