#Region "Imports statements"

Imports System.Text

#End Region

Partial Public Class IEBUrlBuilder
    Inherits System.Windows.Forms.Form

#Region "Member Variables"

#End Region

#Region "Class Constants"
#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Switches to the second tab, fills the latitude and longitude boxes, and sets each parsed
    ''' flag after its box is filled.
    ''' </summary>
    Public Sub IEB_SetLatLon(ByVal Latitude As Decimal, ByVal Longitude As Decimal)
        Dim sOut As String = ""
        Dim sLonOut As String = ""

        'Switch to parser tab
        TabControl1.SelectedIndex = 1

        'Latitude - Parse it
        sOut = ParseLatLon(Latitude.ToString)   'Latitude (as a string)
        txtLatitude.Text = sOut
        m_bLatParsed = True

        'Longitude - Parse it
        sLonOut = ParseLatLon(Longitude.ToString)
        txtLongitude.Text = sLonOut
        m_bLonParsed = True
    End Sub

#End Region

#Region "Declarations"

#End Region

#Region "Form Events"

    Private Sub BuildURL(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSend.Click
        Dim MapWebLink As String = "http://www.iris.edu/ieb/index.html"               'Weblink String base used for both long and short 
        Dim HTMLWebLink As String = "http://www.iris.edu/ieb/evtable.phtml"          'somtimes yes somtimes no
        Dim P3DVWebLink As String = "http://www.iris.edu/3dv/index.html"             'different every time

        Dim sbOut As New StringBuilder("")      'String which will actually be put into the URL - Long
        Dim sbName As New StringBuilder("")     'String which will hold the caption text - it will have the spaces converted to %20

        'Validate we have something checked in the command section
        If chkSend2HTML.Checked = False AndAlso chkSend2Map.Checked = False AndAlso chkSendTo3DV.Checked = False Then
            ' The map target is forced on when none is chosen. m_bLoading stops
            ' chkSend2Map_CheckedChanged from clearing chkSendAll here.
            m_bLoading = True
            chkSend2Map.Checked = True
            m_bLoading = False
        End If

        'Allow updates to the system
        System.Windows.Forms.Application.DoEvents()

        'Validate that its a valid time span
        If DateValue(dtpStart.Value) = DateValue(dtpEnd.Value) AndAlso chkAllDates.Checked = False Then
            If MessageBox.Show("The start end finish date are the same. Is this what you wanted?", AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

#Region "Send to Map"
        If Me.chkSend2Map.Checked = True Then
            'Initialize Variables
            sbOut.Length = 0     'Clear buffer
            sbOut.Append(MapWebLink & "?caller=qvs")
            sbOut.Append(BuildDateString(False, False))

            'Check if having all magnitudes
            If Me.chkAllMags.Checked = False Then
                sbOut.Append(BuildMagnitudeString(False))
            End If

            'Check if having all depths
            If Me.chkAllDepths.Checked = False Then
                sbOut.Append(BuildDepthString(False))
            End If

            'Specify the priority fields
            sbOut.Append(BuildPriorityString(False))
            ' cboNumEvents must have a selected item; otherwise SelectedItem is Nothing and
            ' ToString fails. The map link names this "limit", while the table and 3D viewer use
            ' "li".
            sbOut.Append("&limit=" & Me.cboNumEvents.SelectedItem.ToString.Trim)

            'Build the Lat/Lons
            sbOut.Append(BuildLatLonString(False))
            sbOut.Append("&sbl=1")                  'click to have city labels on the map (sbl=1 means show the labels)
            If Me.chkPB.Checked = True Then         'click to have plate boundaries on the map (pbl=1 means plate boundaries on map)
                sbOut.Append("&pbl=1")
            End If

            'Set a Caption
            If Me.txtMapCaption.Text.Trim > "" Then
                'Clear Buffer
                sbName.Length = 0

                'Do Replacements
                sbName.Append(txtMapCaption.Text.Trim)
                ' Only spaces, colons and commas are percent-encoded; every other character is
                ' appended as typed. The region, title and subtitle below use the same three
                ' replacements.
                sbName.Replace(" ", "%20")           'replace spaces with %20
                sbName.Replace(":", "%3A")           'replace colons with %3A
                sbName.Replace(",", "%2C")           'replace commas with %2C

                'Set to the map
                sbOut.Append("&name=" & sbName.ToString)
            End If

            ' No selection (-1) or any index above 3 adds no mt parameter.
            Select Case Me.cboMapType.SelectedIndex
                Case 0
                    sbOut.Append("&mt=hyb")
                Case 1
                    sbOut.Append("&mt=sat")
                Case 2
                    sbOut.Append("&mt=ter")
                Case 3
                    sbOut.Append("&mt=roa")
            End Select

            'Finally, When done, Open a browser instance
            If optBrowser.Checked = True Then
                'Launch it in the browser
                Launch(sbOut.ToString)
            ElseIf optClipboard.Checked = True Then
                ' Clipboard only. When neither radio button is checked, the Else branch both
                ' launches and copies.
                Clipboard.SetText(sbOut.ToString)
            Else
                'Launch it in the browser
                Launch(sbOut.ToString)

                'Put it on the clipboard
                Clipboard.SetText(sbOut.ToString)
            End If

        End If

#End Region

#Region "Send to HTML"
        If Me.chkSend2HTML.Checked = True Then
            'Initialize Variables
            sbOut.Length = 0     'Clear buffer
            sbOut.Append(HTMLWebLink & "?caller=qvs")
            ' The table link uses the short names (st, et, nma, nde, ob, nla...), while the map
            ' above uses the full ones.
            sbOut.Append(BuildDateString(True, False))

            'Check if having all magnitudes
            If Me.chkAllMags.Checked = False Then
                sbOut.Append(BuildMagnitudeString(True))
            End If

            'Check if having all depths
            If Me.chkAllDepths.Checked = False Then
                sbOut.Append(BuildDepthString(True))
            End If

            'Specify the priority fields
            sbOut.Append(BuildPriorityString(True))
            sbOut.Append("&li=" & Me.cboNumEvents.SelectedItem.ToString.Trim)

            'Build the Lat/Lons
            sbOut.Append(BuildLatLonString(True))
            sbOut.Append("&sbl=1")                  'click to have city labels on the map (sbl=1 means show the labels)
            If Me.chkPB.Checked = True Then                         'click to have plate boundaries on the map (pbl=1 means plate boundaries on map)
                sbOut.Append("&pbl=1")
            End If

            'Set the region
            If Me.txtMapCaption.Text.Trim > "" Then
                'Clear Buffer
                sbName.Length = 0

                'Do Replacements
                sbName.Append(txtMapCaption.Text.Trim)
                ' The table link sends the same map caption text as rgn rather than name.
                sbName.Replace(" ", "%20")           'replace spaces with %20
                sbName.Replace(":", "%3A")           'replace colons with %3A
                sbName.Replace(",", "%2C")           'replace commas with %2C

                'Set to the map
                sbOut.Append("&rgn=" & sbName.ToString)
            End If

            ' A whitespace-only title counts as empty and gets a default built from the event
            ' count. For example, with 500 selected it reads "IEB export: 500 earthquakes as an
            ' HTML table."
            If Me.txtHTMLTitle.Text.Trim = "" Then
                sbOut.Append("&title=IEB%20export%3A%20" & Me.cboNumEvents.SelectedItem.ToString.Trim & "%20earthquakes%20as%20an%20HTML%20table.")
            Else
                'Clear Buffer
                sbName.Length = 0

                'Do Replacements
                sbName.Append(txtHTMLTitle.Text)
                sbName.Replace(" ", "%20")           'replace spaces with %20
                sbName.Replace(":", "%3A")           'replace colons with %3A
                sbName.Replace(",", "%2C")           'replace commas with %2C

                'Set the title
                sbOut.Append("&title=" & sbName.ToString)
            End If

            ' The default subtitle adds one phrase per "all" box that is checked. It names the
            ' priority as most recent for cboPriority index 0 and magnitude for any other index.
            If Me.txtHTMLSubTitle.Text.Trim = "" Then
                sbOut.Append("&stitle=from%20")
                If chkAllDates.Checked Then
                    sbOut.Append("the%20earliest%20to%20the%20latest%20available%2C%20")
                End If
                If chkAllMags.Checked Then
                    sbOut.Append("all%20mags%2C%20")
                End If
                If chkAllDepths.Checked Then
                    sbOut.Append("all%20depths%2C%20")
                End If
                sbOut.Append("with%20priority%20for%20")
                If cboPriority.SelectedIndex = 0 Then
                    sbOut.Append("most%20recent")
                Else
                    sbOut.Append("magnitude")
                End If
                sbOut.Append("%2C%20")
                sbOut.Append("and%20limited%20to%20" & Me.cboNumEvents.SelectedItem.ToString & ".")
            Else
                'Clear Buffer
                sbName.Length = 0

                'Do Replacements
                sbName.Append(txtHTMLSubTitle.Text)
                sbName.Replace(" ", "%20")           'replace spaces with %20
                sbName.Replace(":", "%3A")           'replace colons with %3A
                sbName.Replace(",", "%2C")           'replace commas with %2C

                'Set the subtitle
                sbOut.Append("&stitle=" & sbName.ToString)
            End If


            'Finally, When done, Open a browser instance
            If optBrowser.Checked = True Then
                'Launch it in the browser
                Launch(sbOut.ToString)
            ElseIf optClipboard.Checked = True Then
                Clipboard.SetText(sbOut.ToString)
            Else
                'Launch it in the browser
                Launch(sbOut.ToString)

                'Put it on the clipboard
                Clipboard.SetText(sbOut.ToString)
            End If

        End If
#End Region

#Region "Send to 3D Volume"
        If Me.chkSendTo3DV.Checked = True Then
            'Initialize Variables
            sbOut.Length = 0     'Clear buffer
            ' The 3D viewer link gets no caption, title or map type. It shares the short parameter
            ' names with the table link.
            sbOut.Append(P3DVWebLink & "?caller=qvs")
            sbOut.Append(BuildDateString(True, False))

            'Check if having all magnitudes
            If Me.chkAllMags.Checked = False Then
                sbOut.Append(BuildMagnitudeString(True))
            End If

            'Check if having all depths
            If Me.chkAllDepths.Checked = False Then
                sbOut.Append(BuildDepthString(True))
            End If

            'Specify the priority fields
            sbOut.Append(BuildPriorityString(True))
            sbOut.Append("&li=" & Me.cboNumEvents.SelectedItem.ToString.Trim)

            'Build the Lat/Lons
            sbOut.Append(BuildLatLonString(True))
            sbOut.Append("&sbl=1")                  'click to have city labels on the map (sbl=1 means show the labels)
            If Me.chkPB.Checked = True Then                         'click to have plate boundaries on the map (pbl=1 means plate boundaries on map)
                sbOut.Append("&pbl=1")
            End If


            'Finally, When done, Open a browser instance
            If optBrowser.Checked = True Then
                'Launch it in the browser
                Launch(sbOut.ToString)
            ElseIf optClipboard.Checked = True Then
                Clipboard.SetText(sbOut.ToString)
            Else
                'Launch it in the browser
                Launch(sbOut.ToString)

                'Put it on the clipboard
                Clipboard.SetText(sbOut.ToString)
            End If

        End If
#End Region

    End Sub

    ''' <summary>
    ''' Index 0 hands the URL to the shell's default handler. For the other browsers, a configured
    ''' path is used when it is non-empty; otherwise the bare executable name is left for the shell
    ''' to resolve.
    ''' </summary>
    Private Sub Launch(ByVal URLLink As String)
        Dim sBrowserPath As String = ""
        Try
            Select Case Me.cboBrowser.SelectedIndex
                Case 0      'Default
                    LaunchUrlOrDocument(URLLink)
                Case 1      'Chrome
                    sBrowserPath = MGeneral.Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.brwsr01, "")
                    ' A string compares greater than "" whenever it is non-empty, so this tests
                    ' for a configured path.
                    If sBrowserPath > "" Then
                        System.Diagnostics.Process.Start(sBrowserPath, URLLink)
                    Else
                        System.Diagnostics.Process.Start("chrome.exe", URLLink)
                    End If

                Case 2      'Firefox
                    sBrowserPath = MGeneral.Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.brwsr02, "")
                    If sBrowserPath > "" Then
                        System.Diagnostics.Process.Start(sBrowserPath, URLLink)
                    Else
                        System.Diagnostics.Process.Start("firefox.exe", URLLink)
                    End If

                Case 3      'Internet Explorer
                    sBrowserPath = MGeneral.Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.brwsr03, "")
                    If sBrowserPath > "" Then
                        System.Diagnostics.Process.Start(sBrowserPath, URLLink)
                    Else
                        System.Diagnostics.Process.Start("iexplore.exe", URLLink)
                    End If

                Case 4      'Opera
                    sBrowserPath = MGeneral.Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.brwsr04, "")
                    If sBrowserPath > "" Then
                        System.Diagnostics.Process.Start(sBrowserPath, URLLink)
                    Else
                        System.Diagnostics.Process.Start("opera.exe", URLLink)
                    End If
            End Select
        Catch ex As Exception
            ' Any failure starting the chosen browser falls back to the default handler. An
            ' exception thrown by this call is not caught here.
            LaunchUrlOrDocument(URLLink)
        End Try
    End Sub

    ''' <summary>
    ''' ShortVer selects the abbreviated names (st/et) used by the table and 3D viewer links.
    ''' FirstItem False prefixes "&amp;" because the caller has already written "?caller=qvs".
    ''' </summary>
    Private Function BuildDateString(ByVal ShortVer As Boolean, ByVal FirstItem As Boolean) As String
        Dim sbOut As New StringBuilder("")          'String to return
        Dim StartDate As Date
        Dim EndDate As Date
        Dim sStartVal As String = ""
        Dim sEndVal As String = ""

        'Set whether we want the shortened version or not
        If ShortVer = False Then
            sStartVal = "starttime"
            sEndVal = "endtime"
        Else
            sStartVal = "st"
            sEndVal = "et"
        End If

        'See if user is asking for all dates
        If chkAllDates.Checked = True Then
            If FirstItem = False Then sbOut.Append("&")
            ' All dates sends 1970-01-01 to tomorrow and ignores both pickers.
            sbOut.Append(sStartVal & "=" & "1970-01-01" & "&" & sEndVal & "=" & Date.Today.AddDays(1).ToString("yyyy-MM-dd"))
        Else

            'Check dates if they are in wrong order
            If DateValue(dtpStart.Value) > DateValue(dtpEnd.Value) Then
                'Swap the dates if start comes after end
                StartDate = dtpEnd.Value
                With dtpStart.Value
                    'Passing the same day as end date can
                    'still return events that start the same day.
                    EndDate = .AddDays(1)
                End With
            Else
                'Get start date
                With dtpStart.Value
                    StartDate = DateValue(.ToString)
                End With
                'Grab end date value plus a day
                With dtpEnd.Value
                    ' One day is added so the end date is inclusive. An end picker on the 10th is
                    ' sent as the 11th, which keeps events on the 10th.
                    EndDate = DateValue(.AddDays(1).ToString)
                End With
            End If

            'Now create add to the string
            If FirstItem = False Then sbOut.Append("&")
            sbOut.Append(sStartVal & "=" & StartDate.ToString("yyyy-MM-dd") & "&" & sEndVal & "=" & EndDate.ToString("yyyy-MM-dd"))
        End If

        'Return the string
        Return (sbOut.ToString)
    End Function

    ''' <summary>
    ''' Index 0 orders by time and 1 by magnitude. Any other index adds no ordering parameter.
    ''' </summary>
    Private Function BuildPriorityString(ByVal ShortVer As Boolean) As String
        Dim sbOut As New StringBuilder("")          'String to return

        'Specify the priority fields
        If ShortVer = False Then
            Select Case cboPriority.SelectedIndex
                Case 0
                    sbOut.Append("&orderby=time-desc")
                Case 1
                    sbOut.Append("&orderby=mag-desc")
            End Select
        Else
            Select Case cboPriority.SelectedIndex
                Case 0
                    sbOut.Append("&ob=time-desc")
                Case 1
                    sbOut.Append("&ob=mag-desc")
            End Select
        End If

        'Return the function value
        Return (sbOut.ToString)
    End Function

    ''' <summary>
    ''' This edits the four lat/lon text boxes as a side effect, so every later build sees the
    ''' cleaned values.
    ''' </summary>
    Private Function BuildLatLonString(ByVal ShortVer As Boolean) As String
        Dim sbOut As New StringBuilder("")          'String to return
        Dim sMinLAT As String = ""                  'Latitude minimum parameter ("minlat" = full / "nla" = short)
        Dim sMaxLAT As String = ""                  'Latitude maximum parameter ("maxlat" = full / "xla" = short)
        Dim sMinLon As String = ""                  'Longitude minimum parameter ("minlon" = full / "nlo" = short)
        Dim sMaxLon As String = ""                  'Longitude maximum parameter ("maxlon" = full / "xlo" = short)
        Dim sTempStr As String = ""

        'For Lat/Lons
        'Set whether we want the shortened version or not
        If ShortVer = False Then
            sMinLAT = "minlat"
            sMaxLAT = "maxlat"
            sMinLon = "minlon"
            sMaxLon = "maxlon"
        Else
            sMinLAT = "nla"
            sMaxLAT = "xla"
            sMinLon = "nlo"
            sMaxLon = "xlo"
        End If
        'Fill in empty values to allow a wide open view
        If txtLatMin.Text.Trim = "" Then txtLatMin.Text = "-88.92"
        If txtLatMax.Text.Trim = "" Then txtLatMax.Text = "88.92"
        If txtLonMin.Text.Trim = "" Then txtLonMin.Text = "-179.9999"
        If txtLonMax.Text.Trim = "" Then txtLonMax.Text = "179.9999"

        ' Val reads only the leading number, so text that does not start with one counts as 0. The
        ' swap runs before the clamping below, so the limits apply to the final min and max.
        If Val(txtLatMin.Text) > Val(txtLatMax.Text) Then
            'If user added them in wrong they get fixed here...
            sTempStr = txtLatMax.Text   'Swap temp lats
            txtLatMax.Text = txtLatMin.Text
            txtLatMin.Text = sTempStr
        End If
        'Fix Lat so its going in right from the start. applies to low vals (-90, -88.92)or high vals (89.9)or (90, 88.92)
        If Val(txtLatMin.Text) < -88.92 Then
            txtLatMin.Text = "-88.92"
        End If
        If Val(txtLatMax.Text) > 88.92 Then
            txtLatMax.Text = "88.92"
        End If
        'Fix Lon to make sure (-181)shuifts back to -179.999... -179.999 allows wide view of asia and preserves greenwich.
        If Val(txtLonMin.Text) < -180 Then
            txtLonMin.Text = "-179.9999"
        End If
        If Val(txtLonMax.Text) > 180 Then
            txtLonMax.Text = "179.9999"
        End If
        'Set the min and max Lat values  ("maxlat" = full / "xla" = short)   ("minlat" = full / "nla" = short)
        sbOut.Append("&" & sMaxLAT & "=" & StripBackZeros(Format(Val(txtLatMax.Text), "0.0000")))
        sbOut.Append("&" & sMinLAT & "=" & StripBackZeros(Format(Val(txtLatMin.Text), "0.0000")))

        'Set the max and min Lon values  ("maxlon" = full / "xlo" = short)   ("minlon" = full / "nlo" = short)
        sbOut.Append("&" & sMaxLon & "=" & StripBackZeros(Format(Val(txtLonMax.Text), "0.0000")))
        sbOut.Append("&" & sMinLon & "=" & StripBackZeros(Format(Val(txtLonMin.Text), "0.0000")))

        Return (sbOut.ToString)
    End Function

    ''' <summary>
    ''' Callers pass values formatted to four decimals. A string without a "." is returned
    ''' unchanged, and "-179.9999" has no trailing zero, so it passes through as is.
    ''' </summary>
    Private Function StripBackZeros(ByVal TextIn As String) As String
        '**************************************************************
        'Purpose: Remove trailing zeros from a number string that
        '         contains a decimal point.
        'Inputs:  TextIn - the number as a string
        'Outputs: the string without its trailing zeros
        '**************************************************************
        Dim sTextOut As String = TextIn                     'String to alter and return
        ' The first trailing zero is always removed without a check. After that, a zero is removed
        ' only while the character before it is also a zero, plus one last zero. Example:
        ' "88.9200" becomes "88.920", then "88.92", and the loop ends.
        Dim bFlagZeroStripping As Boolean = True            'Flags that we should start stripping

        'Verify there's a decimal point in the text
        If TextIn.Contains(".") = True Then
            'Make sure Zero is stripped if first val
            'Now start stripping zeros
            Do While sTextOut.Substring(sTextOut.Length - 1, 1) = "0"
                'Check if we should strip this one or not
                If bFlagZeroStripping = False Then
                    'If this value and the previous are 0's then keep stripping
                    If sTextOut.Substring(sTextOut.Length - 2, 1) = "0" Then
                        'Strip from the right
                        sTextOut = sTextOut.Substring(0, sTextOut.Length - 1)
                    ElseIf sTextOut.Substring(sTextOut.Length - 1, 1) = "0" Then
                        sTextOut = sTextOut.Substring(0, sTextOut.Length - 1)
                        'End on last zero
                        Exit Do
                    Else
                        Exit Do
                    End If
                Else
                    'Remove this zero
                    sTextOut = sTextOut.Substring(0, sTextOut.Length - 1)

                    'Set flag indicating the first zero has been clipped
                    bFlagZeroStripping = False
                End If
            Loop
        End If

        'Return the new tweaked string
        Return (sTextOut)

    End Function

    ''' <summary>
    ''' Both limits are sent as the NumericUpDown values, with the full names for the map and
    ''' nma/xma otherwise.
    ''' </summary>
    Private Function BuildMagnitudeString(ByVal ShortVer As Boolean) As String
        Dim sbOut As New StringBuilder("")      'Return value

        'Specify the Magnitude fields
        If ShortVer = False Then
            sbOut.Append("&minmag=")
            sbOut.Append(Me.nudMagMin.Value.ToString)
            sbOut.Append("&maxmag=")
            sbOut.Append(Me.nudMagMax.Value.ToString)
        Else
            sbOut.Append("&nma=")
            sbOut.Append(Me.nudMagMin.Value.ToString)
            sbOut.Append("&xma=")
            sbOut.Append(Me.nudMagMax.Value.ToString)
        End If
        Return (sbOut.ToString)
    End Function

    Private Function BuildDepthString(ByVal ShortVer As Boolean) As String
        Dim sbOut As New StringBuilder("")          'Return Value
        Dim sMinDepth As String = ""                'Minimum Depth
        Dim sMaxDepth As String = ""                'Maximum Depth

        'Specify the Depth fields
        If ShortVer = False Then
            sbOut.Append("&mindepth=")
            sbOut.Append(Me.nudMinDepth.Value.ToString)
            sbOut.Append("&maxdepth=")
            sbOut.Append(Me.nudMaxDepth.Value.ToString)
        Else
            sbOut.Append("&nde=")
            sbOut.Append(Me.nudMinDepth.Value.ToString)
            sbOut.Append("&xde=")
            sbOut.Append(Me.nudMaxDepth.Value.ToString)
        End If
        Return (sbOut.ToString)
    End Function

    ''' <summary>
    ''' Unchecking "send all" leaves only the map checked, so one target always remains. m_bLoading
    ''' keeps the three handlers below from clearing chkSendAll while it is being applied.
    ''' </summary>
    Private Sub CheckAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSendAll.CheckedChanged
        m_bLoading = True
        If chkSendAll.Checked = True Then
            chkSend2HTML.Checked = True
            chkSend2Map.Checked = True
            chkSendTo3DV.Checked = True
        Else
            chkSend2HTML.Checked = False
            chkSend2Map.Checked = True
            chkSendTo3DV.Checked = False
        End If
        m_bLoading = False
    End Sub

    Private Sub chkSend2HTML_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSend2HTML.CheckedChanged
        If m_bLoading = False Then
            ' A manual change to any single target clears "send all". This is skipped while
            ' m_bLoading is set.
            chkSendAll.Checked = False
        End If
    End Sub

    Private Sub chkSend2Map_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSend2Map.CheckedChanged
        If m_bLoading = False Then
            chkSendAll.Checked = False
        End If
    End Sub

    Private Sub chkSendTo3DV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSendTo3DV.CheckedChanged
        If m_bLoading = False Then
            chkSendAll.Checked = False
        End If
    End Sub

    Private Sub IEBUrlBuilder_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Settings are saved only on a user close or an owner close. Shutdown, Application.Exit
        ' and other reasons skip saving.
        If e.CloseReason = CloseReason.UserClosing Or e.CloseReason = CloseReason.FormOwnerClosing Then
            'Save settings if asked
            If Me.chkSaveSettings.Checked = True Then
                ' Booleans are stored as "1"/"0" and combo boxes as their SelectedIndex rather
                ' than their text, so the code that restores them must work by index.
                MGeneral.Config.SetParameterByName("AllDatesChecked", IIf(Me.chkAllDates.Checked, "1", "0"))
                MGeneral.Config.SetParameterByName("AllDepthsChecked", IIf(Me.chkAllDepths.Checked, "1", "0"))
                MGeneral.Config.SetParameterByName("AllMagsChecked", IIf(Me.chkAllMags.Checked, "1", "0"))
                MGeneral.Config.SetParameterByName("DisplayPriority", Me.cboPriority.SelectedIndex.ToString)
                MGeneral.Config.SetParameterByName("Send2HTML", IIf(Me.chkSend2HTML.Checked, "1", "0"))
                MGeneral.Config.SetParameterByName("Send2Map", IIf(Me.chkSend2Map.Checked, "1", "0"))
                MGeneral.Config.SetParameterByName("MaxDepth", Me.nudMaxDepth.Value.ToString)
                MGeneral.Config.SetParameterByName("MinDepth", Me.nudMinDepth.Value.ToString)
                MGeneral.Config.SetParameterByName("MaxMag", Me.nudMagMax.Value.ToString)
                MGeneral.Config.SetParameterByName("MinMag", Me.nudMagMin.Value.ToString)
                MGeneral.Config.SetParameterByName("NumEvents", Me.cboNumEvents.SelectedIndex.ToString)
                MGeneral.Config.SetParameterByName("ShowPlates", IIf(Me.chkPB.Checked, "1", "0"))
                MGeneral.Config.SetParameterByName("Send23DViewer", IIf(chkSendTo3DV.Checked, "1", "0"))
                MGeneral.Config.SetParameterByName("BrowserIndexValue", cboBrowser.SelectedIndex.ToString)
                MGeneral.Config.SetParameterByName("MapBackground", cboMapType.SelectedIndex.ToString)
                MGeneral.Config.SetParameterByName("SprdSliderValue", trbarSpread.Value.ToString)
            End If
        End If
    End Sub

#End Region

#Region "Controls"

#End Region

End Class
