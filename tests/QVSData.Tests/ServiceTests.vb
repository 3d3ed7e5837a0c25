Imports System.IO
Imports System.Threading

''' <summary>
''' The job of QVSDataService: started, its worker runs the active data jobs into the data
''' database every lapse and logs each run; stopped, it ends cleanly. Part of ImportTests, whose
''' databases it shares.
''' </summary>
Partial Public Class ImportTests

    ''' <summary>Reaches the service's OnStart and OnStop, as the service host does.</summary>
    Private Class HostedService
        Inherits QVSDataService.srvcQVSData
        Public Sub StartService()
            OnStart(New String() {})
        End Sub
        Public Sub StopService()
            OnStop()
        End Sub
        Public Sub PauseService()
            OnPause()
        End Sub
        Public Sub ContinueService()
            OnContinue()
        End Sub
    End Class

    <Fact>
    Public Sub ServiceImportsTheActiveJobsEachLapseAndStops()
        Dim t0 As DateTime = DateTime.UtcNow.Date.AddHours(DateTime.UtcNow.Hour - 1)
        Dim ms As Long = CLng((t0 - New DateTime(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc)).TotalMilliseconds)
        db.Exec("QDCData.sdf", "DELETE FROM tbl_USGSDataQVS")
        Dim usgs As String = db.Feed("usgs-service.json", UsgsFeed(
            UsgsFeature("2002", 4.4D, ms, 151.2D, -33.9D, 15, "Tasman Sea"),
            UsgsFeature("2001", 5.3D, ms - 120000, -155.3D, 19.4D, 8, "Hawaii")))
        db.Exec("ConfigDB.sdf", "UPDATE DataJobs SET BaseURL = '" & usgs & "' WHERE DataClass = 'US07M1'")
        Dim log As String = Path.Combine(db.Folder, "Logs", "QVSDataService_" & Today.ToString("yyyyMMdd") & ".log")
        If File.Exists(log) Then File.Delete(log)

        Dim service As New HostedService()
        service.StartService()
        ' Paused, the worker launches no run (it checks the clock every 6 seconds here) until it
        ' is continued.
        service.PauseService()
        Dim launches As Func(Of Integer) = Function() Text.RegularExpressions.Regex.Matches(File.ReadAllText(log), "Launch start").Count
        Dim whilePaused As Integer = launches()
        Thread.Sleep(8000)
        whilePaused = launches() - whilePaused
        service.ContinueService()
        Dim rows As DataTable = Nothing
        For i As Integer = 1 To 60
            Thread.Sleep(1000)
            rows = db.Rows("SELECT QuakeID FROM tbl_USGSDataQVS ORDER BY QuakeID")
            If rows.Rows.Count = 2 Then Exit For
        Next
        service.StopService()

        Assert.Equal(0, whilePaused)
        Assert.Equal({"2001", "2002"}, rows.Rows.Cast(Of DataRow).Select(Function(r) r("QuakeID").ToString()))
        Dim lines As String = File.ReadAllText(log)
        Assert.Contains("Initialising with a lapse time of 1 minutes", lines)
        Assert.Contains("Launch start", lines)
        Assert.Contains("The QVSDataService is stopping", lines)
    End Sub

End Class
