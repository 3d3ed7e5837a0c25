' Collects seismic station, time window, scaling, filtering and image options and turns them into
' a query for the IRIS time series web service. It downloads the resulting PNG plot to a temporary
' or user-chosen folder and can show it in a preview form. LoadDefaults reads saved settings into
' the controls at load time, and they are written back on close unless the close-without-save
' button set m_bNoSaveSettings. When EventData is called before the form is shown, a timer tick
' after loading fills in a nearby vertical station and a window around the event time. The
' network, station and location lists cascade through the selection handlers, and cmdPlot_Click
' builds the query and a matching file name side by side, using a "|CHA|" placeholder to expand a
' wildcard channel into three component downloads.
Option Explicit On
Option Infer On

Imports System.IO
Imports System.ComponentModel
Imports System.Text


''' <summary>
''' EventData has to be called before the form is shown: tmrLBD is only enabled at the end of the
''' Load handler, and its single tick reads the values EventData stored.
''' </summary>
Public Class FTSPlot
    'Launching can be done by calling ShowDialog from the menu item or by selecting click on a link from
    'another form.

    '= = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = =

    '#####################
    '## MODULE VARIABES ##
    '#####################

    ''' <summary>
    ''' Flag to show the form is loading and not to detect changes
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_bLoading As Boolean = False

    ''' <summary>
    ''' Flag to show data has been passed direct from the display form
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_bLaunchedByDisplay As Boolean = False

    ''' <summary>
    ''' Backing variable for the event date sent to this form
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_strLBDEventDate As String = ""

    ''' <summary>
    ''' Backing variable for the latitude sent to this form
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_ndecLDBLatitude As Decimal = 0D

    ''' <summary>
    ''' Backing variable for the longitude sent to this form
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_ndecLDBLongitude As Decimal = 0D

    ''' <summary>
    ''' Flag to show if the settings should be saved when closing
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_bNoSaveSettings As Boolean = False

    ''' <summary>
    ''' Only stores the event time and coordinates and raises m_bLaunchedByDisplay. Nothing else
    ''' happens until the tmrLBD tick after loading, which uses these values to fill in the station
    ''' and the time range.
    ''' </summary>
    Public Sub EventData(ByVal EventDateTime As String, ByVal Latitude As Decimal, ByVal Longitude As Decimal)
        'Configures the parameter list and sets the launch shows data from the display form
        m_strLBDEventDate = EventDateTime
        m_ndecLDBLatitude = Latitude
        m_ndecLDBLongitude = Longitude
        ' Only this flag lets ProcessEventData act, so a form opened without event data just
        ' disposes the timer on its tick.
        m_bLaunchedByDisplay = True

    End Sub

    ''' <summary>
    ''' Runs once from the timer, so these changes happen after the Load handler has bound the
    ''' lists. It walks the stations nearest the event point in the order returned and uses the
    ''' first one whose channel code is one of the listed vertical-component codes. It then fills
    ''' the manual entry boxes and sets the time window around the event.
    ''' </summary>
    Private Sub ProcessEventData(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrLBD.Tick
        'Determines the closest station to the target and sets up the station end keys
        Dim strStationList As New List(Of String)

        Dim strStation() As String = Nothing
        ' Holds a copy of the event date so its "T" and "Z" markers can be edited out before
        ' conversion.
        Dim objSB As New StringBuilder(m_strLBDEventDate)

        ' Disabled first so the handler cannot run a second time while message boxes or DoEvents
        ' pump messages.
        tmrLBD.Enabled = False

        If m_bLaunchedByDisplay Then
            Try
                strStationList = StationsNearestPoint(Me.m_ndecLDBLatitude, m_ndecLDBLongitude)

                If strStationList.Count > 0 Then
                    For Each strS In strStationList
                        ' Each entry is split as network.station.location.channel; for example
                        ' "AB.CDE.--.HHZ" gives network "AB", station "CDE", no location and
                        ' channel "HHZ".
                        strStation = strS.Split(CChar("."))
                        If strStation.Length > 2 Then
                            Select Case strStation(3)
                                Case "BHZ", "EHZ", "HHZ", "LHZ", "SHZ", "BNZ", "ENZ", "HNZ", "LNZ"
                                    ' Switching to manual entry raises EntryStyleChanged, which
                                    ' clears the network and station text. This must therefore
                                    ' happen before the boxes are filled below, and DoEvents lets
                                    ' that handler finish first.
                                    Me.optManual.Checked = True
                                    Application.DoEvents()

                                    cboNetworks.Text = strStation(0)
                                    cboStations.Text = strStation(1)
                                    ' A location of "--" means no location code, so the text box
                                    ' is left empty. cmdPlot_Click turns an empty location back
                                    ' into "--" in the query.
                                    If strStation(2).Trim = "--" Then
                                        Me.txtLoc.Text = ""
                                    Else
                                        Me.txtLoc.Text = strStation(2).Trim
                                    End If
                                    Me.txtChan.Text = strStation(3)
                                    Application.DoEvents()

                                    ' A time written as "yyyy-MM-ddTHH:mm:ssZ" becomes "yyyy-MM-dd
                                    ' HH:mm:ss" so CDate can parse it. The builder is only edited
                                    ' once because the loop exits after the first matching
                                    ' station.
                                    objSB.Replace("T", " ")
                                    objSB.Replace("Z", "")
                                    ' The window runs from two minutes before the event to ten
                                    ' minutes after it, twelve minutes in all.
                                    Me.dtpStart.Value = CDate(objSB.ToString).AddMinutes(-2)
                                    Me.dtpEnd.Value = CDate(objSB.ToString).AddMinutes(10)

                                    Application.DoEvents()
                                    ' Only the first entry with a matching channel is used; later
                                    ' entries in the list are ignored.
                                    Exit For
                            End Select
                        End If
                    Next
                Else
                    ' Reached when the nearest-station search returns an empty list, so no fields
                    ' are changed.
                    MessageBox.Show("No seismo station data was returned when finding the closest station." & vbCrLf _
                                    & vbCrLf _
                                    & "Check that the real time networks are loaded and up to date.", _
                                    MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Catch ex As Exception
                MessageBox.Show("An error occurred determining the parameters. If this error persists please advise IxneNex." & vbCrLf & vbCrLf _
                    & "Error: " & ex.Message, _
                    MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        ' The timer is only needed for this one deferred run, so it is disposed whether or not the
        ' form was launched with event data.
        tmrLBD.Dispose()

    End Sub

    ''' <summary>
    ''' Writes the current choices back to the configuration so LoadDefaults can restore them next
    ''' time. Each radio group is stored as a code: filter 0 none, 1 low pass, 2 high pass, 3 band
    ''' pass; output 0 display, 1 save, 2 save and display; scale 0 none, 1 scale, 2 divscale, 3
    ''' auto, 4 correct.
    ''' </summary>
    Private Sub FTSPlot_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Save the parameters

        Dim intTestInt As Integer = 0

        ' The -10000 default acts as a sentinel. A negative result is taken to mean the
        ' configuration entries do not exist, and nothing is saved.
        intTestInt = CInt(Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.tsplotDisplayOpt, -10000))
        If intTestInt > -1 Then
            ' Set by the close-without-save button before it calls Close.
            If Not m_bNoSaveSettings Then
                Config.SetParameterForID(QVSConfiguration.EnumSets.PValues.tsplotDemean, CStr(IIf(Me.chkDemean.Checked, "1", "0")))

                If Me.optNoFilter.Checked Then
                    intTestInt = 0
                ElseIf Me.optLowPass.Checked Then
                    intTestInt = 1
                    ' Low pass and high pass share txtLowValue for their single value. Only the
                    ' chosen filter's value is stored, so the other filters keep their earlier
                    ' saved values.
                    Config.SetParameterForID(QVSConfiguration.EnumSets.PValues.tsplotLowFilt, Me.txtLowValue.Text)
                ElseIf Me.optHighPass.Checked Then
                    intTestInt = 2
                    Config.SetParameterForID(QVSConfiguration.EnumSets.PValues.tsplotHighFilt, Me.txtLowValue.Text)
                Else
                    intTestInt = 3
                    ' The band pass pair is stored as "low,high", for example "0.1,1", and is
                    ' split back on the comma when loaded.
                    Config.SetParameterForID(QVSConfiguration.EnumSets.PValues.tsplotBandPass, Me.txtLowValue.Text.Trim & "," & Me.txtHighValue.Text.Trim)
                End If

                Config.SetParameterForID(QVSConfiguration.EnumSets.PValues.tsplotFilter, intTestInt.ToString)

                If Me.optDisplay.Checked Then
                    intTestInt = 0
                ElseIf Me.optSave.Checked Then
                    intTestInt = 1
                Else
                    intTestInt = 2
                End If

                Config.SetParameterForID(QVSConfiguration.EnumSets.PValues.tsplotDisplayOpt, intTestInt.ToString)

                If Me.optNoScale.Checked Then
                    intTestInt = 0
                ElseIf Me.optScale.Checked Then
                    intTestInt = 1
                    ' Multiply and divide scaling share one stored value, so whichever was chosen
                    ' last overwrites the other's.
                    Config.SetParameterForID(QVSConfiguration.EnumSets.PValues.tsplotScaleValue, Me.txtScale.Text)
                ElseIf Me.optDivscale.Checked Then
                    intTestInt = 2
                    Config.SetParameterForID(QVSConfiguration.EnumSets.PValues.tsplotScaleValue, Me.txtDivScale.Text)
                ElseIf Me.optAutoScale.Checked Then
                    intTestInt = 3
                Else
                    intTestInt = 4
                End If

                Config.SetParameterForID(QVSConfiguration.EnumSets.PValues.tsplotScale, intTestInt.ToString)

                ' Both sizes must be filled in. Val then CInt turns an entry such as "800.6" into
                ' 801, and text that does not start with a number into 0.
                If Me.txtHeight.Text.Trim > "" AndAlso Me.txtWidth.Text.Trim > "" Then
                    Config.SetParameterForID(QVSConfiguration.EnumSets.PValues.tsplotHeight, CInt(Val(Me.txtHeight.Text.Trim)).ToString)
                    Config.SetParameterForID(QVSConfiguration.EnumSets.PValues.tsplotWidth, CInt(Val(Me.txtWidth.Text.Trim)).ToString)
                Else
                    ' If either box is blank, 700 by 1000 is stored, matching the w1000_h700 name
                    ' cmdPlot_Click uses when no size is given.
                    Config.SetParameterForID(QVSConfiguration.EnumSets.PValues.tsplotHeight, "700")
                    Config.SetParameterForID(QVSConfiguration.EnumSets.PValues.tsplotWidth, "1000")
                End If

                Config.SetParameterForID(QVSConfiguration.EnumSets.PValues.tsplotAntiAlias, CStr(IIf(Me.chkAA.Checked, "1", "0")))
            End If
        Else
            'Show error message
            MessageBox.Show("Cannot save the selections as the configuration details do not exist.", _
                            MGeneral.AppTitle, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        End If

    End Sub
    ''' <summary>
    ''' Applies the colour scheme, restores the saved settings and binds the network list, then
    ''' starts tmrLBD so any event data from EventData is applied after loading completes.
    ''' </summary>
    Private Sub FTSPlot_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Form loading operations

        Dim lngBackColor As Color = Me.BackColor
        Dim lngForecolor As Color = Me.ForeColor
        Dim lstNewtworks As List(Of String) = New List(Of String)

        ' CreateColourValue is given the form's current colours, and whatever values are left in
        ' the two variables are applied to the form.
        CreateColourValue(lngBackColor, lngForecolor)
        Me.ForeColor = lngForecolor
        Me.BackColor = lngBackColor

        m_bLoading = True

        'Show any data sent from the launching form or used saved/default values
        LoadDefaults()

        'Load the networks and stations
        lstNewtworks = Config.ReturnRTNetworkList
        ' With no networks loaded, the combo stays unbound and the station and location lists stay
        ' empty.
        If lstNewtworks.Count > 0 Then
            ' Binding the list selects its first network, but SelectionChangeCommitted is only
            ' raised by user action, so the stations handler is called directly next.
            Me.cboNetworks.DataSource = lstNewtworks
            '..and setup the end keys
            Me.NetworksSelectionChangeCommitted(sender, e)
        End If

        m_bLoading = False

        ' Enabled last so the tick, which may switch to manual entry and fill the boxes, runs
        ' after everything here.
        Me.tmrLBD.Enabled = True
    End Sub

    ''' <summary>
    ''' Restores the controls from the codes FTSPlot_FormClosing stores. It is called on load and
    ''' from the reload toolbar button. For the filter and scale groups, a code outside the handled
    ''' values leaves that group unchanged.
    ''' </summary>
    Private Sub LoadDefaults()
        'Loads the initial values for the form using saved ones if valid

        Dim strParts As String() = Nothing
        Dim intTestInt As Integer = 0

        ' Same sentinel check as on closing. The value is then read a second time with a default
        ' of 0 to get the actual output choice.
        intTestInt = CInt(Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.tsplotDisplayOpt, -10000))
        If intTestInt > -1 Then
            intTestInt = CInt(Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.tsplotDisplayOpt, 0))
            ' 1 selects save only, any other positive code selects save and display, and 0 or
            ' below selects display only.
            If intTestInt > 0 Then
                If intTestInt = 1 Then
                    Me.optSave.Checked = True
                Else
                    Me.optSaveDisplay.Checked = True
                End If
            Else
                Me.optDisplay.Checked = True
            End If

            ' Stored as "1" or "0", which CBool converts from the numeric string. The False
            ' default covers a missing entry.
            Me.chkDemean.Checked = CBool(Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.tsplotDemean, False))

            intTestInt = CInt(Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.tsplotFilter, 0))
            ' A code of 0 needs no action, so this method never checks the no-filter button
            ' itself.
            If intTestInt > 0 Then
                Select Case intTestInt
                    Case 1
                        Me.optLowPass.Checked = True
                        Me.txtLowValue.Text = CStr(Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.tsplotLowFilt, "2"))
                    Case 2
                        Me.optHighPass.Checked = True
                        Me.txtLowValue.Text = CStr(Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.tsplotHighFilt, "2"))
                    Case 3
                        Me.optBandPass.Checked = True
                        strParts = CStr(Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.tsplotBandPass, "0.1,1")).Split(CChar(","))
                        ' A stored value with no comma splits into one part, so the default pair
                        ' is used instead of reading a missing second part.
                        If strParts.Length = 1 Then strParts = New String() {"0.1", "1"}
                        Me.txtLowValue.Text = strParts(0)
                        Me.txtHighValue.Text = strParts(1)
                        ' The upper value box and its caption are only enabled for band pass;
                        ' FilterOptionChanged disables them for the other filters.
                        Me.txtHighValue.Enabled = True
                        Me.lblUBPCap.Enabled = True
                End Select
            End If

            intTestInt = CInt(Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.tsplotScale, 0))
            Select Case intTestInt
                Case 0
                    Me.optNoScale.Checked = True
                Case 1
                    Me.optScale.Checked = True
                    Me.txtScale.Text = CStr(Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.tsplotScaleValue, "2"))
                Case 2
                    Me.optDivscale.Checked = True
                    Me.txtDivScale.Text = CStr(Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.tsplotScaleValue, "2"))
                Case 3
                    Me.optAutoScale.Checked = True
                Case 4
                    Me.optCorrect.Checked = True
            End Select

            ' The saved size is only copied into the boxes when both height and width differ from
            ' the 700 by 1000 defaults. If only one was changed, the boxes keep their current
            ' text.
            If CInt(Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.tsplotHeight, 700)) <> 700 AndAlso CInt(Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.tsplotWidth, 1000)) <> 1000 Then
                Me.txtHeight.Text = CStr(CInt(Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.tsplotHeight, 700)))
                Me.txtWidth.Text = CStr(CInt(Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.tsplotWidth, 1000)))
            End If

            Me.chkAA.Checked = CBool(Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.tsplotAntiAlias, False))

        Else
            'Show error message
            MessageBox.Show("Cannot create the defaults as the configuration details do not exist.", _
                            MGeneral.AppTitle, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)

        End If

    End Sub

    ''' <summary>
    ''' Runs on Click rather than CheckedChanged, so it fires only for the button the user picked
    ''' and not for the one being unchecked. For band pass it reloads the saved low and high values,
    ''' replacing whatever was typed, and shows the reload button.
    ''' </summary>
    Private Sub FilterOptionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNoFilter.Click, optBandPass.Click, optHighPass.Click, optLowPass.Click
        'Handle the change in filter option
        Dim strParts As String() = Nothing
        Dim objRadioButton As RadioButton

        Try
            ' Only radio buttons are wired to this handler; any failure here ends in the catch
            ' with a generic message.
            objRadioButton = DirectCast(sender, RadioButton)
            ' Compared by name so the single handler can tell whether the band pass button was the
            ' one clicked.
            If objRadioButton.Name <> Me.optBandPass.Name Then
                Me.txtHighValue.Enabled = False
                Me.lblUBPCap.Enabled = False
                Me.cmdBPReload.Visible = False
            Else
                strParts = CStr(Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.tsplotBandPass, "0.1,1")).Split(CChar(","))
                If strParts.Length = 1 Then strParts = New String() {"0.1", "1"}
                Me.txtLowValue.Text = strParts(0)
                Me.txtHighValue.Text = strParts(1)
                Me.txtHighValue.Enabled = True
                Me.lblUBPCap.Enabled = True
                Me.cmdBPReload.Visible = True
            End If

        Catch ex As Exception
            MessageBox.Show("Internal error. Please try again", _
                            MGeneral.AppTitle, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Information)

        End Try

    End Sub

    ''' <summary>
    ''' Opens the service's help page through LaunchUrlOrDocument; a failure only shows a message.
    ''' </summary>
    Private Sub LinkLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel1.LinkClicked
        'Opens the IRIS Time Series web page help
        Try
            LaunchUrlOrDocument("http://service.iris.edu/irisws/timeseries/docs/1/help/")
        Catch ex As Exception
            'Show an error to the user
            MessageBox.Show("Unable to launch web page. Please try again later.", _
                            MGeneral.AppTitle, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Information)
            Exit Sub

        End Try

    End Sub

    ''' <summary>
    ''' Builds two strings in step: the web service query and a file name made of the same parts.
    ''' strQuery never holds the query; it is a status flag set to "error" when a required part is
    ''' missing, and later steps skip their work once it is set. For example, network "AB", station
    ''' "CDE", blank location and channel "HHZ" give
    ''' "net=AB&amp;sta=CDE&amp;loc=--&amp;cha=HHZ&amp;start=..." and the name
    ''' "AB.CDE.--.HHZ_&lt;start&gt;-&lt;end&gt;_w1000_h700.png".
    ''' </summary>
    Private Sub cmdPlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPlot.Click
        'Build the query, check it then process the results according to the user choice

        Dim strParts() As String

        Dim strBaseQuery = "http://service.iris.edu/irisws/timeseries/1/query?"
        Dim strPlotNameStem As String
        Dim objSBBaseQuery As New System.Text.StringBuilder(strBaseQuery)
        Dim objSBPictureBase As New System.Text.StringBuilder("")
        Dim objSBWork As New System.Text.StringBuilder("")
        Dim strFolder As String = ""
        Dim strTargetFileName As String = ""
        Dim strQuery As String = ""
        Dim bENZ As Boolean = False
        Dim strChannel As String

        'Check the start time is not too close to the current time - if so warn the user
        If Me.dtpStart.Value > DateAndTime.Now.AddHours(-2) Then
            ' Start times within the last two hours may not yet be available, so the user can stop
            ' here before any other checks run.
            If MessageBox.Show("There may not have been sufficient for this data to arrive at the IRIS Data Centre. Proceed anyway?", _
                        MGeneral.AppTitle, _
                        MessageBoxButtons.YesNo, _
                        MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then

                ' No point checking the form - just leave
                Exit Sub
            End If
        End If


        'Add the network and give an error if not present
        If Me.optDropdown.Checked Then
            ' Dropdown mode uses the selected list item; manual mode uses the typed text, which
            ' must not be blank.
            If Me.cboNetworks.SelectedIndex >= 0 Then
                objSBBaseQuery.Append("net=" & Me.cboNetworks.SelectedItem.ToString)
                objSBPictureBase.Append(Me.cboNetworks.SelectedItem.ToString & ".")
            Else
                strQuery = "error"
            End If
        Else
            If Me.cboNetworks.Text.Trim > "" Then
                objSBBaseQuery.Append("net=" & Me.cboNetworks.Text.Trim)
                objSBPictureBase.Append(Me.cboNetworks.Text.Trim & ".")
            Else
                strQuery = "error"
            End If
        End If

        'Add the station and give an error if not present
        If strQuery <> "error" Then
            ' The station is read from the combo's text in both entry modes.
            If Me.cboStations.Text.Trim > "" Then
                objSBBaseQuery.Append("&sta=" & Me.cboStations.Text.Trim)
                objSBPictureBase.Append(Me.cboStations.Text.Trim & ".")
            Else
                strQuery = "error"
            End If
        End If

        'Add the location - allow for various options
        If strQuery <> "error" Then
            If Me.optDropdown.Checked Then
                If Me.cboLocations.SelectedIndex >= 0 Then
                    ' Dropdown items are built by StationChangeCommitted as "location | channel |
                    ' (rate)", so a valid item splits on "|" into exactly three parts. The rate
                    ' part is not used.
                    strParts = Me.cboLocations.SelectedItem.ToString.Split(CChar("|"))
                    If strParts.Length = 3 Then
                        If strParts(0).Trim = "--" Then
                            objSBBaseQuery.Append("&loc=--")
                            objSBPictureBase.Append("--.")
                        Else
                            objSBBaseQuery.Append("&loc=" & strParts(0).Trim)
                            objSBPictureBase.Append(strParts(0).Trim & ".")
                        End If
                        If strParts(1).Trim > "" Then
                            objSBBaseQuery.Append("&cha=" & strParts(1).Trim)
                            objSBPictureBase.Append(strParts(1).Trim & "_")
                        Else
                            strQuery = "error"
                        End If
                    Else
                        strQuery = "error"
                    End If
                Else
                    strQuery = "error"
                End If
            Else
                'Location - can be blank
                If Me.txtLoc.Text.Trim > "" Then
                    ' A blank location is sent and named as "--", the same marker the dropdown
                    ' items use.
                    objSBBaseQuery.Append("&loc=" & Me.txtLoc.Text.Trim)
                    objSBPictureBase.Append(Me.txtLoc.Text.Trim & ".")
                Else
                    objSBBaseQuery.Append("&loc=--")
                    objSBPictureBase.Append("--.")
                End If

                'Channel - cannot be blank but can contain wildcards
                If strQuery <> "error" Then
                    If Me.txtChan.Text.Trim > "" Then
                        ' A trailing "?" or "*" asks for three components. The last character is
                        ' removed and "|CHA|" is put in its place in both strings, so "HH?"
                        ' becomes "HH|CHA|", later replaced by E, N and Z or by 1, 2 and Z. Only
                        ' the last character is checked; a wildcard elsewhere is sent as typed.
                        If Me.txtChan.Text.Trim.EndsWith("?") Or Me.txtChan.Text.Trim.EndsWith("*") Then
                            strChannel = Me.txtChan.Text.Trim.Substring(0, Me.txtChan.Text.Trim.Length - 1)
                            objSBBaseQuery.Append("&cha=" & strChannel & "|CHA|")
                            ' bENZ makes the download step issue three requests instead of one.
                            bENZ = True
                            objSBPictureBase.Append(strChannel & "|CHA|_")
                        Else
                            objSBBaseQuery.Append("&cha=" & Me.txtChan.Text.Trim)
                            objSBPictureBase.Append(Me.txtChan.Text.Trim & "_")
                        End If
                    Else
                        strQuery = "error"
                    End If
                End If

            End If
        End If

        'Start date cannot be blank or beyond the end date. Same with duration
        objSBBaseQuery.Append("&start=" & Me.dtpStart.Value.ToString("yyyy-MM-ddTHH:mm:ss"))
        objSBPictureBase.Append(Me.dtpStart.Value.ToString("yyyyMMddHHmmss") & "-")
        ' When the duration box is ticked, the end is computed from the start, so the end picker
        ' is only checked otherwise.
        If Me.dtpEnd.Value <= Me.dtpStart.Value AndAlso Not Me.chkUseDuration.Checked Then
            strQuery = "error"
        Else
            If Me.chkUseDuration.Checked Then
                ' Writes the computed end back to the picker; for example, a duration of 600
                ' seconds puts the end ten minutes after the start.
                Me.dtpEnd.Value = Me.dtpStart.Value.AddSeconds(CDbl(Me.nudDuration.Value))
            End If
            objSBBaseQuery.Append("&end=" & Me.dtpEnd.Value.ToString("yyyy-MM-ddTHH:mm:ss"))
            objSBPictureBase.Append(Me.dtpEnd.Value.ToString("yyyyMMddHHmmss") & "_")
        End If

        'Build up the optional parameters.
        'Scaling or correction first 
        If Me.chkDemean.Checked Then
            ' Demean is independent of the scaling choice and can be combined with any of them.
            objSBBaseQuery.Append("&demean=true")
            objSBPictureBase.Append("dm_")
        End If

        ' Only one scaling option is sent. The final Else covers optCorrect, the fifth button in
        ' the group.
        If strQuery <> "error" AndAlso Not Me.optNoScale.Checked Then
            If Me.optScale.Checked Then
                If Me.txtScale.Text.Trim = "" Then Me.txtScale.Text = "2.0"
                ' Val with the "0.000" format sends three decimals, so "2" is sent as 2.000, while
                ' the file name keeps the text as typed, "sc2_".
                objSBBaseQuery.Append("&scale=" & Format(Val(Me.txtScale.Text.Trim), "0.000"))
                objSBPictureBase.Append("sc" & Me.txtScale.Text.Trim & "_")
            ElseIf Me.optDivscale.Checked Then
                If Me.txtDivScale.Text.Trim = "" Then Me.txtDivScale.Text = "2.0"
                objSBBaseQuery.Append("&divscale=" & Format(Val(Me.txtDivScale.Text.Trim), "0.000"))
                objSBPictureBase.Append("dsc" & Me.txtDivScale.Text.Trim & "_")
            ElseIf Me.optAutoScale.Checked Then
                objSBBaseQuery.Append("&scale=AUTO")
                objSBPictureBase.Append("autosc_")
            Else
                objSBBaseQuery.Append("&correct=true")
                objSBPictureBase.Append("correct_")
            End If
        End If

        'Then the filters
        If strQuery <> "error" AndAlso Not Me.optNoFilter.Checked Then
            If Me.optLowPass.Checked Then
                ' A blank value is replaced by a default and written back into the box, so the
                ' user sees what was sent.
                If Me.txtLowValue.Text.Trim = "" Then Me.txtLowValue.Text = "1.0"
                objSBBaseQuery.Append("&lpfilter=" & Me.txtLowValue.Text.Trim)
                objSBPictureBase.Append("lpf" & Me.txtLowValue.Text.Trim & "_")
            ElseIf Me.optHighPass.Checked Then
                If Me.txtLowValue.Text.Trim = "" Then Me.txtLowValue.Text = "1.0"
                objSBBaseQuery.Append("&hpfilter=" & Me.txtLowValue.Text.Trim)
                objSBPictureBase.Append("hpf" & Me.txtLowValue.Text.Trim & "_")
            Else
                ' Band pass joins the two boxes with "-", so 0.01 and 1.0 are sent as
                ' "bpfilter=0.01-1.0" and named "bpf0.01-1.0_".
                If Me.txtLowValue.Text.Trim = "" Then Me.txtLowValue.Text = "0.01"
                If Me.txtHighValue.Text.Trim = "" Then Me.txtHighValue.Text = "1.0"
                objSBBaseQuery.Append("&bpfilter=" & Me.txtLowValue.Text.Trim & "-" & Me.txtHighValue.Text.Trim)
                objSBPictureBase.Append("bpf" & Me.txtLowValue.Text.Trim & "-" & Me.txtHighValue.Text.Trim & "_")
            End If
        End If


        'Image size next
        If strQuery <> "error" Then
            objSBBaseQuery.Append("&output=plot")
            If Me.txtHeight.Text.Trim > "" AndAlso Me.txtWidth.Text.Trim > "" Then
                ' Limits the pixel count: 700 by 1000 is 700,000 and passes, while 3000 by 2500 is
                ' 7,500,000 and is refused with a message.
                If Val(Me.txtHeight.Text.Trim) * Val(Me.txtWidth.Text.Trim) < 6000000 Then
                    objSBBaseQuery.Append("&width=" & Me.txtWidth.Text.Trim & "&height=" & Me.txtHeight.Text.Trim)
                    objSBPictureBase.Append("w" & Me.txtWidth.Text.Trim & "_h" & Me.txtHeight.Text.Trim)
                Else
                    strQuery = "error"
                    MessageBox.Show("The height x the width cannot exceed 6 million. Reduce one or both of the values.", _
                            MGeneral.AppTitle, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
                End If
            Else
                ' With no size given, no width or height is sent, but the file name still records
                ' 1000 by 700, the same defaults saved on close.
                objSBPictureBase.Append("w1000_h700")
            End If
            If Me.chkAA.Checked Then
                objSBBaseQuery.Append("&antialias=true")
                objSBPictureBase.Append("_aa")
            End If

            ' The extension is only added when no error has been set, so the name is complete only
            ' on the path that uses it.
            objSBPictureBase.Append(".png")

        End If

        If strQuery <> "error" Then
            'Get the folder for the png if save or save and display was chosen
            If Me.optSave.Checked Or Me.optSaveDisplay.Checked Then

                ' Only the save modes ask for a folder. Display only writes to a fixed folder
                ' under the application data folder and the file is deleted after viewing.
                Dim objFBD As FolderBrowserDialog

                'Show the folder chooser
                objFBD = New FolderBrowserDialog

                With objFBD
                    ' An empty path starts the browser at its own default location.
                    .SelectedPath = ""
                    .ShowNewFolderButton = True
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        'Save the details
                        strFolder = .SelectedPath
                    Else
                        'Abandonned so warn and/or reset
                        strQuery = "error"
                    End If
                End With

                'Clean up GUI object
                objFBD = Nothing

                ' Cancelling the folder choice offers a fallback. Answering Yes switches to
                ' display only, which also changes where the file goes and makes DisplayImage
                ' delete it afterwards. Answering No ends the click with nothing downloaded and no
                ' further message.
                If strQuery = "error" Then

                    If MessageBox.Show("You have abandoned the save. Do you wish/still wish to display the plot?", MGeneral.AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                        = Windows.Forms.DialogResult.Yes Then
                        Me.optDisplay.Checked = True
                        strQuery = "OK"
                    End If

                End If
            End If

            'Download and display/save the file.
            If strQuery <> "error" Then
                ' Display only writes into a fixed folder under the application data folder,
                ' created on first use.
                If Me.optDisplay.Checked Then
                    If Not bENZ Then
                        'Display only
                        strTargetFileName = Config.ApplicationDataFolder & "\QVS Data Folder\Plot and Image Files\" & objSBPictureBase.ToString
                        If Not My.Computer.FileSystem.DirectoryExists(Config.ApplicationDataFolder & "\QVS Data Folder\Plot and Image Files") Then
                            My.Computer.FileSystem.CreateDirectory(Config.ApplicationDataFolder & "\QVS Data Folder\Plot and Image Files")
                        End If
                        strPlotNameStem = objSBBaseQuery.ToString
                        ' DownloadDataFile is given the full query and the target path, and the
                        ' image is shown only when it reports success.
                        If DownloadDataFile(strPlotNameStem, strTargetFileName) Then
                            DisplayImage(strTargetFileName)
                        Else
                            MessageBox.Show("Image download failed. Maybe the data has not arrived at IRIS yet. Try again later and also check your station data for validity.", _
                                        MGeneral.AppTitle, _
                                        MessageBoxButtons.OK, _
                                        MessageBoxIcon.Information)
                        End If
                    Else
                        'ENZ chosen for the display only
                        'East
                        objSBWork.Length = 0
                        ' Each component copies both base strings into objSBWork and swaps the
                        ' placeholder there. The bases stay unchanged so they can be reused for
                        ' the next component.
                        objSBWork.Append(objSBPictureBase.ToString)
                        ' optENZ chooses E and N for the two horizontal components; otherwise 1
                        ' and 2 are used. The vertical is always Z.
                        If Me.optENZ.Checked Then
                            objSBWork.Replace("|CHA|", "E")
                        Else
                            objSBWork.Replace("|CHA|", "1")
                        End If
                        strTargetFileName = Config.ApplicationDataFolder & "\QVS Data Folder\PLot and Image Files\" & objSBWork.ToString
                        objSBWork.Length = 0
                        objSBWork.Append(objSBBaseQuery.ToString)
                        If Me.optENZ.Checked Then
                            objSBWork.Replace("|CHA|", "E")
                        Else
                            objSBWork.Replace("|CHA|", "1")
                        End If
                        strPlotNameStem = objSBWork.ToString
                        ' The three downloads are independent: a failure for one component shows a
                        ' message and the next one is still tried.
                        If DownloadDataFile(strPlotNameStem, strTargetFileName) Then
                            DisplayImage(strTargetFileName)
                        Else
                            MessageBox.Show("Image download failed.", _
                                        MGeneral.AppTitle, _
                                        MessageBoxButtons.OK, _
                                        MessageBoxIcon.Information)
                        End If
                        'North
                        objSBWork.Length = 0
                        objSBWork.Append(objSBPictureBase.ToString)
                        If Me.optENZ.Checked Then
                            objSBWork.Replace("|CHA|", "N")
                        Else
                            objSBWork.Replace("|CHA|", "2")
                        End If
                        strTargetFileName = Config.ApplicationDataFolder & "\QVS Data Folder\PLot and Image Files\" & objSBWork.ToString
                        objSBWork.Length = 0
                        objSBWork.Append(objSBBaseQuery.ToString)
                        If Me.optENZ.Checked Then
                            objSBWork.Replace("|CHA|", "N")
                        Else
                            objSBWork.Replace("|CHA|", "2")
                        End If
                        strPlotNameStem = objSBWork.ToString
                        If DownloadDataFile(strPlotNameStem, strTargetFileName) Then
                            DisplayImage(strTargetFileName)
                        Else
                            MessageBox.Show("Image download failed.", _
                                        MGeneral.AppTitle, _
                                        MessageBoxButtons.OK, _
                                        MessageBoxIcon.Information)
                        End If
                        'Vertical
                        objSBWork.Length = 0
                        objSBWork.Append(objSBPictureBase.ToString)
                        ' The vertical component uses Z whichever horizontal naming was chosen.
                        objSBWork.Replace("|CHA|", "Z")
                        strTargetFileName = Config.ApplicationDataFolder & "\QVS Data Folder\PLot and Image Files\" & objSBWork.ToString
                        objSBWork.Length = 0
                        objSBWork.Append(objSBBaseQuery.ToString)
                        objSBWork.Replace("|CHA|", "Z")
                        strPlotNameStem = objSBWork.ToString
                        If DownloadDataFile(strPlotNameStem, strTargetFileName) Then
                            DisplayImage(strTargetFileName)
                        Else
                            MessageBox.Show("Image download failed.", _
                                        MGeneral.AppTitle, _
                                        MessageBoxButtons.OK, _
                                        MessageBoxIcon.Information)
                        End If
                    End If
                Else
                    'Save and possibly display as well
                    If Not bENZ Then
                        ' Save modes write straight into the chosen folder. DisplayImage keeps the
                        ' file there because optDisplay is not checked.
                        strTargetFileName = strFolder & "\" & objSBPictureBase.ToString
                        strPlotNameStem = objSBBaseQuery.ToString
                        ' A failed single download in the save modes returns without a message.
                        If DownloadDataFile(strPlotNameStem, strTargetFileName) Then
                            'If display was selected display the image
                            If Me.optSaveDisplay.Checked Then
                                DisplayImage(strTargetFileName)
                            End If
                        End If
                    Else
                        'ENZ chosen for the save only/save and display
                        'East
                        objSBWork.Length = 0
                        objSBWork.Append(objSBPictureBase.ToString)
                        If Me.optENZ.Checked Then
                            objSBWork.Replace("|CHA|", "E")
                        Else
                            objSBWork.Replace("|CHA|", "1")
                        End If
                        strTargetFileName = strFolder & "\" & objSBWork.ToString
                        objSBWork.Length = 0
                        objSBWork.Append(objSBBaseQuery.ToString)
                        If Me.optENZ.Checked Then
                            objSBWork.Replace("|CHA|", "E")
                        Else
                            objSBWork.Replace("|CHA|", "1")
                        End If
                        strPlotNameStem = objSBWork.ToString
                        If DownloadDataFile(strPlotNameStem, strTargetFileName) Then
                            'If display was selected display the image
                            If Me.optSaveDisplay.Checked Then
                                DisplayImage(strTargetFileName)
                            End If
                        Else
                            MessageBox.Show("Image download failed.", _
                                    MGeneral.AppTitle, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Information)
                        End If
                        'North
                        objSBWork.Length = 0
                        objSBWork.Append(objSBPictureBase.ToString)
                        If Me.optENZ.Checked Then
                            objSBWork.Replace("|CHA|", "N")
                        Else
                            objSBWork.Replace("|CHA|", "2")
                        End If
                        strTargetFileName = strFolder & "\" & objSBWork.ToString
                        objSBWork.Length = 0
                        objSBWork.Append(objSBBaseQuery.ToString)
                        If Me.optENZ.Checked Then
                            objSBWork.Replace("|CHA|", "N")
                        Else
                            objSBWork.Replace("|CHA|", "2")
                        End If
                        strPlotNameStem = objSBWork.ToString
                        If DownloadDataFile(strPlotNameStem, strTargetFileName) Then
                            'If display was selected display the image
                            If Me.optSaveDisplay.Checked Then
                                DisplayImage(strTargetFileName)
                            End If
                        Else
                            MessageBox.Show("Image download failed.", _
                                    MGeneral.AppTitle, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Information)
                        End If
                        'Vertical
                        objSBWork.Length = 0
                        objSBWork.Append(objSBPictureBase.ToString)
                        objSBWork.Replace("|CHA|", "Z")
                        strTargetFileName = strFolder & "\" & objSBWork.ToString
                        objSBWork.Length = 0
                        objSBWork.Append(objSBBaseQuery.ToString)
                        objSBWork.Replace("|CHA|", "Z")
                        strPlotNameStem = objSBWork.ToString
                        If DownloadDataFile(strPlotNameStem, strTargetFileName) Then
                            'If display was selected display the image
                            If Me.optSaveDisplay.Checked Then
                                DisplayImage(strTargetFileName)
                            End If
                        Else
                            MessageBox.Show("Image download failed.", _
                                    MGeneral.AppTitle, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Information)
                        End If
                    End If
                End If
            End If
        Else
            ' Inform the user that the form is incomplete
            MessageBox.Show("Sorry, one or more parameters were bad. Please correct them and try again.", _
                        MGeneral.AppTitle, _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Information)

        End If

    End Sub

    ''' <summary>
    ''' Loads the PNG through a stream into an Image and shows it in the preview form modally. If
    ''' the preview reports SaveImage, the file is copied into a folder the user picks. In
    ''' display-only mode the file sits in the temporary plot folder, so it is deleted afterwards,
    ''' even after a failure.
    ''' </summary>
    Private Sub DisplayImage(ByVal TargetFile As String)
        'Shows the image in the preview form
        Dim objPreview As New FPreview
        Dim objImage As Image = Nothing
        Dim objFS As StreamReader = Nothing
        Dim objFBD As FolderBrowserDialog


        Try
            objFS = New StreamReader(TargetFile)
            ' Image.FromStream needs its stream to stay open for the life of the image, so the
            ' stream is only disposed in Finally after the preview has closed.
            objImage = Image.FromStream(objFS.BaseStream)
            objPreview.ImageData = objImage
            If Me.optDisplay.Checked Then
                ' The save menu is only offered in display-only mode, because in the save modes
                ' the file already sits in the chosen folder.
                objPreview.SetSaveContextMenu()
            End If
            objPreview.ShowDialog()

            'If the user pressed save - prompt for the folder and save
            If objPreview.SaveImage Then
                objFBD = New FolderBrowserDialog
                With objFBD
                    .Description = "Select or create the save folder."
                    .ShowNewFolderButton = True
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' The copy uses the name NameFromPathAndFilename returns for the original
                        ' path, inside the selected folder.
                        My.Computer.FileSystem.CopyFile(TargetFile, .SelectedPath & "\" & NameFromPathAndFilename(TargetFile, False))
                    End If
                End With

                objFBD = Nothing

            End If

        Catch ex As Exception
            MsgBox("An error occurred. Unable to display the picture", MsgBoxStyle.Information, MGeneral.AppTitle)
        Finally
            'Close the file stream and tidy up
            If objImage IsNot Nothing Then objImage.Dispose()
            ' The image is disposed before its stream, and closing the stream releases the file so
            ' it can be deleted below.
            If objFS IsNot Nothing Then objFS.Dispose()

            If Me.optDisplay.Checked Then
                'Only want to remove the file in the temporary location
                Try
                    ' A failed delete is ignored; the file simply stays in the temporary folder.
                    My.Computer.FileSystem.DeleteFile(TargetFile)
                Catch ex As Exception
                    'Don't care
                End Try
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            objPreview.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' Shows a fixed note about resizing in the preview window; no state is changed.
    ''' </summary>
    Private Sub cmdPrevNote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevNote.Click
        'Display the note about the pre packaged preview form
        Dim strMessageString As New StringBuilder("")

        strMessageString.Append("There is a small quirk in the preview window that if you press the enter key to go from a full image to a zoomed image when the screen is full size the image resizes incorrectly." & vbCrLf & vbCrLf)
        strMessageString.Append("To force it to resize to the correct dimensions simply double click the top bar twice.")

        MessageBox.Show(strMessageString.ToString, "Note for Preview Window", MessageBoxButtons.OK)
    End Sub

    ''' <summary>
    ''' Rebinds the station list for the chosen network and then refreshes the locations. It is also
    ''' called directly from Load and EntryStyleChanged, because SelectionChangeCommitted is not
    ''' raised when code changes the selection.
    ''' </summary>
    Private Sub NetworksSelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboNetworks.SelectionChangeCommitted
        'Update the stations when the network is selected
        Dim objLI As List(Of QVSConfiguration.CfgLists.TT) = New List(Of QVSConfiguration.CfgLists.TT)

        If Me.cboNetworks.SelectedIndex >= 0 Then
            objLI = Config.ReturnRTStationsForNetwork(Me.cboNetworks.SelectedItem.ToString)
            ' Binding a new list selects its first station, which StationChangeCommitted then
            ' reads.
            Me.cboStations.DataSource = objLI
            '..and show the locations from the defalt station
            Me.StationChangeCommitted(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Fills the location list with "location | channel | (rate)" items, which cmdPlot_Click splits
    ''' on "|". The lookup key is "network.station", for example "AB.CDE".
    ''' </summary>
    Private Sub StationChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboStations.SelectionChangeCommitted
        'Update the locations when the stations is selected

        Dim objDT As New DataTable
        Dim objDRow As DataRow

        If Me.cboStations.SelectedIndex >= 0 Then
            Me.cboLocations.Items.Clear()
            objDT = Config.ReturnRTChannelsForStation(Me.cboNetworks.SelectedItem.ToString & "." & Me.cboStations.SelectedItem.ToString)
            ' Rows are only added when the configuration reports success; otherwise the cleared
            ' list stays empty.
            If Config.ActionSucceeded Then
                For Each objDRow In objDT.Rows
                    ' A blank location is shown as "--"; for example, a row with no location,
                    ' channel "HHZ" and rate 100 gives "-- | HHZ | (100)".
                    Me.cboLocations.Items.Add(CStr(IIf(objDRow("location").ToString.Trim = "", "--", objDRow("location"))) & " | " _
                    & objDRow("channel").ToString & " | (" & objDRow("sampleRate").ToString & ")")
                Next

                ' The first location is selected so a plot can be requested without opening the
                ' list.
                Me.cboLocations.SelectedIndex = 0

            End If
        End If
    End Sub

    ''' <summary>
    ''' Both buttons raise CheckedChanged when the choice flips, so this runs twice per switch; each
    ''' run reads optDropdown, so both runs reach the same state. Dropdown mode rebinds and cascades
    ''' the lists and locks the manual boxes. Manual mode unbinds the combos, lets them take typed
    ''' text and clears them.
    ''' </summary>
    Private Sub EntryStyleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optManual.CheckedChanged, optDropdown.CheckedChanged
        'Updates the changes when entry method is changed. No time limit for people to type their choices :)

        Dim objLI As New List(Of String)

        If Me.optDropdown.Checked Then
            objLI = Config.ReturnRTNetworkList
            ' DropDownList style means only listed networks and stations can be chosen while the
            ' lists are bound.
            Me.cboNetworks.DropDownStyle = ComboBoxStyle.DropDownList
            Me.cboNetworks.DataSource = objLI
            Me.cboStations.DropDownStyle = ComboBoxStyle.DropDownList
            Me.NetworksSelectionChangeCommitted(sender, e)
            Me.cboLocations.Enabled = True
            ' Called again after enabling the location list, although the network handler has
            ' already refreshed it.
            Me.StationChangeCommitted(sender, e)

            Me.txtLoc.Enabled = False
            Me.txtChan.Enabled = False
            Me.opt12Z.Enabled = False
            Me.optENZ.Enabled = False
        Else
            ' Data sources are removed before the style changes to DropDown and the text is
            ' cleared, so the combos accept free text. ProcessEventData relies on this clearing
            ' happening before it fills the boxes.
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
            ' The E/N or 1/2 naming only matters for a manual wildcard channel, so these buttons
            ' are enabled only in manual mode.
            Me.opt12Z.Enabled = True
            Me.optENZ.Enabled = True
        End If

    End Sub

    Private Sub tsbtnReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnReload.Click
        ' Reapplies the saved settings over the current ones without touching the network, station
        ' or location choices.
        LoadDefaults()
    End Sub

    ''' <summary>
    ''' Restores the saved band pass pair into the two value boxes, with the same "0.1,1" default
    ''' used when loading.
    ''' </summary>
    Private Sub cmdBPReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBPReload.Click
        Dim strParts() As String = Nothing

        strParts = CStr(Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.tsplotBandPass, "0.1,1")).Split(CChar(","))
        Me.txtLowValue.Text = strParts(0)
        Me.txtHighValue.Text = strParts(1)


    End Sub

    Private Sub tsbtnCloseNoSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCloseNoSave.Click
        ' The flag must be set before Close, because FormClosing reads it to skip saving.
        Me.m_bNoSaveSettings = True
        Me.Close()

    End Sub

    Private Sub tsbtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnClose.Click
        ' Clears any earlier no-save request so the settings are saved on this close.
        Me.m_bNoSaveSettings = False
        Me.Close()
    End Sub
End Class
