Imports System.Text

Imports QVSConfiguration

Partial Public Class FWebicorderViewer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The tab index picks the favourites list the handlers read: 0, 1 and 2 are lstFavs01 to
    ''' lstFavs03, and 3 is lstFavsSpecial. Removal only covers tabs 0 to 2.
    ''' </summary>
    Friend WithEvents tabctrlFavs As System.Windows.Forms.TabControl
    ''' <summary>
    ''' The picture box context menu also triggers this button through PerformClick, so saving a
    ''' plot always goes through this button's handler.
    ''' </summary>
    Friend WithEvents tsbtnSavePlot As System.Windows.Forms.ToolStripButton

#Region "Variables"

#End Region

#Region "Form & Menu events"
    ''' <summary>
    ''' Opens the slide viewer to view already stored plots
    ''' in order of the original selection of the user.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub StoredPlotSlides(ByVal sender As Object, ByVal e As EventArgs) Handles tsmnuStoredSlideShow.Click

        Dim openFD As OpenFileDialog
        Dim objSlideV As New FSlideViewer
        Dim intSpecialChar As Integer
        Dim lstPictures As List(Of String)
        Dim strPlotFoldername As String
        Dim strFilenames As String = ""
        Dim strPlotsFolder As String = MGeneral.PlotsFolderLocation

        strPlotFoldername = ""
        intSpecialChar = 0
        lstPictures = New List(Of String)

        ' A new dialog is built for each call. It starts in the configured plots folder, allows
        ' several files to be chosen and has the PNG filter as its default.
        openFD = New OpenFileDialog

        With openFD

            .CheckFileExists = True
            .CheckPathExists = True
            .FileName = ""
            .Multiselect = True
            .InitialDirectory = strPlotsFolder
            .Filter = "PNG files (*.png)|*.png|Graphics (jpg,png,bmp,gif)|*.jpg; *.jpeg; *.png; *.bmp; *.gif"

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' The paths are kept in the order FileNames returns them, and the slide viewer
                ' receives them in that order.
                For Each strFilenames In .FileNames
                    lstPictures.Add(strFilenames)
                Next

            End If

        End With

        ' If the dialog is cancelled the list stays empty and no viewer is shown. Otherwise the
        ' viewer opens as an MDI child of FQDMain with WebPlotMode set.
        If lstPictures.Count > 0 Then

            objSlideV.SetImages = lstPictures
            objSlideV.MdiParent = FQDMain
            objSlideV.WebPlotMode = True
            objSlideV.Show()

        End If

    End Sub

    ''' <summary>
    ''' Opens a page to view already stored plots
    ''' sets the page to pass user selected files onto the page for
    ''' viewing in order of the original selection of the user.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub StoredPlotSideBySide(ByVal sender As Object, ByVal e As EventArgs) Handles tsmnuStoredSideBySide.Click

        Dim objSBSv As FSBSViewer
        Dim strFilenames As String = ""
        Dim strPlotsFolder As String = MGeneral.PlotsFolderLocation
        Dim strPlotFoldername As String = ""
        Dim intSpecialChar As Integer = 0
        Dim lstPictures As List(Of String)
        Dim openFD As OpenFileDialog

        ' This follows the same flow as StoredPlotSlides, but the chosen files go to the
        ' side-by-side viewer, which gets no WebPlotMode setting.
        objSBSv = New FSBSViewer
        strFilenames = ""
        intSpecialChar = 0
        strPlotsFolder = MGeneral.PlotsFolderLocation
        strPlotFoldername = ""
        lstPictures = New List(Of String)

        openFD = New OpenFileDialog

        With openFD

            .CheckFileExists = True
            .CheckPathExists = True
            .Multiselect = True
            .InitialDirectory = strPlotsFolder
            .Filter = "PNG files (*.png)|*.png|Graphics (jpg,png,bmp,gif)|*.jpg; *.jpeg; *.png; *.bmp; *.gif"

            If .ShowDialog() = DialogResult.OK Then

                For Each strFilenames In .FileNames
                    lstPictures.Add(strFilenames)
                Next

            End If

        End With

        openFD = Nothing

        ' If no file was chosen, the viewer built above is never shown.
        If lstPictures.Count > 0 Then

            objSBSv.SetImages = lstPictures
            objSBSv.MdiParent = FQDMain
            objSBSv.Show()

        End If

    End Sub

    ''' <summary>
    ''' Gets the user to select more than one plot and uses
    ''' the Slide Viewer to display the images
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SlidesFromFavourites(ByVal sender As Object, ByVal e As EventArgs) Handles tsmnuGetFavNViewSlides.Click

        'select more than one item in any favourated list then do something with them all!
        cmdProcessSelections.Text = uos("niclsseoPotee scr&")
        ' ProcessMultiSelection compares this Tag with the side-by-side value. Any other value,
        ' this one included, sends the selected plots to the slide viewer.
        cmdProcessSelections.Tag = "EISTUDLILM" ' used to store id for processing
        ' While this flag is set, double-clicks and the list context menu display nothing, so
        ' choosing several items does not fetch each plot. ProcessMultiSelection clears the flag
        ' again.
        m_bFavsListInSelectionMode = True
        ' Only lstFavs01 switches to multi-select, and only its SelectedItems are processed later.
        lstFavs01.SelectionMode = SelectionMode.MultiExtended
        cmdProcessSelections.Visible = True
        cmdProcessSelections.Enabled = True
        MessageBox.Show(uos(".sleteoatu niclSseoP cl etdawi tta o eiuvfetteeti h vb sj'otee scr'kicnh n evo nwuystroa h clS"), _
                        AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Gets the user to select more than one plot and uses
    ''' the Side By Side Viewer to display the images
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SideBySideFromFavourites(ByVal sender As Object, ByVal e As EventArgs) Handles tsmnuGetFavNViewSBS.Click

        'select more than one item in any favourated list then do something with them all!
        cmdProcessSelections.Text = uos("niclsseoPotee scr&")
        ' This Tag must equal the value that ProcessMultiSelection builds in the same way. If the
        ' two differ, the selection falls through to the slide viewer.
        cmdProcessSelections.Tag = uos("SSTUBILM") 'SBS program uses this tag value
        m_bFavsListInSelectionMode = True
        lstFavs01.SelectionMode = SelectionMode.MultiExtended
        cmdProcessSelections.Visible = True
        cmdProcessSelections.Enabled = True
        MessageBox.Show(uos(".sleteoatu niclSseoP cl etdawi tta o eiuvfetteeti h vb sj'otee scr'kicnh n evo nwuystroa h clS"), _
                        AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Open a browser either in the application or using the system browser
    ''' using the address held in the config database with a
    ''' id of 4027
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub IrisWebicorderMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tsbtnIRISWeb.MouseDown

        Dim strComponent As String = ""
        Try

            ' The base address is read from the configuration database by parameter ID. If this
            ' lookup throws, strComponent keeps its initial value for the fallback below.
            strComponent = CStr(Config.GetParameterForID(EnumSets.PValues.plotIRISMdaBase, _
                                                         uos("/d/d.iis/:thamuesr.d/pt")))
            ' A left click opens the address through LaunchUrlOrDocument. Any other mouse button
            ' opens it in the in-app FWeb01 browser as an MDI child.
            If e.Button = Windows.Forms.MouseButtons.Left Then
                LaunchUrlOrDocument(strComponent)
            Else
                Dim prjWebBrowser As New FWeb01
                prjWebBrowser.SiteName = uos("aaae M IItdtMCDSR")
                prjWebBrowser.SiteAddress = strComponent
                prjWebBrowser.MdiParent = FQDMain
                prjWebBrowser.Show()
            End If

        Catch ex As Exception
            ' Any exception, whether from the lookup or from the launch, ends in the in-app
            ' browser, so a failed external launch still shows a browser window.
            Dim prjWebBrowser As New FWeb01
            prjWebBrowser.SiteName = uos("aaae M IItdtMCDSR")
            prjWebBrowser.SiteAddress = strComponent
            prjWebBrowser.MdiParent = FQDMain
            prjWebBrowser.Show()
        End Try

    End Sub

    ''' <summary>
    ''' Used to display local edit form for either free or from
    ''' configuration
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub EditStations(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmnuEditStations.Click

        System.Windows.Forms.MessageBox.Show("Temporarilty suspended as the location of the data has changed.", AppTitle, _
                                        MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Used to load a set of stations from an external file chosen from the file system
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ReloadStations(ByVal sender As Object, ByVal e As EventArgs) Handles tsmnuReloadStations.Click

        System.Windows.Forms.MessageBox.Show("Temporarilty suspended as the location of the data has changed.", AppTitle, _
                                      MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub tsbtnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnHelp.Click
        LaunchHelpPage("webicorder-viewer.html", "http://help.example/the-view-menu/webicorder-viewer/")
    End Sub

    Private Sub tsbtnITTO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnITTO.Click

        ' A failure to open the page is turned into a message instead of being passed up to the
        ' toolbar.
        Try
            LaunchUrlOrDocument("http://www.isthisthingon.org/Yellowstone/daythumbs.php")
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Oops, sorry something went wrong. Try again later.", AppTitle, _
                                           MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try


    End Sub

    Private Sub IrisStationMonitorMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tsbtnIRISMonitor.MouseDown

        Dim strComponent As String = ""
        Dim strAddress As String = ""

        Try

            ' The station monitor base address comes from the configuration, and the station path
            ' is appended to it below.
            strComponent = CStr(Config.GetParameterForID(EnumSets.PValues.plotIRISStationMonitorsBase, _
                                                         uos("")))

            ' A station page needs both the station and the network. If either is blank, the user
            ' can choose to open the bare base address instead, or stop.
            If txtStation.Text.Trim = "" Or txtNetwork.Text.Trim = "" Then
                If System.Windows.Forms.MessageBox.Show(uos("?uinC.gpbwna h culli eo nl niasarfyiia iteuo elfe smsxbkotNdaniaSeTento ea e imethna lwsxbkaB.ott  o tlcfsh s tdli btu eo rwe n ott h"), _
                                                        MGeneral.AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                Else
                    strAddress = strComponent
                End If
            Else
                ' The codes are trimmed and uppercased, network first. For example, station " abc"
                ' and network "xy" give the base address followed by "/XY/ABC".
                strAddress = strComponent & "/" & txtNetwork.Text.Trim.ToUpper & "/" & txtStation.Text.Trim.ToUpper
            End If

            ' This uses the same click rule as the webicorder button: a left click opens the
            ' address through LaunchUrlOrDocument, and any other button opens FWeb01.
            If e.Button = Windows.Forms.MouseButtons.Left Then
                LaunchUrlOrDocument(strAddress)
            Else
                Dim prjWebBrowser As New FWeb01
                prjWebBrowser.SiteName = uos("rtnMniaSSRoio ott II")
                prjWebBrowser.SiteAddress = strAddress
                prjWebBrowser.MdiParent = FQDMain
                prjWebBrowser.Show()
            End If

        Catch ex As Exception
            ' The fallback browser is given the base address only, not the station path composed
            ' above.
            Dim prjWebBrowser As New FWeb01
            prjWebBrowser.SiteName = uos("rtnMniaSSRoio ott II")
            prjWebBrowser.SiteAddress = strComponent
            prjWebBrowser.MdiParent = FQDMain
            prjWebBrowser.Show()
        End Try


    End Sub

#Region "picture box context menu"

    ''' <summary>
    ''' The context-menu entries reuse the toolbar and button handlers through PerformClick, so each
    ''' entry behaves exactly as its button does.
    ''' </summary>
    Private Sub cmsPmnuGetLatestPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsPmnuGetLatestPic.Click
        'display the latest data for the selected item
        tsbtnViewPlot.PerformClick()
    End Sub

    Private Sub cmsPmnuGetStationInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsPmnuGetStationInfo.Click
        cmdFindStationInfo.PerformClick()
    End Sub

    Private Sub cmsPmnuPutPlotInfoInBoxes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsPmnuPutPlotInfoInBoxes.Click
        ' A webicorder plot's name starts with its station, network, location and channel.
        Dim strParts() As String = m_strCurrentPlot.Split("."c)
        ' The plot name needs at least four dot-separated parts. For example, "ABC.XY.00.BHZ"
        ' fills station ABC, network XY, location 00 and channel BHZ. A shorter name leaves the
        ' boxes as they were.
        If strParts.Length > 3 Then
            txtStation.Text = strParts(0)
            txtNetwork.Text = strParts(1)
            txtLocation.Text = strParts(2)
            txtChannel.Text = strParts(3)
        End If
    End Sub

    Private Sub cmsPmnuSavePlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsPmnuSavePlot.Click
        'store for later viewing
        tsbtnSavePlot.PerformClick()
    End Sub

#End Region

    ''' <summary>
    ''' Used to remove a selected item from a particular configuration list
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmsmnuListRemoveItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmsmnuListRemoveItem.Click

        Dim strChannelID As String = ""
        Dim strFullName As String = ""
        Dim strChannels() As String

        strFullName = ""
        strChannelID = ""

        'get the selected channel id and warn the user before dropping the plot
        Select Case tabctrlFavs.SelectedIndex

            ' Items can only be removed from the three ordinary favourites tabs. On the special
            ' tab, or with nothing selected, strFullName stays empty and the user is told that no
            ' plot was selected.
            Case 0
                If lstFavs01.SelectedIndex > -1 Then
                    strFullName = lstFavs01.SelectedItem.ToString
                End If

            Case 1
                If lstFavs02.SelectedIndex > -1 Then
                    strFullName = lstFavs02.SelectedItem.ToString
                End If

            Case 2
                If lstFavs03.SelectedIndex > -1 Then
                    strFullName = lstFavs03.SelectedItem.ToString
                End If

        End Select

        If strFullName.Trim <> "" Then

            ' Cancel is the default button, so pressing Enter does not delete anything.
            If MessageBox.Show( _
                "Caution: You are about to remove the seismogram " & strFullName & " from the system. Click OK to continue.", _
                MGeneral.AppTitle, MessageBoxButtons.OKCancel, _
                MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK Then

                ' The channel ID is the text before the first "{", trimmed. For example,
                ' "ABC.XY.00.BHZ {note}" gives "ABC.XY.00.BHZ", which is the key passed to
                ' Config.DeleteAPlot.
                strChannels = strFullName.Split("{")
                strChannelID = strChannels(0).Trim

                ' Nothing is deleted unless the configuration database is connected.
                If Config.Connected = True Then

                    If Config.DeleteAPlot(strChannelID) = True Then

                        ' The list item is removed only after the database delete succeeds. The
                        ' tab and selected index read here are still the ones from before the
                        ' modal prompt.
                        Select Case tabctrlFavs.SelectedIndex

                            Case 0
                                lstFavs01.Items.RemoveAt(lstFavs01.SelectedIndex)

                            Case 1
                                lstFavs02.Items.RemoveAt(lstFavs02.SelectedIndex)

                            Case 2
                                lstFavs03.Items.RemoveAt(lstFavs03.SelectedIndex)
                        End Select

                    Else
                        ' On failure, the message and routine shown are taken from the first entry
                        ' of Config.ConfigErrors.
                        MessageBox.Show("Error: " & Config.ConfigErrors(0).Message & " in " & Config.ConfigErrors(0).Routine, _
                            MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)

                    End If

                Else
                    MessageBox.Show("Error: A connection was not established to the configuration database.", _
                        MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)

                End If

            End If

        Else
            MessageBox.Show("No plot was selected!", MGeneral.AppTitle, _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End If

    End Sub

    ''' <summary>
    ''' Passes the selected list item to be processed by the relevant
    ''' plot routine
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SelectPlot(ByVal sender As Object, ByVal e As EventArgs) Handles cmsmnuListDisplayIMonitor.Click, cmsmnuDisplayListPlot.Click

        ' This handles both list context-menu entries. The sender's Name decides between the
        ' interactive station page and the webicorder plot.
        Dim objDateTime As DateTime = DateTime.UtcNow
        Dim bPlotSelected As Boolean = False
        Dim bInteractive As Boolean = False
        Dim strID As String = ""
        Dim strChannelID As String = ""
        Dim objMenuItem As ToolStripMenuItem = Nothing

        ' Unlike removal, all four tabs count here, including the special list.
        Select Case tabctrlFavs.SelectedIndex

            Case 0
                If lstFavs01.SelectedIndex > -1 Then
                    bPlotSelected = True
                End If

            Case 1
                If lstFavs02.SelectedIndex > -1 Then
                    bPlotSelected = True
                End If

            Case 2
                If lstFavs03.SelectedIndex > -1 Then
                    bPlotSelected = True
                End If

            Case 3
                If lstFavsSpecial.SelectedIndex > -1 Then
                    bPlotSelected = True
                End If

        End Select

        If bPlotSelected = True Then

            ' TryCast leaves objMenuItem as Nothing for any sender that is not a menu item, and in
            ' that case nothing is displayed.
            objMenuItem = TryCast(sender, ToolStripMenuItem)

            If Not objMenuItem Is Nothing Then
                ' In multi-select mode the command is ignored without any message.
                If m_bFavsListInSelectionMode = False Then

                    ' Each display resets the date picker to the current UTC date and stores its
                    ' day of year in m_intJulianDay, so a plot shown this way is always today's.
                    dtpDate.Value = objDateTime
                    lblJulian.Text = "(" & dtpDate.Value.DayOfYear & ")"
                    m_intJulianDay = dtpDate.Value.DayOfYear

                    If objMenuItem.Name = "cmsmnuListDisplayIMonitor" Then
                        bInteractive = True
                    Else
                        bInteractive = False
                    End If

                    ' The selected item is read as a CfgLists.TT. Its FirstEntry holds the channel
                    ' name text, and its SecondEntry is the value passed on to
                    ' DisplayWebicorderPlot.
                    Dim ttlist As New CfgLists.TT

                    Select Case tabctrlFavs.SelectedIndex

                        Case 0
                            ttlist = lstFavs01.SelectedItem
                        Case 1
                            ttlist = lstFavs02.SelectedItem
                        Case 2
                            ttlist = lstFavs03.SelectedItem
                        Case 3
                            ttlist = lstFavsSpecial.SelectedItem

                    End Select

                    If bInteractive Then
                        ' The name before "{" is uppercased and split on dots. For example,
                        ' "abc.xy.00.bhz {x}" gives station ABC at index 0 and network XY at index
                        ' 1, and the address becomes the base followed by "/XY/ABC".
                        Dim strCode() As String = ttlist.FirstEntry.Split("{"c)(0).Trim.ToUpper.Split("."c)
                        LaunchUrlOrDocument(CStr(Config.GetParameterForID(EnumSets.PValues.plotIRISStationMonitorsBase, "")) & "/" & strCode(1) & "/" & strCode(0))
                    ElseIf tabctrlFavs.SelectedIndex < 3 Then

                        ' For the ordinary tabs, the name is cut at the first "{" and then at the
                        ' first "[", trimmed, and passed with SecondEntry as the second argument.
                        Dim strTemp() As String = ttlist.FirstEntry.Split("{")
                        Dim strNetwork() As String = strTemp(0).Split(("["))

                        DisplayWebicorderPlot(strNetwork(0).Trim, ttlist.SecondEntry)

                    Else ' is in the special list
                        ' The special list swaps the roles: SecondEntry becomes the first argument
                        ' and the source is fixed as "IRIS".
                        DisplayWebicorderPlot(ttlist.SecondEntry, "IRIS")
                    End If

                End If

            End If

        Else
            MessageBox.Show("No plot was selected!", MGeneral.AppTitle, _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If


    End Sub

    ''' <summary>
    ''' This builds NAME.YEAR.DDD from a favourites line. The text before the first "{" is trimmed
    ''' and uppercased, the year comes from dtpDate, and the day comes from m_intJulianDay padded to
    ''' three digits. For example, "abc.xy.00.bhz {x}" with day 7 gives "ABC.XY.00.BHZ.", then the
    ''' year, then ".007".
    ''' </summary>
    Private Function FavouriteDecode(ByVal FavouritesSelectionItem As String) As String

        Dim strSeismographArgument As String = ""
        Dim intJulianDay As Integer = 0
        Dim intYear As Integer = 0
        Dim intIndex As Integer = 0
        Dim strCleanSeismograph As String = ""

        strCleanSeismograph = FavouritesSelectionItem
        'Try to clean the seismograph name
        If strCleanSeismograph.Contains("{") Then
            ' InStr is 1-based, so Substring(0, intIndex - 1) keeps exactly the characters before
            ' the brace.
            intIndex = InStr(strCleanSeismograph, "{")
            strCleanSeismograph = strCleanSeismograph.Substring(0, intIndex - 1).Trim
        End If

        intYear = dtpDate.Value.Year
        ' The day comes from m_intJulianDay and not from dtpDate, so the two must be kept in step,
        ' as SelectPlot does.
        strSeismographArgument = (strCleanSeismograph.ToUpper & "." & intYear.ToString & "." & m_intJulianDay.ToString("000"))

        Return strSeismographArgument

    End Function

    ''' <summary>
    ''' This runs when the user clicks the process button after choosing several favourites in
    ''' lstFavs01.
    ''' </summary>
    Private Sub ProcessMultiSelection(ByVal sender As Object, ByVal e As EventArgs) Handles cmdProcessSelections.Click

        Dim lstSeismographFilenames As New List(Of String)
        Dim strInstruction As String = ""
        Dim strSBSProcessing As String = ""

        ' The menu that put the list into selection mode left its instruction in the Tag. Each
        ' selected favourite's plot is downloaded as a double click shows it, and its file kept.
        strInstruction = cmdProcessSelections.Tag.ToString
        ' The side-by-side value is built the same way as in SideBySideFromFavourites, so the Tag
        ' can be compared with it as a plain string.
        strSBSProcessing = uos("SSTUBILM")
        For Each objFav As Object In lstFavs01.SelectedItems
            ' Each selected item is displayed in turn with source "IRIS". The temp path added is
            ' built from m_strCurrentPlot as it stands right after that call. No path is added
            ' when MGeneral.CurrentImage is Nothing.
            DisplayWebicorderPlot(objFav.ToString.Split("{"c)(0).Trim, "IRIS")
            If Not MGeneral.CurrentImage Is Nothing Then lstSeismographFilenames.Add(IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, m_strCurrentPlot & ".png"))
        Next

        ' Selection mode ends whatever was selected, which restores single selection and the
        ' normal double-click behaviour.
        m_bFavsListInSelectionMode = False
        lstFavs01.SelectionMode = SelectionMode.One
        cmdProcessSelections.Visible = False

        If lstSeismographFilenames.Count > 0 Then
            ' Only the side-by-side Tag value picks FSBSViewer. Every other value opens the slide
            ' viewer in WebPlotMode.
            If strInstruction = strSBSProcessing Then
                Dim objSBSv As New FSBSViewer
                objSBSv.SetImages = lstSeismographFilenames
                objSBSv.MdiParent = FQDMain
                objSBSv.Show()
            Else
                Dim objSlideV As New FSlideViewer
                objSlideV.SetImages = lstSeismographFilenames
                objSlideV.MdiParent = FQDMain
                objSlideV.WebPlotMode = True
                objSlideV.Show()
            End If
        End If

    End Sub

    Private Sub SelectStation(ByVal sender As Object, ByVal e As EventArgs) Handles cmdStationSelect.Click

        Dim objFindStation As New FFindWebicorderStation

        ' The finder dialog is modal, and its results are read only when the user did not cancel.
        objFindStation.ShowDialog()

        If objFindStation.UserCancelled = False Then

            txtStation.Text = objFindStation.StationSelected
            txtNetwork.Text = objFindStation.NetworkSelected
            txtLocation.Text = objFindStation.LocationSelected
            txtChannel.Text = objFindStation.ChannelSelected

            ' The finder can ask for the seismogram straight away, which clicks the view-plot
            ' button as if the user had pressed it.
            If objFindStation.DisplaySeismogram = True Then
                tsbtnViewPlot.PerformClick()
            End If

        End If

    End Sub

    Private Sub cmdFindStationInfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdFindStationInfo.Click

        Dim drStation As DataRow = Nothing
        Dim sbDetail As New StringBuilder("Station: ")
        ' GetStationData returns Nothing when no station row is found, and that case shows the "No
        ' data" message below.
        drStation = GetStationData()

        If Not drStation Is Nothing Then
            Try

                ' A missing column throws here. The exception is caught below and its text is
                ' shown to the user.
                sbDetail.Append(drStation("station").ToString & ", Network: " & drStation("network").ToString & vbCrLf)
                sbDetail.Append("Latitude: " & drStation("latitude").ToString & ", Longitude: " & drStation("longitude").ToString & ", Elevation: " & drStation("elevation").ToString & vbCrLf)
                sbDetail.Append("Site: " & drStation("location").ToString & vbCrLf & vbCrLf)

                MessageBox.Show(sbDetail.ToString(), MGeneral.AppTitle, _
                                MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception
                MessageBox.Show("The result returned caused an error! [" & ex.Message & "]", MGeneral.AppTitle, _
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        Else
            MessageBox.Show("No data was found!", MGeneral.AppTitle, _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Fly to the latitude and longitude of the station selected
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdFly_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdFly.Click

        Dim strDetail As String = ""
        Dim intElevation As Integer = 0
        Dim drStation As DataRow = Nothing


        drStation = Nothing

        drStation = GetStationData()

        If Not drStation Is Nothing Then

            ' CFlyTo receives the network, station and site text from the station row, along with
            ' the latitude and longitude, and Fly is then called with False.
            With New CFlyTo
                .IsStationLocation = True
                .StationInfo.NetworkCode = CStr(drStation.Item("network"))
                .StationInfo.StationCode = CStr(drStation.Item("station"))
                .StationInfo.SiteDetail = CStr(drStation.Item("location"))
                .Latitude = drStation.Item("latitude")
                .Longitude = drStation.Item("longitude")
                .Fly(False)
            End With
        Else
            MessageBox.Show("No data was returned for that station which probably means it is not " & _
                            "in the local database. Sorry, cannot fly without latitude and longitude.", _
                    MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub cmdAddNewFree_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAddNewFree.Click

        Dim objAdd As New FFreeListAdd
        Dim objTT As New CfgLists.TT
        Dim lstTTList As New List(Of CfgLists.TT)

        objTT = New CfgLists.TT

        objAdd.ShowDialog()

        If objAdd.DialogResult = Windows.Forms.DialogResult.OK Then

            Try

                ' The new entry is shown at once. If the database add succeeds, the list is
                ' cleared and rebuilt from Config.GetFreeList, replacing it with the stored items.
                lstFreeList.Items.Add(New CfgLists.TT(objAdd.EntryDescription, objAdd.WebAddress))

                If Config.AddFreeListItem(objAdd.EntryDescription, objAdd.WebAddress) = True Then

                    lstFreeList.Items.Clear()
                    lstTTList = Config.GetFreeList()

                    For Each objTT In lstTTList
                        lstFreeList.Items.Add(objTT)
                    Next

                Else
                    MessageBox.Show("Failed to add the item to the database.", MGeneral.AppTitle, _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Catch ex As Exception
                MessageBox.Show("Error: " & ex.Message, MGeneral.AppTitle, _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try

        End If

        ' The add dialog is closed after use, whether or not it returned OK.
        objAdd.Close()

    End Sub

    Private Sub cmdClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClear.Click

        ' This clears the station boxes, the station Tag, the selections of the three ordinary
        ' favourites lists and the displayed image. The special list and the free list keep their
        ' selections.
        txtStation.Text = ""
        txtStation.Tag = ""
        txtNetwork.Text = ""
        txtLocation.Text = ""
        txtChannel.Text = ""

        lstFavs01.SelectedIndex = -1
        lstFavs02.SelectedIndex = -1
        lstFavs03.SelectedIndex = -1
        ZapImageBits()

    End Sub

    Private Sub ShowNZDrumClick(ByVal sender As Object, ByVal e As EventArgs) Handles cmdShowNZD.Click
        DisplayNewZealandDrum()
    End Sub

    Private Sub ShowCeriButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles cmdShowCeri.Click
        ' Only the first selected row is used. Its third and fourth cells (indexes 2 and 3) become
        ' the two arguments.
        If dgvCERI.SelectedRows.Count > 0 Then
            DisplayCeriPlot(dgvCERI.SelectedRows(0).Cells(2).Value.ToString, dgvCERI.SelectedRows(0).Cells(3).Value.ToString)
        End If
    End Sub

    Private Sub ShowBGSButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles cmdShowBGS.Click

        If dgvBGS.SelectedRows.Count > 0 AndAlso cboBGSPeriod.SelectedIndex > -1 Then

            ' Period index 0 takes the address in cell 4 of the selected row, and any other period
            ' takes cell 5. Nothing happens unless both a row and a period are selected.
            If cboBGSPeriod.SelectedIndex = 0 Then
                DisplayBGSPlot(dgvBGS.SelectedRows(0).Cells(4).Value.ToString)
            Else
                DisplayBGSPlot(dgvBGS.SelectedRows(0).Cells(5).Value.ToString)
            End If

        End If

    End Sub

    Private Sub LissListDblClick(ByVal sender As Object, ByVal e As EventArgs) Handles lstLISS.DoubleClick
        DisplayLissListsPLot()
    End Sub

    Private Sub ShowSpainClick(ByVal sender As Object, ByVal e As EventArgs) Handles cmdShowSpain.Click
        DisplaySpanishPlot()
    End Sub

    Private Sub FreeListClick(ByVal sender As Object, ByVal e As EventArgs) Handles lstFreeList.DoubleClick

        Dim objTT As New CfgLists.TT 'this object is used to make following code easier to write, read
        ' A double-click with no selection does nothing. Otherwise SecondEntry is shown with
        ' source "FREE".
        If lstFreeList.SelectedIndex < 0 Then Exit Sub
        objTT = lstFreeList.SelectedItem
        DisplayWebicorderPlot(objTT.SecondEntry, "FREE")
    End Sub

    Private Sub SetFolders(ByVal sender As Object, ByVal e As EventArgs) Handles cmdMainFolder.Click, cmdThumbFolder.Click, cmdP2Folder.Click
        'set the folder on the basis of which button was clicked

        Dim objBrowser As New FolderBrowserDialog
        Dim strFolder As String = ""
        Dim cmdB As Button

        ' The three folder buttons share this handler, and each button keeps its own folder in its
        ' Tag.
        cmdB = TryCast(sender, Button)

        ' A Tag that is Nothing or blank makes the browser start in the plots folder.
        If cmdB.Tag Is Nothing Then
            strFolder = MGeneral.PlotsFolderLocation
        ElseIf cmdB.Tag.ToString.Trim = "" Then
            strFolder = MGeneral.PlotsFolderLocation
        Else
            strFolder = cmdB.Tag.ToString.Trim
        End If

        With objBrowser

            .Description = "Select the folder."
            .SelectedPath = strFolder
            .ShowNewFolderButton = True

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                cmdB.Tag = .SelectedPath
                ToolTip1.SetToolTip(cmdB, .SelectedPath)
            Else
                ' Cancelling clears the Tag and the tooltip, so the earlier choice is forgotten
                ' and the next browse starts in the plots folder.
                cmdB.Tag = ""
                ToolTip1.SetToolTip(cmdB, "")
            End If

        End With

    End Sub

    Private Sub tsbtn100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtn100.Click

        ' This returns the picture to its stored original size. Nothing happens until both stored
        ' dimensions are above zero.
        If m_intPicHeight > 0 AndAlso m_intPicWidth > 0 Then
            picTrace.Height = m_intPicHeight
            picTrace.Width = m_intPicWidth
            m_nsngZoomFactor = 1
        End If

    End Sub

    Private Sub tsbtnFit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnFit.Click

        Dim nsngPicRatio As Single = 0
        Dim nsngPanelRatio As Single = 0
        Dim intDestH As Integer = 0
        Dim intDestW As Integer = 0
        Dim szDestSize As Drawing.Size

        If m_intPicHeight > 0 AndAlso m_intPicWidth > 0 Then

            ' The / operator gives floating-point ratios here, and a ratio below 1 means portrait.
            nsngPanelRatio = (pnlTracePic.Width / pnlTracePic.Height)
            nsngPicRatio = (m_intPicWidth / m_intPicHeight)

            ' This fits the picture inside the panel while keeping its aspect ratio. Example with
            ' panel 400x300 and picture 1000x500, both landscape: the width becomes 400 and the
            ' height CInt(500 / 2.5) = 200, so the zoom is 0.4. A square 800x800 picture counts as
            ' landscape: a width of 400 gives a height of 400, which is above 300, so the scale
            ' 1.333 shrinks it to 300x300 and the zoom is 0.375.
            If nsngPanelRatio < 1 Then

                If nsngPicRatio < 1 Then ' Everything is portrait

                    intDestH = pnlTracePic.Height
                    intDestW = CInt(m_intPicWidth / (m_intPicHeight / intDestH))
                    ' When fitting to the height makes the picture too wide, both sides are scaled
                    ' down by the overshoot so the width matches the panel.
                    If intDestW > pnlTracePic.Width Then
                        nsngPanelRatio = intDestW / pnlTracePic.Width
                        intDestW = pnlTracePic.Width
                        intDestH = intDestH / nsngPanelRatio
                    End If

                Else ' The picture is landscape but the panel is portrait

                    intDestW = pnlTracePic.Width
                    intDestH = CInt(m_intPicHeight / (m_intPicWidth / intDestW))

                End If

            Else

                If nsngPicRatio < 1 Then ' Panel is landscape but picture is portrait

                    intDestH = pnlTracePic.Height
                    intDestW = CInt(m_intPicWidth / (m_intPicHeight / intDestH))

                Else ' Everything is landscape

                    intDestW = pnlTracePic.Width
                    intDestH = CInt(m_intPicHeight / (m_intPicWidth / intDestW))

                    If intDestH > pnlTracePic.Height Then
                        nsngPanelRatio = intDestH / pnlTracePic.Height
                        intDestH = pnlTracePic.Height
                        intDestW = intDestW / nsngPanelRatio
                    End If

                End If

            End If

            szDestSize.Width = intDestW
            szDestSize.Height = intDestH
            picTrace.Size = szDestSize
            ' The zoom factor is measured on the width, so the zoom buttons continue from the
            ' fitted size.
            m_nsngZoomFactor = CSng(intDestW / m_intPicWidth)

        End If

    End Sub

    Private Sub tsbtnZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnZoomIn.Click

        Dim szSize As Drawing.Size

        If m_intPicHeight > 0 AndAlso m_intPicWidth > 0 Then

            ' The factor grows in steps of 0.1 while it is below 3, so the largest factor is about
            ' 3. For example, after a fit of 0.4 one click gives 0.5, and a 1000x500 picture
            ' becomes 500x250. At the limit a click only beeps.
            If m_nsngZoomFactor < 3 Then
                m_nsngZoomFactor += 0.1

                szSize.Height = CInt(m_intPicHeight * m_nsngZoomFactor)
                szSize.Width = CInt(m_intPicWidth * m_nsngZoomFactor)

                picTrace.Size = szSize
            Else
                Beep()
            End If

        End If

    End Sub

    Private Sub tsbtnZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnZoomOut.Click

        Dim szSize As Drawing.Size

        If m_intPicHeight > 0 AndAlso m_intPicWidth > 0 Then

            ' Stepping stops once the factor is 0.1 or less, so the picture never shrinks to zero
            ' size. At the limit a click only beeps.
            If m_nsngZoomFactor > 0.1 Then
                m_nsngZoomFactor -= 0.1F

                szSize.Height = CInt(m_intPicHeight * m_nsngZoomFactor)
                szSize.Width = CInt(m_intPicWidth * m_nsngZoomFactor)

                picTrace.Size = szSize
            Else
                Beep()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Double-clicks are ignored in multi-select mode, so choosing items does not open each plot.
    ''' </summary>
    Private Sub FavouritesDoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lstFavs01.DoubleClick, lstFavs02.DoubleClick, lstFavs03.DoubleClick
        'display the latest data for the selected item if not in database mode

        If m_bFavsListInSelectionMode = False Then

            Dim lstBox As ListBox
            Dim strLineOne As String = ""
            Dim ttlist As New CfgLists.TT

            lstBox = TryCast(sender, ListBox)

            ' TryCast gives Nothing for a sender that is not a ListBox, and such a sender is
            ' skipped, just like an empty selection.
            If Not lstBox Is Nothing AndAlso lstBox.SelectedIndex > -1 Then
                Select Case lstBox.Name

                    Case "lstFavs01"
                        strLineOne = lstFavs01.SelectedItem.ToString

                    Case "lstFavs02"
                        strLineOne = lstFavs02.SelectedItem.ToString

                    Case "lstFavs03"
                        strLineOne = lstFavs03.SelectedItem.ToString

                End Select
                ' The plot name is the text before the first "{" and then before the first "[",
                ' trimmed. For example, "ABC.XY.00.BHZ [a] {b}" gives "ABC.XY.00.BHZ", which is
                ' shown with source "IRIS".
                Dim strTemp() As String = strLineOne.Split("{")
                Dim strNetwork() As String = strTemp(0).Split(("["))

                DisplayWebicorderPlot(strNetwork(0).Trim, "IRIS")

            End If

        End If

    End Sub


#End Region


End Class
