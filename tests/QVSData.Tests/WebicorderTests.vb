Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports QVSData

''' <summary>
''' Job 6, the webicorder viewer (QVSData FWebicorderViewer), driven through its own buttons and menus.
''' The IRIS webicorder prefix (parameter 4010) points at a local folder through a file:// address.
''' </summary>
<Collection("QVS databases")>
Public Class WebicorderTests
    Implements IClassFixture(Of WebicorderTests.PlotSite)

    ''' <summary>
    ''' The databases of ConfigTests, plus parameter 4010 leading to a folder with one webicorder plot
    ''' the slide show's parameters as MConfigCreate seeds them, the station monitor's address, two
    ''' favourites in list 1 and station B206. A stand-in xdg-open first on PATH logs what the
    ''' program hands to the browser into Launched.
    ''' </summary>
    Public Class PlotSite
        Public ReadOnly Site As String = Path.Combine(Path.GetTempPath(), "webi-site")
        Public ReadOnly Prefix As String
        Public ReadOnly Launched As String = Path.Combine(Path.GetTempPath(), "webi-bin", "launched.txt")

        Public Sub New()
            Directory.CreateDirectory(Site)
            Dim bin As String = Path.GetDirectoryName(Launched)
            Directory.CreateDirectory(bin)
            File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$@"" >> '" & Launched & "'" & vbLf)
            Diagnostics.Process.Start("chmod", "+x """ & Path.Combine(bin, "xdg-open") & """").WaitForExit()
            Environment.SetEnvironmentVariable("PATH", bin & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
            Prefix = New Uri(Site).AbsoluteUri & "/plot_f"
            Using bmp As New Drawing.Bitmap(40, 30)
                bmp.Save(Path.Combine(Site, "plot_fB206.PB..EHZ.2024.065_h800_w600.png"), Drawing.Imaging.ImageFormat.Png)
            End Using
            Dim db As New ConfigTests.Databases()
            For Each row As String In {"4010,5,'IRISWebiPrefix',@p0,'','',0", "530,3,'LoopShows','0','0','1',1", "540,3,'ResetToZero','1','0','1',1",
                                       "550,3,'ResizeToPic','1','0','1',1", "560,2,'TimerInterval','0.5','0.1','60',1", "4026,5,'IRISStationMonitorsBase','http://monitor.example','','',0"}
                db.ExecWith("ConfigDB.sdf", ConfigTests.Databases.Parameter & row & ",'')", Prefix)
            Next
            db.Exec("ConfigDB.sdf",
                    "CREATE TABLE PlotStore(PlotList int NOT NULL, PlotName nvarchar(50) NOT NULL, PlotDetails nvarchar(50) NOT NULL, CONSTRAINT PK_PlotStore PRIMARY KEY (PlotName))",
                    "INSERT INTO PlotStore (PlotList, PlotName, PlotDetails) VALUES (1,'B206.PB..EHZ','Yellowstone - Canyon')",
                    "INSERT INTO PlotStore (PlotList, PlotName, PlotDetails) VALUES (1,'B207.PB..EHZ','Yellowstone - Madison')",
                    "CREATE TABLE tbl_realtimeStations(network, station, location, latitude, longitude, elevation, parsed, amended)",
                    "INSERT INTO tbl_realtimeStations VALUES ('PB','B206','Canyon',44.72,-110.51,2339,1,0)")
            ' MGeneral's configuration object keeps its connection open: made afresh on these databases.
            ListTests.DataDatabases.NewConfig()
        End Sub
    End Class

    Private ReadOnly site As PlotSite

    Public Sub New(Fixture As PlotSite)
        site = Fixture
    End Sub

    ''' <summary>
    ''' Shows plot B206.PB..EHZ of 5 March 2024 (day 065) as the user asks for it: station, network
    ''' and channel typed in, View Plot clicked.
    ''' </summary>
    Private Shared Function ViewPlot() As FWebicorderViewer
        Dim viewer As New FWebicorderViewer
        viewer.dtpDate.Value = New Date(2024, 3, 5)
        viewer.txtStation.Text = "B206"
        viewer.txtNetwork.Text = "PB"
        viewer.txtChannel.Text = "EHZ"
        CType(GetType(FWebicorderViewer).GetProperty("tsbtnViewPlot", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(viewer), ToolStripButton).PerformClick()
        Return viewer
    End Function

    <Fact>
    Public Sub APlotCodeGivesTheWebicorderFileOfItsStation()
        Assert.Empty(ListTests.RunAnswering(Sub()
                                                Using viewer As FWebicorderViewer = ViewPlot()
                                                    Assert.Equal(site.Prefix & "B206.PB..EHZ.2024.065_h800_w600.png", ToolJobsTests.Field(viewer, "m_strCurrentWebFile"))
                                                    Assert.Equal("B206.PB..EHZ.2024.065_h800_w600", viewer.picTrace.Tag)
                                                    Assert.Equal(New Drawing.Size(40, 30), viewer.picTrace.Size)
                                                End Using
                                            End Sub, Sub(dlg) dlg.Close()))
    End Sub

    <Fact>
    Public Sub TheLinkStylesGiveTheClipboardTextForThePlot()
        Dim url As String = site.Prefix & "B206.PB..EHZ.2024.065_h800_w600.png"
        ListTests.RunAnswering(Sub()
                                   Using viewer As FWebicorderViewer = ViewPlot()
                                       viewer.tsmnuLinkOnly.PerformClick()
                                       Assert.Equal(url, Clipboard.GetText())
                                       viewer.tsmnuBBStyle.PerformClick()
                                       Assert.Equal("[url=" & url & "]B206.PB..EHZ.2024.065_h800_w600[/url]", Clipboard.GetText())
                                       viewer.tsmnuWebStyle.PerformClick()
                                       Assert.Equal("<a href=""" & url & """>B206.PB..EHZ.2024.065_h800_w600</a>", Clipboard.GetText())
                                   End Using
                               End Sub, Sub(dlg) dlg.Close())
    End Sub

    ''' <summary>
    ''' Save Plot writes the plot on show into the main folder and, asked for, its thumbnail there at
    ''' the thumbnail percentage (25% of 40 x 30 is 10 x 8, rounded). The folder is written with
    ''' Windows separators, as the plots setting names it.
    ''' </summary>
    <Fact>
    Public Sub SavePlotWritesThePlotAndItsThumbnailIntoTheMainFolder()
        Dim saved As String = Path.Combine(Path.GetTempPath(), "webi-saved")
        If Directory.Exists(saved) Then Directory.Delete(saved, True)
        Assert.Empty(ListTests.RunAnswering(Sub()
                                                Using viewer As FWebicorderViewer = ViewPlot()
                                                    viewer.cmdMainFolder.Tag = saved & "\plots"
                                                    viewer.chkCreateThumb.Checked = True
                                                    viewer.chkUseMainFolder.Checked = True
                                                    viewer.nudThumSize.Value = 25
                                                    viewer.tsbtnSavePlot.PerformClick()
                                                End Using
                                            End Sub, Sub(dlg) dlg.Close()))
        Using plot As Drawing.Image = Drawing.Image.FromFile(Path.Combine(saved, "plots", "B206.PB..EHZ.2024.065_h800_w600.png")),
              thumb As Drawing.Image = Drawing.Image.FromFile(Path.Combine(saved, "plots", "B206.PB..EHZ.2024.065_h800_w600_thumb.png"))
            Assert.Equal(New Drawing.Size(40, 30), plot.Size)
            Assert.Equal(New Drawing.Size(10, 8), thumb.Size)
        End Using
    End Sub

    ''' <summary>
    ''' The form's load fills list 1 from PlotStore (the prompts for the CERI, BGS and BBNet station
    ''' files are closed unanswered); the list's Display Plot menu shows today's plot of the favourite.
    ''' Double-clicked with nothing selected, list 1 and the free list show nothing.
    ''' </summary>
    <Fact>
    Public Sub AFavouriteOfTheListIsShownByTheListMenu()
        ListTests.RunAnswering(Sub()
                                   Using viewer As New FWebicorderViewer
                                       viewer.Show()
                                       Dim plot As String = "B206.PB..EHZ." & Date.UtcNow.Year & "." & Date.UtcNow.DayOfYear.ToString("000") & "_h" & viewer.nudHeight.Value & "_w" & viewer.nudWidth.Value
                                       Using bmp As New Drawing.Bitmap(40, 30)
                                           bmp.Save(Path.Combine(site.Site, "plot_f" & plot & ".png"), Drawing.Imaging.ImageFormat.Png)
                                       End Using
                                       ToolJobsTests.Run(viewer, "FavouritesDoubleClick", viewer.lstFavs01, EventArgs.Empty)
                                       ToolJobsTests.Run(viewer, "FreeListClick", viewer.lstFreeList, EventArgs.Empty)
                                       Assert.Null(viewer.picTrace.Tag)
                                       viewer.lstFavs01.SelectedIndex = 0
                                       viewer.cmsmnuDisplayListPlot.PerformClick()
                                       Assert.Equal(plot, viewer.picTrace.Tag)
                                   End Using
                               End Sub, Sub(dlg) dlg.Close())
    End Sub

    ''' <summary>
    ''' Slide Show Of Stored: the two plots picked in the file dialog go to the slide viewer.
    ''' </summary>
    <Fact>
    Public Sub StoredPlotsPickedAreListedForTheSlideShow()
        Dim stored As String = Path.Combine(Path.GetTempPath(), "webi-stored")
        Dim picked As New List(Of String) From {Path.Combine(stored, "b.png"), Path.Combine(stored, "a.png")}
        Directory.CreateDirectory(stored)
        For Each plot As String In picked
            Using bmp As New Drawing.Bitmap(20, 10)
                bmp.Save(plot, Drawing.Imaging.ImageFormat.Png)
            End Using
        Next
        Dim pick As New Timer With {.Interval = 500}
        AddHandler pick.Tick, Sub()
                                  For Each dialog As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso f.Text = "Open").ToList()
                                      pick.Stop()
                                      dialog.Controls.OfType(Of ComboBox).Last(Function(c) c.GetType() Is GetType(ComboBox)).Text = """" & String.Join(""" """, picked) & """"
                                      dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                                  Next
                              End Sub
        pick.Start()
        Using viewer As New FWebicorderViewer
            viewer.tsmnuStoredSlideShow.PerformClick()
        End Using
        Dim slides As Form = QVSData.My.MyProject.Forms.FQDMain.MdiChildren.Single(Function(f) TypeOf f Is FSlideViewer)
        Assert.Equal(picked.OrderBy(Function(f) f), CType(ToolJobsTests.Field(slides, "listImages"), List(Of String)))
        slides.Close()
    End Sub

    ''' <summary>The lines the stand-in xdg-open logged, once Count have come (it runs apart).</summary>
    Private Function Launches(Count As Integer) As String()
        For wait As Integer = 1 To 50
            If File.Exists(site.Launched) AndAlso File.ReadAllLines(site.Launched).Length >= Count Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return File.ReadAllLines(site.Launched)
    End Function

    ''' <summary>
    ''' Web Launch and a left click on IRIS Stn Monitor hand their addresses to the browser; the
    ''' monitor's address ends in the network and station in the boxes.
    ''' </summary>
    <Fact>
    Public Sub WebLaunchAndTheStationMonitorHandTheirAddressesToTheBrowser()
        File.Delete(site.Launched)
        ListTests.RunAnswering(Sub()
                                   Using viewer As FWebicorderViewer = ViewPlot()
                                       viewer.tsmnuWebLaunch.PerformClick()
                                       ToolJobsTests.Run(viewer, "IrisStationMonitorMouseDown", viewer.tsbtnIRISMonitor, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                                   End Using
                               End Sub, Sub(dlg) dlg.Close())
        Dim opened As String() = Launches(2)
        Assert.Contains(site.Prefix & "B206.PB..EHZ.2024.065_h800_w600.png", opened)
        Assert.Contains("http://monitor.example/PB/B206", opened)
    End Sub

    ''' <summary>The list's Display the IRIS Station Monitor hands the favourite's monitor address to the browser.</summary>
    <Fact>
    Public Sub TheListMenuShowsTheStationMonitorOfAFavourite()
        File.Delete(site.Launched)
        ListTests.RunAnswering(Sub()
                                   Using viewer As New FWebicorderViewer
                                       viewer.Show()
                                       viewer.lstFavs01.SelectedIndex = 0
                                       viewer.cmsmnuListDisplayIMonitor.PerformClick()
                                   End Using
                               End Sub, Sub(dlg) dlg.Close())
        Assert.Equal({"http://monitor.example/PB/B206"}, Launches(1))
    End Sub

    ''' <summary>View in Google Earth writes the station's .kml as XML 1.0 and opens it.</summary>
    <Fact>
    Public Sub ViewInGoogleEarthWritesTheStationKmlAndOpensIt()
        File.Delete(site.Launched)
        Dim kml As String = Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "StnPB-B206.kml")
        Using viewer As New FWebicorderViewer
            viewer.txtStation.Text = "B206"
            viewer.txtNetwork.Text = "PB"
            ToolJobsTests.Run(viewer, "cmdFly_Click", viewer.cmdFly, EventArgs.Empty)
        End Using
        Assert.StartsWith("<?xml version=""1.0"" encoding=""UTF-8""?>", File.ReadAllText(kml))
        Assert.Equal({kml}, Launches(1))
    End Sub

    ''' <summary>
    ''' Get 'N View Slides (then Side By Side) From Favs, two favourites picked and Process Selection
    ''' clicked: today's plots of both go to the slide viewer and to the side-by-side viewer.
    ''' </summary>
    <Fact>
    Public Sub ProcessSelectionShowsThePickedFavouritesAsSlidesAndSideBySide()
        ListTests.RunAnswering(Sub()
                                   Using viewer As New FWebicorderViewer
                                       viewer.Show()
                                       For Each station As String In {"B206", "B207"}
                                           Using bmp As New Drawing.Bitmap(40, 30)
                                               bmp.Save(Path.Combine(site.Site, "plot_f" & station & ".PB..EHZ." & Date.UtcNow.Year & "." & Date.UtcNow.DayOfYear.ToString("000") & "_h" & viewer.nudHeight.Value & "_w" & viewer.nudWidth.Value & ".png"), Drawing.Imaging.ImageFormat.Png)
                                           End Using
                                       Next
                                       For Each menu As ToolStripMenuItem In {viewer.tsmnuGetFavNViewSlides, viewer.tsmnuGetFavNViewSBS}
                                           menu.PerformClick()
                                           viewer.lstFavs01.SetSelected(0, True)
                                           viewer.lstFavs01.SetSelected(1, True)
                                           viewer.cmdProcessSelections.PerformClick()
                                       Next
                                   End Using
                               End Sub, Sub(dlg) dlg.Close())
        For Each viewerType As Type In {GetType(FSlideViewer), GetType(FSBSViewer)}
            Dim shown As Form = QVSData.My.MyProject.Forms.FQDMain.MdiChildren.Single(Function(f) f.GetType() Is viewerType)
            Assert.Equal({"B206", "B207"}, CType(ToolJobsTests.Field(shown, "listImages"), List(Of String)).Select(Function(f) Path.GetFileName(f).Substring(0, 4)))
            shown.Close()
        Next
    End Sub

    ''' <summary>
    ''' Refilling the stations from the local files (as Refresh The Stations Data does) fails when the
    ''' channel file can't be read, and the stations stay as they were.
    ''' </summary>
    <Fact>
    Public Sub ALocalStationsRefillWithoutItsChannelFileFailsAndKeepsTheStations()
        Dim import As String = Path.Combine(New QVSEventsHandler.CommonApplicationData().ApplicationFolderPath, "QVS Data Folder", "Import")
        Directory.CreateDirectory(import)
        File.WriteAllText(Path.Combine(import, "realtimeStations.txt"), "INSERT INTO tbl_realtimeStations (network,station,location,latitude,longitude,elevation) VALUES ('IU','ANMO','Albuquerque',34.9,-106.5,1850)" & vbLf)
        File.Delete(Path.Combine(import, "realtimeChannels.txt"))
        Dim filled As Boolean
        Using cn As New Data.SqlServerCe.SqlCeConnection("Data Source=" & Path.Combine(import, "..", "..", "ConfigDB.sdf") & ";Password='';")
            ListTests.RunAnswering(Sub() filled = MGeneral.FillRealtimeStations(cn, True, True), Sub(dlg) dlg.Close())
        End Using
        Assert.False(filled)
        Assert.Equal({"PB"}, MGeneral.Config.ReturnRTNetworkList())
    End Sub

    ''' <summary>
    ''' Start Slide Show steps from the first stored plot to the second when the plots' paths carry
    ''' Windows separators, as the plots folder setting writes them.
    ''' </summary>
    <Fact>
    Public Sub TheSlideShowStepsThroughPlotsWhosePathsHaveWindowsSeparators()
        Dim stored As String = Path.Combine(Path.GetTempPath(), "webi-show")
        Directory.CreateDirectory(stored)
        For Each plot As String In {"a.png", "b.png", "c.png"}
            Using bmp As New Drawing.Bitmap(20, 10)
                bmp.Save(Path.Combine(stored, plot), Drawing.Imaging.ImageFormat.Png)
            End Using
        Next
        Using f As New FSlideViewer
            f.SetImages = New List(Of String) From {stored & "\a.png", stored & "\b.png", stored & "\c.png"}
            f.Show()
            ToolJobsTests.Answering("OK", Function() ToolJobsTests.Run(f, "LoadDisplayImages"))
            f.tsbtnStartShow.PerformClick()
            Assert.Equal("Displaying Image 2 of 3", f.sslblStatus.Text)
        End Using
    End Sub

    ''' <summary>
    ''' The slide viewer's Options, accepted with looping ticked, save the choice and leave the
    ''' viewer usable again (a dialog ended by Hide left it disabled under Mono).
    ''' </summary>
    <Fact>
    Public Sub SlideOptionsAcceptedAreSavedAndTheViewerIsUsableAgain()
        Using f As New FSlideViewer
            f.Show()
            ListTests.RunAnswering(Sub() f.tsbtnViewerOptions.PerformClick(),
                                   Sub(dlg)
                                       CType(dlg, FSlideOptions).chkLoop.Checked = True
                                       CType(dlg, FSlideOptions).cmdOK.PerformClick()
                                   End Sub)
            Assert.True(f.Enabled)
            Assert.True(CBool(MGeneral.Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.slideLoopShows)))
        End Using
    End Sub

End Class
