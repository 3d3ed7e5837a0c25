Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports System.Data.SqlServerCe
Imports QVSConfiguration
Imports QVSData

''' <summary>
''' The tables jobs use that older databases lack: tbl_AIDProblemPairs and
''' tbl_PermNet in QDCData.sdf, UnattachedMenus and SpecialPlots in ConfigDB.sdf: made by
''' FCompactCreate in a new data database, added to an older one by its "Add additional tables that
''' are missing", and added to an older ConfigDB.sdf (as ConfigTests.Databases makes it) by the
''' config patches.
''' </summary>
<Collection("QVS databases")>
Public Class TablesTests
    Implements IClassFixture(Of ConfigTests.Databases)

    Private ReadOnly db As ConfigTests.Databases

    Public Sub New(Fixture As ConfigTests.Databases)
        db = Fixture
    End Sub

    ''' <summary>Commits Menu Maintenance with item etna (Etna, http://etna.example/) of MySIAItems, as Setup leaves it.</summary>
    Private Shared Sub CommitEtna(Setup As Action(Of CDynamicMenu))
        Using f As New FDynamicMenuMaint
            Dim menus As CDynamicMenus = CType(ToolJobsTests.Field(f, "classDM"), CDynamicMenus)
            menus.Add("MySIAItems")
            menus("MySIAItems").NextLevel.Add("etna")
            menus("MySIAItems").NextLevel("etna").MenuText = "Etna"
            menus("MySIAItems").NextLevel("etna").MenuURL = "http://etna.example/"
            Setup(menus("MySIAItems").NextLevel("etna"))
            ToolJobsTests.Run(f, "EnumerateSubMenu", menus("MySIAItems"), "MySIAItems", "", "MySIAItems", 1)
        End Using
    End Sub

    <Fact>
    Public Sub DuplicatePairsFoundByDeDuplicateAreReadByTheResolver()
        ' A new QDCData.sdf, made by FCompactCreate without the Centennial fill.
        Using f As New FCompactCreate
            Assert.True(CBool(ToolJobsTests.Answering("No", Function() ToolJobsTests.Run(f, "CreateCompactDatabase"))))
        End Using
        MGeneral.InitialiseCommonModule()
        Dim day As String = Format(Today.AddDays(-1), "yyyy-MM-dd'T'10:00:00.000'Z'")
        Dim ins As String = "INSERT INTO tbl_USGSDataQVS (QuakeID,DateTimeAsString,Magnitude) VALUES "
        Assert.Equal(2, MGeneral.cCommon.ExecuteNonQueryFromList(New List(Of String) From {ins & "('us9','" & day & "',5.1)", ins & "('us9','" & day & "',5.3)"}))
        ' With no pairs yet the resolver's grids stay empty, and a scroll button then does nothing.
        Using f As New FDeDupeResolver
            ToolJobsTests.Answering("OK", Function()
                                              f.Show()
                                              Return Nothing
                                          End Function)
            f.cmdGoLeft.PerformClick()
            f.cmdGoRight.PerformClick()
        End Using

        Using f As New FDeDuplicate
            f.Show()
            f.cboProviders.SelectedIndex = f.cboProviders.Items.Cast(Of CfgLists.TT)().ToList().FindIndex(Function(p) p.SecondEntry = "USGS")
            f.cmdGO.PerformClick()
            Assert.Contains("1 records were added to the problems table.", f.lstInfo.Items.Cast(Of String)())
        End Using

        Using f As New FDeDupeResolver
            f.Show()
            Assert.Equal("USGS", f.lblProvider.Text)
            Assert.Equal(5.1D, CDec(CType(f.dgvAutoID1.DataSource, DataTable).Rows(0)("Magnitude")))
            Assert.Equal(5.3D, CDec(CType(f.dgvAutoID2.DataSource, DataTable).Rows(0)("Magnitude")))
        End Using
    End Sub

    <Fact>
    Public Sub AnIrisPlotJobTakesTheCollectTypeOfItsNetwork()
        ' A QDCData.sdf made before tbl_PermNet: FCompactCreate adds the missing tables.
        Dim sdf As String = Path.Combine(db.Folder, "QDCData.sdf")
        File.Delete(sdf)
        Call New SqlCeEngine("Data Source=" & sdf).CreateDatabase()
        Using f As New FCompactCreate
            ToolJobsTests.Run(f, "AppendDatabaseTables")
        End Using
        MGeneral.InitialiseCommonModule()
        Assert.Equal(1, MGeneral.cCommon.ExecuteNonQueryFromText("INSERT INTO tbl_PermNet (Network,CollectType) VALUES ('IU','PSN')"))
        Dim cfg As New QVSConfig
        Dim sSQL As String = ConfigTests.Databases.Parameter
        Assert.True(cfg.ExecuteTextQuery(sSQL & "4015,5,'IRISMBUDSeedPrefix','http://bud.example/','','',0,'The prefix web address for mini seed plots of BUD data.')"))
        Assert.True(cfg.ExecuteTextQuery(sSQL & "4020,5,'IRISMUSRASeedPrefix','http://usra.example/','','',0,'The prefix web address for mini seed plots of USRA data.')"))

        Using f As New FIRISInput
            f.optSEED.Checked = True
            f.txtStation.Text = "ANMO"
            f.txtLocation.Text = "00"
            f.txtChannel.Text = "BHZ"
            f.txtNetwork.Text = "IU"
            Assert.StartsWith("http://usra.example/ANMO.IU.00.BHZ.", CStr(ToolJobsTests.Run(f, "IRISFile")))
            f.txtNetwork.Text = "II"
            Assert.StartsWith("http://bud.example/ANMO.II.00.BHZ.", CStr(ToolJobsTests.Run(f, "IRISFile")))
        End Using
    End Sub

    <Fact>
    Public Sub AMenuItemTakenOffIsKeptInUnattachedMenusAndGivenBack()
        Dim cfg As New QVSConfig
        Assert.True(cfg.ExecuteTextQuery("CREATE TABLE MySIAItems(MenuLevel int NOT NULL,KeyName nvarchar(100) NOT NULL,MenuText nvarchar(100) NOT NULL,ToolTipText nvarchar(100) NOT NULL CONSTRAINT DF_MySIAItems_ToolTipText  DEFAULT (''),HasIcon bit NOT NULL CONSTRAINT DF_MySIAItems_HasIcon  DEFAULT ((0)),IconName nvarchar(100) NOT NULL CONSTRAINT DF_MySIAItems_IconName  DEFAULT (''),IconSource nvarchar(250) NOT NULL CONSTRAINT DF_MySIAItems_IconSource  DEFAULT (''),Ordinal smallint NOT NULL CONSTRAINT DF_MySIAItems_Ordinal  DEFAULT ((1)),InfoField1 nvarchar(2000) NOT NULL CONSTRAINT DF_MySIAItems_InfoField1  DEFAULT (''),InfoField2 nvarchar(200) NOT NULL CONSTRAINT DF_MySIAItems_InfoField2  DEFAULT (''),Hyperlink nvarchar(300) NOT NULL,CONSTRAINT PK_MySIAItems PRIMARY KEY(MenuLevel,KeyName))"))
        Assert.True(cfg.ExecuteTextQuery("INSERT INTO MySIAItems (MenuLevel,KeyName,MenuText,Hyperlink) VALUES (1,'etna','Etna','http://etna.example/')"))
        ' ConfigDB.sdf made before UnattachedMenus: the config patches bring it up to date.
        Dim report As List(Of CfgLists.TI) = New PatchClass().RunConfigPatches()
        Assert.Contains(report, Function(m) m.ItemData = 41 AndAlso m.FirstEntry = "All items in the patch were successfully installed.")

        ' The commit of Menu Maintenance after the item was deleted from the menu.
        CommitEtna(Sub(etna)
                       etna.ToolTip = "Sicily"
                       etna.WasDeleted = True
                   End Sub)
        Assert.False(cfg.MenuItemExists("MySIAItems", "etna", 1))
        Dim kept As DataTable = cfg.ReturnUnattachedItems()
        Assert.True(cfg.ActionSucceeded)
        Assert.Equal({"etna", "Etna", "Sicily", "http://etna.example/"},
                     {kept.Rows(0)("KeyName"), kept.Rows(0)("MenuText"), kept.Rows(0)("ToolTipText"), kept.Rows(0)("Hyperlink")})

        ' Added back from there: the commit puts it on the menu again and clears its copy.
        CommitEtna(Sub(etna) etna.FromUnattached = True)
        Assert.True(cfg.MenuItemExists("MySIAItems", "etna", 1))
        Assert.Equal(0, cfg.ReturnUnattachedItems().Rows.Count)
    End Sub

    ''' <summary>
    ''' The webicorder viewer's Add To Favourites on the Specials tab keeps the plot with its output
    ''' settings (the prompt for its details answered), and a viewer opened afterwards lists it.
    ''' </summary>
    <Fact>
    Public Sub ASpecialFavouriteIsKeptInSpecialPlotsAndListedAgain()
        ' ConfigDB.sdf made before SpecialPlots (made afresh: the class's other test patches it
        ' too): the config patches bring it up to date.
        Dim older As New ConfigTests.Databases()
        ' Answers the prompt for the plot's details and closes any other box.
        Dim answer As Action(Of Form) =
            Sub(box)
                Dim details As TextBox = box.Controls.OfType(Of TextBox)().FirstOrDefault()
                If details Is Nothing Then
                    box.Close()
                Else
                    details.Text = "Canyon"
                    box.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "OK").PerformClick()
                End If
            End Sub
        Try
            Dim report As List(Of CfgLists.TI) = New PatchClass().RunConfigPatches()
            Assert.Contains(report, Function(m) m.ItemData = 42 AndAlso m.FirstEntry = "All items in the patch were successfully installed.")
            ' MGeneral's configuration object keeps its connection open: made afresh on these databases.
            ListTests.DataDatabases.NewConfig()

            ListTests.RunAnswering(
                Sub()
                    Using viewer As New FWebicorderViewer
                        viewer.Show()
                        viewer.txtStation.Text = "B206"
                        viewer.txtNetwork.Text = "PB"
                        viewer.txtChannel.Text = "EHZ"
                        viewer.picTrace.Tag = "B206.PB..EHZ.2024.065_h800_w600"
                        viewer.cmdMainFolder.Tag = "/plots"
                        viewer.nudThumSize.Value = 25
                        viewer.tabctrlFavs.SelectedIndex = 3
                        CType(GetType(FWebicorderViewer).GetProperty("tsbtnAddToFavs", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(viewer), ToolStripButton).PerformClick()
                    End Using
                    Using viewer As New FWebicorderViewer
                        viewer.Show()
                        Assert.Equal({"B206.PB..EHZ { Canyon }"}, viewer.lstFavsSpecial.Items.Cast(Of Object)().Select(Function(i) i.ToString()))
                    End Using
                    Dim kept As SpecialPlotsClass = MGeneral.Config.GetSpecialPlotList().Single()
                    Assert.Equal({"/plots", "25"}, {kept.MainFolder, kept.ThumbScaledValue.ToString})
                End Sub, answer)
        Finally
            ' The class's other tests find an older ConfigDB.sdf again.
            older = New ConfigTests.Databases()
        End Try
    End Sub
End Class
