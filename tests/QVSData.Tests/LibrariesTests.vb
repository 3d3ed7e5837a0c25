Imports System.IO
Imports QVSConfiguration

''' <summary>
''' The jobs of ImageDownloadClass (an image job fetched into its output folder), QVSMapping
''' (map links and HTML) and QVSInformation (the magnitude profile report), on the databases
''' ImageDatabases makes.
''' </summary>
<Collection("QVS databases")>
Public Class LibrariesTests
    Implements IClassFixture(Of LibrariesTests.ImageDatabases)

    ''' <summary>The class's databases with the ImageJobs table as MConfigCreate.CreateConfigDatabase makes it.</summary>
    Public Class ImageDatabases
        Inherits ConfigTests.Databases
        ''' <summary>
        ''' Extends ConfigTests.Databases by adding the ImageJobs table to ConfigDB.sdf, which
        ''' SetImageJobParameter writes jobs into and ImageDownloadController reads them from. As an
        ''' IClassFixture it is built once and shared by every test in the class.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            ' ImageClass is the primary key, so there is one row per job name. Every other column
            ' except BaseURL has a default, so a row needs only those two values.
            Exec("ConfigDB.sdf", "CREATE TABLE [ImageJobs] ([ImageClass] nvarchar(50) NOT NULL,BaseURL nvarchar(300) NOT NULL,[StartHour] int NOT NULL CONSTRAINT DF_ImageJobs_starthour  DEFAULT ((0)),[EndHour] int NOT NULL CONSTRAINT DF_ImageJobs_endhour  DEFAULT ((0)),[SourceFile] nvarchar(50) NOT NULL CONSTRAINT DF_ImageJobs_sourcefile  DEFAULT (('')),[LapseTime] int NOT NULL CONSTRAINT DF_ImageJobs_lapsetime  DEFAULT ((3600000)),[AdvDelay] int NOT NULL DEFAULT ((0)),[TargTimeOffset] numeric(10,1) NOT NULL DEFAULT ((0)),[Initialised] bit NOT NULL CONSTRAINT DF_ImageJobs_initialised  DEFAULT ((0)),[OutputFolder] nvarchar(300) NOT NULL CONSTRAINT DF_ImageJobs_outputfolder  DEFAULT (('')),[CopyFolder] nvarchar(300) NOT NULL CONSTRAINT DF_ImageJobs_copyfolder  DEFAULT (('')),[Prefix] nvarchar(50) NOT NULL CONSTRAINT DF_ImageJobs_prefix  DEFAULT (('')),[Prefix2] nvarchar(50) NOT NULL CONSTRAINT DF_ImageJobs_prefix2  DEFAULT (('')),[Suffix] nvarchar(50) NOT NULL CONSTRAINT DF_ImageJobs_suffix  DEFAULT (('')),[ScrapeImages] int NOT NULL CONSTRAINT DF_ImageJobs_scrapeimages  DEFAULT ((0)),[SecondaryURL] nvarchar(300) NOT NULL CONSTRAINT DF_ImageJobs_secondaryurl  DEFAULT (('')),[ScrapeSeek1] nvarchar(50) NOT NULL CONSTRAINT DF_ImageJobs_seek1  DEFAULT (('')),[ScrapeSeek2] nvarchar(50) NOT NULL CONSTRAINT DF_ImageJobs_seek2  DEFAULT (('')),[ScrapeSeek3] nvarchar(50) NOT NULL CONSTRAINT DF_ImageJobs_seek3  DEFAULT (('')),[ScrapeSeek4] nvarchar(50) NOT NULL CONSTRAINT DF_ImageJobs_seek4  DEFAULT (('')),[ScrapeType] nvarchar(50) NOT NULL CONSTRAINT DF_ImageJobs_scrapetype  DEFAULT (('')),[Suspended] bit NOT NULL CONSTRAINT DF_ImageJobs_suspended  DEFAULT ((1)),[TempScrapeFile] nvarchar(300) NOT NULL CONSTRAINT DF_ImageJobs_tempscrapefile  DEFAULT (('')),[TimeOffset] numeric(10,1) NOT NULL CONSTRAINT DF_ImageJobs_timeoffset  DEFAULT ((0)),[URLContainsFile] bit NOT NULL CONSTRAINT DF_ImageJobs_urlcontainsfile  DEFAULT ((1)),[URLScrapeNeeded] bit NOT NULL CONSTRAINT DF_ImageJobs_urlscrapeneeded  DEFAULT ((0)),[UseSrcDates] bit NOT NULL CONSTRAINT DF_ImageJobs_usesrcdates  DEFAULT ((0)),[DatedFile] bit NOT NULL CONSTRAINT DF_ImageJobs_datedfile  DEFAULT ((0)),[DatedFolder] bit NOT NULL CONSTRAINT DF_ImageJobs_datedfolder  DEFAULT ((0)),[UseTargetDates] bit NOT NULL CONSTRAINT DF_ImageJobs_usetargetdates  DEFAULT ((0)),[DatedTargetFile] bit NOT NULL CONSTRAINT DF_ImageJobs_datedtargetfile  DEFAULT ((0)),[DatedTargetFolder] bit NOT NULL CONSTRAINT DF_ImageJobs_datedtargetfolder  DEFAULT ((0)),[seismoImage] bit NOT NULL CONSTRAINT DF_ImageJobs_seismoimage  DEFAULT ((0)),[imageProvider] int NOT NULL CONSTRAINT DF_ImageJobs_imageprovider  DEFAULT ((0)),[seisStation] nvarchar(300) NOT NULL CONSTRAINT DF_ImageJobs_seisstation  DEFAULT (('')),[seisNetwork] nvarchar(10) NOT NULL CONSTRAINT DF_ImageJobs_seisnetwork  DEFAULT (('')),[seisLocation] nvarchar(10) NOT NULL CONSTRAINT DF_ImageJobs_seislocation  DEFAULT (('')),[seisChannel] nvarchar(10) NOT NULL CONSTRAINT DF_ImageJobs_seischannel  DEFAULT (('')),[seisDaysBehind] int NOT NULL CONSTRAINT DF_ImageJobs_endhour  DEFAULT ((1)),[seisImgHeight] int NOT NULL CONSTRAINT DF_ImageJobs_imgheight  DEFAULT ((1200)),[seisImgWidth] int NOT NULL CONSTRAINT DF_ImageJobs_imgwidth  DEFAULT ((1800)),[dayMode] int NOT NULL CONSTRAINT DF_ImageJobs_daymode  DEFAULT ((0)),[dayOrInterval] int NOT NULL CONSTRAINT DF_tbl_ImageJobs_dayorinterval  DEFAULT ((0)), CONSTRAINT PK_ImageJobs PRIMARY KEY ([ImageClass]))")
        End Sub
    End Class

    <Fact>
    Public Sub AnImageJobFetchesItsImageIntoTheOutputFolderUnderADatedName()
        ' A new folder under the temp path, named with a GUID, keeps runs apart; it is removed at
        ' the end of the test.
        Dim work As String = Path.Combine(Path.GetTempPath(), "qvs-images-" & Guid.NewGuid().ToString("N"))
        Dim output As String = Path.Combine(work, "out")
        Directory.CreateDirectory(output)
        ' The source file's name carries today's UTC date as yyyyMMdd. The job URL's
        ' {year}{month}{day} placeholders must expand to that same date for the fetch to find the
        ' file.
        Dim today As DateTime = Now.ToUniversalTime
        File.WriteAllBytes(Path.Combine(work, "img_" & today.ToString("yyyyMMdd") & ".png"), {1, 2, 3, 4})

        ' The job as FImgJobMaint saves it.
        Dim cfg As New QVSConfig
        ' The 24 values go in the order SetImageJobParameter takes them. The URL with its date
        ' placeholders is first; the output folder and the prefix test_ come later, and both show
        ' up again in the fetched file's path and name.
        Assert.True(cfg.SetImageJobParameter("TESTIMG", New List(Of String) From {
            New Uri(work).AbsoluteUri & "/img_{year}{month}{day}.png", "0", "23", "", "3600000", "1", output, "test_", "", "0", "",
            "", "", "", "", "", "0", Path.Combine(work, "TESTIMG_temp.htm"), "0", "1", "0", "1", "1", "0"}))

        ' Runs the named job once, synchronously, so the output folder can be checked straight
        ' afterwards.
        Call New ImageDownloadClass.ImageDownloadController().TestDownloadImage("TESTIMG")

        Dim fetched As String() = Directory.GetFiles(output)
        Assert.Single(fetched)
        ' The saved name is the prefix, the UTC date and six more digits, for example
        ' test_20240309_101112.png. A single file holding the same four bytes shows the image was
        ' copied once and unchanged.
        Assert.Matches("^test_" & today.ToString("yyyyMMdd") & "_\d{6}\.png$", Path.GetFileName(fetched(0)))
        Assert.Equal(New Byte() {1, 2, 3, 4}, File.ReadAllBytes(fetched(0)))
        ' The folder is deleted only when every assert passes; a failure leaves it in the temp
        ' path.
        Directory.Delete(work, True)
    End Sub

    <Fact>
    Public Sub MapLinksAndHtmlAreBuiltForTheEventPosition()
        ' CreateStaticGMCode writes the coordinates twice, as the centre and as the marker, and
        ' encodes the marker's pipes as %7C.
        Dim map As New QVSMapping.MapRoutines
        ' As QVSData MGeneral links a list line to its map.
        Assert.Equal("https://maps.googleapis.com/maps/api/staticmap?size=640x640&scale=2&center=-27.5,153.25&zoom=8&maptype=terrain&markers=size:mid%7Ccolor:red%7C-27.5,153.25",
                     map.CreateStaticGMCode(-27.5D, 153.25D, 8, 640, 640, 2, "terrain"))
        map.MapData.CentreLatitude = -27.5D
        map.MapData.CentreLongitude = 153.25D
        map.MapData.EventDateTime = "2024-03-09 10:11:12"
        ' GenerateWebPageMapImage builds its URL from the MapData centre set above. It embeds
        ' scale=1, whereas the direct call above asked for 2.
        Assert.Equal("<img src=""https://maps.googleapis.com/maps/api/staticmap?size=640x640&scale=1&center=-27.5,153.25&zoom=8&maptype=terrain&markers=size:mid%7Ccolor:red%7C-27.5,153.25"" alt=""Location map"" />",
                     map.GenerateWebPageMapImage())
        ' The IEB link draws a box 4 degrees either side of the centre: -27.5 gives maxlat -23.5
        ' and minlat -31.5, and 153.25 gives maxlon 157.25 and minlon 149.25. The time window runs
        ' from the event's date to the next day, and every ampersand is HTML-escaped.
        Assert.Equal("<a href=""http://www.iris.edu/ieb/index.html?caller=qvs&amp;starttime=2024-03-09&amp;endtime=2024-03-10&amp;minmag=6&amp;maxmag=10&amp;mindepth=0&amp;maxdepth=900&amp;orderby=time-desc&amp;limit=10&amp;maxlat=-23.5&amp;minlat=-31.5&amp;maxlon=157.25&amp;minlon=149.25&amp;pbl=1"">Location in IRIS Earthquake Browser</a>",
                     map.CreateIEBCode(QVSMapping.MapRoutines.IRISMapMode.immBlockMap))
    End Sub

    <Fact>
    Public Sub MapLinksKeepAPointInTheirCoordinatesUnderACommaCulture()
        ' Saves the thread's culture so the Finally block can put it back.
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' de-DE uses a comma as the decimal separator, so a coordinate formatted with the current
        ' culture would come out as -27,5 and break both URLs.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Dim map As New QVSMapping.MapRoutines
            Assert.Equal("https://maps.googleapis.com/maps/api/staticmap?size=640x640&scale=2&center=-27.5,153.25&zoom=8&maptype=terrain&markers=size:mid%7Ccolor:red%7C-27.5,153.25",
                         map.CreateStaticGMCode(-27.5D, 153.25D, 8, 640, 640, 2, "terrain"))
            map.MapData.CentreLatitude = -27.5D
            map.MapData.CentreLongitude = 153.25D
            map.MapData.EventDateTime = "2024-03-09 10:11:12"
            ' Only the bounding box is checked here, since it is the part built from coordinates.
            Assert.Contains("&amp;maxlat=-23.5&amp;minlat=-31.5&amp;maxlon=157.25&amp;minlon=149.25&amp;", map.CreateIEBCode(QVSMapping.MapRoutines.IRISMapMode.immBlockMap))
        Finally
            ' Restoring the culture in Finally means later tests on this thread start with their
            ' own culture, even after an assert fails.
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    ''' <summary>
    ''' The fourth argument, 100, comes out as the height, and the fifth, 900, as a width capped to
    ''' 640. Scale 5 becomes 1, zoom 0 becomes 3, and "moon" becomes terrain.
    ''' </summary>
    <Fact>
    Public Sub AStaticMapOutsideItsLimitsIsBroughtBackWithin()
        ' Sizes are capped at 640, the scale falls back to 1, an unknown type to terrain, and a zoom
        ' outside 3..18 becomes 3 for a map under 200 px tall.
        Assert.Equal("https://maps.googleapis.com/maps/api/staticmap?size=640x100&scale=1&center=1,2&zoom=3&maptype=terrain&markers=size:mid%7Ccolor:red%7C1,2",
                     New QVSMapping.MapRoutines().CreateStaticGMCode(1D, 2D, 0, 100, 900, 5, "moon"))
    End Sub

    <Fact>
    Public Sub TheMagnitudeProfileCountsTheBandsEventsInEachWeeksTrailingYear()
        ' Only QuakeID, the ISO date text and Magnitude are given, so every other column takes its
        ' default.
        Dim ins As String = "INSERT INTO tbl_USGSDataQVS (QuakeID,DateTimeAsString,Magnitude) VALUES "
        Dim ok As Boolean = False
        Dim cr As New QVSCR.CommonRoutines(EnumSets.QVSOperationalMode.modeQVSProg)
        ' Rows a to e fall in the 5 band; f at 6.1 and g at 4.9 fall outside it. The ok flag comes
        ' back set when the whole list has run.
        cr.ExecuteNonQueryFromList(New List(Of String) From {
            ins & "('a','2023-04-01T03:04:05.000Z',5.2)", ins & "('b','2023-06-01T03:04:05.000Z',5.5)",
            ins & "('c','2024-03-09T03:04:05.000Z',5.0)", ins & "('d','2024-06-01T03:04:05.000Z',5.9)",
            ins & "('e','2024-06-02T03:04:05.000Z',5.1)", ins & "('f','2024-06-01T03:04:05.000Z',6.1)",
            ins & "('g','2024-06-01T03:04:05.000Z',4.9)"}, ok)
        Assert.True(ok)
        ' Closes this connection once the rows are in, before InformationServer reads the table.
        cr.CloseDBConnection()

        ' As MagnitudesReport asks for the Mag 5 band by weeks.
        Dim qis As New QVSInformation.InformationServer()
        ' The two Collect flags ask for the count and magnitude extremes that are read back at the
        ' end of the test.
        qis.CollectMinAndMaxCountValues = True
        qis.CollectMinAndMaxMagValues = True
        qis.ConvertMBtoMW = False
        qis.ReportStartDate = "2024-03-09"
        qis.ReportFinishDate = "2025-03-08"
        qis.ReportPeriod = EnumSets.MagProfileReportPeriods.prpWeek
        qis.Magnitude = 5
        ' Each TT2Dec entry is one period: SecondTextEntry holds the period's date and ItemData2
        ' holds its count.
        Dim profile As List(Of CfgLists.TT2Dec) = qis.CreateMagDataProfile

        ' From 2024-03-09 to 2025-03-08 is 364 days, exactly 52 weeks, so slot 51 falls 357 days
        ' after the start, on 2025-03-01.
        Assert.Equal(52, profile.Count)
        Assert.Equal(52, qis.NumberOfPeriods)
        Assert.Equal("2024-03-09", profile(0).SecondTextEntry)
        Assert.Equal("2025-03-01", profile(51).SecondTextEntry)
        ' Slot k counts the band's events after 2023-03-11 + 7k up to its own date.
        Dim counts As Integer() = profile.Select(Function(s) CInt(s.ItemData2)).ToArray()
        ' Slot 3's window opens after 2023-03-11 + 21 days, which is a's date, so a drops out.
        ' Slot 12's window opens after 2023-06-03, which drops b, but its own date, 2024-06-01,
        ' brings in d. Slot 13 (2024-06-08) also brings in e, giving 3. Event c stays counted to
        ' the end, because the window start would pass 2024-03-09 only at slot 52.
        Assert.Equal({3, 3, 3, 2, 2, 2, 2, 2, 2, 2, 2, 2, 2}, counts.Take(13))
        Assert.All(counts.Skip(13), Sub(c) Assert.Equal(3, c))
        ' The counts are only ever 2 or 3. The largest magnitude in the band is d's 5.9, which the
        ' range check accepts.
        Assert.Equal(2, qis.MinCountValue)
        Assert.Equal(3, qis.MaxCountValue)
        Assert.InRange(qis.MaxMagValue, 5D, 6D)
    End Sub

    <Fact>
    Public Sub TheTwentyEightDayProfileSteppingPastItsYearsLastPeriodGoesOnToTheNextYear()
        ' From 2024-03-09 the slots start 28 days apart from 25 March; the one due on day 365 (30
        ' December) begins the next year's first period instead.
        Dim qis As New QVSInformation.InformationServer()
        ' The 28-day profile is run over the same year as the weekly test.
        qis.ReportStartDate = "2024-03-09"
        qis.ReportFinishDate = "2025-03-08"
        qis.ReportPeriod = EnumSets.MagProfileReportPeriods.prpLunarMonth
        qis.Magnitude = 5
        Dim slots As List(Of CfgLists.TT2Dec) = qis.CreateMagDataProfile

        ' Nine 28-day steps from 25 March land on 2024-12-02. The next step would fall on 30
        ' December, day 365 of the leap year 2024, so the next slot opens on 2025-01-01 instead,
        ' and the one after it follows 28 days later, on 2025-01-29.
        Assert.Equal({"2024-12-02", "2025-01-01", "2025-01-29"}, slots.Skip(9).Take(3).Select(Function(s) s.SecondTextEntry))
        ' FirstTextEntry holds the year and month of the period, so the slot that begins the new
        ' year reads 2025-01.
        Assert.Equal("2025-01", slots(10).FirstTextEntry)
    End Sub

    <Fact>
    Public Sub AOneImageScrapeJobFetchesItsMapAndLogsNoError()
        ' This is a separate GUID-named folder, holding both the page to scrape and the image it
        ' points to.
        Dim work As String = Path.Combine(Path.GetTempPath(), "qvs-scrape-" & Guid.NewGuid().ToString("N"))
        Dim output As String = Path.Combine(work, "out")
        Directory.CreateDirectory(Path.Combine(work, "m"))
        Directory.CreateDirectory(output)
        File.WriteAllBytes(Path.Combine(work, "m", "a.png"), {1, 2, 3, 4})
        ' The page names the image by the root-relative path /m/a.png with the alt text quakemap.
        ' That alt text is the job's first seek value, and the image itself sits at work/m/a.png.
        File.WriteAllText(Path.Combine(work, "page.htm"), "<html>" & vbCrLf & "<img src=""/m/a.png"" alt=""quakemap"" />" & vbCrLf & "</html>" & vbCrLf)
        ' A vedurmap scrape job of one image (ScrapeImages 1) whose page names its map.
        Assert.True(New QVSConfig().SetImageJobParameter("SCRAPEIMG", New List(Of String) From {
            New Uri(Path.Combine(work, "page.htm")).AbsoluteUri, "0", "23", "", "3600000", "1", output, "map_", "", "1", New Uri(work).AbsoluteUri,
            "quakemap", "", "", "", "vedurmap", "0", Path.Combine(work, "SCRAPEIMG_temp.htm"), "0", "0", "1", "0", "0", "0"}))
        ' The log is named for today's local date and sits in Logs under the application folder.
        ' Counting its existing lines first lets the check below look only at lines this run
        ' writes.
        Dim log As String = Path.Combine(New QVSEventsHandler.CommonApplicationData().ApplicationFolderPath, "Logs", "QVSImageDownloadClassTest_" & Today.ToString("yyyyMMdd") & ".log")
        Dim before As Integer = If(File.Exists(log), File.ReadAllLines(log).Length, 0)

        Call New ImageDownloadClass.ImageDownloadController().TestDownloadImage("SCRAPEIMG")

        ' The scrape job writes into a Map subfolder of the output folder. It names the file as
        ' the prefix plus the image's own name, so map_ and a.png give map_a.png.
        Assert.Equal(New Byte() {1, 2, 3, 4}, File.ReadAllBytes(Path.Combine(output, "Map", "map_a.png")))
        ' A line containing ,GenError, marks a logged error; only the lines after the earlier
        ' count are searched.
        Assert.DoesNotContain(File.ReadAllLines(log).Skip(before), Function(l) l.Contains(",GenError,"))
        Directory.Delete(work, True)
    End Sub

    <Fact>
    Public Sub AConvertedProfileCountsNothingInTheWeeksWhoseYearHoldsNoEvent()
        ' One M7.2 (Mw) event on 2018-06-02: of the weeks from 2019-03-09, the first 12 hold it in
        ' their trailing year, the 40 after them nothing.
        Dim ok As Boolean = False
        ' A single Mw row, with MagType given alongside the magnitude.
        Dim cr As New QVSCR.CommonRoutines(EnumSets.QVSOperationalMode.modeQVSProg)
        cr.ExecuteNonQueryFromList(New List(Of String) From {"INSERT INTO tbl_USGSDataQVS (QuakeID,DateTimeAsString,Magnitude,MagType) VALUES ('m7','2018-06-02T03:04:05.000Z',7.2,'Mw')"}, ok)
        Assert.True(ok)
        cr.CloseDBConnection()

        Dim qis As New QVSInformation.InformationServer()
        ' With ConvertMBtoMW on, the 7.2 Mw event is still counted in the 7 band.
        qis.ConvertMBtoMW = True
        qis.ReportStartDate = "2019-03-09"
        qis.ReportFinishDate = "2020-03-07"
        qis.ReportPeriod = EnumSets.MagProfileReportPeriods.prpWeek
        qis.Magnitude = 7
        Dim counts As Integer() = qis.CreateMagDataProfile.Select(Function(s) CInt(s.ItemData2)).ToArray()

        ' From 2019-03-09 to 2020-03-07 is 52 weeks. Slot k's window opens after 2018-03-10 + 7k
        ' days: slot 11's opens on 2018-05-26 and so holds the 2018-06-02 event, while slot 12's
        ' opens on that very date and leaves it out. That gives 12 ones followed by 40 zeros.
        Assert.Equal(Enumerable.Repeat(1, 12).Concat(Enumerable.Repeat(0, 40)), counts)
    End Sub

End Class
