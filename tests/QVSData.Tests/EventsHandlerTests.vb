Imports QVSEventsHandler

Public Class EventsHandlerTests

    <Fact>
    Public Sub EntriesGoToTheDaysLogFileAndAreCounted()
        ' A random eight-character suffix gives each run its own class name, so its log file
        ' starts empty and the line counts cannot pick up entries from earlier runs.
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
        ' The one operational error adds to both the session and the operation error totals. The
        ' information entry adds to none of the three counts.
        Assert.Equal(1, log.SessionErrorsCount)
        Assert.Equal(1, log.OperationErrorsCount)
        Assert.Equal(1, log.SessionWarningsCount)
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub LogsOfAClassWhoseNameExtendsThisOneAreNeitherCountedNorDeleted()
        Dim cls As String = "TestLog" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim folder As String = IO.Path.Combine(New CommonApplicationData().ApplicationFolderPath, "Logs")
        Dim log As New QVSEventsHandler.QVSEventsHandler()
        log.InitialiseEventLog(cls)
        log.WriteLogEntry("first entry", QVSLogEntryType.qetInformation)
        Dim others As New List(Of String)
        ' Eight files are written between the two entries. Their names start with this class name
        ' followed by "_Tool", so the second write meets them beside this class's own log.
        For day As Integer = 1 To 8
            others.Add(IO.Path.Combine(folder, cls & "_Tool_2020010" & day & ".log"))
            IO.File.WriteAllText(others.Last, "tool entry" & Environment.NewLine)
        Next
        log.WriteLogEntry("second entry", QVSLogEntryType.qetInformation)

        Dim file As String = IO.Path.Combine(folder, cls & "_" & Today.ToString("yyyyMMdd") & ".log")
        Assert.True(IO.File.Exists(file), "this class's current log is kept")
        Assert.Equal(3, IO.File.ReadAllLines(file).Length)
        Assert.All(others, Sub(f) Assert.True(IO.File.Exists(f), f & " is kept"))
        IO.File.Delete(file)
        others.ForEach(Sub(f) IO.File.Delete(f))
    End Sub

End Class
