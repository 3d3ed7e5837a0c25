Imports System.IO
Imports QVSConfiguration
Imports QVSDataClass

''' <summary>
''' The jobs of QVSDataClass (each provider's import, and a whole run of the data jobs) and,
''' in ServiceTests.vb, of QVSDataService. One class over both files, because QVSDataClass keeps one
''' open connection to ConfigDB.sdf for the whole process: the databases are made once, by the
''' config helper's ConfigTests.Databases plus the data tables and jobs these imports need.
''' </summary>
<Collection("QVS databases")>
Partial Public Class ImportTests
    Implements IClassFixture(Of ImportTests.ImportDatabases)

    ''' <summary>
    ''' Builds on the shared databases and adds the tables and jobs the imports need. As a class
    ''' fixture it is built once and used by every test here, so each test first clears the tables
    ''' it asserts on.
    ''' </summary>
    Public Class ImportDatabases
        Inherits ConfigTests.Databases
        Public ReadOnly Feeds As String = Path.Combine(Path.GetTempPath(), "qvs-import-feeds")

        Public Sub New()
            ' The base constructor makes the shared databases first. The tables, jobs and
            ' parameters below are added to them.
            MyBase.New()
            Directory.CreateDirectory(Feeds)
            ' Besides the discard-pair and wait-review tables, creates four QVS-layout tables: JMA
            ' data, Iceland data, the deleted-quake table, and former values. The tests below read
            ' former values as the rows a quake had before it was revised or removed.
            Exec("QDCData.sdf", DiscardPairsTable, WaitReviewTable, QVSData.MGeneral.CreateQVSTable("tbl_JMADataQVS", "jma", "jma"),
                 QVSData.MGeneral.CreateQVSTable("tbl_QDFormerValues", "us", "usgs"), QVSData.MGeneral.CreateQVSTable("tbl_QuakeDataDeleted", "us", "usgs"), QVSData.MGeneral.CreateQVSTable("tbl_ICEDataQVS", "vedur", "vedur"))
            ' This is the column list for new DataJobs rows. Each statement below appends only the
            ' values and the closing parenthesis, so the values must stay in this column order.
            Dim jobs As String = "INSERT INTO DataJobs(DataClass,AddDays,BaseURL,DatedDownload,DateFormat,IncomingFileName,IncomingName,IncomingExtension,PartFormat1,PartFormat2,PartFormat3,Initialised,MasterJob,OutputFolder,PhysicalFile,SecondaryURL,Seek0,Seek1,Seek2,Seek3,Seek4,Seek5,Seek6,Seek7,Seek8,Seek9,SeekTerminator,StoreUnzipAs,Suspended,ZippedFile,ZipType,IgnoreInClassList,JobTicks) VALUES ("
            ' Counting against the column list, the ICE and JMA jobs both go in with Suspended =
            ' 1. A test that needs one clears that flag and sets it again afterwards. ICE's Seek0
            ' is the text that opens the Iceland page's event array. EMSC is suspended for every
            ' test here.
            Exec("ConfigDB.sdf",
                 "UPDATE DataJobs SET Suspended = 1 WHERE DataClass = 'EMSC'",
                 jobs & "'ICE',0,'',0,'yyyy-MM-dd','allicelandquakes.htm','','','','','',1,0,'" & Folder & "\QVS Data Folder\Import',0,'','VI.quakeInfo = [{','','','','','','','','','','','',1,0,0,0,15)",
                 jobs & "'JMA',0,'http://www.jma.go.jp/en/quake/quake_local_index.html',0,'yyyy-MM-dd','jmaquakes.htm','','','','','',1,0,'" & Folder & "\QVS Data Folder\Import',0,'http://www.jma.go.jp/en/quake/','','','','','','','','','','','','',1,0,0,0,15)",
                 Parameter & "8900,3,'ImmediateDataLaunch','1','0','1',1,'')",
                 Parameter & "8910,1,'DataLapseTime','1','5','200',1,'')",
                 Parameter & "10050,2,'RevisionsLimiter','3.5','3','6',1,'')",
                 Parameter & "11930,3,'DiagsService','1','0','1',1,'')")
        End Sub

        ''' <summary>Writes a feed file and gives its file:// URL.</summary>
        Public Function Feed(Name As String, Text As String) As String
            ' Overwrites any earlier file of the same name, so a reused name such as the Iceland
            ' page always holds the latest text.
            File.WriteAllText(Path.Combine(Feeds, Name), Text)
            Return New Uri(Path.Combine(Feeds, Name)).AbsoluteUri
        End Function
    End Class

    ''' <summary>
    ''' This is the fixture shared by every test in this class. Its databases and feed folder keep
    ''' their contents from one test to the next.
    ''' </summary>
    Private ReadOnly db As ImportDatabases

    Public Sub New(Fixture As ImportDatabases)
        db = Fixture
    End Sub

    ''' <summary>A USGS GeoJSON feature, as the summary feeds give them.</summary>
    Friend Shared Function UsgsFeature(Code As String, Mag As Decimal, UnixMs As Long, Lon As Decimal, Lat As Decimal, Depth As Decimal, Place As String, Optional MagType As String = "mb") As String
        ' InvariantCulture keeps a decimal point in the numbers whatever the machine's culture.
        ' Doubled braces are literal JSON braces. {2} fills both time and updated, and {3} fills
        ' both code and the id after "us". Coordinates follow GeoJSON order: longitude, latitude,
        ' depth.
        Return String.Format(Globalization.CultureInfo.InvariantCulture,
            "{{""type"":""Feature"",""properties"":{{""mag"":{0},""place"":""{1}"",""time"":{2},""updated"":{2},""felt"":null,""status"":""reviewed"",""tsunami"":0,""net"":""us"",""code"":""{3}"",""nst"":12,""magType"":""{7}"",""type"":""earthquake""}},""geometry"":{{""type"":""Point"",""coordinates"":[{4},{5},{6}]}},""id"":""us{3}""}}",
            Mag, Place, UnixMs, Code, Lon, Lat, Depth, MagType)
    End Function

    Friend Shared Function UsgsFeed(ParamArray Features() As String) As String
        ' Features are joined in the order they are passed, so a test sets the feed's listing
        ' order itself.
        Return "{""type"":""FeatureCollection"",""features"":[" & String.Join(",", Features) & "]}"
    End Function

    ''' <summary>The JMA list page rows and one detail page in the layout the importer reads.</summary>
    Private Shared Function JmaList(ParamArray Pages() As String) As String
        ' Each page name becomes a relative link "./name" in a row's first cell, inside the table
        ' in the info div. The other cells hold fillers and a fixed M4.5.
        Dim sb As New Text.StringBuilder("<html><body>" & vbLf & "<div id=""info"">" & vbLf & "<table>" & vbLf)
        For Each p As String In Pages
            sb.Append("<tr><td nowrap><a href=./" & p & ">x</a></td><td>x</td><td>x</td><td>x</td><td>M4.5</td></tr>" & vbLf)
        Next
        Return sb.Append("</table>" & vbLf & "</div></body></html>" & vbLf).ToString()
    End Function

    Private Shared Function JmaDetail(Jst As String, Lat As String, Lon As String, Depth As String, Mag As String, Region As String) As String
        Dim f As String = "<td><font face=""Verdana, Arial, Helvetica, sans-serif"">"
        ' After a header row with "Region Name" comes one row of six cells in this order: time,
        ' latitude, longitude, depth, magnitude, region. Each cell opens with the same font tag. A
        ' Tokyo intensity row ends the table.
        Return "<html><table>" & vbLf & "<tr>" & vbLf & f & "Region Name</font></td>" & vbLf & "</tr>" & vbLf & "<tr>" & vbLf &
            f & Jst & "</font></td>" & vbLf & f & Lat & "</font></td>" & vbLf & f & Lon & "</font></td>" & vbLf &
            f & Depth & "</font></td>" & vbLf & f & Mag & "</font></td>" & vbLf & f & Region & "</font></td>" & vbLf & "</tr>" & vbLf &
            "<tr><td rowspan=""2"">Tokyo</td><td>Int=3,2</td></tr>" & vbLf & "</table></html>" & vbLf
    End Function

    ''' <summary>
    ''' A whole run of the data jobs, as the program starts it, while the JMA detail page Page of a
    ''' quake at T0 (35.5N 139.5E, 10 km, M4.5, Tokyo Bay) is served.
    ''' </summary>
    Private Shared Sub RunJobs(Page As String, T0 As DateTime)
        ' The detail page shows JST, nine hours ahead of UTC. For example, a T0 of 03:00 UTC is
        ' written as "12:00 JST", followed by day, month abbreviation and year.
        Dim jst As String = T0.AddHours(9).ToString("HH:mm \J\S\T dd MMM yyyy", Globalization.CultureInfo.InvariantCulture)
        ' The page is served only inside this Using block, so the whole run happens within it.
        Using New DataJobsTests.Pages(New Dictionary(Of String, String) From {{Page, JmaDetail(jst, "35.5N", "139.5E", "10 km", "4.5", "Tokyo Bay")}})
            ' A program-mode controller is initialised before StartDownloads(0) starts the run.
            ' RunIcelandPage makes its runs the same way.
            Dim controller As New DataImportController(EnumSets.QVSOperationalMode.modeQVSProg)
            controller.InitialiseComponent()
            controller.StartDownloads(0)
        End Using
    End Sub

    ''' <summary>
    ''' Fills the template with String.Format: {0} is the table, {1} QuakeID, {2} network, {3} file
    ''' source, {4} time string, {5} latitude, {6} longitude and {7} magnitude (also used as MagMw).
    ''' {8} is the depth. Version is fixed at 1, Revised at 0 and MagType at mb.
    ''' </summary>
    Private Const StoredRow As String = "INSERT INTO {0} (QuakeID,NetworkSource,FileSource,Version,DateTimeAsString,Latitude,Longitude,Magnitude,MagMw,MagType,Energy,EnergyMw,NumReportingStations,Depth,Location,SeismicRegion,SeismicArea,SeismicSubArea,SeismicLocality,FeltFlag,Status,uniqueID,Revised) VALUES ('{1}','{2}','{3}','1','{4}',{5},{6},{7},{7},'mb',0,0,12,{8},'Stored place',0,0,0,'',0,'U','',0)"

    <Fact>
    Public Sub StartDownloadsWritesNewRowsARevisionAndAReview()
        ' USGS: quake 1001 is stored at magnitude 4.0 and comes in at 4.6 (a revision, its former
        ' values kept); 1002 and 1003 are new. JMA: the stored quake of the same ID lies 0.06 of
        ' latitude away, outside the close window but inside the wider one, so it waits for
        ' review; another stored JMA quake of that time is no longer in the feed and is removed.
        Dim t0 As DateTime = DateTime.UtcNow.Date.AddHours(DateTime.UtcNow.Hour - 2)
        ' Gives milliseconds since the Unix epoch, the unit of the USGS time property. t0 is two
        ' hours before the current whole UTC hour, so the feed's quakes are recent.
        Dim ms As Long = CLng((t0 - New DateTime(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc)).TotalMilliseconds)
        ' Stored times use this ISO form, with three fraction digits and a Z, and the assertions
        ' compare against it.
        Dim iso As Func(Of DateTime, String) = Function(d) d.ToString("yyyy-MM-ddTHH:mm:ss.000Z", Globalization.CultureInfo.InvariantCulture)
        ' Builds the JMA ID form the test expects: "JQ", then t0 as yyyyMMddTHHmm, then "N01". The
        ' stored row uses it, so the incoming quake meets the stored one under the same ID.
        Dim jmaID As String = "JQ" & t0.ToString("yyyyMMddTHHmm") & "N01"
        ' Clears every table the assertions read. Then it stores USGS quake 1001 at M4.0, four
        ' minutes before t0, and the JMA quake under jmaID at 35.56. JQGONE is stored at t0 too,
        ' but the feed will not list it.
        db.Exec("QDCData.sdf", "DELETE FROM tbl_USGSDataQVS", "DELETE FROM tbl_JMADataQVS", "DELETE FROM tbl_WaitReview", "DELETE FROM tbl_QDFormerValues",
                String.Format(StoredRow, "tbl_USGSDataQVS", "1001", "us", "usgs", iso(t0.AddMinutes(-4)), 35.2, 140.1, 4.0, 10),
                String.Format(StoredRow, "tbl_JMADataQVS", jmaID, "jma", "jma", iso(t0), "35.56", "139.5", 4.5, 10),
                String.Format(StoredRow, "tbl_JMADataQVS", "JQGONE", "jma", "jma", iso(t0), "30.1", "131.5", 3.5, 40))
        ' 1001 comes in 240000 ms (four minutes) before t0, at its stored place, so only its
        ' magnitude differs. 1002 comes 60000 ms before t0, and 1003 exactly at t0.
        Dim usgs As String = db.Feed("usgs.json", UsgsFeed(
            UsgsFeature("1003", 5.1D, ms, -70.5D, -20.25D, 35, "Off the coast"),
            UsgsFeature("1002", 3.2D, ms - 60000, 20.5D, 38.1D, 12, "Greece"),
            UsgsFeature("1001", 4.6D, ms - 240000, 140.1D, 35.2D, 10, "Japan")))
        ' The list links a single detail page. Its name must match the key that RunJobs serves.
        Dim jma As String = db.Feed("jma.html", JmaList("20240105123400-01.html"))
        ' Points US07M1 and JMA at the written feeds. JMA is un-suspended here and suspended again
        ' right after the run, so later runs skip it.
        db.Exec("ConfigDB.sdf", "UPDATE DataJobs SET BaseURL = '" & usgs & "' WHERE DataClass = 'US07M1'",
                "UPDATE DataJobs SET BaseURL = '" & jma & "', Suspended = 0 WHERE DataClass = 'JMA'")

        RunJobs("20240105123400-01.html", t0)
        db.Exec("ConfigDB.sdf", "UPDATE DataJobs SET Suspended = 1 WHERE DataClass = 'JMA'")

        ' Rows are ordered by QuakeID, so row 0 is 1001 and row 2 is 1003.
        Dim rows As DataTable = db.Rows("SELECT QuakeID, Magnitude, Latitude, DateTimeAsString, Revised FROM tbl_USGSDataQVS ORDER BY QuakeID")
        Assert.Equal({"1001", "1002", "1003"}, rows.Rows.Cast(Of DataRow).Select(Function(r) r("QuakeID").ToString()))
        ' 1001 now holds the incoming 4.6 and is flagged Revised. Its earlier 4.0 is checked in
        ' the former-values table below.
        Assert.Equal(4.6D, CDec(rows.Rows(0)("Magnitude")))
        Assert.True(CBool(rows.Rows(0)("Revised")))
        Assert.Equal(-20.25D, CDec(rows.Rows(2)("Latitude")))
        ' 1003's feed time of ms milliseconds comes back as exactly t0 in the stored ISO string.
        Assert.Equal(iso(t0), rows.Rows(2)("DateTimeAsString").ToString())
        Dim former As DataTable = db.Rows("SELECT QuakeID, Magnitude FROM tbl_QDFormerValues ORDER BY QuakeID")
        ' Former values hold the revised 1001 and the removed JQGONE. Ordered as strings, 1001
        ' comes first.
        Assert.Equal({"1001", "JQGONE"}, former.Rows.Cast(Of DataRow).Select(Function(r) r("QuakeID").ToString()))
        Assert.Equal(4.0D, CDec(former.Rows(0)("Magnitude")))
        ' Exactly one pair waits for review, and it comes from JMA, so the USGS revision sent
        ' nothing there.
        Dim review As DataTable = db.Rows("SELECT Provider, FailureReason FROM tbl_WaitReview")
        Assert.Equal(1, review.Rows.Count)
        Assert.Equal("JMA", review.Rows(0)("Provider").ToString())
        Assert.Equal("Within the parameters range but not a close match", review.Rows(0)("FailureReason").ToString())
        ' After the run the JMA table holds only the stored row under jmaID. JQGONE is gone.
        Assert.Equal({jmaID}, db.Rows("SELECT QuakeID FROM tbl_JMADataQVS").Rows.Cast(Of DataRow).Select(Function(r) r("QuakeID").ToString()))
    End Sub

    <Fact>
    Public Sub AJobsVarianceGroupSetsItsMatchWindows()
        ' JMA's variance group 2 (parameter JMAVarGroup) widens the close window to 0.2 of
        ' latitude, so the quake 0.06 away, which waits for review under the default windows, is
        ' now the same quake, revised in place.
        Dim t0 As DateTime = DateTime.UtcNow.Date.AddHours(DateTime.UtcNow.Hour - 3)
        Dim jmaID As String = "JQ" & t0.ToString("yyyyMMddTHHmm") & "N01"
        ' Each tail holds a parameter ID, a number, a name and a value. JMAVarGroup selects group
        ' 2. The other ten give group 2's inner and outer windows for latitude, longitude,
        ' magnitude, depth and time. The inner latitude window is 0.2, so it takes in the 0.06
        ' offset.
        Dim group As String() = {"10958,1,'JMAVarGroup','2'", "10300,2,'LatVarInnerGrp2','0.2'", "10310,2,'LatVarOuterGrp2','0.3'", "10320,2,'LonVarInnerGrp2','0.2'", "10330,2,'LonVarOuterGrp2','0.3'",
            "10340,2,'MagVarInnerGrp2','0.2'", "10350,2,'MagVarOuterGrp2','0.3'", "10360,1,'DepthVarInnerGrp2','50'", "10370,1,'DepthVarOuterGrp2','150'", "10380,1,'TimeVarInnerGrp2','120'", "10390,1,'TimeVarOuterGrp2','300'"}
        ' Each tail gets the shared Parameter prefix and the same ending. The JMA feed and
        ' un-suspension are added, and US07M1 is suspended so the USGS job does not run alongside.
        db.Exec("ConfigDB.sdf", group.Select(Function(g) ConfigTests.Databases.Parameter & g & ",'0','9',0,'')").Concat({
                "UPDATE DataJobs SET BaseURL = '" & db.Feed("jma-group.html", JmaList("20240106000000-02.html")) & "', Suspended = 0 WHERE DataClass = 'JMA'",
                "UPDATE DataJobs SET Suspended = 1 WHERE DataClass = 'US07M1'"}).ToArray())
        ' Stores the JMA quake at 35.56 under the same ID the page will give. That puts it 0.06 of
        ' latitude from the incoming 35.5.
        db.Exec("QDCData.sdf", "DELETE FROM tbl_JMADataQVS", "DELETE FROM tbl_WaitReview",
                String.Format(StoredRow, "tbl_JMADataQVS", jmaID, "jma", "jma", t0.ToString("yyyy-MM-ddTHH:mm:ss.000Z"), "35.56", "139.5", 4.5, 10))
        ' The Finally removes the group-2 parameters and restores both jobs' suspensions even if
        ' the run throws, so later tests run with the default windows.
        Try
            RunJobs("20240106000000-02.html", t0)
        Finally
            db.Exec("ConfigDB.sdf", "DELETE FROM ParameterValues WHERE ParameterID = 10958 OR ParameterID BETWEEN 10300 AND 10390",
                    "UPDATE DataJobs SET Suspended = 1 WHERE DataClass = 'JMA'", "UPDATE DataJobs SET Suspended = 0 WHERE DataClass = 'US07M1'")
        End Try

        ' There is no review row, and the single stored row now has 35.5 and Revised set, so the
        ' incoming values replaced the stored ones in place.
        Assert.Equal(0, db.Rows("SELECT * FROM tbl_WaitReview").Rows.Count)
        Dim stored As DataTable = db.Rows("SELECT QuakeID, Latitude, Revised FROM tbl_JMADataQVS")
        Assert.Equal(1, stored.Rows.Count)
        Assert.Equal(35.5D, CDec(stored.Rows(0)("Latitude")))
        Assert.True(CBool(stored.Rows(0)("Revised")))
    End Sub

    <Fact>
    Public Sub AnIcelandicEventNearAStoredOneRevisesIt()
        ' The stored event of 03:34:20 comes in at 03:34:00 (so under another ID) and 0.01 further
        ' north: the proximity check takes it for a revision of the stored one; the page's other
        ' (newer, listed first) event is new.
        db.Exec("QDCData.sdf", "DELETE FROM tbl_ICEDataQVS", "DELETE FROM tbl_QDFormerValues",
                String.Format(StoredRow, "tbl_ICEDataQVS", "VEDURIC20240105T033420N01", "vedur", "vedur", "2024-01-05T03:34:20.000Z", "63.926", "-21.156", 3.6, 5.4))
        ' A second run of the same page finds the revised event again and keeps it.
        RunIcelandPage(2)

        ' Ordered by time, the revised 03:34 event comes before the new 04:10 event. The revised
        ' row holds the incoming latitude of 63.936.
        Dim rows As DataTable = db.Rows("SELECT Latitude, Revised FROM tbl_ICEDataQVS ORDER BY DateTimeAsString")
        Assert.Equal({63.936D, 64.657D}, rows.Rows.Cast(Of DataRow).Select(Function(r) CDec(r("Latitude"))))
        Assert.True(CBool(rows.Rows(0)("Revised")))
        ' The former-values row keeps the stored latitude of 63.926.
        Assert.Equal(63.926D, CDec(db.Rows("SELECT Latitude FROM tbl_QDFormerValues").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub AnIcelandicNearMatchWaitsForReviewAndTheStoredEventStays()
        ' The stored event of 03:35 comes in at 03:34 and 0.06 further north: outside the close
        ' window, inside the wide one, so the pair waits for review, and the stored event, within
        ' the page's span (up to 04:10), is not taken for deleted.
        db.Exec("QDCData.sdf", "DELETE FROM tbl_ICEDataQVS", "DELETE FROM tbl_WaitReview",
                String.Format(StoredRow, "tbl_ICEDataQVS", "IC20240105T033500N01", "vedur", "vedur", "2024-01-05T03:35:00.000Z", "63.876", "-21.156", 3.6, 5.4))
        ' A single run is enough here: the near match goes to review instead of being revised.
        RunIcelandPage(1)

        ' Single() makes the test fail unless exactly one pair waits for review.
        Dim review As DataRow = db.Rows("SELECT FailureReason, ValuesString FROM tbl_WaitReview").Rows.Cast(Of DataRow).Single()
        Assert.Equal("Within the parameters range but not a close match", review(0).ToString())
        ' Stored half | incoming half: both carry the ICE job's file source, and the incoming half
        ' its own energy (the stored row's is 0).
        Dim halves As String()() = review(1).ToString().Split("|"c).Select(Function(h) h.Split(","c)).ToArray()
        ' Field 2 of each comma-separated half is the file source.
        Assert.Equal({"vedur", "vedur"}, halves.Select(Function(h) h(2)))
        ' Field 10 of the incoming half is the energy the common routines compute from M3.6,
        ' compared in its default string form.
        Assert.Equal(New QVSCR.CommonRoutines(EnumSets.QVSOperationalMode.modeQVSProg).MagnitudeToEnergyKJ(3.6D).ToString(), halves(1)(10))
        ' The stored 03:35 row stays and the new 04:10 event is added. The incoming 03:34 event
        ' gets no row of its own.
        Assert.Equal({"IC20240105T033500N01", "IC20240105T041000N01"}, db.Rows("SELECT QuakeID FROM tbl_ICEDataQVS ORDER BY DateTimeAsString").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()))
    End Sub

    <Fact>
    Public Sub AJobRunAfterADatedCsvExportOnTheSameControllerWritesTheDatabase()
        ' A dated NEWZ export to CSV on a new controller puts the feed's quake in the CSV file; then
        ' the USGS job on the same controller: the USGS quake goes to the database, and no CSV file is made.
        Dim csv As String = Path.Combine(db.Feeds, "nz-export.csv")
        ' The feed's name ends in an eight-digit yyyyMMdd date, the NEWZ job's DateFormat. The
        ' job's BaseURL below is this URL with those eight characters removed.
        Dim nz As String = db.Feed("nz-20240101", "publicid,eventtype,origintime,modificationtime,longitude,latitude,magnitude,depth,magnitudetype,depthtype,evaluationmethod,evaluationstatus,evaluationmode,earthmodel,usedphasecount,usedstationcount" & vbLf &
            "2024p012345,earthquake,2024-01-03T03:34:00.123Z,2024-01-03T03:40:00.000Z,174.75,-41.3,4.1,22.5,MLv,,LOCSAT,confirmed,manual,iasp91,40,25" & vbLf)
        ' Gives five hours before today's UTC midnight, in Unix milliseconds, as the time of the
        ' USGS feature.
        Dim ms As Long = CLng((DateTime.UtcNow.Date.AddHours(-5) - New DateTime(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc)).TotalMilliseconds)
        db.Exec("QDCData.sdf", "DELETE FROM tbl_USGSDataQVS")
        ' The NEWZ job row is recreated, suspended, with a small set of columns. US07M1 gets a
        ' feed holding a single quake.
        db.Exec("ConfigDB.sdf", "DELETE FROM DataJobs WHERE DataClass = 'NEWZ'",
                "INSERT INTO DataJobs (DataClass,BaseURL,DateFormat,IncomingFileName,Initialised,Suspended,OutputFolder) VALUES ('NEWZ','" & nz.Remove(nz.Length - 8) & "','yyyyMMdd','nzquakes.csv',1,1,'" & db.Folder & "\QVS Data Folder\Import')",
                "UPDATE DataJobs SET BaseURL = '" & db.Feed("usgs-after.json", UsgsFeed(UsgsFeature("3001", 4.4D, ms, 174.75D, -41.3D, 22, "Cook Strait"))) & "' WHERE DataClass = 'US07M1'")
        ' This service-mode controller is not initialised with InitialiseComponent, and it runs
        ' both imports one after the other.
        Dim controller As New DataImportController(EnumSets.QVSOperationalMode.modeQVSServ)
        ' Row 1, after the header, follows the stored-row column order: ID, network, file source,
        ' version, time, then latitude before longitude and magnitude. The feed gives longitude
        ' first.
        controller.InitiateADatedImport("NEWZ", "2024-01-01", "2024-01-05", csv)
        Assert.StartsWith("2024p012345,newz,newz,1,2024-01-03T03:34:00.123Z,-41.3,174.75,4.1,", File.ReadAllLines(csv)(1))
        ' The CSV is deleted here so the last assertion can show that the USGS import that follows
        ' writes none.
        File.Delete(csv)
        ' Runs on the same controller, so the earlier CSV export must not send this import's
        ' quakes away from the database.
        controller.InitiateAnImport("US07M1")

        ' The USGS table holds only 3001, and no CSV file has been made again.
        Assert.Equal({"3001"}, db.Rows("SELECT QuakeID FROM tbl_USGSDataQVS").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()))
        Assert.False(File.Exists(csv))
    End Sub

    ''' <summary>
    ''' Runs the data jobs Runs times with only the ICE job, on an Icelandic page of two events:
    ''' 04:10 at 64.657 (listed first) and 03:34 at 63.936, -21.156, M3.6, 5.4 km deep.
    ''' </summary>
    Private Sub RunIcelandPage(Runs As Integer)
        ' In each event, t is the time, a the latitude, lo the longitude, dep the depth and s the
        ' magnitude. The array opens with the ICE job's Seek0 text.
        Dim page As String = db.Feed("allicelandquakes.htm", "<html><script>" & vbLf &
            "VI.quakeInfo = [{'t':new Date(2024,0,5,4,10,0),'a':64.657,'lo':-17.448,'dep':7.1,'s':0.8,'q':54.2,'dD':'5.3 km','dR':'ENE','dL':'of Bardarbunga'}," & vbLf &
            "{'t':new Date(2024,0,5,3,34,0),'a':63.936,'lo':-21.156,'dep':5.4,'s':3.6,'q':90.0,'dD':'3.5 km','dR':'SSW','dL':'of Hveragerdi'}];" & vbLf & "</script></html>")
        ' Points ICE at the page and suspends US07M1 for the runs. The Finally restores both
        ' suspensions even if a run throws.
        db.Exec("ConfigDB.sdf", "UPDATE DataJobs SET BaseURL = '" & page & "', Suspended = 0 WHERE DataClass = 'ICE'", "UPDATE DataJobs SET Suspended = 1 WHERE DataClass = 'US07M1'")
        Try
            For run As Integer = 1 To Runs
                ' Each run builds and initialises a new controller, so a second run starts from
                ' whatever the first one stored.
                Dim controller As New DataImportController(EnumSets.QVSOperationalMode.modeQVSProg)
                controller.InitialiseComponent()
                controller.StartDownloads(0)
            Next
        Finally
            db.Exec("ConfigDB.sdf", "UPDATE DataJobs SET Suspended = 1 WHERE DataClass = 'ICE'", "UPDATE DataJobs SET Suspended = 0 WHERE DataClass = 'US07M1'")
        End Try
    End Sub

    ''' <summary>A job holding a feed file made here, as the download leaves it for the parser.</summary>
    Private Function Job(Name As String, Text As String, ParamArray Seeks() As String) As EQJob
        Dim controller As New DataImportController(EnumSets.QVSOperationalMode.modeQVSServ)
        Dim j As New EQJob
        ' The feed is written where the parser reads its stored file, with no download involved.
        File.WriteAllText(Path.Combine(db.Feeds, Name), Text)
        j.StoreFileName = Path.Combine(db.Feeds, Name)
        For Each s As String In Seeks
            j.SeekString = s
        Next
        Return j
    End Function

    ''' <summary>
    ''' Checks the parsed event's Original values: the time as the stored ISO string, then latitude,
    ''' longitude, magnitude and depth as decimals.
    ''' </summary>
    Private Shared Sub AssertQuake(Q As EQEvent, Time As String, Lat As Decimal, Lon As Decimal, Mag As Decimal, Depth As Decimal)
        Assert.NotNull(Q)
        Assert.Equal(Time, Q.Original.EventDateAsString)
        Assert.Equal(Lat, Q.Original.Latitude)
        Assert.Equal(Lon, Q.Original.Longitude)
        Assert.Equal(Mag, Q.Original.Magnitude)
        Assert.Equal(Depth, Q.Original.Depth)
    End Sub

    <Fact>
    Public Sub AustralianPageIsRead()
        ' The records sit in a single-quoted JavaScript string of JSON with unquoted keys. utcDate
        ' and utcTime give the expected time, with the fraction .12 stored as .120, while
        ' quakeDateTime is eight hours later.
        Dim j As EQJob = Job("australiaonly.html", "<html><script>" & vbLf &
            "    var resultsJson = '{success:true,total:1,records:[{""id"":""ga2024abcd"",""depth"":""10"",""distinctSta"":""12"",""eComments"":""Near Perth"",""felt"":""1"",""lat"":""-31.9"",""lon"":""115.8"",""magType"":""ML"",""ml"":""3.4"",""quakeDateTime"":""05.01.2024 11:34:00"",""review"":""FINL"",""source"":""GA"",""utcDate"":""05/01/2024"",""utcTime"":""03:34:00.12""}]}';" & vbLf & "</script></html>" & vbLf)
        Dim import As New AUSTDataImport
        import.ImportAustralianHTMLFile(j)
        Assert.True(j.FileParseSuccess)
        Assert.Equal(1, j.Quakes.Count)
        ' The key is AUST followed by the record id in upper case.
        Dim q As EQEvent = j.Quakes("AUSTGA2024ABCD")
        AssertQuake(q, "2024-01-05T03:34:00.120Z", -31.9D, 115.8D, 3.4D, 10D)
        Assert.Equal(12, q.Original.NumberOfStations)
        ' felt "1" sets FeltFlag, and review "FINL" gives status F.
        Assert.True(q.Original.FeltFlag)
        Assert.Equal("F", q.Original.Status)
        ' Stored under the network it is keyed by, so the next run finds it again.
        Assert.Equal("AUST", q.Original.NetworkSource)
        ' A felt event keeps its felt marker after the place lookup; a later piece without
        ' eComments or felt takes neither from the piece before it.
        j = Job("australia2.html", "<html><script>" & vbLf &
            "    var resultsJson = '{success:true,total:2,records:[{""id"":""ga2024abcd"",""depth"":""10"",""eComments"":""Near Perth"",""felt"":""1"",""lat"":""-31.9"",""lon"":""115.8"",""ml"":""3.4"",""utcDate"":""05/01/2024"",""utcTime"":""03:34:00.12""}," &
            "{""id"":""ga2024abce"",""depth"":""5"",""lat"":""-33.9"",""lon"":""151.2"",""ml"":""2.8"",""utcDate"":""05/01/2024"",""utcTime"":""02:10:00.50""}]}';" & vbLf & "</script></html>" & vbLf)
        ' The same importer object parses a second job, so nothing from the first parse may carry
        ' over.
        import.ImportAustralianHTMLFile(j)
        Assert.Equal("Near Perth{F}", j.Quakes("AUSTGA2024ABCD").Original.Location)
        Assert.DoesNotContain("Perth", j.Quakes("AUSTGA2024ABCE").Original.Location)
        Assert.DoesNotContain("{F}", j.Quakes("AUSTGA2024ABCE").Original.Location)
    End Sub

    <Fact>
    Public Sub BritishFeedIsRead()
        ' Time, place, coordinates, depth and magnitude all appear in the description text. The
        ' key is GB followed by the yyyyMMddHHmmss digits that both the origin time and the link's
        ' page name carry.
        Dim j As EQJob = Job("MhSeismology.xml", "<?xml version=""1.0""?><rss version=""2.0""><channel><title>BGS</title><item><title>UK Earthquake alert : M 1.5 :PERTH,PERTH AND KINROSS</title>" &
            "<description>Origin date/time: Fri, 05 Jan 2024 03:34:00 ; Location: PERTH,PERTH AND KINROSS ; Lat/long: 56.412,-3.503 ; Depth: 7 km ; Magnitude:  1.5</description>" &
            "<link>http://www.bgs.ac.uk/earthquakes/recent_events/20240105033400.html</link></item></channel></rss>")
        Dim import As New BGSUKDataImport
        import.ImportBGSXMLFile(j)
        Assert.Equal(1, j.Quakes.Count)
        AssertQuake(j.Quakes("GB20240105033400"), "2024-01-05T03:34:00.000Z", 56.412D, -3.503D, 1.5D, 7D)
        Assert.Contains("PERTH", j.Quakes("GB20240105033400").Original.Location)
    End Sub

    <Fact>
    Public Sub CanadianFeedIsRead()
        ' Fields a to f sit between the named fields. The key is NRCAN followed by eventid, and
        ' origin_time in this text form with GMT gives 03:34:00.000Z.
        Dim j As EQJob = Job("canada.json", "[{""origin_time"":""Fri Jan 05 2024 03:34:00 GMT"",""a"":""1"",""b"":""2"",""eventid"":""20240105.0334001"",""lat"":""62.5"",""lon"":""-140.25"",""depth"":""5"",""c"":""3"",""d"":""4"",""magnitude"":""3.1"",""magnitude_type"":""ML"",""felt"":"""",""e"":""5"",""place"":""50 km W of Whitehorse, YT"",""f"":""6"",""network"":""nrcan""}]")
        Dim import As New NRCANDataImport
        import.ImportCanadianJSONFile(j)
        Assert.True(j.FileParseSuccess)
        Assert.Equal(1, j.Quakes.Count)
        AssertQuake(j.Quakes("NRCAN20240105.0334001"), "2024-01-05T03:34:00.000Z", 62.5D, -140.25D, 3.1D, 5D)
    End Sub

    <Fact>
    Public Sub EuropeanFeedIsRead()
        ' The coordinates give depth as -10.0 while properties.depth is 10.0, and the test expects
        ' 10. The key joins auth and source_id (NOA and 1584321), not the feature id.
        Dim j As EQJob = Job("emsc.json", "{""type"":""FeatureCollection"",""metadata"":{""count"":1},""features"":[{""geometry"":{""type"":""Point"",""coordinates"":[22.5,38.25,-10.0]},""type"":""Feature"",""id"":""20240105_0000034"",""properties"":{""source_id"":""1584321"",""source_catalog"":""EMSC-RTS"",""lastupdate"":""2024-01-05T04:00:00.0Z"",""time"":""2024-01-05T03:34:00.5Z"",""flynn_region"":""GREECE"",""lat"":38.25,""lon"":22.5,""depth"":10.0,""evtype"":""ke"",""auth"":""NOA"",""mag"":4.2,""magtype"":""ml"",""unid"":""20240105_0000034""}}]}")
        Dim import As New EMSCDataImport
        import.ImportEMSCJSONDataFile(j)
        Assert.Equal(1, j.Quakes.Count)
        Dim q As EQEvent = j.Quakes("NOA1584321")
        AssertQuake(q, "2024-01-05T03:34:00.500Z", 38.25D, 22.5D, 4.2D, 10D)
        ' The lower-case magtype ml is expected upper-cased, and the event comes out flagged
        ' Revised.
        Assert.Equal("ML", q.Original.MagType)
        Assert.True(q.Original.Revised)
    End Sub

    <Fact>
    Public Sub PotsdamListIsRead()
        ' Ten seek strings follow the text: first the opening of the eqlist div, then nine empty
        ' ones. A latitude marked &deg;S and a longitude marked &deg;W come out negative, as
        ' -12.34 and -70.75.
        Dim j As EQJob = Job("potsdam.html", "<html><body><div id=""eqlist""><table>" & vbLf &
            "<tr ><th>Origin time</th><th>Mag</th><th>Lat</th><th>Lon</th><th>Depth</th><th>Status</th><th>Region</th></tr>" & vbLf &
            "<tr ><td align='left'><a href='event.php?id=gfz2024abcd'>2024-01-05 03:34:00</a></td><td class='mag'>5.2</td><td align='right'>12.34&deg;S</td><td align='right'>166.25&deg;E</td><td class='depth'>35</td><td align='center'><font style='color: green;'>A</font></td><td align='left'>Vanuatu Islands</td></tr>" & vbLf &
            "<tr ><td align='left'><a href='event.php?id=gfz2024abce'>2024-01-05 02:10:30</a></td><td class='mag'>4.6</td><td align='right'>36.5&deg;N</td><td align='right'>70.75&deg;W</td><td class='depth'>10</td><td align='center'><font style='color: red;'>M</font></td><td align='left'>North Atlantic Ocean</td></tr>" & vbLf &
            "</table></div></body></html>", "<div id=""eqlist"">", "", "", "", "", "", "", "", "", "")
        ' "<tr >", with its space, starts every row of the page.
        j.TerminatorString = "<tr >"
        Dim import As New GFZPDataImport
        import.ImportGFZPotsdamFile(j)
        Assert.True(j.FileParseSuccess)
        Assert.Equal(2, j.Quakes.Count)
        AssertQuake(j.Quakes("GFZGFZ2024ABCD"), "2024-01-05T03:34:00.000Z", -12.34D, 166.25D, 5.2D, 35D)
        AssertQuake(j.Quakes("GFZGFZ2024ABCE"), "2024-01-05T02:10:30.000Z", 36.5D, -70.75D, 4.6D, 10D)
        Assert.Equal("M", j.Quakes("GFZGFZ2024ABCE").Original.Status)
        ' EarliestFileDate is the older of the two event times, 02:10:30.
        Assert.Equal("2024-01-05T02:10:30.000Z", j.EarliestFileDate)
    End Sub

    <Fact>
    Public Sub GreekFeedIsRead()
        ' The key is BBNET followed by the id in upper case. The location is the title text after
        ' "ML 3.2, ". Depth comes from eqdepth and the coordinates from the geo namespace
        ' elements.
        Dim j As EQJob = Job("revised_events_24h.xml", "<?xml version=""1.0""?><rss version=""2.0"" xmlns:geo=""http://www.w3.org/2003/01/geo/wgs84_pos#""><channel><title>NOA</title><item>" &
            "<id>noa2024abc</id><title>ML 3.2, 10 km SW of Athens</title><pubDate>05/01/2024 03:34:00</pubDate><description>2024/01/05 03:34:00 ML 3.2</description>" &
            "<geo:lat>37.9</geo:lat><geo:long>23.65</geo:long><eqdepth>12</eqdepth><mag>3.2 ML</mag></item></channel></rss>")
        Dim import As New GRNOADataImport
        import.ImportNOAXMLFile(j)
        Assert.Equal(1, j.Quakes.Count)
        Dim q As EQEvent = j.Quakes("BBNETNOA2024ABC")
        AssertQuake(q, "2024-01-05T03:34:00.000Z", 37.9D, 23.65D, 3.2D, 12D)
        Assert.Equal("10 km SW of Athens", q.Original.Location)
    End Sub

    <Fact>
    Public Sub IcelandPageIsRead()
        ' Months in the page's dates count from 0; two events in one second keep both.
        Dim j As EQJob = Job("allicelandquakes.htm", "<html><script>" & vbLf &
            "VI.quakeInfo = [{'t':new Date(2024,0,5,3,34,0),'a':63.936,'lo':-21.156,'dep':5.4,'s':1.2,'q':90.0,'dD':'3.5 km','dR':'SSW','dL':'of Hveragerdi'}," & vbLf &
            "{'t':new Date(2024,0,5,3,34,0),'a':64.657,'lo':-17.448,'dep':7.1,'s':0.8,'q':54.2,'dD':'5.3 km','dR':'ENE','dL':'of Bardarbunga'}];" & vbLf &
            "</script></html>", "VI.quakeInfo = [{")
        ' The seek string is the opening of the event array. Both events fall in the same second,
        ' so they share a time ID and get the suffixes N01 and N02 in page order.
        Dim import As New ICEDataImport
        import.ImportICEDataFile(j)
        Assert.True(j.FileParseSuccess)
        Assert.Equal(2, j.Quakes.Count)
        AssertQuake(j.Quakes("VEDURIC20240105T033400N01"), "2024-01-05T03:34:00.000Z", 63.936D, -21.156D, 1.2D, 5.4D)
        AssertQuake(j.Quakes("VEDURIC20240105T033400N02"), "2024-01-05T03:34:00.000Z", 64.657D, -17.448D, 0.8D, 7.1D)
    End Sub

    <Fact>
    Public Sub TaiwanPageIsRead()
        ' Table times are eight hours ahead of UTC, so 11:34:00 is stored as 03:34:00Z. The key is
        ' TAIW, then TW, then the link's fileString digits.
        Dim j As EQJob = Job("taiwan.html", "<html><table><tr><th>No.</th><th>Time</th><th>Longitude</th><th>Latitude</th><th>Magnitude</th><th>Depth</th><th>Location</th></tr>" & vbLf &
            "<tr><td><a href='?ItemId=51&loc=en&fileString=2024010511340012&gis=n'>113001</a></td><td class=""c"">2024-01-05 11:34:00</td><td class=""c"">121.55</td><td class=""c"">24.1</td><td class=""c"">4.8</td><td class=""c"">15.2</td><td class=""c"">Hualien County, 20 km E</td></tr>" & vbLf &
            "</table></html>", ">Location</th>")
        Dim import As New TAIWDataImport
        import.ImportTaiwanData(j)
        Assert.True(j.FileParseSuccess)
        Assert.Equal(1, j.Quakes.Count)
        AssertQuake(j.Quakes("TAIWTW2024010511340012"), "2024-01-05T03:34:00.000Z", 24.1D, 121.55D, 4.8D, 15.2D)
        ' The table lists the newest event first, so the last row read is the earliest.
        j = Job("taiwan2.html", "<html><table><tr><th>No.</th><th>Time</th><th>Longitude</th><th>Latitude</th><th>Magnitude</th><th>Depth</th><th>Location</th></tr>" & vbLf &
            "<tr><td><a href='?ItemId=51&loc=en&fileString=2024010511340012&gis=n'>113001</a></td><td class=""c"">2024-01-05 11:34:00</td><td class=""c"">121.55</td><td class=""c"">24.1</td><td class=""c"">4.8</td><td class=""c"">15.2</td><td class=""c"">Hualien County, 20 km E</td></tr>" & vbLf &
            "<tr><td><a href='?ItemId=51&loc=en&fileString=2024010409120011&gis=n'>113002</a></td><td class=""c"">2024-01-04 09:12:00</td><td class=""c"">120.5</td><td class=""c"">23.2</td><td class=""c"">3.9</td><td class=""c"">8.0</td><td class=""c"">Chiayi County, 10 km N</td></tr>" & vbLf &
            "</table></html>", ">Location</th>")
        import.ImportTaiwanData(j)
        ' 09:12 in the table, minus eight hours, gives 01:12 UTC.
        Assert.Equal("2024-01-04T01:12:00.000Z", j.EarliestFileDate)
        Assert.Equal("2024-01-05T03:34:00.000Z", j.LatestFileDate)
    End Sub

    <Fact>
    Public Sub NewZealandFeedIsRead()
        ' origintime's .123 fraction is kept, magnitudetype MLv comes out upper-cased, and
        ' usedstationcount 25 becomes the station count.
        Dim j As EQJob = Job("nzquakes.csv", "publicid,eventtype,origintime,modificationtime,longitude,latitude,magnitude,depth,magnitudetype,depthtype,evaluationmethod,evaluationstatus,evaluationmode,earthmodel,usedphasecount,usedstationcount" & vbLf &
            "2024p012345,earthquake,2024-01-05T03:34:00.123Z,2024-01-07T03:34:00.000Z,174.75,-41.3,4.1,22.5,MLv,,LOCSAT,confirmed,manual,iasp91,40,25" & vbLf)
        ' A second file, with felt reports keyed by publicID, is handed to the job as its second
        ' store file.
        File.WriteAllText(Path.Combine(db.Feeds, "felt.json"), "{""type"":""FeatureCollection"",""features"":[{""type"":""Feature"",""properties"":{""publicID"":""2024p012345"",""intensity"":""weak""}}]}")
        j.SecondStoreFileName = Path.Combine(db.Feeds, "felt.json")
        Dim import As New NEWZDataImport
        import.ImportGeoNetCSVFile(j)
        Assert.True(j.FileParseSuccess)
        Assert.Equal(1, j.Quakes.Count)
        Dim q As EQEvent = j.Quakes("NEWZ2024P012345")
        AssertQuake(q, "2024-01-05T03:34:00.123Z", -41.3D, 174.75D, 4.1D, 22.5D)
        Assert.Equal("MLV", q.Original.MagType)
        Assert.Equal("C", q.Original.Status)
        Assert.Equal(25, q.Original.NumberOfStations)
        Assert.True(q.Original.Revised)
        ' A time with its zone marker and a one-digit fraction.
        j = Job("nzquakes2.csv", "publicid,eventtype,origintime,modificationtime,longitude,latitude,magnitude,depth,magnitudetype,depthtype,evaluationmethod,evaluationstatus,evaluationmode,earthmodel,usedphasecount,usedstationcount" & vbLf &
            "2024p012346,earthquake,2024-01-05T04:10:00.5Z,2024-01-05T04:30:00.000Z,175.5,-39.2,3.3,120,MLv,,LOCSAT,confirmed,manual,iasp91,30,20" & vbLf)
        ' The same importer reads a second file. The one-digit fraction .5 is stored as .500, and
        ' the depth of 120 is kept as given.
        import.ImportGeoNetCSVFile(j)
        AssertQuake(j.Quakes("NEWZ2024P012346"), "2024-01-05T04:10:00.500Z", -39.2D, 175.5D, 3.3D, 120D)
    End Sub

    <Fact>
    Public Sub GreekArchiveTextIsRead()
        ' Builds an archive line with fixed-width fields: year, month name, a two-character day
        ' field, time, latitude, longitude, depth and magnitude.
        Dim row As Func(Of String, String, String) = Function(Day, Mag) "2024 JAN " & Day & "    03 34 00.0  37.900  23.650   12 " & Mag
        ' Lines are joined with CRLF. The first is a header, and the final empty string ends the
        ' text with a line break.
        Dim j As EQJob = Job("noa-archive.txt", String.Join(vbCrLf, "DATE TIME LAT LON DEPTH ML", row(" 5", "3.2"), row("20", "4.1"), ""))
        ' A service-mode controller supplies GreekArchiveImport(True), which parses the job
        ' directly.
        Call New DataImportController(EnumSets.QVSOperationalMode.modeQVSServ).GreekArchiveImport(True).ImportArchiveData(j)
        Assert.True(j.FileParseSuccess)
        ' The quakes are sorted by their time string so the checks do not depend on the
        ' collection's order.
        Dim quakes As EQEvent() = j.Quakes.Cast(Of EQEvent).OrderBy(Function(q) q.Original.EventDateAsString).ToArray()
        Assert.Equal(2, quakes.Length)
        AssertQuake(quakes(0), "2024-01-05T03:34:00.000Z", 37.9D, 23.65D, 3.2D, 12D)
        AssertQuake(quakes(1), "2024-01-20T03:34:00.000Z", 37.9D, 23.65D, 4.1D, 12D)
    End Sub

End Class
