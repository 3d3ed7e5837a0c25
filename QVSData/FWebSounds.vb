' Builds a query for a seismic time-series web service that returns a station's trace as audio,
' downloads the resulting wave file, and then plays it, saves it, or both. The user picks network,
' station, location and channel in one of two ways: from lists filled from the configuration's
' real-time network data, or by typing them. The user can also set the time window, de-meaning,
' scaling, filtering and the audio sample rate. If ReceiveData runs before the form loads, a timer
' tick after Load fills those fields from a nearby station's vertical channel and an event time.
' Settings are read from the configuration on load and written back when the form closes, unless
' the no-save button was used.
Option Explicit On

Imports QVSConfiguration

Public Class FWebSounds

#Region "Declarations"

    ''' <summary>
    ''' Base query ending in "?", so cmdFetch appends the first parameter as "net=..." with no
    ''' leading ampersand and every later one with "&amp;".
    ''' </summary>
    Private m_strServiceAddress As String = "http://service.iris.edu/irisws/timeseries/1/query?"
    Private m_bLoading As Boolean = False

    ''' <summary>
    ''' Set only by ReceiveData; ProcessEventData fills the form from the event fields below only
    ''' when this is True.
    ''' </summary>
    Private m_bLaunchedByDisplay As Boolean = False
    Private m_strLBDEventDate As String = ""
    Private m_ndecLDBLatitude As Decimal = 0
    Private m_ndecLDBLongitude As Decimal = 0
    ''' <summary>
    ''' Read by FWebSounds_FormClosing; True skips writing settings back. Only tsbtnCloseNoSave sets
    ''' it, so closing by any other route saves.
    ''' </summary>
    Private m_bNoSaveSettings As Boolean = False
