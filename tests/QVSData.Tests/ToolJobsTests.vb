Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports QVSData

''' <summary>
''' The Tools menu's jobs and the configuration jobs (the Tools and Configuration menus), each run through its own
''' form on a ConfigDB.sdf made by the program's first start (MConfigCreate.CreateConfigDatabase).
''' </summary>
<Collection("QVS databases")>
Public Class ToolJobsTests
    Implements IClassFixture(Of ToolJobsTests.FullConfig)

    ''' <summary>ConfigDB.sdf as the first start makes it, every message box answered OK.</summary>
    Public Class FullConfig
        Public ReadOnly Folder As String = New QVSEventsHandler.CommonApplicationData().ApplicationFolderPath

        Public Sub New()
            Dim cfgFile As String = Path.Combine(Folder, "ConfigDB.sdf")
            If File.Exists(cfgFile) Then File.Delete(cfgFile)
            If File.Exists(Path.Combine(Folder, "qvswebhelis.html")) Then File.Delete(Path.Combine(Folder, "qvswebhelis.html"))
            Answering("OK", Function()
                                MConfigCreate.CreateConfigDatabase()
                                Return Nothing
                            End Function)
            ' MGeneral's configuration object keeps its connection open: made afresh on this database.
            ListTests.DataDatabases.NewConfig()
        End Sub
    End Class

    Private ReadOnly cfg As FullConfig

    Public Sub New(Fixture As FullConfig)
        cfg = Fixture
    End Sub

    ''' <summary>Calls a private or protected method of Target, the one of that name taking as many arguments as Args (the other classes' tests too).</summary>
    Friend Shared Function Run(Target As Object, Name As String, ParamArray Args() As Object) As Object
        Return Target.GetType().GetMethods(BindingFlags.Instance Or BindingFlags.NonPublic).Single(Function(m) m.Name = Name AndAlso m.GetParameters().Length = Args.Length).Invoke(Target, Args)
    End Function

    ''' <summary>The value of a private field of Target (the other classes' tests too).</summary>
    Friend Shared Function Field(Target As Object, Name As String) As Object
        Return Target.GetType().GetField(Name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Target)
    End Function

    ''' <summary>Runs Act while a timer presses the Reply button of each message box shown (or closes it); TablesTests and DataJobsTests use it too.</summary>
    Friend Shared Function Answering(Reply As String, Act As Func(Of Object), Optional Other As Action = Nothing) As Object
        Dim answer As New Timer With {.Interval = 100}
        AddHandler answer.Tick,
            Sub()
                Try
                    For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(b) b.GetType().Name = "MessageBoxForm").ToList()
                        Dim press As Button = box.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = Reply)
                        If press Is Nothing Then box.BeginInvoke(New MethodInvoker(AddressOf box.Close)) Else box.BeginInvoke(New MethodInvoker(AddressOf press.PerformClick))
                    Next
                    If Other IsNot Nothing Then Other()
                Catch ex As InvalidOperationException
                    ' A box shown from another thread (the map maker's) changed OpenForms meanwhile: the next tick looks again.
                End Try
            End Sub
        answer.Start()
        Try
            Return Act()
        Finally
            answer.Dispose()
        End Try
    End Function

    ''' <summary>The open forms, read again when another thread opens or closes one meanwhile.</summary>
    Private Shared Function OpenFormsNow() As List(Of Form)
        Do
            Try
                Return Application.OpenForms.Cast(Of Form)().ToList()
            Catch ex As InvalidOperationException
            End Try
        Loop
    End Function

    ''' <summary>Every node of a tree, depth first.</summary>
    Private Shared Function AllNodes(Nodes As TreeNodeCollection) As List(Of TreeNode)
        Dim all As New List(Of TreeNode)
        For Each n As TreeNode In Nodes
            all.Add(n)
            all.AddRange(AllNodes(n.Nodes))
        Next
        Return all
    End Function

    ''' <summary>Answers the open InputBox (a plain Form with a text box under Mono) with Text.</summary>
    Friend Shared Function InputBoxAnswer(Text As String) As Action
        Return Sub()
                   For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(b) b.GetType() Is GetType(Form) AndAlso b.Controls.OfType(Of TextBox)().Any()).ToList()
                       box.Controls.OfType(Of TextBox)().Single().Text = Text
                       box.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "OK").PerformClick()
                   Next
               End Sub
    End Function

    ''' <summary>Runs Sql on ConfigDB.sdf, Values as its parameters @p0, @p1, ...</summary>
    Private Sub ExecConfig(Sql As String, ParamArray Values() As Object)
        ConfigTests.Databases.RunWith(Path.Combine(cfg.Folder, "ConfigDB.sdf"), Sql, Values)
    End Sub

    ''' <summary>Commits the menu maintenance's changes, pressing OK on its own reminder box (FDontAsk).</summary>
    Private Shared Sub CommitMenus(f As FDynamicMenuMaint)
        Answering("OK", Function()
                            f.tsbtnSaveChanges.PerformClick()
                            Return Nothing
                        End Function,
                  Sub()
                      For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(b) b.Name = "FDontAsk" AndAlso b.Visible).ToList()
                          box.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "OK").PerformClick()
                      Next
                  End Sub)
    End Sub

    ''' <summary>
    ''' The targets Act hands to the browser: under Mono MGeneral.LaunchUrlOrDocument starts xdg-open,
    ''' here a stand-in first on PATH that logs its argument. Waits for Count of them.
    ''' </summary>
    Private Shared Function Browsed(Act As Action, Count As Integer) As List(Of String)
        Dim bin As String = Path.Combine(Path.GetTempPath(), "xdg-stand-in")
        Dim log As String = Path.Combine(bin, "opened.log")
        Directory.CreateDirectory(bin)
        If File.Exists(log) Then File.Delete(log)
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$*"" >> '" & log & "'" & vbLf)
        Diagnostics.Process.Start("chmod", "+x """ & Path.Combine(bin, "xdg-open") & """").WaitForExit()
        Dim oldPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", bin & ":" & oldPath)
        Try
            Act()
            Dim waited As Integer = 0
            Do Until (File.Exists(log) AndAlso File.ReadAllLines(log).Length >= Count) OrElse waited > 10000
                Threading.Thread.Sleep(100)
                waited += 100
            Loop
        Finally
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try
        Return If(File.Exists(log), File.ReadAllLines(log).ToList(), New List(Of String))
    End Function

    ''' <summary>Job 35: the ticked LISS stations are written to qvswebhelis.html in the data folder.</summary>
    <Fact>
    Public Sub HelicorderPageHoldsTheTickedStations()
        Using f As New FHeliBuilder
            f.Show()
            Run(f, "tmrLoad_Tick", f, EventArgs.Empty)
            f.lstchkHelis.SetItemChecked(0, True)
            Dim station As String = f.lstchkHelis.Items(0).ToString
            Answering("OK", Function()
                                f.cmdSave.PerformClick()
                                Return Nothing
                            End Function)
            Dim page As String = File.ReadAllText(Path.Combine(cfg.Folder, "qvswebhelis.html"))
            Assert.Contains("alt=""" & station & """", page)
        End Using
    End Sub

    ''' <summary>Job 35: the page saved with paired thumbnails brings back its ticks when the builder opens again.</summary>
    <Fact>
    Public Sub PairedHelicorderPageKeepsTheTicks()
        Dim stations As New List(Of String)
        Using f As New FHeliBuilder
            f.Show()
            Run(f, "tmrLoad_Tick", f, EventArgs.Empty)
            For i As Integer = 0 To 1
                f.lstchkHelis.SetItemChecked(i, True)
                stations.Add(f.lstchkHelis.Items(i).ToString)
            Next
            f.TabControl2.SelectedTab = f.tabDouble
            Answering("OK", Function()
                                f.cmdSave.PerformClick()
                                Return Nothing
                            End Function)
        End Using
        Using f As New FHeliBuilder
            f.Show()
            Run(f, "tmrLoad_Tick", f, EventArgs.Empty)
            Assert.Equal(stations, f.lstchkHelis.CheckedItems.Cast(Of Object)().Select(Function(h) h.ToString))
        End Using
    End Sub

    ''' <summary>Job 38: seconds along a seismo display become minutes and seconds in the wave file.</summary>
    <Fact>
    Public Sub EventIsLocatedInTheWaveFile()
        Using f As New FSWCalc
            f.Show()
            f.txtAxisSecs.Text = "600"
            f.txtOrigHZ1.Text = "100"
            f.txtSampleHZ1.Text = "8000"
            f.cmdCalc1.PerformClick()
            Assert.Equal("0", f.txtOutMin1.Text)
            Assert.Equal(7.5D, CDec(f.txtOutSec1.Text))
        End Using
    End Sub

    ''' <summary>Job 44: two magnitudes apart, the larger quake is 100 times bigger and 1000 times stronger.</summary>
    <Fact>
    Public Sub MagnitudeDifferenceGivesAmplitudeAndEnergyRatios()
        Using f As New FMMSCompare
            f.Show()
            f.nud1.Value = 5
            f.nud2.Value = 7
            f.cmdCalc.PerformClick()
            Assert.Equal(100D, CDec(f.lblBigResult.Text))
            Assert.Equal(1000D, CDec(f.lblStrongResult.Text))
        End Using
    End Sub

    ''' <summary>Job 45: the antipodes of a point, then latitude and longitude swapped, then copied.</summary>
    <Fact>
    Public Sub PlaceNamesGivesTheAntipodesAndTransposes()
        Using f As New FPlaceNames
            f.Show()
            f.txtLatitude.Text = "10.5"
            f.txtLongitude.Text = "17.33"
            f.cmdAntipodes.PerformClick()
            Assert.Equal(-10.5D, CDec(f.txtLatitude.Text))
            Assert.Equal(-162.67D, CDec(f.txtLongitude.Text))
            f.cmdTranspose.PerformClick()
            Assert.Equal(-162.67D, CDec(f.txtLatitude.Text))
            f.txtPlaceName.Text = "Wellington"
            f.cmdCopyToClipboard.PerformClick()
            Assert.Equal("Wellington", Clipboard.GetText())
            ' An empty name copies nothing, and text that is no number is left as it is.
            f.txtPlaceName.Text = ""
            f.cmdCopyToClipboard.PerformClick()
            Assert.Equal("", Clipboard.GetText())
            f.txtLatitude.Text = "north"
            f.cmdAntipodes.PerformClick()
            Assert.Equal("north", f.txtLatitude.Text)
        End Using
    End Sub

    ''' <summary>Job 46: a point in New Zealand is named by its Flinn-Engdahl region.</summary>
    <Fact>
    Public Sub FERegionFinderNamesThePoint()
        Using f As New FFEGLLookup
            f.Show()
            f.txtLatOrLatLon.Text = "-41.3,174.8"
            f.cmdGetInfo.PerformClick()
            Assert.Contains("NEW ZEALAND", f.lblSR.Text.ToUpper)
        End Using
    End Sub

    ''' <summary>Job 60: a provider's "first time" flag is set by its menu item.</summary>
    <Fact>
    Public Sub FirstTimeFlagIsReset()
        Using main As New FQDMain
            Run(main, "ResetFirstTimeFlags", main.mnuEMSCftf, EventArgs.Empty)
        End Using
        Assert.True(CBool(MGeneral.Config.GetParameterForName("EMSCFirstRun", 0)))
    End Sub

    ''' <summary>Job 40: the IRIS Earthquake Browser link for the chosen area goes to the clipboard.</summary>
    <Fact>
    Public Sub EarthquakeBrowserLinkIsCopied()
        Using f As New IEBUrlBuilder
            f.Show()
            f.optClipboard.Checked = True
            f.chkAllDates.Checked = True
            Answering("Yes", Function()
                                 f.cmdSend.PerformClick()
                                 Return Nothing
                             End Function)
            Assert.StartsWith("http://www.iris.edu/ieb/index.html?caller=qvs", Clipboard.GetText())
        End Using
    End Sub

    ''' <summary>
    ''' Job 37: a big-endian SAC file (as IRIS serves them) picked in the seismo folder is read: its
    ''' station, rate and data points.
    ''' </summary>
    <Fact>
    Public Sub SeismoDataIsLoadedFromASacFile()
        Dim folder As String = Path.Combine(cfg.Folder, "QVS Data Folder", "SAC Seismo Files")
        Directory.CreateDirectory(folder)
        Dim sac As String = Path.Combine(folder, "test.sac")
        Dim header(631) As Byte
        Dim put = Sub(at As Integer, value As Byte())
                      Array.Reverse(value)
                      Array.Copy(value, 0, header, at, 4)
                  End Sub
        put(0, BitConverter.GetBytes(0.01F))              ' delta
        put(280, BitConverter.GetBytes(2024))            ' year
        put(284, BitConverter.GetBytes(65))              ' day of year
        put(316, BitConverter.GetBytes(100))             ' samples
        Text.Encoding.ASCII.GetBytes("ANMO    ").CopyTo(header, 440)
        Text.Encoding.ASCII.GetBytes("BHZ     ").CopyTo(header, 600)
        Text.Encoding.ASCII.GetBytes("IU      ").CopyTo(header, 608)
        Using w As New FileStream(sac, FileMode.Create)
            w.Write(header, 0, header.Length)
            For i As Integer = 0 To 99
                Dim v As Byte() = BitConverter.GetBytes(CSng(1000 * Math.Sin(i / 5)))
                Array.Reverse(v)
                w.Write(v, 0, 4)
            Next
        End Using

        Using f As New Global.CynoZa.FLoadSeismo
            f.Show()
            Answering("OK", Function()
                                f.tsbtnLoadData.PerformClick()
                                Return Nothing
                            End Function,
                      Sub()
                          For Each pick As FFileSelectDialog In Application.OpenForms.OfType(Of FFileSelectDialog)().Where(Function(d) d.Visible).ToList()
                              pick.dgvFiles.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "test.sac").Selected = True
                              pick.tsbtnOpenFile.PerformClick()
                          Next
                      End Sub)
            Assert.Equal("ANMO", f.lblStation.Text)
            Assert.Equal("IU", f.lblNet.Text)
            Assert.Equal("100 Hz", f.lblDeltaValue.Text)
            Assert.Equal("100", f.lblDataElements.Text)

            ' The wave made from it, saved under the name offered: its RIFF size counts every byte after that field.
            Dim save As Button = CType(GetType(FileDialog).GetField("openSaveButton", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f.SaveFileDialog1), Button)
            Answering("OK", Function()
                                f.cmdCreateWave.PerformClick()
                                Return Nothing
                            End Function,
                      Sub()
                          If save.FindForm() IsNot Nothing AndAlso save.FindForm().Visible Then save.PerformClick()
                      End Sub)
            Dim wave As Byte() = File.ReadAllBytes(CStr(Field(f, "m_strLastWaveWritten")))
            Assert.Equal(44 + 200, wave.Length)
            Assert.Equal(wave.Length - 8, BitConverter.ToInt32(wave, 4))
        End Using
    End Sub

    ''' <summary>Job 54: a link saved by the menu maintenance is in the My… menu at the next start.</summary>
    <Fact>
    Public Sub SavedMenuLinkAppearsInTheMyMenu()
        ' An item whose key holds the new one is another item: the new one is still written.
        ExecConfig("INSERT INTO MyWebsItems (MenuLevel,KeyName,MenuText,ToolTipText,HasIcon,IconName,IconSource,Ordinal,InfoField1,InfoField2,Hyperlink) VALUES (1,@p0,@p1,'',0,'','',1,'','',@p2)",
                   "LocalPages", "Local Pages", "file:///tmp/pages.html")
        Using f As New FDynamicMenuMaint
            f.Show()
            Dim all As List(Of TreeNode) = AllNodes(f.tvwMenus.Nodes)
            f.tvwMenus.SelectedNode = all.First(Function(n) n.Text.StartsWith("My Web Sites"))
            Answering("Yes", Function()
                                 f.tsmnuAddMenu.PerformClick()
                                 Return Nothing
                             End Function, InputBoxAnswer("Local Page"))
            f.txtUrlAddress.Text = "file:///tmp/local.html"
            f.cmdSaveChanges.PerformClick()
            ' The reminder to restart is the program's own dialog box.
            CommitMenus(f)
        End Using
        Using main As New FQDMain
            Run(main, "LoadMenus")
            Dim link As ToolStripItem = main.mnuMyWebUrls.DropDownItems("mnu_LocalPage")
            Assert.Equal("file:///tmp/local.html", link.Tag)
        End Using
    End Sub

    ''' <summary>Job 54: a link deleted and committed is in UnattachedMenus once, whatever commits follow.</summary>
    <Fact>
    Public Sub DeletedMenuLinkIsUnattachedOnce()
        ExecConfig("INSERT INTO MyCamsItems (MenuLevel,KeyName,MenuText,ToolTipText,HasIcon,IconName,IconSource,Ordinal,InfoField1,InfoField2,Hyperlink) VALUES (1,@p0,@p1,'',0,'','',1,'','',@p2)",
                   "CamTwo", "Cam Two", "file:///tmp/cam2.html")
        Using f As New FDynamicMenuMaint
            f.Show()
            Application.DoEvents()
            f.tvwMenus.SelectedNode = AllNodes(f.tvwMenus.Nodes).First(Function(n) n.Text = "Cam Two")
            Answering("OK", Function()
                                f.tsbtnDeleteMenu.PerformClick()
                                Return Nothing
                            End Function)
            CommitMenus(f)
            CommitMenus(f)
        End Using
        Assert.Equal(1, MGeneral.Config.ReturnUnattachedItems().Rows.Cast(Of DataRow)().Count(Function(r) CStr(r("KeyName")) = "CamTwo"))
    End Sub

    ''' <summary>
    ''' Job 11: the web items joined to their WebMenuTags rows (a Reunion Island cam, Volcano Watch,
    ''' Arctic, Antipodes Map, Search Earthquake Archives, the user's own My Quake Webs row) open
    ''' their address.
    ''' </summary>
    <Fact>
    Public Sub WebMenuItemsOpenTheirRows()
        ExecConfig("UPDATE WebMenuTags SET MenuURL = @p0, MenuDetail = @p1, Suspended = 0 WHERE MenuIdentifier = 'QU01'", "file:///tmp/my-quakes.html", "My Quakes")
        Dim opened As List(Of String) = Browsed(
            Sub()
                Using main As New FQDMain
                    For Each join As String In {"AddQuakeWebHandlers", "AddVolcanoWebHandlers", "AddVolcanoCamHandlers", "AddClimateWebHandlers", "AddToolWebHandlers"}
                        Run(main, join)
                    Next
                    For Each item As ToolStripItem In {main.WCAFRI101, main.mnuVolcanoWatch, main.mnuArctic, main.TW103, main.mnuSearchArchives, main.mnuMyQuakeWebs.DropDownItems(0)}
                        item.PerformClick()
                    Next
                End Using
            End Sub, 6)
        Assert.Equal({"file:///tmp/my-quakes.html", "http://blog.example/", "http://earth.nullschool.net/#current/wind/surface/level/orthographic=-90.00,90.00,764",
                      "http://earthquake.usgs.gov/earthquakes/search/", "http://www.antipodemap.com/", "https://cam-pages.example/volcano-web-cams/#afriislandscams"}, opened.OrderBy(Function(u) u, StringComparer.Ordinal))
    End Sub

    ''' <summary>
    ''' Job 42: images picked in the image viewer are shown one after the other, and their folder is
    ''' remembered for the next browse.
    ''' </summary>
    <Fact>
    Public Sub ImageViewerShowsThePickedImagesAndKeepsTheirFolder()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "viewer-pics")
        Directory.CreateDirectory(folder)
        Dim pics As New List(Of String)
        For Each name As String In {"a1.png", "a2.png"}
            Using bmp As New Drawing.Bitmap(30, 20)
                bmp.Save(Path.Combine(folder, name), Drawing.Imaging.ImageFormat.Png)
            End Using
            pics.Add(Path.Combine(folder, name))
        Next
        Using f As New FSlideViewer
            f.WebPlotMode = False
            f.Show()
            CType(Field(f, "listImages"), List(Of String)).AddRange(pics)
            Answering("OK", Function() Run(f, "LoadDisplayImages"))
            Assert.Equal("Displaying Image 1 of 2", f.sslblStatus.Text)
            Assert.Equal(folder, MGeneral.Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.filesLastViewerFolderJobs))
            Run(f, "tmrSlide_Tick", f, EventArgs.Empty)
            Assert.Equal("Displaying Image 2 of 2", f.sslblStatus.Text)
        End Using
    End Sub

    ''' <summary>Job 43: a dated series of images is collected from a file:// URL pattern into a folder.</summary>
    <Theory>
    <InlineData(0, 0)>
    <InlineData(12, 8)>
    Public Sub ImageSeriesIsCollectedDayByDay(StartHour As Integer, EndHour As Integer)
        Dim site As String = Path.Combine(Path.GetTempPath(), "series-site")
        Dim target As String = Path.Combine(Path.GetTempPath(), "series-target")
        Directory.CreateDirectory(site)
        If Directory.Exists(target) Then Directory.Delete(target, True)
        Directory.CreateDirectory(target)
        For Each day As String In {"20240301", "20240302", "20240303"}
            File.WriteAllText(Path.Combine(site, "jet_" & day & ".gif"), day)
        Next
        Using f As New ISCollectionForm
            f.Show()
            f.txtURLMask.Text = New Uri(site).AbsoluteUri & "/jet_{date:yyyyMMdd}.gif"
            f.txtTargetFileMask.Text = "js_{date:yyyyMMdd}.gif"
            f.txtTargetFolder.Text = target
            ' Every day is collected whatever the times of day.
            f.dtpStartDate.Value = New Date(2024, 3, 1, StartHour, 0, 0)
            f.dtpEndDate.Value = New Date(2024, 3, 3, EndHour, 0, 0)
            f.cmdStart.PerformClick()
            Assert.Equal("Success!", f.lstMonitor.Items(0))
        End Using
        Assert.Equal("20240302", File.ReadAllText(Path.Combine(target, "js_20240302.gif")))
        Assert.Equal(3, Directory.GetFiles(target).Length)
    End Sub

    ''' <summary>
    ''' Job 62: a new image job made by hand, its lapse time from the calculator, saved, and its test
    ''' download fetching the image from a file:// source into the job's folder.
    ''' </summary>
    <Fact>
    Public Sub ImageJobIsMadeSavedAndTested()
        Dim site As String = Path.Combine(Path.GetTempPath(), "imgjob-site")
        Dim target As String = Path.Combine(Path.GetTempPath(), "imgjob-target")
        Directory.CreateDirectory(site)
        If Directory.Exists(target) Then Directory.Delete(target, True)
        Directory.CreateDirectory(target)
        Using bmp As New Drawing.Bitmap(20, 20)
            bmp.Save(Path.Combine(site, "cam.png"), Drawing.Imaging.ImageFormat.Png)
        End Using
        Using f As New FImgJobMaint
            f.Show()
            Run(f, "Timer1_Tick", f, EventArgs.Empty)
            Answering("OK", Function()
                                f.tsmnuManualImageJob.PerformClick()
                                Return Nothing
                            End Function, InputBoxAnswer("TestCam"))
            f.txtBaseURL.Text = New Uri(site).AbsoluteUri & "/cam.png"
            f.txtOutFolder.Text = target
            f.txtPrefix1.Text = "cam_"
            f.chkBaseIncludes.Checked = True
            Answering("OK", Function()
                                f.cmdCalc.PerformClick()
                                Return Nothing
                            End Function,
                      Sub()
                          For Each calc As Ftcalc In Application.OpenForms.OfType(Of Ftcalc)().ToList()
                              calc.nudHrs.Value = 1
                              calc.nudMinutes.Value = 30
                              calc.cmdOK.PerformClick()
                          Next
                      End Sub)
            Assert.Equal("5400", f.txtLapseTime.Text)
            Answering("OK", Function()
                                f.tsbtnSaveChanges.PerformClick()
                                Return Nothing
                            End Function)
            Assert.Contains("TestCam", MGeneral.Config.GetImageJobsList(True, True))
            f.cmdTestImage.PerformClick()
        End Using
        Assert.Single(Directory.GetFiles(target, "cam_*.png"))
    End Sub

    ''' <summary>Job 62: the job spec shipped in ImageJobSpecsFile.xml is picked, loaded into the form and saved.</summary>
    <Fact>
    Public Sub ImageJobSpecIsLoadedFromTheXmlFileAndSaved()
        Using f As New FImgJobMaint
            f.Show()
            Run(f, "Timer1_Tick", f, EventArgs.Empty)
            ' The runner shadow-copies the program: the shipped file is put beside the copy it runs.
            File.Copy(Path.Combine(Path.GetDirectoryName(New Uri(GetType(FImgJobMaint).Assembly.CodeBase).LocalPath), "ImageJobSpecsFile.xml"),
                      Path.Combine(Path.GetDirectoryName(GetType(FImgJobMaint).Assembly.Location), "ImageJobSpecsFile.xml"), True)
            Answering("OK", Function()
                                f.tsmnuLoadImgJobSpec.PerformClick()
                                Return Nothing
                            End Function,
                      Sub()
                          For Each pick As FGenSelectList In Application.OpenForms.OfType(Of FGenSelectList)().Where(Function(p) p.Visible).ToList()
                              pick.Controls.OfType(Of ListBox)().Single().SelectedIndex = 0
                              Run(pick, "tsbtnOK_Click", pick, EventArgs.Empty)
                          Next
                      End Sub)
            Assert.Equal("http://images.example/webcam/latest.jpg", f.txtBaseURL.Text)
            Answering("OK", Function()
                                f.tsbtnSaveChanges.PerformClick()
                                Return Nothing
                            End Function)
            ' Adding a job while the suspended ExampleCam is selected leaves ExampleCam suspended.
            Answering("OK", Function()
                                f.tsmnuManualImageJob.PerformClick()
                                Return Nothing
                            End Function, InputBoxAnswer("SecondCam"))
            f.tsbtnCancelEdit.PerformClick()
        End Using
        Assert.Contains("ExampleCam", MGeneral.Config.GetImageJobsList(True, True))
        Assert.True(New QVSConfiguration.QVSConfig().ImageSuspended("ExampleCam"))
    End Sub

    ''' <summary>Job 58: Refill The Stations Data reports a fill that failed (here its download).</summary>
    <Fact>
    Public Sub RefillReportsAFailedFill()
        Dim reported As Boolean = False
        ' The download of the station list goes to a proxy on this machine where nothing listens, so it fails at once.
        Dim oldProxy As System.Net.IWebProxy = System.Net.WebRequest.DefaultWebProxy
        System.Net.WebRequest.DefaultWebProxy = New System.Net.WebProxy("http://127.0.0.1:9")
        Try
            Using main As New FQDMain
                Answering("OK", Function() Run(main, "RefillRTStations", main.mnuRefillRTStations, EventArgs.Empty),
                          Sub() reported = reported OrElse Application.OpenForms.Cast(Of Form)().Any(Function(b) b.GetType().Name = "MessageBoxForm"))
            End Using
        Finally
            System.Net.WebRequest.DefaultWebProxy = oldProxy
        End Try
        Assert.True(reported)
    End Sub

    ''' <summary>
    ''' Job 57: Create / Recreate Config DB answered Yes; the next start removes the old ConfigDB.sdf
    ''' and makes a new one as a first start does.
    ''' </summary>
    <Fact>
    Public Sub RecreatedConfigIsMadeAtTheNextStart()
        Assert.True(MGeneral.Config.ExecuteTextQuery("DELETE FROM WebMenuTags"))
        Answering("Yes", Function()
                             MConfigCreate.CreateConfigDatabase()
                             Return Nothing
                         End Function)
        Using main As New FQDMain
            Answering("Yes", Function()
                                 Run(main, "FQDMain_Load", main, EventArgs.Empty)
                                 Return Run(main, "tmrLoad_Tick", main, EventArgs.Empty)
                             End Function)
        End Using
        ListTests.DataDatabases.NewConfig()
        Assert.False(Global.QVSData.My.MySettings.Default.DeleteConfig)
        Assert.NotEmpty(MGeneral.Config.GetQuakeWebMenuTags())
    End Sub

    ''' <summary>Job 53: a parameter picked in the settings tree is changed and saved.</summary>
    <Fact>
    Public Sub ProgramSettingIsChangedAndSaved()
        Using f As New FConfigDB
            f.Show()
            Dim all As List(Of TreeNode) = AllNodes(f.TreeView1.Nodes)
            f.TreeView1.SelectedNode = all.First(Function(n) CStr(n.Tag) = "845")
            f.txtParamValue.Text = "3"
            f.cmdSaveChange.PerformClick()
        End Using
        Assert.Equal("3", MGeneral.Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.userCalcDP).ToString)
    End Sub

    ''' <summary>Job 55: a new area shape is saved and listed the next time the form opens.</summary>
    <Fact>
    Public Sub AreaShapeIsAddedAndListed()
        Using f As New FAreaShapesMaintain
            f.Show()
            Dim add As Action(Of String, String, String) =
                Sub(Name, MinLat, MaxLat)
                    f.tsbtnAdd.PerformClick()
                    f.txtShapeName.Text = Name
                    f.txtMinLat.Text = MinLat
                    f.txtMaxLat.Text = MaxLat
                    f.txtMinLon.Text = "20"
                    f.txtMaxLon.Text = "40"
                    Answering("OK", Function()
                                        f.cmdSaveShape.PerformClick()
                                        Return Nothing
                                    End Function)
                End Sub
            add("Test Box", "-10", "10")
            ' A minimum latitude past the pole is refused, not swapped in as the maximum.
            add("Pole Box", "95", "60")
        End Using
        Using f As New FAreaShapesMaintain
            f.Show()
            Dim box As QVSConfiguration.CfgLists.T4N = f.lstShapes.Items.Cast(Of QVSConfiguration.CfgLists.T4N)().Single(Function(t) t.Text = "TEST BOX")
            Assert.Equal(40D, CDec(box.Value4))
            Assert.DoesNotContain(f.lstShapes.Items.Cast(Of QVSConfiguration.CfgLists.T4N)(), Function(t) t.Text = "POLE BOX")
        End Using
    End Sub

    ''' <summary>Job 61: a data service job is unlocked, edited and saved; the form shows the saved value again.</summary>
    <Fact>
    Public Sub DataJobIsEditedAndSaved()
        Using f As New FDataJobMaint
            f.Show()
            Run(f, "Timer1_Tick", f, EventArgs.Empty)
            f.lstJobs.SelectedItem = "EMSC"
            Answering("Yes", Function()
                                 f.cmdUnlock.PerformClick()
                                 Return Nothing
                             End Function)
            f.nudJobTicks.Value = 7
            f.tsbtnSaveChanges.PerformClick()
        End Using
        Using f As New FDataJobMaint
            f.Show()
            Run(f, "Timer1_Tick", f, EventArgs.Empty)
            f.lstJobs.SelectedItem = "EMSC"
            Assert.Equal(7D, f.nudJobTicks.Value)
        End Using
    End Sub

    ''' <summary>
    ''' Job 61: a job added from its .qvsdf file (the EMSC job's settings under another tag) is stored
    ''' as the seeded EMSC job: the application data folder goes before its output folder alone.
    ''' </summary>
    <Fact>
    Public Sub DataJobIsAddedFromItsFile()
        Dim qvsdf As String = Path.Combine(Path.GetTempPath(), "emsccopy.qvsdf")
        Dim lines As New List(Of String) From {"EMSCCOPY", "0", "http://www.emsc-csem.org/Earthquake/index.php?filter=yes&start_date=|1|&end_date=|2|&min_intens=0&max_intens=8&export=kml", "1", "yyyy-MM-dd", "export_EMSC.kml",
                                               "~~", "~~", "~~", "~~", "~~", "1", "0", "\QVS Data Folder\Import", "1", "~~", "<Placemark>", "![CDATA[ "}
        lines.AddRange(Enumerable.Repeat("~~", 8))
        lines.AddRange({"</Folder>", "~~", "0", "0", "0", "0"})
        File.WriteAllLines(qvsdf, lines)
        Dim chosen As Boolean = False
        Using f As New FDataJobMaint
            f.Show()
            ' The file is chosen in the open dialog (Mono's own form: a file name box and an Open button).
            Answering("OK", Function()
                                f.tsbtnAdd.PerformClick()
                                Return Nothing
                            End Function,
                      Sub()
                          Dim dlg As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(d) d.GetType().Name = "DialogForm")
                          If dlg Is Nothing OrElse chosen Then Return
                          chosen = True
                          Dim all As Func(Of Control, IEnumerable(Of Control)) = Nothing
                          all = Function(c) c.Controls.Cast(Of Control)().SelectMany(Function(k) {k}.Concat(all(k)))
                          all(dlg).OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = qvsdf
                          dlg.BeginInvoke(New MethodInvoker(AddressOf all(dlg).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Open").PerformClick))
                      End Sub)
        End Using
        For Each param In {QVSConfiguration.EnumSets.DataJobParams.djpOutputFolder, QVSConfiguration.EnumSets.DataJobParams.djpSeekTerminator, QVSConfiguration.EnumSets.DataJobParams.djpStoreUnzipAs}
            Assert.Equal(MGeneral.Config.DataJobsParameter("EMSC", param), MGeneral.Config.DataJobsParameter("EMSCCOPY", param))
        Next
    End Sub

    ''' <summary>Shows the Map Maker, reads the CSV file and maps each given column of its first row with its context menu item.</summary>
    Private Shared Sub ReadAndMap(f As FGMapper, Csv As String, ParamArray Maps() As Tuple(Of Integer, ToolStripMenuItem))
        f.Show()
        Application.DoEvents()
        f.lblImportFile.Text = Csv
        f.optCSV.Checked = True
        f.cmdReadData.PerformClick()
        For Each map In Maps
            f.dgvInputRows.ClearSelection()
            f.dgvInputRows.Rows(0).Cells(map.Item1).Selected = True
            map.Item2.PerformClick()
            Threading.Thread.Sleep(200)
        Next
    End Sub

    ''' <summary>
    ''' Job 41: a small CSV file of quakes is read by the Map Maker, its columns mapped, and a KML
    ''' document for Google Earth is written with a placemark per quake.
    ''' </summary>
    <Theory>
    <InlineData(False, "<Only one folder>")>
    <InlineData(True, "<Only one folder>")>
    <InlineData(False, "{MAGBAND}")>
    Public Sub MapMakerWritesAKmlFileFromACsvFile(FillMissingPlaces As Boolean, Folders As String)
        Dim folder As String = Path.Combine(Path.GetTempPath(), "mapmaker")
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Directory.CreateDirectory(folder)
        Dim csv As String = Path.Combine(folder, "quakes.csv")
        Dim kml As String = Path.Combine(folder, "quakes.kml")
        File.WriteAllLines(csv, {"DateTime,Latitude,Longitude,Magnitude,MagType,Place",
                                 "2024-03-01T10:11:12Z,-41.3,174.8,5.1,mb,Wellington",
                                 "2024-03-02T01:02:03Z,35.7,139.7,6.2,Mw,Tokyo & Yokohama",
                                 "2024-03-03T04:05:06Z,38.3,142.4,0.8,ml,"})
        Using f As New FGMapper
            ReadAndMap(f, csv, Tuple.Create(0, f.cmnuDateTime), Tuple.Create(1, f.cmnuLatitude), Tuple.Create(2, f.cmnuLongitude), Tuple.Create(3, f.cmnuM1Magnitude), Tuple.Create(4, f.cmnuM1Type), Tuple.Create(5, f.cmnuLocation))
            f.optGEOutput.Checked = True
            f.optKML.Checked = True
            f.txtDescText.Text = "Location: {PLACE}"
            ' Filling missing places keeps the records that already have one.
            f.optFillMissing.Checked = FillMissingPlaces
            ' A magnitude below 1 goes into the M1 folder.
            f.cboFolderInstances.SelectedItem = Folders
            f.lblOutputFolder.Text = folder
            f.txtOutFile.Text = "quakes"
            ' The map is made on another thread, which tells its result in a message box.
            Answering("OK", Function()
                                f.cmdCreateFile.PerformClick()
                                Dim waited As Integer = 0
                                Do Until (File.Exists(kml) AndAlso Not OpenFormsNow().Any(Function(b) b.GetType().Name = "MessageBoxForm")) OrElse waited > 20000
                                    Application.DoEvents()
                                    Threading.Thread.Sleep(100)
                                    waited += 100
                                Loop
                                Return Nothing
                            End Function,
                      Sub()
                          ' The first map asks for the private and public side of the folder that holds maps.
                          InputBoxAnswer(folder)()
                          For Each show As FShowMMData In Application.OpenForms.OfType(Of FShowMMData)().ToList()
                              show.cmdContinue.PerformClick()
                          Next
                      End Sub)
        End Using
        Dim text As String = File.ReadAllText(kml)
        Assert.Equal(3, System.Text.RegularExpressions.Regex.Matches(text, "<Placemark").Count)
        Assert.Contains("174.8", text)
        ' The KML reads as XML, the folder of magnitudes below 2 ("Mag < 1.99") too, and a place keeps its ampersand.
        Assert.Contains("Location: Tokyo & Yokohama", Xml.Linq.XDocument.Load(kml).Root.Value)
    End Sub

    ''' <summary>Job 41: a row whose first cells are empty reaches the map with its values in their own columns.</summary>
    <Fact>
    Public Sub MapMakerKeepsTheColumnsOfARowWithEmptyFirstCells()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "mapmaker-gaps")
        Directory.CreateDirectory(folder)
        Dim csv As String = Path.Combine(folder, "quakes.csv")
        File.WriteAllLines(csv, {"Ref,Place,Latitude,Longitude,Magnitude", ",,-41.3,174.8,5.1", "r2,Tokyo,35.7,139.7,6.2"})
        Using f As New FGMapper
            ReadAndMap(f, csv, Tuple.Create(2, f.cmnuLatitude), Tuple.Create(3, f.cmnuLongitude), Tuple.Create(4, f.cmnuM1Magnitude))
            f.lblOutputFolder.Text = folder
            f.txtOutFile.Text = "quakes"
            Assert.True(CBool(Answering("OK", Function() Run(f, "BuildOutput"), InputBoxAnswer(folder))))
        End Using
        Assert.Equal({",,-41.3,174.8,5.1", "r2,Tokyo,35.7,139.7,6.2"}, MMapper.MMDataList)
    End Sub

    ''' <summary>Job 41's date folders: the dates are sorted with dsDateSorter, which keeps a quake of 1600 too.</summary>
    <Fact>
    Public Sub MapMakerDateFoldersKeepAnEarlyDate()
        Dim dates As New dsDateSorter
        dates.AddUnique("2024-03-01", DateTimeKind.Utc)
        dates.AddUnique("1600-02-19", DateTimeKind.Utc)
        Assert.Equal({"1600-02-19", "2024-03-01"}, dates.ReturnSortedDates(DSDateFormatEnum.dfDashDateAsian))
    End Sub

    ''' <summary>Job 41: a map scheme saved (Save As Scheme) is read back by its name, and a changed output style is kept.</summary>
    <Fact>
    Public Sub MapSchemeIsSavedAndReadBack()
        Dim scheme As New QVSConfiguration.MapSchemeData With {.SchemeName = "QUAKES", .FrameWidth = 640, .MapOutputStyle = QVSConfiguration.EnumSets.MMOutStyle.mmoWordpress}
        Assert.True(MGeneral.Config.SetMapSchemeData(scheme))
        Assert.Equal(640, MGeneral.Config.GetMapSchemeData("QUAKES").FrameWidth)
        scheme.MapOutputStyle = QVSConfiguration.EnumSets.MMOutStyle.mmoGEarth
        Assert.True(MGeneral.Config.SetMapSchemeData(scheme))
        Assert.Equal(QVSConfiguration.EnumSets.MMOutStyle.mmoGEarth, MGeneral.Config.GetMapSchemeData("QUAKES").MapOutputStyle)
    End Sub

    ''' <summary>Job 41: an icon whose file name holds an apostrophe is added to the icon pool and read back.</summary>
    <Fact>
    Public Sub IconWithAnApostropheIsAddedToThePool()
        With MGeneral.Config.IconData
            .ClearClassData()
            .IconName = "O'Hare"
            .LocalIconFile = "$AppDir\O'Hare.png"
            .IconFileOnWeb = "$WebDir/O'Hare.png"
        End With
        MGeneral.Config.SetIconData()
        Assert.Contains("O'Hare", MGeneral.Config.GetAvailableIcons())
    End Sub

    ''' <summary>Job 49: "lat,lon,description" becomes a Google Maps link on the clipboard.</summary>
    <Fact>
    Public Sub GoogleMapsLinkIsCopiedForAPoint()
        Using main As New FQDMain
            Answering("OK", Function() Run(main, "GoogleMapsFreeCode", main.mnuGM4LatLon, EventArgs.Empty), InputBoxAnswer("-41.3,174.8,Wellington city"))
        End Using
        Assert.Equal("http://maps.google.com/maps?q=-41.3+174.8(Wellington+city+)&ll=-41.3,174.8&spn=2,2&f=d&t=h&hl=e", Clipboard.GetText())
    End Sub

    ''' <summary>Job 58: Run Config Patch runs the patches again and reports each one in the text viewer.</summary>
    <Fact>
    Public Sub ConfigPatchRunIsReported()
        Dim report As String = ""
        Using main As New FQDMain
            Answering("OK", Function() Run(main, "RunConfigurationPatch", main.mnuRunConfigPatch, EventArgs.Empty),
                      Sub()
                          For Each viewer As FTextViewer In Application.OpenForms.OfType(Of FTextViewer)().ToList()
                              report = viewer.txtView.Text
                              viewer.cmdClose.PerformClick()
                          Next
                      End Sub)
        End Using
        Assert.Contains("Patch 042: The SpecialPlots table exists.", report)
        Assert.Contains("++End Of Patches++", report)
    End Sub

    ''' <summary>
    ''' Job 48: the arrival-times form lists the real-time stations (kept in ConfigDB.sdf) to pick from;
    ''' the TauP program itself is not here, which the form reports first.
    ''' </summary>
    <Fact>
    Public Sub ArrivalTimesFormListsTheStations()
        Assert.True(MGeneral.Config.ExecuteTextQuery("INSERT INTO tbl_realtimeStations (network,station,location,latitude,longitude,elevation) VALUES ('IU','ANMO','Albuquerque',34.9,-106.5,1800)"))
        Using f As New FTauP
            Answering("OK", Function()
                                f.Show()
                                Return Nothing
                            End Function)
            Assert.True(f.cboNetStation.Enabled)
            Assert.Equal(34.9D, CDec(CType(f.cboNetStation.DataSource, DataTable).Rows.Cast(Of DataRow)().Single()("latitude")))
        End Using
    End Sub

    ''' <summary>Job 41: Create the File before any file is read warns and stops there: no settings preview, no map.</summary>
    <Fact>
    Public Sub MapMakerMakesNoMapBeforeAFileIsRead()
        Dim previewed As Boolean = False
        Using f As New FGMapper
            f.Show()
            Application.DoEvents()
            Answering("OK", Function()
                                f.cmdCreateFile.PerformClick()
                                Return Nothing
                            End Function,
                      Sub()
                          For Each show As FShowMMData In Application.OpenForms.OfType(Of FShowMMData)().ToList()
                              previewed = True
                              show.cmdStop.PerformClick()
                          Next
                      End Sub)
        End Using
        Assert.False(previewed)
    End Sub

    ''' <summary>
    ''' Job 68: a data window whose quake list can't be found (here it has no dock panel) flies no
    ''' group: the user is asked to click the listing and try again.
    ''' </summary>
    <Fact>
    Public Sub FlyingAGroupWithoutTheQuakeListAsksForTheListing()
        Dim asked As Boolean = False
        Using main As New FQDMain, child As New Form With {.Tag = "DATA"}
            main.Show()
            main.tmrLoad.Enabled = False
            child.MdiParent = main
            child.Show()
            Answering("OK", Function() Run(main, "FlyToQuakeGroup", main, EventArgs.Empty, False),
                      Sub() asked = asked OrElse Application.OpenForms.Cast(Of Form)().Any(Function(b) b.GetType().Name = "MessageBoxForm"))
        End Using
        Assert.True(asked)
    End Sub

End Class
