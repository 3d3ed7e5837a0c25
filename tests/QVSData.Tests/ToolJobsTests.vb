Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports QVSData

''' <summary>
''' The Tools menu's jobs and the configuration jobs (JOBS.md §4 D and E), each run through its own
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
            GetType(MGeneral).GetField("classConfig", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, New QVSConfiguration.QVSConfig)
        End Sub
    End Class

    Private ReadOnly cfg As FullConfig

    Public Sub New(Fixture As FullConfig)
        cfg = Fixture
    End Sub

    ''' <summary>Calls a private method.</summary>
    Private Shared Function Run(Target As Object, Name As String, ParamArray Args() As Object) As Object
        Return Target.GetType().GetMethod(Name, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, Args.Select(Function(a) a.GetType()).ToArray(), Nothing).Invoke(Target, Args)
    End Function

    ''' <summary>Runs Act while a timer presses the Reply button of each message box shown (or closes it).</summary>
    Private Shared Function Answering(Reply As String, Act As Func(Of Object), Optional Other As Action = Nothing) As Object
        Dim answer As New Timer With {.Interval = 100}
        AddHandler answer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(b) b.GetType().Name = "MessageBoxForm").ToList()
                    Dim press As Button = box.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = Reply)
                    If press Is Nothing Then box.Close() Else press.PerformClick()
                Next
                If Other IsNot Nothing Then Other()
            End Sub
        answer.Start()
        Try
            Return Act()
        Finally
            answer.Dispose()
        End Try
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
        End Using
    End Sub

    ''' <summary>Job 54: a link saved by the menu maintenance is in the My… menu at the next start.</summary>
    <Fact>
    Public Sub SavedMenuLinkAppearsInTheMyMenu()
        Assert.True(MGeneral.Config.ExecuteTextQuery("INSERT INTO MyWebsItems (MenuLevel,KeyName,MenuText,Hyperlink) VALUES (1,'LocalPage','Local Page','file:///tmp/local.html')"))
        Using main As New FQDMain
            Run(main, "LoadMenus")
            Dim link As ToolStripItem = main.mnuMyWebUrls.DropDownItems("mnu_LocalPage")
            Assert.Equal("file:///tmp/local.html", link.Tag)
        End Using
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
            CType(GetType(FSlideViewer).GetField("listImages", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), List(Of String)).AddRange(pics)
            Answering("OK", Function() Run(f, "LoadDisplayImages"))
            Assert.Equal("Displaying Image 1 of 2", f.sslblStatus.Text)
            Assert.Equal(folder, MGeneral.Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.filesLastViewerFolderJobs))
            Run(f, "tmrSlide_Tick", f, EventArgs.Empty)
            Assert.Equal("Displaying Image 2 of 2", f.sslblStatus.Text)
        End Using
    End Sub

End Class
