Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports QVSData

' Windows Forms under Mono is not thread-safe: two test classes showing forms at once (each xunit
' collection runs on its own thread) can crash the test host natively (a SIGSEGV in Pango). The
' test classes therefore run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' QVSData's tools that stand apart from the databases: the date-format detector of DateStrings, the
''' list printout, and the data service's status, which on this host is that of mono-service running
''' QVSDataService.exe (its lock file, /tmp/QVSDataService.exe.lock by default); and the Tools menu's
''' IRIS Earthquake Browser URL builder, arrival times (FTauP with the TauP stand-in), event locator
''' (FSWCalc) and image series downloader, on ToolJobsTests' ConfigDB.sdf of the first start. The
''' service uses the databases, so these tests run in their collection.
''' </summary>
<Collection("QVS databases")>
Public Class ToolsTests
    Implements IClassFixture(Of ToolJobsTests.FullConfig)

    <Fact>
    Public Sub DateStringsTellsTheFormatOfADate()
        Dim ds As New DateStrings
        Assert.Equal(DSDateFormatEnum.dfSlashDateAsian, ds.dsGuessFormat("2024/03/05"))
        Assert.Equal(DSDateFormatEnum.dfDashDateAsian, ds.dsGuessFormat("2024-03-05"))
        Assert.Equal(DSDateFormatEnum.dfDbaseFormatShort, ds.dsGuessFormat("2024-03-05T10:11:12"))
        Assert.Equal(DSDateFormatEnum.dfZuluFormatFull, ds.dsGuessFormat("2024-03-05T10:11:12.123Z"))
        Assert.Equal(DSDateFormatEnum.dfZuluFormatShort, ds.dsGuessFormat("2024-03-05T10:11:12Z"))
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

    ''' <summary>Tools › IRIS Earthquake Browser URL Builder: All Available asks for the events up to tomorrow.</summary>
    <Fact>
    Public Sub AllAvailableAsksForTheEventsUpToToday()
        Using f As New IEBUrlBuilder
            f.Show()
            f.chkAllDates.Checked = True
            f.chkSend2HTML.Checked = False
            f.chkSendTo3DV.Checked = False
            f.chkSend2Map.Checked = True
            f.optClipboard.Checked = True
            f.cmdSend.PerformClick()
            Assert.Contains("&endtime=" & Date.Today.AddDays(1).ToString("yyyy-MM-dd") & "&", Clipboard.GetText())
        End Using
    End Sub

    ''' <summary>Its Save to list stores a new shape under the name given and lists it once.</summary>
    <Fact>
    Public Sub ANewShapeIsSavedAndListedOnce()
        Dim answer As Action = ToolJobsTests.InputBoxAnswer("Test area")
        Using f As New IEBUrlBuilder
            f.Show()
            f.txtLatMin.Text = "10" : f.txtLatMax.Text = "20" : f.txtLonMin.Text = "30" : f.txtLonMax.Text = "40"
            ToolJobsTests.Answering("OK", Function()
                                              f.cmdSaveShape.PerformClick()
                                              Return Nothing
                                          End Function, answer)
            Assert.Single(f.cboAreaShapes.Items.Cast(Of QVSConfiguration.CfgLists.T4N).Where(Function(s) s.Text = "TEST AREA"))
            Assert.Equal(40D, CDec(MGeneral.Config.GetShapesTable().Select("ShapeName = 'TEST AREA'").Single()("MaxLongitude")))
        End Using
    End Sub

    ''' <summary>
    ''' Tools › Additional Tools › Arrival Times Interface: the TauP stand-in's arrivals (P and S over
    ''' 45 degrees from a surface event) are listed as times at the station; the event's values show
    ''' in their boxes.
    ''' </summary>
    <Fact>
    Public Sub ArrivalTimesListTheArrivalsAtTheStation()
        MGeneral.InitialiseCommonModule()
        Using f As New FTauP
            ' The program's folder is where the build puts the stand-in (xunit runs a shadow copy).
            GetType(FTauP).GetField("FilePathTauP", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, AppDomain.CurrentDomain.BaseDirectory)
            ' This ConfigDB.sdf has no station list: the form says so and offers the station boxes.
            ToolJobsTests.Answering("OK", Function()
                                              f.Show()
                                              Return Nothing
                                          End Function)
            f.EventData = New List(Of String) From {"0", "0", "0", "120000"}
            Assert.True(f.lblEvtTime.ClientSize.Height >= f.lblEvtTime.Font.Height, "the event boxes are tall enough to show their values")
            f.txtStaLat.Text = "0"
            f.txtStaLon.Text = "45"
            f.cmdDoIt.PerformClick()
            Assert.Contains("Phase = P     Arrival time at station:   12:08:07", f.txtOutput.Text)
            Assert.Contains("Phase = S     Arrival time at station:   12:14:30", f.txtOutput.Text)
            ' An event time that is no clock time (hour 25) is refused with a message.
            f.EventData = New List(Of String) From {"0", "0", "0", "250000"}
            Dim said As String = ""
            f.TabControl1.SelectTab(0)
            ListTests.RunAnswering(Sub() f.cmdDoIt.PerformClick(), Sub(dlg)
                                                                       said = CStr(ToolJobsTests.Field(dlg, "msgbox_text"))
                                                                       dlg.Close()
                                                                   End Sub)
            Assert.Equal("Invalid event time. Must be in the format HHMMSS", said)
        End Using
    End Sub

    ''' <summary>Tools › Audio › Locate An Event In a File: Calc 3 gives the place in the wave file from its start.</summary>
    <Fact>
    Public Sub TheEventIsLocatedFromTheWaveStart()
        Using f As New FSWCalc
            f.Show()
            f.txtQuakeInHr.Text = "10" : f.txtQuakeInMin.Text = "05" : f.txtQuakeInSec.Text = "00"
            f.txtWTravMin.Text = "0" : f.txtWTravSec.Text = "7"
            f.txtWStartHr3.Text = "10" : f.txtWStartMin3.Text = "05" : f.txtWStartSec3.Text = "00"
            f.txtOrigHZ3.Text = "100" : f.txtSampleHZ3.Text = "100"
            f.cmdCalc3.PerformClick()
            Assert.Equal({"0", "7"}, {f.txtOutMin3.Text, f.txtOutSec3.Text})
            ' Calc 1 with letters after the axis seconds says a parameter is invalid.
            f.txtAxisSecs.Text = "20s" : f.txtOrigHZ1.Text = "100" : f.txtSampleHZ1.Text = "100"
            Dim said As String = ""
            ListTests.RunAnswering(Sub() f.cmdCalc1.PerformClick(), Sub(dlg)
                                                                        said = CStr(ToolJobsTests.Field(dlg, "msgbox_text"))
                                                                        dlg.Close()
                                                                    End Sub)
            Assert.Equal("One or more parameters were invalid. Please check and try again.", said)
        End Using
    End Sub

    ''' <summary>Tools › Image Series Downloader: the failed images list shows the image that could not be collected.</summary>
    <Fact>
    Public Sub TheFailedImagesListShowsTheImageNotCollected()
        Dim work As String = Path.Combine(Path.GetTempPath(), "iscol" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(work)
        File.WriteAllBytes(Path.Combine(work, "img_" & Date.Today.AddDays(-1).ToString("yyyyMMdd") & ".png"), {1, 2, 3})
        Dim shown As String = ""
        Using f As New ISCollectionForm
            f.Show()
            f.txtURLMask.Text = "file://" & work & "/img_{date:yyyyMMdd}.png"
            f.txtTargetFolder.Text = Path.Combine(work, "out")
            f.txtTargetFileMask.Text = "out_{date:yyyyMMdd}.png"
            f.dtpStartDate.Value = Date.Today.AddDays(-1)
            f.dtpEndDate.Value = Date.Today
            f.cmdStart.PerformClick()
            ListTests.RunAnswering(Sub() f.cmdErrors.PerformClick(), Sub(dlg)
                                                                         shown = CStr(ToolJobsTests.Field(dlg, "msgbox_text"))
                                                                         dlg.Close()
                                                                     End Sub)
        End Using
        Assert.Equal("file://" & work & "/img_" & Date.Today.ToString("yyyyMMdd") & ".png", shown)
        Directory.Delete(work, True)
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

    ''' <summary>DateStrings gives the weekday name of a date read in the format given.</summary>
    <Fact>
    Public Sub DateStringsGivesTheWeekdayNameOfADateInAFormat()
        Dim ds As New DateStrings
        Assert.Equal("Tuesday", ds.dsDayOfWeekName("2024-03-05", DSDateFormatEnum.dfDashDateAsian))
        Assert.Equal("Sunday", ds.dsDayOfWeekName("2024-03-10", DSDateFormatEnum.dfDashDateAsian))
    End Sub

    ''' <summary>
    ''' DateStrings' ordinals are days of this year: one past the year's end is in the next year, and
    ''' a week's last day (Sunday) is the date itself on a Sunday and may fall in the next year, for a
    ''' date of any year. A five-figure code's year 05 is 2005.
    ''' </summary>
    <Fact>
    Public Sub DateStringsGivesTheDateOfAnOrdinalAndTheWeeksLastDay()
        Dim ds As New DateStrings
        Dim yr As Integer = Date.Today.Year
        Assert.Equal(yr & "-12-31T00:00:00.000Z", ds.dsUnOrdinalDay(ds.dsDaysThisYear(yr)))
        Assert.Equal(yr + 1 & "-01-03T00:00:00.000Z", ds.dsUnOrdinalDay(ds.dsDaysThisYear(yr) + 3))
        Assert.Equal("2005-03-06T00:00:00.000Z", ds.dsUnOrdinalDayFromDatecode("05065"))
        ' The week helpers read the date as text in the culture's short date form, here the Zulu one.
        Dim was As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Dim ci As Globalization.CultureInfo = CType(Globalization.CultureInfo.InvariantCulture.Clone(), Globalization.CultureInfo)
        ci.DateTimeFormat.ShortDatePattern = "yyyy-MM-dd"
        Threading.Thread.CurrentThread.CurrentCulture = ci
        Try
            Dim june As New Date(yr, 6, 1)
            For Each d As Date In {june.AddDays((7 - june.DayOfWeek) Mod 7), New Date(yr, 12, 31), New Date(2021, 12, 29)}
                Assert.Equal(d.AddDays((7 - d.DayOfWeek) Mod 7).ToString("yyyy-MM-dd") & "T00:00:00.000Z", ds.dsLastDayOfThisWeek(d))
            Next
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = was
        End Try
    End Sub

    ''' <summary>The two-digit-year formats write the year with two digits.</summary>
    <Fact>
    Public Sub DateStringsWritesTwoDigitYearsInTheTwoDigitYearFormats()
        Dim ds As New DateStrings
        Assert.Equal("050324", ds.dsFormattedDateFromElements(2024, 3, 5, DSDateFormatEnum.dfNoSepDateEuropean2DY))
        Assert.Equal("240305", ds.dsFormatConvert("050324", DSDateFormatEnum.dfNoSepDateEuropean2DY, DSDateFormatEnum.dfNoSepDateAsian2DY))
        Assert.Equal("030524", ds.dsFormattedDateFromElements(2024, 3, 5, DSDateFormatEnum.dfNoSepDateAmerican2DY))
        Assert.Equal("05/03/24", ds.dsFormattedDateFromElements(2024, 3, 5, DSDateFormatEnum.dfSlashDateEuropean2DY))
    End Sub

    ''' <summary>DateStrings gives the month of a date split on the separator given.</summary>
    <Fact>
    Public Sub DateStringsGivesTheMonthOfADateSplitOnASeparator()
        Dim ds As New DateStrings
        Assert.Equal(3, ds.dsMonth("2024-03-05T10:11:12.000Z", "-"c))
        ds.dsDateFormatIndicator = DSDateFormatEnum.dfSlashDateAmerican
        Assert.Equal(3, ds.dsMonth("03/05/2024", "/"c))
    End Sub

    ''' <summary>With a separator and no day position given, the day is the first value, as in Europe.</summary>
    <Fact>
    Public Sub DateStringsGivesTheDayOfADateSplitOnASeparator()
        Assert.Equal(5, New DateStrings().dsDay("05/03/2024", "/"c))
    End Sub

    ''' <summary>
    ''' DateStrings reads each layout's day, month and year, the SysSep layouts split on the class's
    ''' date separator, and cuts a date-time at the date-time separator given.
    ''' </summary>
    <Fact>
    Public Sub DateStringsGivesThePartsOfADateInAFormat()
        Dim ds As New DateStrings
        Dim d, m, y As Integer
        ds.dsSerialiseDate("05-03-2024", d, m, y, DSDateFormatEnum.dfSysSepDateEuropean)
        Assert.Equal({5, 3, 2024}, {d, m, y})
        Assert.Equal(2024, ds.dsYear("2024-03-05", DSDateFormatEnum.dfSysSepDateAsian))
        Assert.Equal(2024, ds.dsYear("05-03-2024 10:11:12", DSDateFormatEnum.dfDashDateTimeEuropean))
        ds.dsSerialiseDate("20240305", d, m, y, DSDateFormatEnum.dfNoSepDateAsian)
        Assert.Equal({5, 3, 2024}, {d, m, y})
        ds.dsSerialiseDate("03052024", d, m, y, DSDateFormatEnum.dfNoSepDateAmerican)
        Assert.Equal({5, 3, 2024}, {d, m, y})
        Assert.Equal("2024-03-05", ds.dsDatePart("2024-03-05T10:11:12", "T"c))
    End Sub

    ''' <summary>A month on from 31 January, or a year on from 29 February, is February's last day; the default Zulu format validates.</summary>
    <Fact>
    Public Sub DateStringsAddsAMonthAndValidatesInTheDefaultFormat()
        Dim ds As New DateStrings
        Assert.Equal("2024-02-29T00:00:00.000Z", ds.dsAddMonthsToDate("2024-01-31T00:00:00.000Z", 1))
        Assert.Equal("2025-02-28T00:00:00.000Z", ds.dsAddYearsToDate("2024-02-29T00:00:00.000Z", 1))
        Assert.True(ds.dsValidate("2024-03-05T10:11:12.000Z"))
    End Sub

End Class
