' Builds a helicorder plot download address from whichever source list or grid the user
' double-clicks, then hands a source tag and a code string to DisplayWebicorderPlot. The sources
' are IRIS favourites, GeoNet, CERI, BGS, BBNET, LISS, Spain and free addresses. Several sources
' pack the download URL and a local file name into one string separated by "|".
' DisplayWebicorderPlot splits that string per source and sets the form-level m_strCurrentWebFile
' and m_strCurrentPlot. It then fills LinkLabel1 with site links, downloads the image into the
' temp folder, shows it in picTrace and refreshes the scaled-size tooltips.
Imports System.Text

Partial Public Class FWebicorderViewer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Made visible by DisplayWebicorderPlot once a downloaded image is available.
    ''' </summary>
    Friend WithEvents lblStatus As System.Windows.Forms.Label

    ''' <summary>
    ''' Matches the selected favourite against the special plots in m_listSP, loads that entry's
    ''' output settings into the form controls, then shows the plot as an IRIS plot.
    ''' </summary>
    Private Sub SpecialFavsClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFavsSpecial.DoubleClick
        ' Get the selected entry
        ' Break out the code and fill the config entries in QVSConfig from the special plots array
        ' This triggers the configuration so the special plot gets done

        Dim strarr() As String
        Dim strSelectedRow As String = ""
        Dim strPlotCode As String = ""
        Dim ttemp As New QVSConfiguration.CfgLists.TT

        ' While the list is in selection mode, a double-click neither loads settings nor
        ' downloads.
        If m_bFavsListInSelectionMode Then Exit Sub

        If lstFavsSpecial.SelectedItem Is Nothing Then Exit Sub
        strPlotCode = lstFavsSpecial.SelectedItem.ToString
        ' The text before the first "{" is the plot code, so "AAA.BB.CC.DDD {note}" gives
        ' "AAA.BB.CC.DDD " before trimming; with no "{" the whole item text is used.
        strarr = strPlotCode.Split("{"c)
        For Each sp As QVSConfiguration.SpecialPlotsClass In m_listSP
            If sp.PlotCode = strarr(0).Trim Then
                chkScaleActive.Checked = sp.PSVActivated
                txt01s.Text = sp.PSV01.ToString
                txt02s.Text = sp.PSV02.ToString
                txt03s.Text = sp.PSV03.ToString
                txt04s.Text = sp.PSV04.ToString
                txt05s.Text = sp.PSV05.ToString
                txt06s.Text = sp.PSV06.ToString

                chkMainMono.Checked = sp.MainMonochrome
                ' The index is taken from the enum's numeric value, so each combo's item order
                ' must follow its enum's order.
                cboMainType.SelectedIndex = CInt(sp.MainOutType)
                ' NumericUpDown.Value throws if the stored value is outside the control's Minimum
                ' to Maximum, and that exception leaves this handler.
                nudHeight.Value = sp.MainHeight
                nudWidth.Value = sp.MainWidth
                ' The folder path lives in the button's Tag, and the tooltip shows the same path
                ' to the user.
                cmdMainFolder.Tag = sp.MainFolder
                Me.ToolTip1.SetToolTip(cmdMainFolder, sp.MainFolder)

                chkCreatePic2.Checked = sp.Pic2Scaled
                nudP2ScalePercent.Value = sp.Pic2ScaledValue
                chkScaledMono.Checked = sp.Pic2Monochrome
                cboPic2Type.SelectedIndex = CInt(sp.Pic2OutType)
                cmdP2Folder.Tag = sp.Pic2Folder
                Me.ToolTip1.SetToolTip(cmdP2Folder, sp.Pic2Folder)

                chkCreateThumb.Checked = sp.ThumbnailON
                chkUseP2.Checked = sp.ThumbFromImage2
                chkUseMainFolder.Checked = sp.ThumbInMainFolder
                nudThumSize.Value = sp.ThumbScaledValue
                chkThumbMono.Checked = sp.ThumbMonochrome
                cmdThumbFolder.Tag = sp.ThumbFolder
                Me.ToolTip1.SetToolTip(cmdThumbFolder, sp.ThumbFolder)
                cboThumbType.SelectedIndex = CInt(sp.ThumbOutType)

                ' Only the first entry with a matching code is applied.
                Exit For
            End If
        Next

        ' Runs even when no special plot matched, so the plot is still shown with whatever
        ' settings the controls already hold.
        DisplayWebicorderPlot(strarr(0).Trim, "IRIS")


    End Sub

    Private Sub GeonetListDblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstGeoNet.DoubleClick
        DisplayNewZealandDrum()
    End Sub

    Private Sub dgvCERI_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCERI.CellDoubleClick
        ' Get the string values for the heli and the network from the listview and call the plot download

        If e.RowIndex > -1 Then
            ' A row index of -1 is the header row, so header double-clicks are ignored; column 2
            ' supplies the heli code and column 3 the network part code.
            DisplayCeriPlot(dgvCERI.Rows(e.RowIndex).Cells(2).Value.ToString, dgvCERI.Rows(e.RowIndex).Cells(3).Value.ToString)
        End If

    End Sub

    Private Sub BGSDataGridDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBGS.CellDoubleClick

        ' Now picks up the partial network code directly for both html page and image to display

        If e.RowIndex > -1 Then
            ' With no period selected nothing happens; period index 0 takes the code from column 4
            ' and every other period from column 5.
            If cboBGSPeriod.SelectedIndex > -1 Then
                If cboBGSPeriod.SelectedIndex = 0 Then
                    DisplayBGSPlot(dgvBGS.Rows(e.RowIndex).Cells(4).Value.ToString)
                Else
                    DisplayBGSPlot(dgvBGS.Rows(e.RowIndex).Cells(5).Value.ToString)
                End If
            End If
        End If

    End Sub

    Private Sub dgvBBNet_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBBNet.RowEnter
        ' Need to intercept attempts to select dates outside the set range

        Dim dtToday As Date = DateTime.UtcNow.Date

        ' Re-limits the date picker to the entered row's available range, where column 5 is the
        ' first date and column 6 the last.
        If e.RowIndex > -1 Then
            ' MinDate is first dropped to a fixed early date so that lowering MaxDate and moving
            ' Value below cannot conflict with the previous row's minimum.
            dtpBBNet.MinDate = CDate("2002-01-01") ' may change for updated BBNET setups
            ' A value later than the row's last date is moved down to the early minimum before
            ' MaxDate is lowered, so the value stays inside the new range.
            If CDate(dgvBBNet.Rows(e.RowIndex).Cells(6).Value) < dtpBBNet.Value Then dtpBBNet.Value = dtpBBNet.MinDate
            dtpBBNet.MaxDate = CDate(dgvBBNet.Rows(e.RowIndex).Cells(6).Value)
            ' If MDI in CEE (no daylight saving) then MaxDate could be UTC +1 i.e. after UTC now, so....
            If DateValue(CStr(dtpBBNet.MaxDate)) > dtToday Then
                If dtpBBNet.Value > dtToday Then
                    dtpBBNet.Value = dtToday
                End If
            Else
                dtpBBNet.Value = dtpBBNet.MaxDate
            End If
            ' The row's real first date is applied only after Value and MaxDate are settled.
            dtpBBNet.MinDate = CDate(dgvBBNet.Rows(e.RowIndex).Cells(5).Value)
        End If

    End Sub

    Private Sub BBNetDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBBNet.CellDoubleClick
        If e.RowIndex > -1 Then
            ' Reads the selected row rather than e.RowIndex; column 1 holds the plot code passed
            ' to DisplayBBNetPlot.
            If dgvBBNet.SelectedRows.Count > 0 Then
                DisplayBBNetPlot(dgvBBNet.SelectedRows(0).Cells(1).Value.ToString)
            End If
        End If
    End Sub

    ' BGS web sites

    Private Sub DisplayBGSPlot(ByVal NetworkPartCode As String)

        Dim strBreaks() As String

        Dim strDocFile As String = ""
        Dim strPicFile As String = ""
        ' The code needs at least four dot-separated parts; "S.N.C.L" on a chosen day gives
        ' heli_dir_l/S_L_N_C.yyyyMMdd00.gif, with the date taken from dtpBGS.
        strBreaks = NetworkPartCode.Split("."c)
        strDocFile = "http://www.earthquakes.bgs.ac.uk/helicorder/heli_dir_" & strBreaks(3).ToLower & "/" & strBreaks(0) & "_" & strBreaks(3) & "_" & strBreaks(1) & "_" & strBreaks(2) & "." & dtpBGS.Value.ToString("yyyyMMdd") & "00.gif"
        ' The local name is the untouched code plus the day, and it is joined to the URL with "|"
        ' for the BGS case of DisplayWebicorderPlot.
        strPicFile = NetworkPartCode & "_" & dtpBGS.Value.ToString("yyyyMMdd") & ".gif"
        DisplayWebicorderPlot(strDocFile & "|" & strPicFile, "BGS")

    End Sub

    ' CERI web sites

    Private Sub DisplayCeriPlot(ByVal HeliCode As String, ByVal NetworkPartCode As String)

        Dim strPlot As String

        ' Builds the complete download URL, which DisplayWebicorderPlot uses as given.
        strPlot = ReturnCeriWebPlot(HeliCode, NetworkPartCode)
        ' Pass the whole download url to the general routine
        DisplayWebicorderPlot(strPlot, "CERI")

    End Sub

    Private Function ReturnCeriWebPlot(ByVal HeliCode As String, ByVal NetworkPartCode As String) As String

        Dim strarr() As String
        Dim blnAMFlag As Boolean
        Dim dtCeri As Date
        Dim dtNewDate As Date
        Dim strText As String = ""
        Dim strDate As String
        Dim strGif As String
        Dim strSecondPart As String
        Dim dtCeriNow As Date = DateTime.UtcNow

        blnAMFlag = True
        strDate = ""
        strGif = ""
        strSecondPart = ""
        ' HeliCode must hold four space-separated parts; with fewer, the debugger stops here and
        ' indexing them later throws.
        strarr = HeliCode.Split(" "c)
        If strarr.Length <> 4 Then
            ' Shouldn't happen, but leave a signpost for debug
            System.Diagnostics.Debugger.Break()
        End If

        ' Need to work out how to get the US Central time to do our calculations on
        ' Use UTC-6 from the beginning of November till the 3rd Sunday in March and UTC-5 April to October

        If Month(dtCeriNow) > 3 And Month(dtCeriNow) < 11 Then
            dtCeri = dtCeriNow.AddHours(-5)
        ElseIf Month(dtCeriNow) = 3 Then
            ' The first Sunday found only clears blnAMFlag, so the switch is decided on the second
            ' Sunday of March; before that day, or on it before 08:00 UTC, UTC-6 still applies.
            For i As Integer = 1 To 16
                ' Weekday uses Sunday as day 1 by default, which matches vbSunday; the second
                ' Sunday always falls within days 8 to 14, so the loop always reaches Exit For.
                If Weekday(DateSerial(Year(dtCeriNow), 3, i)) = vbSunday Then
                    ' This is Sunday of third week
                    If blnAMFlag = False Then
                        If dtCeriNow.Day < i OrElse (dtCeriNow.Day = i AndAlso Hour(dtCeriNow) < 8) Then
                            dtCeri = dtCeriNow.AddHours(-6)
                        Else
                            dtCeri = dtCeriNow.AddHours(-5)
                        End If
                        Exit For
                    Else
                        blnAMFlag = False
                    End If
                End If
            Next
        ElseIf Month(dtCeriNow) = 11 Then
            ' This is the first Sunday in November so we are still in SDT till the appropriate hour
            For i As Integer = 1 To 8
                ' The first Sunday of November always falls within days 1 to 7; before it, or on
                ' it before 08:00 UTC, UTC-5 still applies, otherwise UTC-6.
                If Weekday(DateSerial(Year(dtCeriNow), 11, i)) = vbSunday Then
                    If dtCeriNow.Day < i OrElse (dtCeriNow.Day = i AndAlso Hour(dtCeriNow) < 8) Then
                        dtCeri = dtCeriNow.AddHours(-5)
                    Else
                        dtCeri = dtCeriNow.AddHours(-6)
                    End If
                    Exit For
                End If
            Next
        Else
            'We are in November to 1st Sunday not in SDT
            dtCeri = dtCeriNow.AddHours(-6)
        End If


        ' Each slot steps back a further 12 hours of Central time, and the hour of the shifted
        ' time picks the half-day image, "00.gif" before noon and "12.gif" from noon on; for
        ' example 15:00 with slot 1 becomes 03:00 the same day and gives ".yyyyMMdd00.gif".
        Select Case cboSlot.SelectedIndex
            Case 0
                strDate = "." & dtCeri.ToString("yyyyMMdd")
                If Hour(dtCeri) < 12 Then
                    strGif = "00.gif"
                Else
                    strGif = "12.gif"
                End If
            Case 1
                dtNewDate = dtCeri.AddHours(-12)
                strDate = "." & dtNewDate.ToString("yyyyMMdd")
                If Hour(dtNewDate) < 12 Then
                    strGif = "00.gif"
                Else
                    strGif = "12.gif"
                End If
            Case 2
                dtNewDate = dtCeri.AddHours(-24)
                strDate = "." & dtNewDate.ToString("yyyyMMdd")
                If Hour(dtNewDate) < 12 Then
                    strGif = "00.gif"
                Else
                    strGif = "12.gif"
                End If
            Case 3
                dtNewDate = dtCeri.AddHours(-36)
                strDate = "." & dtNewDate.ToString("yyyyMMdd")
                If Hour(dtNewDate) < 12 Then
                    strGif = "00.gif"
                Else
                    strGif = "12.gif"
                End If
            Case 4
                dtNewDate = dtCeri.AddHours(-48)
                strDate = "." & dtNewDate.ToString("yyyyMMdd")
                If Hour(dtNewDate) < 12 Then
                    strGif = "00.gif"
                Else
                    strGif = "12.gif"
                End If
            Case 5
                dtNewDate = dtCeri.AddHours(-60)
                strDate = "." & dtNewDate.ToString("yyyyMMdd")
                If Hour(dtNewDate) < 12 Then
                    strGif = "00.gif"
                Else
                    strGif = "12.gif"
                End If
        End Select

        ' NetworkPartCode is placed straight after the host with no separator, so it must carry
        ' the path up to the file name; the four heli parts are joined with "_".
        strSecondPart = NetworkPartCode & strarr(0) & "_" & strarr(1) & "_" & strarr(2) & "_" & strarr(3) & strDate & strGif
        strText = "http://folkworm.ceri.memphis.edu" & strSecondPart

        Return strText

    End Function

    ' NZ GeoNet web sites

    Private Sub DisplayNewZealandDrum()
        Dim ttemp As New QVSConfiguration.CfgLists.TT


        If lstGeoNet.SelectedIndex < 0 Then Exit Sub
        ' Each GeoNet list item is a CfgLists.TT whose SecondEntry already holds the full image
        ' URL.
        ttemp = CType(lstGeoNet.SelectedItem, QVSConfiguration.CfgLists.TT)
        ' Pass the whole download url to the general routine
        DisplayWebicorderPlot(ttemp.SecondEntry, "NZD")

    End Sub

    Private Sub DisplayLissListsPLot()
        ' The LISS web sites

        Dim ttemp As New QVSConfiguration.CfgLists.TT

        If lstLISS.SelectedIndex < 0 Then Exit Sub
        ' Each LISS list item is a CfgLists.TT, and its SecondEntry holds the full image URL
        ' passed on unchanged.
        ttemp = CType(lstLISS.SelectedItem, QVSConfiguration.CfgLists.TT)
        ' Pass the whole download url to the general routine
        DisplayWebicorderPlot(ttemp.SecondEntry, "LISS")

    End Sub

    Private Sub DisplaySpanishPlot()
        ' 3 variable pieces to the download directory address

        Dim strFirstSection As StringBuilder = Nothing
        Dim strSecondSection As StringBuilder = Nothing
        Dim strCode As String = ""

        ' With nothing selected the routine exits without downloading; list positions 0 to 6 map
        ' to fixed station and channel codes.
        If lstSpain.SelectedIndex > -1 Then
            strFirstSection = New StringBuilder("http://www.02.ign.es/ign/resources/volcanologia/DATOS/")
            strSecondSection = New StringBuilder("")

            ' They need, amongst other things, the station in upper case
            Select Case lstSpain.SelectedIndex
                Case 0
                    strSecondSection.Append("CCAN.SHZ")
                    strCode = "CCAN"
                Case 1
                    strSecondSection.Append("EFAM.HHZ")
                    strCode = "EFAM"
                Case 2
                    strSecondSection.Append("CFUE.HHZ")
                    strCode = "CFUE"
                Case 3
                    strSecondSection.Append("EOSO.HHZ")
                    strCode = "EOSO"
                Case 4
                    strSecondSection.Append("EGOM.HHZ")
                    strCode = "EGOM"
                Case 5
                    strSecondSection.Append("EHIG.SHZ")
                    strCode = "EHIG"
                Case 6
                    strSecondSection.Append("CHIE.SHZ")
                    strCode = "CHIE"
            End Select

            ' The download path is year/STATION/imagenes_sismica/ then DIA or DIA_SP, then
            ' STATION_yyyy-MM-dd.jpg, or _sp.jpg for the spectrogram option.
            strFirstSection.Append(Format(Year(mcalSpain.SelectionStart), "0000") & "/" & strCode & "/imagenes_sismica/")
            If optSpSpectro.Checked Then
                strFirstSection.Append("DIA_SP")
            Else
                strFirstSection.Append("DIA")
            End If
            strFirstSection.Append("/" & strCode & "_" & mcalSpain.SelectionStart.ToString("yyyy-MM-dd"))
            If optSpSpectro.Checked Then
                strFirstSection.Append("_sp.jpg")
            Else
                strFirstSection.Append(".jpg")
            End If

            ' The second section becomes the local file name, for example
            ' "CCAN.SHZ_yyyy-MM-dd_sp.jpg" for a spectrogram.
            strSecondSection.Append("_" & mcalSpain.SelectionStart.ToString("yyyy-MM-dd"))
            If optSpSpectro.Checked Then
                strSecondSection.Append("_sp.jpg")
            Else
                strSecondSection.Append(".jpg")
            End If

        Else
            Exit Sub
        End If

        ' A list index above 6 leaves both the station code and the local name prefix empty.
        DisplayWebicorderPlot(strFirstSection.ToString & "|" & strSecondSection.ToString, "ESPANA")

    End Sub

    Private Sub DisplayBBNetPlot(ByVal PlotCode As String)

        Dim strWebFile As String = ""
        Dim strarr() As String

        ' Only the first dot-separated part, upper-cased, names the station in the URL.
        strarr = PlotCode.Split("."c)
        ' The selected day is compared without its time: today (UTC) or the picker's MaxDate uses
        ' the live ".active.gif", and any other day uses the archive path
        ' qplot_all/yyyy/MM/STATION.yyyyMMdd.gif.
        If DateValue(CStr(dtpBBNet.Value)) = DateTime.UtcNow.Date OrElse DateValue(CStr(dtpBBNet.Value)) = dtpBBNet.MaxDate Then
            strWebFile = "http://bbnet.gein.noa.gr/qplot/" & strarr(0).ToUpper & ".active.gif"
        Else
            strWebFile = "http://bbnet.gein.noa.gr/qplot_all/" & Format(Year(dtpBBNet.Value), "0000") & "/" & _
                                Format(Month(dtpBBNet.Value), "00") & "/" & strarr(0).ToUpper & "." & dtpBBNet.Value.ToString("yyyyMMdd") & ".gif"
        End If
        ' The full plot code follows "|" and becomes the local file name in the BBNET case.
        DisplayWebicorderPlot(strWebFile & "|" & PlotCode, "BBNET")

    End Sub

    ''' <summary>
    ''' Each Source case sets the download URL, m_strCurrentWebFile, m_strCurrentPlot, the temp file
    ''' path and the link label text. After that the shared code downloads and displays the image
    ''' and updates the size tooltips.
    ''' </summary>
    Private Sub DisplayWebicorderPlot(ByVal PlotCode As String, ByVal Source As String)

        Dim strDownloadURL As String = ""
        Dim strTempStoreDir As String = My.Computer.FileSystem.SpecialDirectories.Temp
        Dim strFullSpecifier As String = ""
        Dim strPageFile As String = ""
        Dim strlinkPoint As String = ""
        Dim intPos As Integer = 0
        Dim intPicHeight As Integer = 0
        Dim intPicWidth As Integer = 0
        Dim SaveSize As Size
        Dim strIRISSite As String = ""
        Dim strarr() As String

        Dim mylink As LinkLabel.Link
        Dim sb As New StringBuilder("")

        Try
            ' The wait cursor is always restored in the Finally block, even when a download or
            ' parse throws.
            Cursor = Cursors.WaitCursor
            ' Clearing the links first stops a previous source's link areas from staying on the
            ' new label text.
            Me.LinkLabel1.Links.Clear()
            ' Pick up plot code, pass plot
            ' simple plots first, more complicated later
            Select Case Source
                Case "BBNET"
                    strarr = PlotCode.Split("|"c)
                    strDownloadURL = strarr(0)
                    m_strCurrentWebFile = strDownloadURL
                    m_strCurrentPlot = strarr(1)
                    ' The local file is the temp folder plus the BBNET plot code with ".gif"
                    ' added.
                    strFullSpecifier = strTempStoreDir & "\" & strarr(1) & ".gif"
                    Me.LinkLabel1.Text = "BBNET - Plots for past dates"
                    strlinkPoint = "http://bbnet.gein.noa.gr/HL/real-time-plotting/old-dates"
                    ' The single link covers the whole label text.
                    mylink = New LinkLabel.Link(0, Me.LinkLabel1.Text.Length, strlinkPoint)
                    Me.LinkLabel1.Links.Add(mylink)
                Case "BGS"
                    strarr = PlotCode.Split("|"c)
                    strDownloadURL = strarr(0)
                    m_strCurrentWebFile = strDownloadURL
                    m_strCurrentPlot = strarr(1)
                    strFullSpecifier = strTempStoreDir & "\" & strarr(1)
                    Me.LinkLabel1.Text = "Go to the BGS helicorder web site. Go to the BGS Station Book page."
                    ' LinkLabel.Link takes a start and a length within the label text: 10,14
                    ' covers "BGS helicorder" and 45,16 covers "BGS Station Book", so editing the
                    ' text means recounting these.
                    mylink = New LinkLabel.Link(10, 14, "http://www.earthquakes.bgs.ac.uk/helicorder/heli.html")
                    Me.LinkLabel1.Links.Add(mylink)
                    mylink = New LinkLabel.Link(45, 16, "http://www.earthquakes.bgs.ac.uk/monitoring/broadband_stationbook.html")
                    Me.LinkLabel1.Links.Add(mylink)
                Case "CERI"
                    strDownloadURL = PlotCode
                    m_strCurrentWebFile = strDownloadURL
                    m_strCurrentPlot = NameFromPathAndFilename(PlotCode, False)
                    strFullSpecifier = strTempStoreDir & "\" & m_strCurrentPlot
                    Me.LinkLabel1.Text = "CERI Main Helicorder Page"
                    strPageFile = "http://www.ceri.memphis.edu/seismic/heli/index.html"
                    mylink = New LinkLabel.Link(0, strPageFile.Length, strPageFile)
                    Me.LinkLabel1.Links.Add(mylink)
                Case "ESPANA"
                    strarr = PlotCode.Split("|"c)
                    strDownloadURL = strarr(0)
                    m_strCurrentWebFile = strDownloadURL
                    m_strCurrentPlot = strarr(1)
                    strFullSpecifier = strTempStoreDir & "\" & strarr(1)
                    Me.LinkLabel1.Text = "The Canaries seismographs site in Spanish or English"
                    strPageFile = "http://www.02.ign.es/ign/layoutIn/volcaSenalesAyerHoy.do"
                    ' The two ranges cover "Spanish" (start 34) and "English" (start 45), each 7
                    ' characters long.
                    mylink = New LinkLabel.Link(34, 7, strPageFile)
                    Me.LinkLabel1.Links.Add(mylink)
                    strPageFile = "http://www.02.ign.es/ign/layoutIn/volcaSenalesAyerHoy.do?locale=en"
                    mylink = New LinkLabel.Link(45, 7, strPageFile)
                    Me.LinkLabel1.Links.Add(mylink)
                Case "FREE"
                    strDownloadURL = PlotCode
                    m_strCurrentWebFile = strDownloadURL
                    ' Try to set a more descriptive filename for the plot.
                    intPos = InStrRev(PlotCode, "/")
                    If intPos > 0 Then
                        strPageFile = PlotCode.Substring(intPos)
                        intPos = InStr(strPageFile, ".")
                        m_strCurrentPlot = strPageFile.Substring(0, intPos - 1) & "_" & Today.ToString("yyyyMMdd") & strPageFile.Substring(intPos - 1)
                    Else
                        m_strCurrentPlot = "img"
                    End If
                    strFullSpecifier = strTempStoreDir & "\" & m_strCurrentPlot
                    Me.LinkLabel1.Text = ""

                Case "IRIS"
                    ' The code is split into station, network, location and channel, which are
                    ' shown in their text boxes; the download URL comes from IRISSiteFile.
                    strarr = PlotCode.Split("."c)
                    Me.txtStation.Text = strarr(0)
                    Me.txtNetwork.Text = strarr(1)
                    Me.txtLocation.Text = strarr(2)
                    Me.txtChannel.Text = strarr(3)
                    strDownloadURL = IRISSiteFile(PlotCode)
                    m_strCurrentWebFile = strDownloadURL
                    strFullSpecifier = strTempStoreDir & "\" & m_strCurrentPlot & ".png"

                    ' The station monitor link is the configured base address plus
                    ' "/network/station", and its range 10,20 covers "IRIS Station Monitor".
                    strIRISSite = CStr(Config().GetParameterForID(QVSConfiguration.EnumSets.PValues.plotIRISStationMonitorsBase, ""))
                    Me.LinkLabel1.Text = "Go to the IRIS Station Monitor web page"
                    sb.Length = 0
                    sb.Append(strIRISSite)
                    sb.Append("/" & strarr(1))
                    sb.Append("/" & strarr(0))

                    mylink = New LinkLabel.Link(10, 20, sb.ToString)
                    Me.LinkLabel1.Links.Add(mylink)

                Case "LISS"
                    strDownloadURL = PlotCode
                    m_strCurrentWebFile = strDownloadURL
                    ' Try to set a more descriptive filename for the plot.
                    intPos = InStrRev(PlotCode, "/")
                    strPageFile = PlotCode.Substring(intPos)
                    If strPageFile.Contains("_") Then
                        intPos = InStr(strPageFile, "_")
                        ' With "_", the name keeps the text up to and including the first "_",
                        ' then adds the date and the rest from that "_" again; "AB_CD.gif" becomes
                        ' "AB_yyyyMMdd_CD.gif", while without "_", "AB.gif" becomes
                        ' "AB_yyyyMMdd.gif".
                        m_strCurrentPlot = strPageFile.Substring(0, intPos) & Today.ToString("yyyyMMdd") & strPageFile.Substring(intPos - 1)
                    Else
                        intPos = InStr(strPageFile, ".")
                        m_strCurrentPlot = strPageFile.Substring(0, intPos - 1) & "_" & Today.ToString("yyyyMMdd") & strPageFile.Substring(intPos - 1)
                    End If
                    strFullSpecifier = strTempStoreDir & "\" & m_strCurrentPlot
                    Me.LinkLabel1.Text = ""
                Case "NZD"
                    m_strCurrentWebFile = PlotCode
                    m_strCurrentPlot = NameFromPathAndFilename(PlotCode, False)
                    strDownloadURL = PlotCode
                    ' GeoNet images always go to one fixed temp file, replaced on each download,
                    ' while m_strCurrentPlot keeps the name taken from the URL.
                    strFullSpecifier = strTempStoreDir & "\tempnzdrumfile.png"

                    Me.LinkLabel1.Text = "Click to view this drum " & PlotCode & " on the GeoNet web site"
                    strPageFile = "http://www.geonet.org.nz/quakes/drums"
                    mylink = New LinkLabel.Link(0, strPageFile.Length, strPageFile)
                    Me.LinkLabel1.Links.Add(mylink)

            End Select

            ' The picture is shown only when the download reports success; otherwise the
            ' placeholder image is used.
            If DownloadDataFile(strDownloadURL, strFullSpecifier) Then
                Me.picTrace.BackgroundImage = GetPlotPic(strFullSpecifier)
                If Not CurrentImage() Is Nothing Then
                    lblStatus.Visible = True
                    'Need to compute the Scale% chosen percent Of the original picture-size
                    intPicHeight = CInt((CurrentImage.Height * Me.nudP2ScalePercent.Value) / 100)
                    intPicWidth = CInt((CurrentImage.Width * Me.nudP2ScalePercent.Value) / 100)
                    strFullSpecifier = intPicHeight & "h x " & intPicWidth & "w"
                    ToolTip1.SetToolTip(Me.lblP2Percent, strFullSpecifier)

                    ' now compute the thumbnail conversion for either original or Pic2scaled size
                    'If you look at QVSConfig you'll see a procedure called "ThumbConversionValueChanged()"
                    ' It is collecting the nudThumbSize numeric% setting and multiplying it with the image size
                    ' this is being done for the original image size (chkThumbFromImage2.checked = F)
                    ' and for the Image2 size (the resized image) if chkThumbFromImage2.checked = T
                    If Me.chkUseP2.Checked Then
                        strFullSpecifier = CInt((intPicHeight * Me.nudThumSize.Value) / 100).ToString & "h x " & CInt((intPicWidth * Me.nudThumSize.Value) / 100).ToString & "w"
                        ToolTip1.SetToolTip(Me.lblThumbPercent, strFullSpecifier)
                    Else
                        strFullSpecifier = CInt((CurrentImage.Height * Me.nudThumSize.Value) / 100).ToString & "h x " & CInt((CurrentImage.Width * Me.nudThumSize.Value) / 100).ToString & "w"
                        ToolTip1.SetToolTip(Me.lblThumbPercent, strFullSpecifier)
                    End If
                End If
                m_intPicHeight = PlotPicHeight
                m_intPicWidth = PlotPicWidth
                ' The picture box is sized to the plot dimensions times the zoom factor, so 800 at
                ' a factor of 1.5 gives 1200.
                SaveSize.Height = CInt(m_intPicHeight * m_nsngZoomFactor)
                SaveSize.Width = CInt(m_intPicWidth * m_nsngZoomFactor)
                Me.picTrace.Size = SaveSize
                ' The Tag holds the current plot name alongside the displayed image.
                Me.picTrace.Tag = m_strCurrentPlot
            Else
                Me.picTrace.BackgroundImage = My.Resources.noplot
                ZapImageBits()
            End If

        Catch ex As Exception
            ' Any failure, including a code string with too few parts, is reported to the user and
            ' written to the events log instead of leaving the handler.
            MessageBox.Show("An error occurred getting the plot. Sorry." & vbCrLf & vbCrLf & ex.Message, _
                AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            QVSEventsLog().WriteLogEntry(ex.Message, QVSEventsHandler.QVSLogEntryType.qetGeneralError, 112, "AFCFDA73CD4E2637EA76")
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

    Private Function IRISSiteFile(ByVal PlotCode As String) As String
        ' Delegates to WebicorderFile with False as the second argument.
        Return WebicorderFile(PlotCode, False)
    End Function


End Class
