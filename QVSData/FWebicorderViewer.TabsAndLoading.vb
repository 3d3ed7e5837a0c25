' Builds helicorder image addresses and runs this viewer form's station selection, scale boxes,
' size tooltips, startup loading and saved settings. WebicorderFile and NZDSiteFile turn a
' dot-separated plot code into a path under a configured prefix, and each records a matching key
' in m_strCurrentPlot. WebicorderFile takes its day from m_intJulianDay, which Load and the date
' picker's change handler keep in step with dtpDate. The six scale boxes share m_intTab, which is
' set when a box gains focus, so the up and down buttons act on the last focused box. Closing
' writes those boxes to settings as one pipe-joined string, and Load splits it back.
Partial Public Class FWebicorderViewer
    Inherits System.Windows.Forms.Form

#Region "Webicorder tab"

    ''' <summary>
    ''' Seed plots give base &amp; code &amp; "." &amp; year &amp; "." &amp; three-digit day &amp;
    ''' ".jpg". Other plots add "_h{height}_w{width}" before ".png", and when scales are active they
    ''' also add "_s0." and the scale digits. Example: day 5, height 600, width 800 and scales
    ''' 3,2,0,0,0,0 give "….005_h600_w800_s0.32.png".
    ''' </summary>
    Private Function WebicorderFile(ByVal PlotCode As String, ByVal SeedPlot As Boolean) As String
        Dim strParts() As String
        Dim blnFailed As Boolean
        Dim dtWork As DataTable
        Dim intYear As Integer
        Dim strSource, strFile, strScaleTag, strScales As String
        Dim strBase As String = ""
        strFile = ""
        strSource = "BUD"
        intYear = 0
        dtWork = New DataTable
        blnFailed = False
        strScaleTag = "_s0."
        strScales = ""
        Dim strSize As String = ""

        strParts = PlotCode.Split("."c)
        ' The year comes straight from the picker, but the day comes from m_intJulianDay, so both
        ' depend on the picker's change handler having run.
        intYear = dtpDate.Value.Year

        If SeedPlot = False Then
            strBase = CStr(MGeneral.Config().GetParameterForID(QVSConfiguration.EnumSets.PValues.plotIRISWebiPrefix))
        Else
            strBase = CStr(MGeneral.Config().GetParameterForID(QVSConfiguration.EnumSets.PValues.plotIRISBUDSeedPrefix))
        End If

        If SeedPlot Then
            strFile = strBase & PlotCode & "." & intYear.ToString & "." & m_intJulianDay.ToString("000") & ".jpg"
            ' The key for a seed plot has no size suffix, and the extension is left off.
            m_strCurrentPlot = PlotCode & "." & intYear.ToString & "." & m_intJulianDay.ToString("000")
        Else
            ' Convert.ToInt32 rounds each Decimal spinner value to a whole number before it goes
            ' into the name.
            strSize = "_h" & CStr(Convert.ToInt32(nudHeight.Value)) & "_w" & CStr(Convert.ToInt32(nudWidth.Value))

            If chkScaleActive.Checked Then
                ' Val returns 0 when a box has no leading number, so a blank box adds "0". Each
                ' box adds its whole integer text, so a two-digit value adds two characters.
                strScales = CInt(Val(txt01s.Text)).ToString & CInt(Val(txt02s.Text)).ToString & CInt(Val(txt03s.Text)).ToString & _
                    CInt(Val(txt04s.Text)).ToString & CInt(Val(txt05s.Text)).ToString & CInt(Val(txt06s.Text)).ToString

                ' Trailing zeros are cut so that unset later scales leave no digits: "320000"
                ' becomes "32". All zeros leave an empty string, and the suffix is then just
                ' "_s0.".
                Do While strScales.Length > 0
                    If Not strScales.EndsWith("0") Then
                        Exit Do
                    End If
                    strScales = strScales.Substring(0, strScales.Length - 1)
                Loop

                strSize = strSize & strScaleTag & strScales
            End If

            ' In this branch SeedPlot is False, so the IIf always picks ".png".
            strFile = strBase & PlotCode & "." & intYear.ToString & "." & m_intJulianDay.ToString("000") & strSize & CStr(IIf(SeedPlot, ".jpg", ".png"))
            ' The key matches the file name without the prefix or the extension.
            m_strCurrentPlot = PlotCode & "." & intYear.ToString & "." & m_intJulianDay.ToString("000") & strSize
        End If

        Return strFile
    End Function

    ''' <summary>
    ''' PlotCode needs at least three dot-separated parts. Part 0, lowercased, and part 2 form the
    ''' folder, so "ABC.XX.YY" gives base &amp; "abc/YY/drum.png". The key uses the current UTC year
    ''' and day, not the date picker.
    ''' </summary>
    Private Function NZDSiteFile(ByVal PlotCode As String) As String
        Dim strParts() As String
        Dim intDay, intYear As Integer
        Dim strFile As String
        Dim strBase As String = ""
        strFile = ""
        intYear = Year(DateTime.UtcNow)
        intDay = DateTime.UtcNow.DayOfYear

        strParts = PlotCode.Split("."c)

        strBase = CStr(MGeneral.Config().GetParameterForID(QVSConfiguration.EnumSets.PValues.plotNZDDrumPrefix))
        strFile = strBase & strParts(0).ToLower & "/" & strParts(2) & "/drum.png"
        m_strCurrentPlot = PlotCode & "." & intYear.ToString & "." & intDay.ToString("000")

        Return strFile
    End Function

    ''' <summary>
    ''' Keeps the day label and m_intJulianDay, the day WebicorderFile uses, matched to the picker.
    ''' </summary>
    Private Sub dtpDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate.ValueChanged
        lblJulian.Text = "(" & dtpDate.Value.DayOfYear & ")"
        m_intJulianDay = dtpDate.Value.DayOfYear
    End Sub

    ''' <summary>
    ''' Returns the configuration row for a network and station, or Nothing. It gives Nothing when
    ''' both text boxes are empty and the active favourites tab has no selection, and also when an
    ''' exception is logged. Typed station text takes precedence over the favourites list.
    ''' </summary>
    Private Function GetStationData() As DataRow
        Dim strParts() As String
        Dim blnNoSelection As Boolean
        Dim drStation As DataRow
        Dim ttItem As New QVSConfiguration.CfgLists.TT
        Dim strNetwork As String
        Dim strStation As String = ""
        strNetwork = ""
        drStation = Nothing
        Dim sbWork As New System.Text.StringBuilder("")
        blnNoSelection = False

        Try
            ' The empty-selection test runs only when both text boxes are blank. A station typed
            ' on its own skips it.
            If txtStation.Text.Trim = "" And txtNetwork.Text.Trim = "" Then
                Select Case tabctrlFavs.SelectedIndex
                    Case 0
                        If lstFavs01.SelectedIndex < 0 Then
                            blnNoSelection = True
                        End If
                    Case 1
                        If lstFavs02.SelectedIndex < 0 Then
                            blnNoSelection = True
                        End If
                    Case 2
                        If lstFavs03.SelectedIndex < 0 Then
                            blnNoSelection = True
                        End If
                End Select
            End If

            If blnNoSelection = False Then
                If txtStation.Text.Trim = "" Then
                    Select Case tabctrlFavs.SelectedIndex
                        Case 0
                            ttItem = CType(lstFavs01.SelectedItem, QVSConfiguration.CfgLists.TT)
                        Case 1
                            ttItem = CType(lstFavs02.SelectedItem, QVSConfiguration.CfgLists.TT)
                        Case 2
                            ttItem = CType(lstFavs03.SelectedItem, QVSConfiguration.CfgLists.TT)
                    End Select

                    ' FirstEntry starts with station then network: "ABC.XX.00.BHZ" gives station
                    ' "ABC" and network "XX".
                    strParts = ttItem.FirstEntry.Split("."c)
                    strStation = strParts(0)
                    strNetwork = strParts(1)
                Else
                    strStation = txtStation.Text.Trim
                    strNetwork = txtNetwork.Text.Trim
                End If

                drStation = MGeneral.Config().ReturnRTStationData(strNetwork, strStation)
            End If
        Catch ex As Exception
            MGeneral.QVSEventsLog().WriteLogEntry(ex.Message, QVSEventsHandler.QVSLogEntryType.qetGeneralError, 112, "BB8DD42447B52CD48F33")
            sbWork.Length = 0
        End Try

        Return drStation
    End Function

    ''' <summary>
    ''' Marks the link as visited. It opens the target only when LinkData is a string containing
    ''' "www", and otherwise shows a message.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        LinkLabel1.Links(LinkLabel1.Links.IndexOf(e.Link)).Visited = True

        Dim target As String = CType(e.Link.LinkData, String)
        If target <> Nothing AndAlso target.Contains("www") Then
            LaunchUrlOrDocument(target)
        Else
            MessageBox.Show("Unable to determine the target.", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Raises the box chosen by m_intTab by one. Only a result of exactly 10 is pulled back, so "9"
    ''' stays 9. If m_intTab is outside 1–6, no box is read or written.
    ''' </summary>
    Private Sub cmdSUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSUp.Click
        Dim valueS As Integer = 0

        Select Case m_intTab
            Case 1
                valueS = Val(txt01s.Text)
            Case 2
                valueS = Val(txt02s.Text)
            Case 3
                valueS = Val(txt03s.Text)
            Case 4
                valueS = Val(txt04s.Text)
            Case 5
                valueS = Val(txt05s.Text)
            Case 6
                valueS = Val(txt06s.Text)
            Case Else
        End Select

        ' Val returns a Double, which is converted to Integer on assignment before the increment.
        valueS += 1
        If valueS = 10 Then
            valueS = 9
        End If

        Select Case m_intTab
            Case 1
                txt01s.Text = CStr(valueS)
            Case 2
                txt02s.Text = CStr(valueS)
            Case 3
                txt03s.Text = CStr(valueS)
            Case 4
                txt04s.Text = CStr(valueS)
            Case 5
                txt05s.Text = CStr(valueS)
            Case 6
                txt06s.Text = CStr(valueS)
            Case Else
        End Select
        ' Lets the new text repaint straight away.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Lowers the box chosen by m_intTab by one. A result of -1 is held at 0, so "0" stays 0.
    ''' </summary>
    Private Sub cmdSDwn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSDwn.Click
        Dim valueS As Integer = 0

        Select Case m_intTab
            Case 1
                valueS = Val(txt01s.Text)
            Case 2
                valueS = Val(txt02s.Text)
            Case 3
                valueS = Val(txt03s.Text)
            Case 4
                valueS = Val(txt04s.Text)
            Case 5
                valueS = Val(txt05s.Text)
            Case 6
                valueS = Val(txt06s.Text)
            Case Else
        End Select

        valueS -= 1
        If valueS = -1 Then
            valueS = 0
        End If

        Select Case m_intTab
            Case 1
                txt01s.Text = CStr(valueS)
            Case 2
                txt02s.Text = CStr(valueS)
            Case 3
                txt03s.Text = CStr(valueS)
            Case 4
                txt04s.Text = CStr(valueS)
            Case 5
                txt05s.Text = CStr(valueS)
            Case 6
                txt06s.Text = CStr(valueS)
            Case Else
        End Select
        Application.DoEvents()
    End Sub

#Region " ... scales"

    Private Sub ScaleBoxActivated(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkScaleActive.Click
        SetScaleBackground(sender)
    End Sub

    ''' <summary>
    ''' Focusing any of the six boxes makes it the target of the up and down buttons.
    ''' </summary>
    Private Sub txt01s_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt06s.GotFocus, _
        txt05s.GotFocus, txt04s.GotFocus, txt03s.GotFocus, txt02s.GotFocus, txt01s.GotFocus
        SetScaleBackground(sender)
    End Sub

    ''' <summary>
    ''' Only a TextBox sender has an effect. Its Tag must be set, because Tag.ToString is called on
    ''' it, and it must hold 1–6 to match the cases in the up and down handlers.
    ''' </summary>
    Private Sub SetScaleBackground(ByVal sender As Object)
        Dim txt As TextBox = TryCast(sender, TextBox)

        If txt IsNot Nothing Then
            m_intTab = Val(txt.Tag.ToString)

            ' All six boxes are cleared first so that only the current target stays highlighted.
            txt01s.BackColor = Color.White
            txt02s.BackColor = Color.White
            txt03s.BackColor = Color.White
            txt04s.BackColor = Color.White
            txt05s.BackColor = Color.White
            txt06s.BackColor = Color.White

            txt.BackColor = Color.MistyRose
        End If
    End Sub
#End Region

#Region " ... Pic 2 and thumb stuff"

    Private Sub tabctrlMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabctrlMain.SelectedIndexChanged
        ZapImageBits()
    End Sub

    ''' <summary>
    ''' Clears the record of the current plot, web file and image, and resets the source to "IRIS",
    ''' so nothing from the previous tab remains selected after a tab switch.
    ''' </summary>
    Private Sub ZapImageBits()
        m_strCurrentPlot = ""
        m_strCurrentWebFile = ""
        m_strCurrentSource = "IRIS"
        picTrace.Tag = ""

        MGeneral.NukeCurrentImage()

        lblStatus.Visible = False
        LinkLabel1.Links.Clear()
        LinkLabel1.Text = ""
        ToolTip1.SetToolTip(lblP2Percent, "")
        ToolTip1.SetToolTip(lblThumbPercent, "")
    End Sub

    ''' <summary>
    ''' Shows the picture size at the chosen percentage, using integer division. A 1000×800 image at
    ''' 50% shows "500h x 400w".
    ''' </summary>
    Private Sub PercentUpdate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudP2ScalePercent.ValueChanged
        Dim strWork As String = ""
        Dim intH As Integer = 0
        Dim intW As Integer = 0

        If MGeneral.CurrentImage Is Nothing = False Then
            intH = MGeneral.CurrentImage.Height * Convert.ToInt32((nudP2ScalePercent.Value)) \ 100
            intW = MGeneral.CurrentImage.Width * Convert.ToInt32((nudP2ScalePercent.Value)) \ 100

            strWork = CStr(intH) & "h x " & CStr(intW) & "w"
            ToolTip1.SetToolTip(lblP2Percent, strWork)

            If chkUseP2.Checked = True Then
                ' When P2 sizing is used, the thumbnail tip applies the thumb percentage to the
                ' scaled size: 25% of 500×400 gives "125h x 100w". This is Decimal division with
                ' no rounding, so uneven sizes show fractions, such as 125.25.
                strWork = CStr(intH * nudThumSize.Value / 100) + "h x " + CStr(intW * nudThumSize.Value / 100) + "w"
                ToolTip1.SetToolTip(lblThumbPercent, strWork)
            End If
        End If
    End Sub

    ''' <summary>
    ''' When chkUseP2 is checked, the thumbnail size is based on the P2-scaled size; otherwise it
    ''' uses the raw image size.
    ''' </summary>
    Private Sub ThumbSizeUpdate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudThumSize.ValueChanged
        Dim strWork As String = ""
        Dim intH As Integer = 0
        Dim intW As Integer = 0

        If MGeneral.CurrentImage Is Nothing = False Then
            If chkUseP2.Checked = True Then
                intH = MGeneral.CurrentImage.Height * Convert.ToInt32((nudP2ScalePercent.Value)) \ 100
                intW = MGeneral.CurrentImage.Width * Convert.ToInt32((nudP2ScalePercent.Value)) \ 100

                ' Convert.ToInt32 rounds the Decimal result half to even: 801×25/100 = 200.25
                ' becomes 200.
                strWork = Convert.ToInt32((intH * nudThumSize.Value / 100)).ToString + "h x " + Convert.ToInt32((intW * nudThumSize.Value / 100)).ToString + "w"
                ToolTip1.SetToolTip(lblThumbPercent, strWork)
            Else
                strWork = Convert.ToInt32((MGeneral.CurrentImage.Height * nudThumSize.Value / 100)).ToString + "h x " + Convert.ToInt32((MGeneral.CurrentImage.Width * nudThumSize.Value / 100)).ToString + "w"
                ToolTip1.SetToolTip(lblThumbPercent, strWork)
            End If
        End If
    End Sub
#End Region

#End Region

    ''' <summary>
    ''' Saves height, width, thumb scale and the six scale boxes on closing. A blank or non-numeric
    ''' box is stored as "0", so "3|2|0|0|0|0" is always six values joined by five pipes.
    ''' </summary>
    Private Sub FWebicorderViewer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim sbWork As New System.Text.StringBuilder("")

        My.Settings.WebiHeight = Convert.ToInt32(nudHeight.Value)
        My.Settings.WebiWidth = Convert.ToInt32(nudWidth.Value)

        If txt01s.Text.Trim = "" Then
            sbWork.Append("0|")
        ElseIf Not IsNumeric(txt01s.Text) Then
            sbWork.Append("0|")
        Else
            sbWork.Append(txt01s.Text & "|")
        End If

        If txt02s.Text.Trim = "" Then
            sbWork.Append("0|")
        ElseIf Not IsNumeric(txt02s.Text) Then
            sbWork.Append("0|")
        Else
            sbWork.Append(txt02s.Text & "|")
        End If

        If txt03s.Text.Trim = "" Then
            sbWork.Append("0|")
        ElseIf Not IsNumeric(txt03s.Text) Then
            sbWork.Append("0|")
        Else
            sbWork.Append(txt03s.Text & "|")
        End If

        If txt04s.Text.Trim = "" Then
            sbWork.Append("0|")
        ElseIf Not IsNumeric(txt04s.Text) Then
            sbWork.Append("0|")
        Else
            sbWork.Append(txt04s.Text & "|")
        End If

        If txt05s.Text.Trim = "" Then
            sbWork.Append("0|")
        ElseIf Not IsNumeric(txt05s.Text) Then
            sbWork.Append("0|")
        Else
            sbWork.Append(txt05s.Text & "|")
        End If

        If txt06s.Text.Trim = "" Then
            sbWork.Append("0")
        ElseIf Not IsNumeric(txt06s.Text) Then
            sbWork.Append("0")
        Else
            sbWork.Append(txt06s.Text)
        End If

        ' Load restores this string only when it is exactly 11 characters long, that is six
        ' one-character values, so a multi-digit entry means the boxes are not restored on the
        ' next start.
        My.Settings.WebiSValue = sbWork.ToString
        My.Settings.WebiThumbScale = Convert.ToInt32(nudThumSize.Value)
        My.Settings.Save()
    End Sub

    Private Sub FWebicorderViewer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strParts() As String
        Dim dtList As New DataTable
        Dim dtNow As DateTime = DateTime.UtcNow
        Dim ttItem As QVSConfiguration.CfgLists.TT
        Dim lstFree As List(Of QVSConfiguration.CfgLists.TT)
        Dim lstLissItems As New List(Of QVSConfiguration.CfgLists.TT)
        lstFree = New List(Of QVSConfiguration.CfgLists.TT)
        Dim lstDrums As New List(Of QVSConfiguration.CfgLists.TT)
        ttItem = New QVSConfiguration.CfgLists.TT
        strParts = Nothing

        Try
            MGeneral.CreateColourValue(BackColor, Me.ForeColor)

            lblStatus.Text = MGeneral.uds("ri*Bmfe n uae * Ifg")

            ' Each tab caption falls back to its default text. A list is filled only when the
            ' configuration reports that the plot-list query succeeded.
            tabList01.Text = MGeneral.Config().GetParameterForID(QVSConfiguration.EnumSets.PValues.plotTabName01, "List 1").ToString
            dtList = MGeneral.Config().GetPlotList(1)
            If MGeneral.Config().ActionSucceeded Then
                FillPlotList(lstFavs01, dtList)
            End If

            tabList02.Text = MGeneral.Config().GetParameterForID(QVSConfiguration.EnumSets.PValues.plotTabName02, "List 2").ToString
            dtList = MGeneral.Config().GetPlotList(2)
            If MGeneral.Config().ActionSucceeded Then
                FillPlotList(lstFavs02, dtList)
            End If

            tabList03.Text = MGeneral.Config().GetParameterForID(QVSConfiguration.EnumSets.PValues.plotTabName03, "List 3").ToString
            dtList = MGeneral.Config().GetPlotList(3)
            If MGeneral.Config().ActionSucceeded Then
                FillPlotList(lstFavs03, dtList)
            End If

            lstLissItems = MGeneral.Config().GetLissList()
            For Each ttItem In lstLissItems
                lstLISS.Items.Add(ttItem)
            Next

            lstDrums = MGeneral.Config().GetNZDrumsList()
            For Each ttItem In lstDrums
                lstGeoNet.Items.Add(ttItem)
            Next

            lstFree = MGeneral.Config().GetFreeList()
            For Each ttItem In lstFree
                lstFreeList.Items.Add(ttItem)
            Next

            ' The handler is attached at load time and not in the designer.
            AddHandler tsbtnAddToFavs.Click, AddressOf AddToFavourites

            LoadFavourites()

            cboMainType.SelectedIndex = 0
            cboPic2Type.SelectedIndex = 0
            cboThumbType.SelectedIndex = 0

            tsbtnImageToClipboard.Image = My.Resources.camera32
            tsbtnSavePlot.Image = My.Resources.save_16

            ' LoadCERI can remove the CERI tab. Its own errors are caught inside it, so loading
            ' continues with the BGS and BBNet steps.
            LoadCERI()
            LoadBGS()
            cboBGSPeriod.SelectedIndex = 0
            LoadBBNet()
        Catch ex As Exception
            ' Any failure above is reported and logged, and the rest of the load still runs.
            MessageBox.Show("An error occurred loading the form. The favourites lists may not be available." & vbCrLf & vbCrLf & ex.Message, MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            MGeneral.QVSEventsLog().WriteLogEntry(ex.Message, QVSEventsHandler.QVSLogEntryType.qetGeneralError, 112, "3CCB3832A8492E6EAFE3")
        End Try

        ' This runs outside the Try so the date is always set. ValueChanged fires only when the
        ' value actually changes, so the label and day are also set here directly.
        dtpDate.Value = dtNow
        lblJulian.Text = "(" & dtpDate.Value.DayOfYear & ")"
        m_intJulianDay = dtpDate.Value.DayOfYear

        ' The BGS picker is limited to today and the nine days before it.
        dtpBGS.Value = dtNow
        dtpBGS.MaxDate = dtNow
        dtpBGS.MinDate = dtNow.AddDays(-9)

        picTrace.ContextMenuStrip = cmsPic
        tsddbtnMaintPRO.Visible = True
        chkUseP2.Visible = True

        ' NumericUpDown throws when a value falls outside its Minimum and Maximum. These lines are
        ' outside the Try, so saved values must stay within the control limits.
        nudHeight.Value = My.Settings.WebiHeight
        nudWidth.Value = My.Settings.WebiWidth
        nudThumSize.Value = My.Settings.WebiThumbScale

        ' Eleven characters means six single-character values separated by five pipes, the form
        ' that FormClosing writes.
        If My.Settings.WebiSValue.Length = 11 Then
            strParts = My.Settings.WebiSValue.Split("|"c)
            txt01s.Text = strParts(0)
            txt02s.Text = strParts(1)
            txt03s.Text = strParts(2)
            txt04s.Text = strParts(3)
            txt05s.Text = strParts(4)
            txt06s.Text = strParts(5)
        End If
    End Sub

    ''' <summary>
    ''' Each PlotName must have at least four dot-separated parts. They are uppercased, and
    ''' non-blank PlotDetails are added in braces, so "abc.xx.00.bhz" with details "Hill" becomes
    ''' "ABC.XX.00.BHZ { Hill }". Each item is tagged with the source "IRIS".
    ''' </summary>
    Private Sub FillPlotList(ByRef PlotList As ListBox, ByVal ListContents As DataTable)
        Dim strParts() As String
        Dim dtNow As DateTime
        Dim strDetails As String
        Dim strEntry As String = ""
        strDetails = ""
        dtNow = DateTime.UtcNow
        Dim strWork As String = ""
        Dim strPlot As String = ""
        Dim drRow As DataRow

        For Each drRow In ListContents.Rows
            strDetails = drRow("PlotDetails").ToString.Trim
            strParts = drRow("PlotName").ToString.Split("."c)
            strPlot = strParts(0).ToUpper & "." & strParts(1).ToUpper & "." & strParts(2).ToUpper & "." & strParts(3).ToUpper

            ' Comparing strings with > "" is true for any non-empty text.
            If strDetails.Trim > "" Then
                strEntry = strPlot & " { " & strDetails & " }"
            Else
                strEntry = strPlot
            End If

            PlotList.Items.Add(New QVSConfiguration.CfgLists.TT(strEntry, "IRIS"))
        Next
    End Sub

    ''' <summary>
    ''' Makes sure the data folder exists and, if the file is missing, downloads it only after the
    ''' user agrees. It then reads the comma-delimited file into dgvCERI, skipping the first line.
    ''' If the file is refused, cannot be fetched or fails to load, the tab tagged "CERI" is removed
    ''' for this session.
    ''' </summary>
    Private Sub LoadCERI()
        Dim blnLoaded, blnHeader As Boolean
        Dim strFields() As String
        Dim intBad As Integer
        Dim strFile As String
        Dim strFolder As String = MGeneral.Config().ApplicationDataFolder & "\QVS Data Folder\Data Files"
        strFile = ""
        blnLoaded = True
        blnHeader = True
        intBad = 0
        Dim tfpReader As FileIO.TextFieldParser = Nothing
        Dim tpPage As TabPage

        Try
            If Not My.Computer.FileSystem.DirectoryExists(strFolder) Then
                My.Computer.FileSystem.CreateDirectory(strFolder)
            End If

            strFile = strFolder & "\ceri-seismos.txt"

            If Not My.Computer.FileSystem.FileExists(strFile) Then
                If MessageBox.Show("The CERI helicorder data file was not found. QVSData needs to connect to the web to download the data (17Kb). OK?", MGeneral.AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    If Not MGeneral.DownloadDataFile("https://downloads.example/QVSDataFiles/ceri-seismos.txt", strFile) Then
                        blnLoaded = False
                        MessageBox.Show("Failed to download the helicorder data. CERI not available for this session.", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Else
                    blnLoaded = False
                End If
            End If

            If blnLoaded Then
                tfpReader = New FileIO.TextFieldParser(strFile)
                tfpReader.TextFieldType = FileIO.FieldType.Delimited
                tfpReader.Delimiters = New String() {","}
                tfpReader.HasFieldsEnclosedInQuotes = False

                blnHeader = True
                ' Malformed lines are counted and skipped without stopping the read. Any other
                ' exception goes to the outer handler and ends the whole load.
                While Not tfpReader.EndOfData
                    Try
                        strFields = tfpReader.ReadFields()
                        If blnHeader = False Then
                            ' Only the first four fields are used. A line with fewer fields throws
                            ' in the outer handler, so the CERI tab is removed.
                            dgvCERI.Rows.Add(New String() {strFields(0), strFields(1), strFields(2), strFields(3)})
                        Else
                            blnHeader = False
                        End If
                    Catch ex As FileIO.MalformedLineException
                        intBad += 1
                    End Try
                End While

                tfpReader.Close()
                tfpReader.Dispose()

                If intBad > 0 Then
                    ' Reports the number of skipped lines once, using singular or plural wording.
                    MessageBox.Show("FYI: " & intBad & CStr(IIf(intBad = 1, " bad record was found.", " bad records were found.")), MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                ' Selects the first slot once the data has loaded.
                cboSlot.SelectedIndex = 0
            End If
        Catch ex As Exception
            blnLoaded = False
            ' The reader may still be open when the exception is thrown, so it is closed here.
            If tfpReader IsNot Nothing Then
                tfpReader.Close()
                tfpReader.Dispose()
            End If
            MessageBox.Show("Failed to load the helicorder data. CERI not available for this session. [" & ex.Message & "]", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        If blnLoaded = False Then
            ' Each page's Tag is read until CERI is found, so those tags must be set. The method
            ' exits straight after Remove because changing a collection during For Each would
            ' throw on the next step.
            For Each tpPage In tabOther1.TabPages
                If tpPage.Tag.ToString = "CERI" Then
                    tabOther1.TabPages.Remove(tpPage)
                    Exit Sub
                End If
            Next
        End If
    End Sub

End Class
