Imports System.IO
Imports QVSData

' Windows Forms under Mono is not thread-safe: two test classes showing forms at once (each xunit
' collection runs on its own thread) can crash the test host natively (a SIGSEGV in Pango). The
' test classes therefore run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' 010's tools that stand apart from the databases: the date-format detector of DateStrings, the
''' list printout, and the data service's status, which on this host is that of mono-service running
''' QVSDataService.exe (its lock file, /tmp/QVSDataService.exe.lock by default). The service uses
''' the databases, so these tests run in their collection.
''' </summary>
<Collection("QVS databases")>
Public Class ToolsTests

    <Fact>
    Public Sub DateStringsTellsTheFormatOfADate()
        Dim ds As New DateStrings
        Assert.Equal(DSDateFormatEnum.dfSlashDateAsian, ds.dsGuessFormat("2024/03/05"))
        Assert.Equal(DSDateFormatEnum.dfDashDateAsian, ds.dsGuessFormat("2024-03-05"))
        Assert.Equal(DSDateFormatEnum.dfDbaseFormatShort, ds.dsGuessFormat("2024-03-05T10:11:12"))
        Assert.Equal(DSDateFormatEnum.dfDbaseFormatFull, ds.dsGuessFormat("2024-03-05T10:11:12.123Z"))
        Assert.Equal(DSDateFormatEnum.dfTextFormatFullAsian, ds.dsGuessFormat("2015 OCT 13"))
        Assert.Equal(DSDateFormatEnum.dfGenealogyFull, ds.dsGuessFormat("05-Mar-24"))
        Assert.Equal(DSDateFormatEnum.dfIndeterminateFormat, ds.dsGuessFormat("05/03/24"))
        Assert.Equal(DSDateFormatEnum.dfUnknownFormat, ds.dsGuessFormat("March"))
    End Sub

    ''' <summary>
    ''' Starts the data service under mono-service as the README does, and stops it.
    ''' </summary>
    <Fact>
    Public Sub TheServiceStatusFollowsTheDataServiceUnderMonoService()
        Dim lockFile As String = "/tmp/QVSDataService.exe.lock"
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "QVSDataService.exe")
        ' A lock file whose service is gone (a killed run) would keep mono-service from starting.
        If File.Exists(lockFile) AndAlso ServiceStatusDC.GetServiceStatus("QVSDataService") <> ServiceState.Running Then File.Delete(lockFile)

        Assert.Equal(ServiceState.Stopped, ServiceStatusDC.GetServiceStatus("QVSDataService"))
        Assert.False(MGeneral.QVSDataServiceRunning)

        Dim svc As Process = Process.Start(New ProcessStartInfo("mono-service", "--no-daemon -l:" & lockFile & " -d:" & Path.GetDirectoryName(exe) & " " & exe) With {.UseShellExecute = False})
        Try
            Dim waited As Integer = 0
            Do Until ServiceStatusDC.GetServiceStatus("QVSDataService") = ServiceState.Running OrElse waited > 15000
                Threading.Thread.Sleep(250)
                waited += 250
            Loop
            Assert.Equal(ServiceState.Running, ServiceStatusDC.GetServiceStatus("QVSDataService"))
            Assert.True(MGeneral.QVSDataServiceRunning)
        Finally
            svc.Kill()
            svc.WaitForExit()
        End Try

        ' Killed, the service leaves its lock file behind; its process is gone all the same.
        Assert.Equal(ServiceState.Stopped, ServiceStatusDC.GetServiceStatus("QVSDataService"))
        Assert.False(MGeneral.QVSDataServiceRunning)
        If File.Exists(lockFile) Then File.Delete(lockFile)
    End Sub

    ''' <summary>
    ''' The list printout: rows run on from page to page, each printed once.
    ''' </summary>
    <Fact>
    Public Sub ThePrintoutRunsTheRowsOverAsManyPagesAsTheyNeed()
        Dim dt As New DataTable
        dt.Columns.Add("Location", GetType(String))
        For i As Integer = 1 To 150
            dt.Rows.Add("Place " & i.ToString)
        Next
        Dim cells As Integer = 0
        Dim col As New ColumnInformation("Location", "Location", 2.75, Drawing.StringAlignment.Near)
        AddHandler col.FormatColumn, Sub(sender As Object, ByRef e As FormatColumnEventArgs) cells += 1
        Dim rpt As New PagedReport With {.DataView = dt.DefaultView}
        rpt.AddColumn(col)
        Assert.InRange(rpt.PrintAllPages(), 2, 10)
        Assert.Equal(150, cells)
    End Sub

    ''' <summary>
    ''' Runs the printout's pages on blank letter-size bitmaps as a print job would (this host has
    ''' no printer to print to), and counts them.
    ''' </summary>
    Private Class PagedReport
        Inherits TabularReport

        Public Function PrintAllPages() As Integer
            Dim pages As Integer = 0
            Dim more As Boolean = True
            OnBeginPrint(New Drawing.Printing.PrintEventArgs)
            Do While more
                Using bmp As New Drawing.Bitmap(850, 1100), g As Drawing.Graphics = Drawing.Graphics.FromImage(bmp)
                    Dim e As New Drawing.Printing.PrintPageEventArgs(g, New Drawing.Rectangle(100, 100, 650, 900), New Drawing.Rectangle(0, 0, 850, 1100), DefaultPageSettings)
                    OnPrintPage(e)
                    more = e.HasMorePages
                End Using
                pages += 1
            Loop
            Return pages
        End Function
    End Class

End Class
