Imports QVSConfiguration
Imports System.Windows.Forms.DataVisualization.Charting
Imports QVSCommonRoutines.General
Imports QVSConfiguration.CfgLists

Partial Public Class FWebicorderViewer
    Inherits System.Windows.Forms.Form

    Friend WithEvents tsbtnAction1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnAction2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnAction3 As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' Handles the view-plot button by working out a plot code from the tab that is showing and
    ''' passing it to the matching Display routine. On the main tab the station boxes are used when
    ''' station, network and channel are all filled in; otherwise the selected favourite is used.
    ''' Any exception raised inside is reported and logged by the Catch at the end rather than
    ''' passed to the caller.
    ''' </summary>
    Private Sub ViewPlotImage(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnViewPlot.Click

        Dim strCode As String = ""
        Dim strFav As String = ""
        Dim bits() As String
        Dim tt As CfgLists.TT
        Dim y As System.Text.StringBuilder = Nothing

        tt = New CfgLists.TT
        Try
            'The structure is very similar to the populate plot list so protype this from there.

            Select Case tabctrlMain.SelectedIndex
                Case 0 'QVS tab

                    'First look at the state of the station, network, location, channel.
                    If txtStation.Text.Trim = "" Or txtNetwork.Text.Trim = "" Or txtChannel.Text.Trim = "" _
                    Then
                        'At least one has to have information so look at the logner lists.
                        Select Case tabctrlFavs.SelectedIndex
                            ' Each favourites tab maps to its own list box. A tab with no
                            ' selection, or a tab index above 2, leaves strFav empty and leads to
                            ' the warning below.
                            Case 0
                                If lstFavs01.SelectedIndex > -1 Then
                                    strFav = lstFavs01.SelectedItem.ToString
                                End If
                            Case 1
                                If lstFavs02.SelectedIndex > -1 Then
                                    strFav = lstFavs02.SelectedItem.ToString
                                End If
                            Case 2
                                If lstFavs03.SelectedIndex > -1 Then
                                    strFav = lstFavs03.SelectedItem.ToString
                                End If
                        End Select

                        ' A string compares greater than "" only when it is non-empty, so this
                        ' tests whether a favourite was picked.
                        If strFav > "" Then
                            'Get quick plot code from that string
                            bits = strFav.Split("{")

                            ' Favourite entries are stored as "code { header }", the form
                            ' SaveNormalFavourite builds, so the text before the first brace is
                            ' the plot code. For example, "ABC.XY.00.BHZ { Hill site }" gives
                            ' "ABC.XY.00.BHZ" once the trailing space is trimmed.
                            DisplayWebicorderPlot(bits(0).Trim, "IRIS")

                        Else
                            MessageBox.Show( _
                            uos(".opaear trdon elfe l smlnaCdakotN,ott h eclss eiuvf nstl  teco er idli blatu enh n rwe niaSetdtee i'troa'o A"), _
                            AppTitle, _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub

                        End If

                    Else
                        'Form the code from the stationt tab. Do a complete minimum check.
                        If CheckMinParameters() = True Then
                            ' Location may be empty, which leaves two dots together: station ABC,
                            ' network XY, a blank location and channel BHZ give "ABC.XY..BHZ".
                            ' Nothing is displayed when CheckMinParameters returns False.
                            strCode = txtStation.Text.Trim() & "." & txtNetwork.Text.Trim() & "." & _
                                                    txtLocation.Text.Trim() & "." & txtChannel.Text.Trim()

                            DisplayWebicorderPlot(strCode, "IRIS")

                        End If

                    End If

                Case 1 'Other 1

                    ' Pages of tabOther1 are told apart by their Tag string, not their index, so
                    ' reordering the pages does not change which routine runs. A page whose tag
                    ' matches no case does nothing.
                    Dim strTag As String = tabOther1.SelectedTab.Tag.ToString
                    Select Case strTag
                        Case "BGS"

                            ' Only the first selected row is used, even when several rows are
                            ' selected.
                            If dgvBGS.SelectedRows.Count > 0 Then

                                If cboBGSPeriod.SelectedIndex > -1 Then
                                    ' Period index 0 takes the value in column 4 and any other
                                    ' period takes column 5. With no period chosen, nothing is
                                    ' shown.
                                    If cboBGSPeriod.SelectedIndex = 0 Then
                                        DisplayBGSPlot(dgvBGS.SelectedRows(0).Cells(4).Value.ToString)

                                    Else
                                        DisplayBGSPlot(dgvBGS.SelectedRows(0).Cells(5).Value.ToString)
                                    End If

                                End If

                            End If

                        Case "CERI"

                            If dgvCERI.SelectedRows.Count > 0 Then
                                ' Columns 2 and 3 of the first selected row are passed as the two
                                ' arguments.
                                DisplayCeriPlot(dgvCERI.SelectedRows(0).Cells(2).Value.ToString, _
                                                dgvCERI.SelectedRows(0).Cells(3).Value.ToString)

                            End If

                        Case "ESPANA"
                            DisplaySpanishPlot()

                        Case "INGVOV"

                        Case "LISS"
                            DisplayLissListsPLot()

                        Case "BBNet"
                            If dgvBBNet.SelectedRows.Count > 0 Then
                                ' Column 1 of the first selected row is the only value passed.
                                DisplayBBNetPlot(dgvBBNet.SelectedRows(0).Cells(1).Value.ToString)

                            End If

                        Case "NZD"
                            DisplayNewZealandDrum()

                    End Select

                Case 2 '---------------------------------------------------------------------------- Other2 '

                Case Else


            End Select


        Catch ex As Exception
            ' The user sees the fixed message followed by the exception text. The same text goes
            ' to the events log as a general error, with number 112 and a fixed identifier.
            MessageBox.Show(uos(".cenvon h o eglp gowte nheoeniencietrfsiooA.nr nwgitmS") & vbCrLf & vbCrLf & ex.Message, _
                    AppTitle, _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            QVSEventsLog.WriteLogEntry(ex.Message, _
                QVSEventsHandler.QVSLogEntryType.qetGeneralError, 112, "F8FEC35BFD99BCBBB976")

        End Try


    End Sub

    ''' <summary>
    ''' Only the main tab (index 0) accepts favourites. There, favourites tabs 0 to 2 take a normal
    ''' save into their own list and any other favourites tab takes the special save. Every other
    ''' main tab just gets an information message.
    ''' </summary>
    Private Sub AddToFavourites(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim y As Integer
        y = tabctrlMain.SelectedIndex

        Select Case y
            Case 0
                'This is the basic a normal save to favourites.
                Select Case tabctrlFavs.SelectedIndex
                    Case 0, 1, 2
                        SaveNormalFavourite(sender, e)
                        Exit Select

                    Case Else
                        SaveSpecialFavourite(sender, e)

                End Select

            Case Else
                MessageBox.Show(uos("There no favourites for this tab."), AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Select


    End Sub

    ''' <summary>
    ''' Saves the displayed plot into the list of the current favourites tab. It checks that a plot
    ''' is shown, that its tag matches the four boxes and that the required boxes are filled, then
    ''' asks for confirmation and a header. It writes through MGeneral.Config.SaveAPlot and adds the
    ''' entry to the list box only on success, so the list and the configuration stay in step.
    ''' </summary>
    Private Sub SaveNormalFavourite(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim bits() As String
        Dim strReturn As String = ""
        Dim code1 As String = "IRIS"
        Dim strImage As String = ""
        Dim strFav As String = ""
        Dim tabY As Integer
        Dim rowToChange As DataRow
        Dim strLastHeader As String = ""
        tabY = 0
        rowToChange = Nothing
        bits = Nothing


        ' picTrace.Tag holds the code of the plot on screen. Nothing means no plot has been shown
        ' yet, which gets the message at the end.
        If picTrace.Tag Is Nothing = False Then

            ' The tag is split on dots into station, network, location and channel, in that order.
            ' Parts 0 to 3 line up with the four text boxes, so any box changed after loading
            ' blocks the save.
            bits = picTrace.Tag.ToString.Split(".")
            If txtStation.Text.Trim = bits(0) AndAlso txtNetwork.Text.Trim = bits(1) AndAlso _
            txtLocation.Text.Trim = bits(2) AndAlso txtChannel.Text.Trim = bits(3) Then
                'The code is consistent with the image (unless someone changes the bloody code.

                strReturn = uos("soprdoie ru cu IItl ercbWyeQkaQSR")

                ' Location is the one box allowed to be empty.
                If txtStation.Text.Trim = "" Or txtNetwork.Text.Trim = "" Or txtChannel.Text.Trim = "" _
                Then
                    MessageBox.Show(uos("kabe a otcL.ern eiqrealnaCdakotN,ott h eiuvfo opadao er Inl bncniao sitedrue r enh n rwe niaSetstroa ttl  d trdon"), AppTitle, _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub

                Else
                    ' Button2 makes Cancel the default, so pressing Enter does not save. The
                    ' message names the current favourites tab.
                    If MessageBox.Show(uos(".avste h pr eiuvfo sseiscgah hoie e sosm sctdsrgam ogtn ael a") & ":  '" & _
                        tabctrlFavs.TabPages(tabctrlFavs.SelectedIndex).Text & "'. " & _
                        uos("s opsh o cuseTitl itrfero h") & ": " & strReturn, AppTitle, _
                        MessageBoxButtons.OKCancel, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK Then

                        'The structure is very similar to the populate plot list so protype this from there.
                        If CheckMinParameters() = True Then
                            ' Favourites tabs are numbered from 1 for SaveAPlot, so tab index 0 is
                            ' saved as list 1.
                            tabY = tabctrlFavs.SelectedIndex + 1
                            ' The header offered to the user starts as the location column of the
                            ' row from GetStationData, or empty when no row is found.
                            rowToChange = GetStationData()
                            If rowToChange Is Nothing = False Then
                                strLastHeader = rowToChange.Item("location").ToString
                            Else
                                strLastHeader = ""
                            End If

                            ' InputBox returns an empty string on Cancel, so Cancel and a blank
                            ' header both end the save here with nothing written.
                            strLastHeader = InputBox(uos(")encli xtetginl(.ercrsh o otice tsetrteeallca lwte h nkaB rdoe itrfniprsdei h en seP"), AppTitle, strLastHeader)
                            If strLastHeader.Trim > "" Then
                                strImage = txtStation.Text.Trim() & "." & txtNetwork.Text.Trim() & "." & _
                                                        txtLocation.Text.Trim() & "." & txtChannel.Text.Trim()

                                ' The list box is updated only when SaveAPlot returns True. On
                                ' False, the first entry of ConfigErrors explains why.
                                If MGeneral.Config.SaveAPlot(tabY, strImage, strLastHeader, True) Then
                                    'The item was written to the configuration so add it to the lower two lists.
                                    strReturn = strImage & " { " & strLastHeader & " }"
                                    Select Case tabctrlFavs.SelectedIndex
                                        Case 0
                                            ' Each new entry carries "IRIS" as its second value,
                                            ' the same source name that ViewPlotImage passes to
                                            ' DisplayWebicorderPlot.
                                            lstFavs01.Items.Add(New CfgLists.TT(strReturn, code1))
                                        Case 1
                                            lstFavs02.Items.Add(New CfgLists.TT(strReturn, code1))

                                        Case 2
                                            lstFavs03.Items.Add(New CfgLists.TT(strReturn, code1))

                                    End Select

                                Else
                                    MessageBox.Show(uos(" stroa ttl h vso eiF:eiuvfo opetea tdla") & MGeneral.Config.ConfigErrors(0).Message, MGeneral.AppTitle, _
                                                     MessageBoxButtons.OK, MessageBoxIcon.Error)

                                End If

                            End If

                        End If

                    End If

                End If


            Else
                MessageBox.Show(uos(".ig r n fte odoe seP.eo h isdclnacdaniao kotn,ott h ca o edeaiddo h ogteTnaaytdayicrr alreal sxbetn eo enh n otcl,rwe niasethtmtnso gm ealetf a h"),
                                AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

        Else
            MessageBox.Show(uos("seopstroa tea h cemcncuyeoe agmisadylsdea tea oscr eiuvfo vsetenmo a o rfbmrose  eapi vho vhuY"),
                                AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If


    End Sub

    ''' <summary>
    ''' Saves the displayed plot as a special favourite, together with the current output settings:
    ''' folders, sizes, output types and monochrome flags for the main, second and thumbnail images,
    ''' plus the six PSV values. It runs the same tag and box checks as SaveNormalFavourite and asks
    ''' for descriptive details. It saves through MGeneral.Config.SaveASpecialPlot and adds the
    ''' entry to lstFavsSpecial only when that save succeeds.
    ''' </summary>
    Private Sub SaveSpecialFavourite(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim bits() As String
        Dim strReturn As String = ""
        Dim spi As New SpecialPlotsClass
        bits = Nothing

        'this saves a picture from the main list into a special only list

        If picTrace.Tag Is Nothing = False Then

            ' This is the same tag check as the normal save: the boxes must still hold the code of
            ' the plot on screen.
            bits = picTrace.Tag.ToString.Split(".")
            If txtStation.Text.Trim = bits(0) AndAlso txtNetwork.Text.Trim = bits(1) AndAlso _
            txtLocation.Text.Trim = bits(2) AndAlso txtChannel.Text.Trim = bits(3) Then
                'The code is consistent with the image (unless someone changes the bloody code.

                If txtStation.Text.Trim = "" Or txtNetwork.Text.Trim = "" Or txtChannel.Text.Trim = "" _
                       Then
                    ' Both this check and the tag check run before the user is asked for anything.
                    MessageBox.Show("In order to add a plot to favourites the Station, Network and Channel are required entries. Location can be blank.", AppTitle, _
                   MessageBoxButtons.OK, MessageBoxIcon.Information)

                Else

                    ' The details box starts with the tag text. Cancel or blank input returns an
                    ' empty string and ends the save with nothing written.
                    strReturn = InputBox("Enter the details you want in order to identify this special favourite item.", "Save special favourite", picTrace.Tag.ToString)
                    If strReturn.Trim > "" Then
                        'Fill a configuration object and save a special plot.

                        If cmdMainFolder.Tag.ToString = "" Then
                            ' The main folder is read from the button's Tag. No stops here so a
                            ' folder can be chosen first, while Yes continues and saves the empty
                            ' folder as it stands.
                            If MessageBox.Show("Warning: The main folder has not been specifically defined. This ideally needs to be done for a special favourite save." & vbCrLf & vbCrLf & "Please answer No to define a folder using the command button and then try again, or answer Yes to continue.",
                                               AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then
                                Exit Sub
                            End If
                        End If
                        'MainFolder 
                        spi.MainFolder = cmdMainFolder.Tag.ToString
                        'MainHeight
                        spi.MainHeight = nudHeight.Value
                        'MainMonochrome
                        spi.MainMonochrome = chkMainMono.Checked
                        'MainOutType
                        spi.MainOutType = cboMainType.SelectedIndex
                        'MainWidth
                        spi.MainWidth = nudWidth.Value
                        'PSV01
                        spi.PSV01 = Val(txt01s.Text)
                        'PSV02
                        spi.PSV02 = Val(txt02s.Text)
                        'PSV03
                        spi.PSV03 = Val(txt03s.Text)
                        'PSV04
                        spi.PSV04 = Val(txt04s.Text)
                        'PSV05
                        spi.PSV05 = Val(txt05s.Text)
                        'PSV06
                        spi.PSV06 = Val(txt06s.Text)
                        'PSVActivated
                        spi.PSVActivated = chkScaleActive.Checked
                        'Pic2Folder
                        spi.Pic2Folder = cmdP2Folder.Tag.ToString
                        'Pic2Monochrome
                        spi.Pic2Monochrome = chkScaledMono.Checked
                        'Pic2OutType
                        spi.Pic2OutType = cboPic2Type.SelectedIndex
                        'Pic2Scaled
                        spi.Pic2Scaled = chkCreatePic2.Checked
                        'Pic2ScaledValue
                        spi.Pic2ScaledValue = nudP2ScalePercent.Value
                        'ThumbFolder
                        spi.ThumbFolder = cmdThumbFolder.Tag.ToString
                        'ThumbFromImage2
                        spi.ThumbFromImage2 = chkUseP2.Checked
                        'ThumbInMainFolder
                        spi.ThumbInMainFolder = chkUseMainFolder.Checked
                        'ThumbMonochrome
                        spi.ThumbMonochrome = chkThumbMono.Checked
                        'ThumbnailON
                        spi.ThumbnailON = chkCreateThumb.Checked
                        'ThumbScaledValue
                        spi.ThumbScaledValue = nudThumSize.Value
                        'ThumbOutType 
                        spi.ThumbOutType = cboThumbType.SelectedIndex
                        'PlotCode (the original plot code to be saved rather than the favourites one used above.
                        spi.PlotCode = txtStation.Text.Trim() & "." & txtNetwork.Text.Trim() & "." & txtLocation.Text.Trim() & "." & txtChannel.Text.Trim()
                        'PlotDetails.
                        spi.PlotDetails = strReturn

                        ' On failure, the first ConfigErrors message is shown and the list is left
                        ' unchanged.
                        If MGeneral.Config.SaveASpecialPlot(spi, True) = False Then
                            'Failure
                            MessageBox.Show("Failed to save the plot to favourites: " & MGeneral.Config.ConfigErrors(0).Message, AppTitle, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Else

                            ' The list text follows the same "code { details }" form as normal
                            ' favourites, for example "ABC.XY..BHZ { Hill site }".
                            If spi.PlotDetails.Trim > "" Then
                                strReturn = spi.PlotCode & " { " & spi.PlotDetails & " }"
                            Else
                                strReturn = spi.PlotCode
                            End If

                            ' Unlike normal favourites, the second value here is the bare plot
                            ' code rather than a source name.
                            lstFavsSpecial.Items.Add(New CfgLists.TT(strReturn, spi.PlotCode))

                        End If

                    End If

                End If


            Else
                MessageBox.Show("The tag of the loaded image does not match the station, network, location and channel codes in the boxes. Please reload or rectify and try again.",
                                AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

        Else
            MessageBox.Show("You have to have displayed a seismogram before you can commence the save to favourites process.", AppTitle, _
            MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If


    End Sub


End Class