#End Region

    ''' <summary>
    ''' Must be called before the form's Load runs. Load enables tmrLBD, and the tick handler reads
    ''' these values. EventDateTime is expected in a form that CDate can parse once a "T" separator
    ''' and a "Z" suffix are removed.
    ''' </summary>
    Public Sub ReceiveData(ByVal EventDateTime As String, ByVal Latitude As Decimal, ByVal Longitude As Decimal)

        m_strLBDEventDate = EventDateTime
        m_ndecLDBLatitude = Latitude
        m_ndecLDBLongitude = Longitude
        m_bLaunchedByDisplay = True
    End Sub

#Region "Form Processing"

    ''' <summary>
    ''' Runs once on the first tmrLBD tick after Load, so the controls are already filled before the
    ''' event values overwrite them. It switches to manual entry and picks the first returned
    ''' location whose channel code is in the listed set. It then sets a window from one minute
    ''' before the event to fourteen minutes after it, fifteen minutes in all.
    ''' </summary>
    Private Sub ProcessEventData(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrLBD.Tick

        Dim FoundLocations As New List(Of String)
        Dim arrFoundLocations() As String = Nothing
        Dim FoundLocation As String
        Dim sbETime As New System.Text.StringBuilder(m_strLBDEventDate)

        ' Disabled before any work so that message boxes shown below, which keep the message loop
        ' running, cannot let the timer fire again.
        tmrLBD.Enabled = False

        If m_bLaunchedByDisplay Then

            Try
                FoundLocations = MGeneral.StationsNearestPoint(Me.m_ndecLDBLatitude, Me.m_ndecLDBLongitude)

                If FoundLocations.Count > 0 Then

                    For Each FoundLocation In FoundLocations
                        ' Each location is a dotted string whose parts are network, station,
                        ' location and channel, for example "NET.STA.--.BHZ" splits into four
                        ' parts.
                        arrFoundLocations = FoundLocation.Split(CChar("."))

                        If arrFoundLocations.Length > 2 Then
                            Select Case arrFoundLocations(3)
                                ' Every code listed ends in Z; the first location whose channel
                                ' matches wins because of the Exit For below.
                                Case "BHZ", "EHZ", "HHZ", "LHZ", "SHZ", "BNZ", "ENZ", "HNZ", "LNZ"
                                    ' Checking optManual raises EntryStyleChanged, which clears
                                    ' the list sources and enables the free-text boxes. DoEvents
                                    ' lets that finish before the text values are written, so they
                                    ' are not wiped.
                                    Me.optManual.Checked = True
                                    Application.DoEvents()
                                    Me.cboNetworks.Text = arrFoundLocations(0)
                                    Me.cboStations.Text = arrFoundLocations(1)

                                    ' "--" marks an empty location code; the manual location box
                                    ' is left blank for it, and cmdFetch sends "--" again when
                                    ' that box is blank.
                                    If arrFoundLocations(2).Trim = "--" Then
                                        Me.txtLoc.Text = ""
                                    Else
                                        Me.txtLoc.Text = arrFoundLocations(2).Trim
                                    End If

                                    Me.txtChan.Text = arrFoundLocations(3)

                                    Application.DoEvents()

                                    ' Removing "T" and "Z" turns an ISO-style timestamp into a
                                    ' date and time separated by a space, which CDate accepts.
                                    sbETime.Replace("T", " ")
                                    sbETime.Replace("Z", "")
                                    Me.dtpStart.Value = CDate(sbETime.ToString).AddMinutes(-1)

                                    Me.dtpEnd.Value = CDate(sbETime.ToString).AddMinutes(14)

                                    Application.DoEvents()
                                    Exit For
                                Case Else
                            End Select
                        End If
                    Next

                Else

                    MessageBox.Show("No seismo station data was returned when finding the closest station." & vbNewLine & vbNewLine & _
                     "Check that the real time networks are loaded and up to date.", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)

                End If

            Catch ex As Exception
                MessageBox.Show("An error occurred determining the parameters. If this error persists please advise IxneNex." & _
                    vbNewLine & vbNewLine & "Error: " & ex.Message, MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try

        End If

        ' The timer is disposed whether or not the form was launched by the display, so this
        ' handler never runs a second time.
        tmrLBD.Dispose()

    End Sub

    ''' <summary>
    ''' Writes the current choices back to the configuration as small integer codes that
    ''' LoadSavedPreferences reads on the next load. Filter codes are 0 none, 1 low, 2 high, 3 band.
    ''' Output codes are 0 play, 1 save, 2 save and play. Scale codes are 0 none, 1 scale, 2
    ''' divscale, 3 auto, 4 the remaining option.
    ''' </summary>
    Private Sub FWebSounds_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim SaveValue As Integer = 0

        ' The -10000 default works as a sentinel: any value above -1 means the output setting
        ' exists, and the configuration is taken as present.
        SaveValue = CInt(MGeneral.Config.GetParameterForID(EnumSets.PValues.tsaudioOutputOpt, -10000))

        If SaveValue > -1 Then
            If m_bNoSaveSettings Then
            Else

                '' Simple
                MGeneral.Config.SetParameterForID(EnumSets.PValues.tsaudioDemean, CStr(IIf(Me.chkDemean.Checked, "1", "0")))

                If Me.optNoFilter.Checked Then
                    SaveValue = 0
                Else
                    If Me.optLowPass.Checked Then
                        SaveValue = 1
                        ' The low and high pass options share the single txtLowValue box but are
                        ' kept under separate keys, so each remembers its own cutoff.
                        MGeneral.Config.SetParameterForID(EnumSets.PValues.tsaudioLowFilt, Me.txtLowValue.Text)

                    ElseIf Me.optHighPass.Checked Then
                        SaveValue = 2
                        MGeneral.Config.SetParameterForID(EnumSets.PValues.tsaudioHighFilt, Me.txtLowValue.Text)

                    Else ' Band pass
                        SaveValue = 3
                        ' Band pass is stored as "low,high", the comma form that
                        ' LoadSavedPreferences and FilterOptionChanged split apart.
                        MGeneral.Config.SetParameterForID(EnumSets.PValues.tsaudioBandPass, Me.txtLowValue.Text.Trim & "," & Me.txtHighValue.Text.Trim)

                    End If

                End If

                MGeneral.Config.SetParameterForID(EnumSets.PValues.tsaudioFilter, SaveValue.ToString)

                If Me.optPlay.Checked Then
                    SaveValue = 0
                ElseIf Me.optSave.Checked Then
                    SaveValue = 1
                Else
                    SaveValue = 2
                End If

                MGeneral.Config.SetParameterForID(EnumSets.PValues.tsaudioOutputOpt, SaveValue.ToString)

                If Me.optNoScale.Checked Then
                    SaveValue = 0

                ElseIf Me.optScale.Checked Then
                    SaveValue = 1
                    ' Scale and divscale share the tsaudioScaleValue key, so saving one overwrites the
                    ' value of the other.
                    MGeneral.Config.SetParameterForID(EnumSets.PValues.tsaudioScaleValue, Me.txtScale.Text)

                ElseIf Me.optDivscale.Checked Then
                    SaveValue = 2
                    MGeneral.Config.SetParameterForID(EnumSets.PValues.tsaudioScaleValue, Me.txtDivScale.Text)

                ElseIf Me.optAutoScale.Checked Then
                    SaveValue = 3
                Else
                    SaveValue = 4
                End If

                MGeneral.Config.SetParameterForID(EnumSets.PValues.tsaudioScale, SaveValue.ToString)

                ' Val reads the leading number and ignores any trailing text, so "16000 Hz" is
                ' stored as 16000, and an empty box gives 0.
                MGeneral.Config.SetParameterForID(EnumSets.PValues.tsaudioHzrate, CInt(Val(Me.txtHZValue.Text.Trim)).ToString)

            End If
        Else
            MessageBox.Show("Cannot save the selections as the configuration details do not exist.", MGeneral.AppTitle, _
                       MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If

    End Sub

    ''' <summary>
    ''' Applies the colour scheme, loads saved preferences, fills the network list and cascades the
    ''' first network into stations and locations. It enables tmrLBD last, so ProcessEventData sees
    ''' a fully populated form.
    ''' </summary>
    Private Sub FWebSounds_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim sNetworks As New List(Of String)
        Dim cColor As System.Drawing.Color = Me.BackColor
        Dim nColor As System.Drawing.Color = Me.ForeColor

        ' The two locals start as the form's current colours, and whatever values they hold after
        ' the call are applied back to the form.
        MGeneral.CreateColourValue(cColor, nColor)
        Me.ForeColor = nColor : Me.BackColor = cColor

        m_bLoading = True
        LoadSavedPreferences()

        sNetworks = MGeneral.Config.ReturnRTNetworkList

        If sNetworks.Count > 0 Then

            Me.cboNetworks.DataSource = sNetworks

            ' SelectionChangeCommitted is raised only by user action, not by setting DataSource,
            ' so the handler is called directly to fill the station and location lists.
            NetworksSelectionChangeCommitted(sender, e)
        End If

        m_bLoading = False

        Me.tmrLBD.Enabled = True
    End Sub
    ''' <summary>
    ''' Sets the radio buttons and text boxes from the configuration, using the same integer codes
    ''' that FWebSounds_FormClosing writes. Filter or scale codes outside the handled values leave
    ''' those controls as they are. It is also called from tsbtnReload, where it overwrites any
    ''' unsaved edits.
    ''' </summary>
    Private Sub LoadSavedPreferences()

        Dim sPValue As String() = Nothing
        Dim SaveValue As Integer = 0


        SaveValue = CInt(MGeneral.Config.GetParameterForID(EnumSets.PValues.tsaudioOutputOpt, -10000))

        If SaveValue > -1 Then

            ' Read again with a default of 0, so a value the sentinel check accepted maps to play
            ' when 0, save when 1, and save and play for anything higher.
            SaveValue = CInt(MGeneral.Config.GetParameterForID(EnumSets.PValues.tsaudioOutputOpt, 0))

            If SaveValue > 0 Then
                If SaveValue = 1 Then
                    Me.optSave.Checked = True
                Else
                    Me.optSavePlay.Checked = True
                End If
            Else
                Me.optPlay.Checked = True
            End If

            ' Simple
            Me.chkDemean.Checked = CBool(MGeneral.Config.GetParameterForID(EnumSets.PValues.tsaudioDemean, False))

            SaveValue = CInt(MGeneral.Config.GetParameterForID(EnumSets.PValues.tsaudioFilter, 0))
            If SaveValue > 0 Then
                Select Case SaveValue
                    Case 1
                        Me.optLowPass.Checked = True
                        Me.txtLowValue.Text = CStr(MGeneral.Config.GetParameterForID(EnumSets.PValues.tsaudioLowFilt, "2"))

                    Case 2
                        Me.optHighPass.Checked = True
                        Me.txtLowValue.Text = CStr(MGeneral.Config.GetParameterForID(EnumSets.PValues.tsaudioHighFilt, "2"))

                    Case 3
                        Me.optBandPass.Checked = True

                        ' A stored value with no comma splits into one element, and the pair falls
                        ' back to 0.1 and 1 so that index 1 below exists.
                        sPValue = CStr(MGeneral.Config.GetParameterForID(EnumSets.PValues.tsaudioBandPass, "0.1,1")).Split(CChar(","))

                        If sPValue.Length = 1 Then
                            sPValue = New String() {"0.1", "1"}
                        End If

                        Me.txtLowValue.Text = sPValue(0)
                        Me.txtHighValue.Text = sPValue(1)

                        ' The upper band box is enabled here directly, because setting Checked in
                        ' code does not raise the Click event that FilterOptionChanged handles.
                        Me.txtHighValue.Enabled = True
                        Me.lblUBPCap.Enabled = True

                    Case Else
                        ' Nothing

                End Select

            End If

            SaveValue = CInt(MGeneral.Config.GetParameterForID(EnumSets.PValues.tsaudioScale, 0))

            ' Auto scale (3) is tested before the Select Case; the other known codes go through
            ' it, and any other value leaves the scale options unchanged.
            If SaveValue = 3 Then
                Me.optAutoScale.Checked = True

            Else

                Select Case SaveValue

                    Case 0
                        Me.optNoScale.Checked = True

                    Case 1
                        Me.optScale.Checked = True
                        ' Scale and divscale read the same key, so whichever was saved last fills
                        ' the box for either option.
                        Me.txtScale.Text = CStr(MGeneral.Config.GetParameterForID(EnumSets.PValues.tsaudioScaleValue, "2"))

                    Case 2
                        Me.optDivscale.Checked = True
                        Me.txtDivScale.Text = CStr(MGeneral.Config.GetParameterForID(EnumSets.PValues.tsaudioScaleValue, "2"))

                    Case 4
                        Me.optCorrect.Checked = True


                End Select
            End If

            ' Sample rate falls back to 16000 when no value is stored.
            Me.txtHZValue.Text = CInt(MGeneral.Config.GetParameterForID(EnumSets.PValues.tsaudioHzrate, 16000)).ToString

        Else
            MessageBox.Show("Cannot create the defaults as the configuration details do not exist.", MGeneral.AppTitle, _
                       MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If
    End Sub

    ''' <summary>
    ''' Handles Click on the four filter options. Band pass reloads the saved "low,high" pair into
    ''' both boxes and shows the reload button; the other options disable the upper box and hide
    ''' that button. The low and high pass options keep using txtLowValue.
    ''' </summary>
    Private Sub FilterOptionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNoFilter.Click, optLowPass.Click, optHighPass.Click, optBandPass.Click
        Dim FCheck As RadioButton
        Dim sPValue() As String = Nothing

        Try
            FCheck = CType(sender, RadioButton)
            If FCheck.Name = Me.optBandPass.Name Then

                sPValue = CStr(MGeneral.Config.GetParameterForID(EnumSets.PValues.tsaudioBandPass, "0.1,1")).Split(CChar(","))

                If sPValue.Length = 1 Then
                    sPValue = New String() {"0.1", "1"}
                End If

                Me.txtLowValue.Text = sPValue(0)
                Me.txtHighValue.Text = sPValue(1)

                Me.txtHighValue.Enabled = True
                Me.lblUBPCap.Enabled = True
                Me.cmdBPReload.Visible = True

            Else
                Me.txtHighValue.Enabled = False
                Me.lblUBPCap.Enabled = False
                Me.cmdBPReload.Visible = False

            End If

        Catch ex As Exception
            MessageBox.Show("Internal error. Please try again", MGeneral.AppTitle, _
                      MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub
    ''' <summary>
    ''' Replaces the station list with the selected network's stations and then refreshes the
    ''' locations. Load and EntryStyleChanged also call it directly. With no selected network it
    ''' does nothing, and the station and location lists keep their previous contents.
    ''' </summary>
    Private Sub NetworksSelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNetworks.SelectionChangeCommitted

        Dim sStations As New List(Of QVSConfiguration.CfgLists.TT)

        If Me.cboNetworks.SelectedIndex >= 0 Then
            sStations = MGeneral.Config.ReturnRTStationsForNetwork(Me.cboNetworks.SelectedItem.ToString)
            Me.cboStations.DataSource = sStations

            StationChangeCommitted(sender, e)

        End If

    End Sub

    ''' <summary>
    ''' Lists each channel of the selected station as "location | channel | (sampleRate)", showing a
    ''' blank location as "--", and selects the first entry. cmdFetch splits on "|" and expects
    ''' exactly three parts, so the two formats must stay in step.
    ''' </summary>
    Private Sub StationChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboStations.SelectionChangeCommitted
        Dim dt As New DataTable
        Dim r As DataRow

        If Me.cboStations.SelectedIndex >= 0 Then
            Me.cboLocations.Items.Clear()

            ' Channels are looked up by a "NETWORK.STATION" key built from the two list
            ' selections.
            dt = MGeneral.Config.ReturnRTChannelsForStation(Me.cboNetworks.SelectedItem.ToString & "." & Me.cboStations.SelectedItem.ToString)

            ' Rows are used only when the configuration reports the lookup succeeded; otherwise
            ' the location list stays empty after the Clear above.
            If MGeneral.Config.ActionSucceeded Then

                For Each r In dt.Rows
                    Me.cboLocations.Items.Add(CStr(IIf(r("location").ToString.Trim = "", "--", r("location").ToString)) & " | " & r("channel").ToString & " | (" & r("sampleRate").ToString & ")")
                Next

                cboLocations.SelectedIndex = 0
            End If

        End If

    End Sub

    ''' <summary>
    ''' Switches between list-driven and typed entry. Dropdown mode refills the network list and
    ''' locks both combos to their lists, then cascades stations and locations. Manual mode drops
    ''' the data sources so the combos accept free text, and it enables the location and channel
    ''' text boxes that cmdFetch reads in that mode.
    ''' </summary>
    Private Sub EntryStyleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optManual.CheckedChanged, _
                                optDropdown.CheckedChanged

        Dim sNetworks As New List(Of String)

        If Me.optDropdown.Checked Then

            sNetworks = MGeneral.Config.ReturnRTNetworkList

            Me.cboNetworks.DropDownStyle = ComboBoxStyle.DropDownList
            Me.cboNetworks.DataSource = sNetworks
            Me.cboStations.DropDownStyle = ComboBoxStyle.DropDownList

            NetworksSelectionChangeCommitted(sender, e)

            Me.cboLocations.Enabled = True
            StationChangeCommitted(sender, e)

            Me.txtLoc.Enabled = False
            Me.txtChan.Enabled = False

        Else
            ' The data sources are removed before the style and text change, because a combo bound
            ' to a list cannot be cleared to free text while it is bound.
            Me.cboNetworks.DataSource = Nothing
            Me.cboStations.DataSource = Nothing

            Me.cboLocations.Items.Clear()

            Me.cboNetworks.DropDownStyle = ComboBoxStyle.DropDown
            Me.cboStations.DropDownStyle = ComboBoxStyle.DropDown

            Me.cboNetworks.Text = ""
            Me.cboStations.Text = ""
            Me.cboLocations.Enabled = False

            Me.txtLoc.Enabled = True
            Me.txtChan.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Restores the saved preferences over whatever is on screen; the network and station
    ''' selections are not touched.
    ''' </summary>
    Private Sub tsbtnReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnReload.Click
        LoadSavedPreferences()
    End Sub

    ''' <summary>
    ''' Restores the saved band pass pair into the two filter boxes without changing which filter
    ''' option is selected.
    ''' </summary>
    Private Sub cmdBPReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBPReload.Click

        Dim sPValue() As String
        sPValue = CStr(MGeneral.Config.GetParameterForID(EnumSets.PValues.tsaudioBandPass, "0.1,1")).Split(CChar(","))
        Me.txtLowValue.Text = sPValue(0)
        Me.txtHighValue.Text = sPValue(1)

    End Sub

    Private Sub tsbtnCloseNoSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCloseNoSave.Click
        m_bNoSaveSettings = True

        ' We do not need to do anything else as it is via the FormClosing routine - does not save
        Me.Close()
    End Sub

    ''' <summary>
    ''' Resetting the flag means a save is made even if the flag had been set earlier.
    ''' </summary>
    Private Sub tsbtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnClose.Click
        m_bNoSaveSettings = False

        ' We do not need to do anything else as it is via the FormClosing routine - DOES save
        Me.Close()

    End Sub

#End Region

    ''' <summary>
    ''' Builds two strings in parallel: the web query in strFull and a descriptive file name in
    ''' strIE. Each step that finds a missing value sets bErrorPresent, which suppresses the later
    ''' steps. A finished name looks like
    ''' "NET.STA.--.BHZ_&lt;start&gt;-&lt;end&gt;_dm_sc2_lpf1.0_.wav", with each time in
    ''' fourteen-digit yyyyMMddHHmmss form. The file is then downloaded to the app data folder or a
    ''' chosen folder, and then played, saved, or both.
    ''' </summary>
    Private Sub cmdFetch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFetch.Click
        Dim strFull As New System.Text.StringBuilder(m_strServiceAddress)
        Dim strSaveFile As New System.Text.StringBuilder("")
        Dim strIE As New System.Text.StringBuilder("")
        Dim bErrorPresent As Boolean = False
        Dim sLocChan As String()
        Dim fStream As System.IO.FileStream
        Dim sTemp As String = ""
        Dim bEndWarning As Boolean = False
        Dim sSaveDirectory As String = ""
        Dim strSoundFile As String = ""
        Dim strExePath As String = ""

        fStream = Nothing

        ' A start time within the last two hours only triggers a question; answering Yes lets the
        ' request go ahead.
        If Me.dtpStart.Value > Now.AddHours(-2) Then
            ' Interesting to see this error, but getting the data in is just too early.
            If (MessageBox.Show("There may not have been sufficient for this data to arrive at the IRIS Data Centre. Proceed anyway?", MGeneral.AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No) Then
                Exit Sub
            End If

        End If

        If Me.optDropdown.Checked Then

            If Me.cboNetworks.SelectedIndex >= 0 Then
                strFull.Append("net=" & Me.cboNetworks.SelectedItem.ToString)
                strIE.Append(Me.cboNetworks.SelectedItem.ToString & ".")
            Else
                bErrorPresent = True
            End If

        Else
            ' String comparison with "" is True for any non-empty text, so this treats a blank or
            ' whitespace-only entry as missing.
            If Me.cboNetworks.Text.Trim > "" Then
                strFull.Append("net=" & Me.cboNetworks.Text.Trim)
                strIE.Append(Me.cboNetworks.Text.Trim & ".")
            Else
                bErrorPresent = True
            End If
        End If

        ' Station
        If Not bErrorPresent Then
            If Me.cboStations.Text.Trim > "" Then
                strFull.Append("&sta=" & Me.cboStations.Text.Trim)
                strIE.Append(Me.cboStations.Text.Trim & ".")

            Else
                bErrorPresent = True

            End If
        End If

        ' loc and chan
        If Not bErrorPresent Then
            If Me.optDropdown.Checked Then
                If Me.cboLocations.SelectedIndex >= 0 Then
                    ' Splits the list entry made by StationChangeCommitted; "-- | BHZ | (40)"
                    ' gives three parts, which trim to "--" and "BHZ".
                    sLocChan = Me.cboLocations.SelectedItem.ToString.Split(CChar("|"))

                    If sLocChan.Length = 3 Then

                        If sLocChan(0).Trim = "--" Then
                            strFull.Append("&loc=--")
                            strIE.Append("--.")
                        Else
                            strFull.Append("&loc=" & sLocChan(0).Trim)
                            strIE.Append(sLocChan(0).Trim & ".")
                        End If

                        If sLocChan(1).Trim > "" Then
                            strFull.Append("&cha=" & sLocChan(1).Trim)
                            strIE.Append(sLocChan(1).Trim & "_")
                        Else
                            bErrorPresent = True
                        End If

                    Else
                        bErrorPresent = True
                    End If
                Else
                    bErrorPresent = True
                End If
            Else
                ' The Loc as this can be missing
                If Me.txtLoc.Text.Trim > "" Then
                    strFull.Append("&loc=" & Me.txtLoc.Text.Trim)
                    strIE.Append(Me.txtLoc.Text.Trim & ".")
                Else
                    strFull.Append("&loc=--")
                    strIE.Append("--.")
                End If

                ' The Channel
                If Not bErrorPresent Then
                    If Me.txtChan.Text.Trim > "" Then
                        strFull.Append("&cha=" & Me.txtChan.Text.Trim)
                        strIE.Append(Me.txtChan.Text.Trim & "_")
                    Else
                        bErrorPresent = True
                    End If
                End If

            End If
        End If

        ' Start time  and end time
        strFull.Append("&start=" & Me.dtpStart.Value.ToString("yyyy-MM-ddTHH:mm:ss"))
        strIE.Append(Me.dtpStart.Value.ToString("yyyyMMddHHmmss") & "-")

        ' The order check is skipped when a duration is used, because the end is then recomputed
        ' from the start; for example a duration of 600 gives an end ten minutes after the start.
        If dtpEnd.Value <= dtpStart.Value AndAlso Me.chkUseDuration.Checked = False Then
            bErrorPresent = True
        Else
            If Me.chkUseDuration.Checked Then
                Me.dtpEnd.Value = Me.dtpStart.Value.AddSeconds(Me.nudDuration.Value)
            End If
            strFull.Append("&end=" & Me.dtpEnd.Value.ToString("yyyy-MM-ddTHH:mm:ss"))
            strIE.Append(Me.dtpEnd.Value.ToString("yyyyMMddHHmmss") & "_")
        End If

        ' Options   de-mean
        If Me.chkDemean.Checked Then
            strFull.Append("&demean=true")
            strIE.Append("dm_")

        End If

        ' Scale
        ' filter and correct
        If Me.chkAdvanced.Checked Then
            If Not bErrorPresent Then
                If Not optNoScale.Checked Then
                    ' Only one of these can be present

                    If Me.optScale.Checked Then
                        If txtScale.Text.Trim = "" Then
                            txtScale.Text = "2.0"
                        End If

                        ' Scale values are normalised for the query, so "2" is sent as 2.000, but
                        ' the file name keeps the text as typed, giving "sc2_".
                        strFull.Append("&scale=" & Format(Val(txtScale.Text.Trim), "0.000"))
                        strIE.Append("sc" & txtScale.Text.Trim & "_")

                    ElseIf Me.optDivscale.Checked Then
                        If txtDivScale.Text.Trim = "" Then
                            txtDivScale.Text = "2.0"
                        End If

                        strFull.Append("&divscale=" & Format(Val(txtDivScale.Text.Trim), "0.000"))
                        strIE.Append("dsc" & txtDivScale.Text.Trim & "_")

                    ElseIf Me.optAutoScale.Checked Then
                        strFull.Append("&scale=AUTO")
                        strIE.Append("autosc_")

                    Else
                        strFull.Append("&correct=true")
                        strIE.Append("correct_")

                    End If
                End If
            End If

            '
            If Not bErrorPresent Then
                If Not Me.optNoFilter.Checked Then
                    ' Only one can be present
                    If Me.optLowPass.Checked Then
                        If txtLowValue.Text.Trim = "" Then

                            txtLowValue.Text = "1.0"

                        End If

                        ' Filter values are passed through as typed; a blank box is first filled
                        ' with 1.0, or for band pass with 0.01 and 1.0.
                        strFull.Append("&lpfilter=" & txtLowValue.Text.Trim)
                        strIE.Append("lpf" & txtLowValue.Text.Trim & "_")

                    ElseIf Me.optHighPass.Checked Then
                        If txtLowValue.Text.Trim = "" Then

                            txtLowValue.Text = "1.0"

                        End If

                        strFull.Append("&hpfilter=" & txtLowValue.Text.Trim)
                        strIE.Append("hpf" & txtLowValue.Text.Trim & "_")

                    Else   ' bandpass

                        If txtLowValue.Text.Trim = "" Then

                            txtLowValue.Text = "0.01"

                        End If

                        If txtHighValue.Text.Trim = "" Then

                            txtHighValue.Text = "1.0"

                        End If

                        strFull.Append("&bpfilter=" & txtLowValue.Text.Trim & "-" & txtHighValue.Text.Trim)
                        strIE.Append("bpf" & txtLowValue.Text.Trim & "-" & txtHighValue.Text.Trim & "_")

                    End If
                End If
            End If
        End If

        ' Output the options
        If Not bErrorPresent Then
            If txtHZValue.Text.Trim > "" Then
                strFull.Append("&audiosamplerate=" & txtHZValue.Text.Trim)
            Else
                strFull.Append("&audiosamplerate=16000")
            End If

            strFull.Append("&output=audio")

            If chkDRCompression.Checked Then
                strFull.Append("&audiocompression=true")
            End If

            strIE.Append(".wav")
        End If

        If Not bErrorPresent Then

            ' Both save modes ask for a folder. Cancelling sets bErrorPresent, and answering Yes
            ' to the follow-up switches to play only and clears the error, so the file goes to the
            ' app data folder instead.
            If Me.optSave.Checked Or optSavePlay.Checked Then
                Dim fbDialog As New System.Windows.Forms.FolderBrowserDialog

                With fbDialog
                    .SelectedPath = ""
                    .ShowNewFolderButton = True

                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        sSaveDirectory = .SelectedPath
                    Else
                        bErrorPresent = True
                    End If

                End With

                If bErrorPresent Then
                    If (MessageBox.Show("You have abandoned the save. Do you wish/still wish to play the sound?", MGeneral.AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then
                        Me.optPlay.Checked = True
                        bErrorPresent = False

                    End If
                End If

            End If

            ' Now have a destination file

            If Not bErrorPresent Then
                ' Play only writes into an "Audio Wave Files" folder under the application data
                ' folder and creates that folder on first use.
                If optPlay.Checked Then
                    ' Play only
                    strSoundFile = MGeneral.Config.ApplicationDataFolder & "\QVS Data Folder\Audio Wave Files\" & strIE.ToString
                    If Not My.Computer.FileSystem.DirectoryExists(MGeneral.Config.ApplicationDataFolder & "\QVS Data Folder\Audio Wave Files") Then
                        My.Computer.FileSystem.CreateDirectory(MGeneral.Config.ApplicationDataFolder & "\QVS Data Folder\Audio Wave Files")

                    End If

                    sTemp = strFull.ToString

                    If MGeneral.DownloadDataFile(sTemp, strSoundFile) Then
                        If optDefaultPlayer.Checked Then

                            ' The stream is opened on the downloaded file and handed to
                            ' MGeneral.LoadSound; optDefaultPlayer picks this path over
                            ' LaunchAudacity.
                            fStream = New System.IO.FileStream(strSoundFile, IO.FileMode.Open)
                            MGeneral.LoadSound(fStream)

                        Else
                            ' Launch audacity
                            LaunchAudacity(strSoundFile)
                        End If
                    Else
                        MessageBox.Show("Sound file download failed. Maybe the data has not arrived at IRIS yet or the seismo has no data. Try again later and also check your station data for validity.",
                                                    MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)

                    End If

                Else
                    ' Play and/or save
                    strSoundFile = sSaveDirectory & "\" & strIE.ToString
                    sTemp = strFull.ToString

                    If MGeneral.DownloadDataFile(sTemp, strSoundFile) Then

                        If optSavePlay.Checked Then

                            If optDefaultPlayer.Checked Then

                                ' Play from windows
                                fStream = New System.IO.FileStream(strSoundFile, IO.FileMode.Open)
                                MGeneral.LoadSound(fStream)

                            Else
                                ' Launch audacity
                                LaunchAudacity(strSoundFile)
                            End If

                        End If
                    End If
                End If
            End If

        Else
            MessageBox.Show("Sorry, one or more parameters were bad. Please correct them and try again.", MGeneral.AppTitle, _
                       MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
    End Sub

    Private Sub cmdPlayNote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPlayNote.Click
        MessageBox.Show("Programs such as Audacity can be useful for listening to and adjusting the audio output from ws-timeseries." & vbNewLine & vbNewLine & _
                        "Both of these programs allow the audio sample-rate and audio-compression to be quickly adjusted. " & _
                        "Rather than repeatedly calling ws-timeseries with different sample-rates, it may be more useful " & _
                        "to download a section of data and adjust the sample rate locally to hear differences in the sound." _
                        , MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Opens the given wave file in the external editor whose path is stored under AUDACITYLOCN. If
    ''' no path is stored, FAudacityInfo is shown, and a Yes result lets the user browse for the
    ''' program; the chosen path is saved for next time. The program is started only when the sound
    ''' file exists.
    ''' </summary>
    Private Sub LaunchAudacity(ByVal SoundFile As String)
        Dim strAudacityLocn As String = ""
        Dim afd As OpenFileDialog

        strAudacityLocn = MGeneral.Config.GetParameterForName("AUDACITYLOCN").ToString

        If strAudacityLocn.Trim = "" Then
            Dim strProgramInfo As New FAudacityInfo

            strProgramInfo.ShowDialog()

            If strProgramInfo.DialogResult = Windows.Forms.DialogResult.Yes Then

                afd = New OpenFileDialog

                With afd
                    .FileName = ""
                    ' The "a*.exe" pattern limits the browse list to executables whose names start
                    ' with "a".
                    .Filter = "Audacity Exe file (*.exe)|a*.exe"
                    .CheckFileExists = True
                    .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.ProgramFiles

                    If .ShowDialog = Windows.Forms.DialogResult.OK Then

                        strAudacityLocn = .FileName


                        MGeneral.Config.SetParameterByName("AUDACITYLOCN", strAudacityLocn)

                    End If

                End With

                afd = Nothing
            End If

            strProgramInfo.Close()

        End If

        ' Deal with Audacity here

        If My.Computer.FileSystem.FileExists(SoundFile) Then
            Try
                If SoundFile.Trim > "" Then
                    ' The file path is wrapped in quotes so that a path containing spaces reaches
                    ' the program as one argument.
                    System.Diagnostics.Process.Start(strAudacityLocn, """" & SoundFile.Replace("\", IO.Path.DirectorySeparatorChar) & """")
                Else
                    System.Diagnostics.Process.Start(strAudacityLocn)


                End If

            Catch ex As Exception
                MessageBox.Show("Oops! Sorry something went wrong. " & ex.Message, MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Unticking Advanced disables both option panels and resets de-mean, filter and scale to off.
    ''' Because those controls are saved on close and read by cmdFetch, turning Advanced off also
    ''' clears them from the next request and from the stored settings.
    ''' </summary>
    Private Sub chkAdvanced_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAdvanced.CheckedChanged

        If Not chkAdvanced.Checked Then

            Me.pnlFilters.Enabled = False
            Me.pnlScaling.Enabled = False
            Me.chkDemean.Checked = False
            Me.chkDemean.Enabled = False
            Me.optNoFilter.Checked = True
            Me.optNoScale.Checked = True
        Else
            Me.pnlFilters.Enabled = True
            Me.pnlScaling.Enabled = True
            Me.chkDemean.Enabled = True

        End If

    End Sub
End Class
