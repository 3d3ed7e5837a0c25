Imports System.IO
Imports System.Windows.Forms
Imports QVSData

''' <summary>
''' Tools jobs that ended the program under Mono: Map Maker's icon set-up, Place names, the
''' helicorder page's desktop shortcut and its preview, which hands its page to the browser.
''' </summary>
<Collection("QVS databases")>
Public Class MonoJobsTests
    Implements IClassFixture(Of ToolJobsTests.FullConfig)

    ''' <summary>
    ''' xUnit builds one FullConfig for the whole class and hands that same instance to each test's
    ''' constructor, so every test here works in the same Folder, with its ConfigDB.sdf and MapIcons
    ''' folder.
    ''' </summary>
    Private ReadOnly cfg As ToolJobsTests.FullConfig

    Public Sub New(Fixture As ToolJobsTests.FullConfig)
        cfg = Fixture
    End Sub

    <Fact>
    Public Sub SetUpIconsWritesTheBundledIconsIntoMapIcons()
        ' Removing MapIcons first means the files checked below can only come from the form's own
        ' icon set-up, not from an earlier run.
        Dim icons As String = Path.Combine(cfg.Folder, "MapIcons")
        If Directory.Exists(icons) Then Directory.Delete(icons, True)
        ' Show raises the form's Load. The file checks after End Using show that the icons outlast
        ' the disposed form.
        Using f As New FMMIcons
            f.Show()
            ' The default scheme's M1 plain icon, read back from MapIcons.
            Assert.NotNull(f.picPUM.BackgroundImage)
        End Using
        ' Two bundled files are checked by name, a plain marker icon and the legend image, rather
        ' than the whole set.
        Assert.True(File.Exists(Path.Combine(icons, "m1_dot.png")))
        Assert.True(File.Exists(Path.Combine(icons, "QVSLegend.jpg")))
    End Sub

    <Fact>
    Public Sub PlaceNamesOpensWithItsGeoNamesLink()
        Using f As New FPlaceNames
            f.Show()
            ' Single also requires the label to carry exactly one link; a second link would make
            ' it throw and fail the test.
            Assert.Equal("http://www.geonames.org/", f.llblGeoNames.Links.Cast(Of LinkLabel.Link)().Single().LinkData)
        End Using
    End Sub

    <Fact>
    Public Sub TheHelicorderShortcutIsWrittenOnTheDesktop()
        Dim desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        ' Records whether the desktop folder was missing before the run, so the cleanup removes it
        ' only when writing the shortcut created it and leaves an existing desktop alone.
        Dim made As Boolean = Not Directory.Exists(desktop)
        Using f As New FHeliBuilder
            ' The form is never shown; only its shortcut routine runs.
            f.CreateInternetShortcut()
        End Using
        Dim shortcut As String = Path.Combine(desktop, "MyHelis.url")
        ' Only a URL line with a file scheme is required, not the exact target the shortcut points
        ' to.
        Assert.Contains("URL=file://", File.ReadAllText(shortcut))
        File.Delete(shortcut)
        If made Then Directory.Delete(desktop)
    End Sub

    <Fact>
    Public Sub APageShownModallyHandsItsLocalFileToTheBrowserAndCloses()
        ' A stand-in xdg-open first on PATH writes what it is given.
        Dim bin As String = Path.Combine(Path.GetTempPath(), "xdg" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(bin)
        ' The script echoes all its arguments into a file named args beside it, so the test can
        ' read back what the form asked to open.
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$@"" > """ & bin & "/args""" & vbLf)
        ' Waiting for chmod to exit makes sure the script is executable before anything can try to
        ' run it.
        Diagnostics.Process.Start("chmod", "+x """ & Path.Combine(bin, "xdg-open") & """").WaitForExit()
        Dim oldPath As String = Environment.GetEnvironmentVariable("PATH")
        ' Putting the temp folder first on PATH makes its xdg-open the one found by processes
        ' started from here on, since they inherit this environment.
        Environment.SetEnvironmentVariable("PATH", bin & ":" & oldPath)
        Dim page As String = Path.Combine(bin, "page.html")
        File.WriteAllText(page, "<html></html>")
        Using fw As New FWeb01 With {.SiteAddress = page}
            ' A window left blank is closed after 5 s, so the test ends either way.
            Using closer As New Timer With {.Interval = 5000}
                ' The Windows Forms timer ticks on the UI thread inside ShowDialog's message loop,
                ' so Close runs on the form's own thread.
                AddHandler closer.Tick, Sub() fw.Close()
                closer.Start()
                fw.ShowDialog()
            End Using
        End Using
        ' PATH is put back as soon as the dialog returns, before the wait and the assertions.
        Environment.SetEnvironmentVariable("PATH", oldPath)
        Dim args As String = Path.Combine(bin, "args")
        ' The launched script may finish after the dialog closes, so the args file is polled up to
        ' 50 times at 100 ms, about 5 s; if it never appears, ReadAllText throws and the test
        ' fails.
        For i As Integer = 1 To 50
            If File.Exists(args) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' Trim drops the newline echo adds; the page path must be the whole argument list.
        Assert.Equal(page, File.ReadAllText(args).Trim())
        Directory.Delete(bin, True)
    End Sub

    <Fact>
    Public Sub SetUpIconsShowsTheSchemesOverlayAndLeavingItsTitleKeepsIt()
        ' The overlay name is written straight into the database before the form opens, so the
        ' form loads it from the scheme rather than from any input.
        ConfigTests.Databases.RunWith(Path.Combine(cfg.Folder, "ConfigDB.sdf"), "UPDATE MMIconSchemes SET ScreenOverlayName = @p0 WHERE IconSchemeName = '<System Default>'", "QVS Legend")
        Using f As New FMMIcons
            f.Show()
            ' As tabbing out of the title box does.
            ToolJobsTests.Run(f, "OverlayValuesChanged", f.txtOverlayTitle, EventArgs.Empty)
        End Using
        Assert.Equal("QVS Legend", MGeneral.Config.GetIconSchemeData("<System Default>").OverlayTitle)
    End Sub

    <Fact>
    Public Sub AScaleEditedAfterASchemeIsDeletedGoesToTheBandStillChecked()
        ' A second scheme is cloned so that one can be deleted without touching the default
        ' scheme.
        Assert.True(MGeneral.Config.CloneIconScheme("SPARE"))
        ' A snapshot of the default scheme taken before any edit, used below to prove which band
        ' changed.
        Dim before As QVSConfiguration.IconSchemeData = MGeneral.Config.GetIconSchemeData("<System Default>")
        Using f As New FMMIcons
            f.Show()
            f.optM5.Checked = True
            f.cboMarkerScheme.SelectedItem = "SPARE"
            ToolJobsTests.Answering("OK", Function()
                                              f.cmdDeleteScheme.PerformClick()
                                              Return Nothing
                                          End Function)
            ' The new value always differs from the stored M5 scale (2.5 when it is 2, otherwise
            ' 2), so the edit fires and the change can be seen.
            f.nudPUMNorm.Value = If(before.M5NormalScale = 2D, 2.5D, 2D)
            Dim after As QVSConfiguration.IconSchemeData = MGeneral.Config.GetIconSchemeData("<System Default>")
            ' M1 must be unchanged and M5 must hold the new value. This shows that after the
            ' deletion, the edit went to the M5 band that is still checked.
            Assert.Equal({before.M1NormalScale, f.nudPUMNorm.Value}, {after.M1NormalScale, after.M5NormalScale})
            ' Puts the M5 scale back so the other tests sharing ConfigDB.sdf see the original
            ' value.
            f.nudPUMNorm.Value = before.M5NormalScale
        End Using
    End Sub

    <Fact>
    Public Sub AnIconsYPositionAndModeEditedInItsEditorAreStored()
        Using f As New FMMIcons
            f.Show()
            ' A double-click with no icon selected does nothing.
            ToolJobsTests.Run(f, "EditIconDetails", f.lstIcons, EventArgs.Empty)
            f.lstIcons.SelectedItem = "m1_dot"
            ' RunAnswering runs the double-click handler and passes each dialog it opens to the
            ' second lambda; the icon editor is filled in and accepted, any other dialog is
            ' closed.
            ListTests.RunAnswering(Sub() ToolJobsTests.Run(f, "EditIconDetails", f.lstIcons, EventArgs.Empty),
                                   Sub(dlg)
                                       If TypeOf dlg Is FIconEdit Then
                                           CType(dlg, FIconEdit).txtYPos.Text = "0.25"
                                           ' Index 1 of the Y-type list is what the assertion
                                           ' below expects to be stored as mode "p".
                                           CType(dlg, FIconEdit).cboYType.SelectedIndex = 1
                                           CType(dlg, FIconEdit).cmdAccept.PerformClick()
                                       Else
                                           dlg.Close()
                                       End If
                                   End Sub)
        End Using
        ' PopulateIconData reloads m1_dot into Config.IconData from storage, so the checks read
        ' what was saved, not what the form held.
        MGeneral.Config.PopulateIconData("m1_dot")
        ' CDec makes the comparison a decimal one, whatever numeric type HotY has.
        Assert.Equal(0.25D, CDec(MGeneral.Config.IconData.HotY))
        Assert.Equal("p", MGeneral.Config.IconData.HotYMode)
    End Sub

End Class
