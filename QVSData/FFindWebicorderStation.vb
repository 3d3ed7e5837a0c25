' A modal picker for choosing a real-time network, station and channel, either through cascading
' combo boxes or by searching on text or coordinates and loading a hit back into the combos. On
' load the network list is filled, and each selection cascades: a network reloads its stations,
' and a station reloads its channels. Every reload recomputes whether the two OK buttons are
' enabled. On OK the current combo selections are copied into private fields, which callers read
' through the read-only properties once the dialog has closed.
Imports QVSConfiguration
Public Class FFindWebicorderStation

    ''' <summary>
    ''' Starts True so that closing the form any other way reports a cancellation; only cmdOK_Click
    ''' clears it.
    ''' </summary>
    Private m_bUserCancelled As Boolean = True
    Private m_strNetwork As String = ""
    Private m_strStation As String = ""
    Private m_strLocation As String = ""
    Private m_strChannel As String = ""
    ''' <summary>
    ''' Set only when cmdOKRun ends the dialog; cmdOKLoad leaves it False.
    ''' </summary>
    Private m_bLaunchSeismogram As Boolean = False

    ''' <summary>
    ''' Both OK buttons share this handler and are told apart by the sender's Name. The combos are
    ''' read without checks because the buttons are enabled only while channels are loaded, and each
    ''' channel load selects the first item.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOKLoad.Click, cmdOKRun.Click

        Dim tt As New CfgLists.TT
        Dim tt2 As New CfgLists.TT2Dec
        Dim strLocation As String = ""

        Dim cmd As Button = Nothing

        cmd = TryCast(sender, Button)

        ' If the sender is not a Button, nothing is copied but DialogResult is still OK, so
        ' UserCancelled stays True.
        If Not cmd Is Nothing Then

            m_bUserCancelled = False

            m_strNetwork = cboNetwork.SelectedItem.ToString

            tt = DirectCast(cboStation.SelectedItem, CfgLists.TT)
            m_strStation = tt.FirstEntry

            tt2 = DirectCast(cboChannel.SelectedItem, CfgLists.TT2Dec)
            ' "--" is the placeholder LoadChannelsForStation shows for a blank location; it is
            ' turned back into an empty string so LocationSelected never returns "--".
            If tt2.SecondTextEntry = "--" Then
                strLocation = ""
            Else
                strLocation = tt2.SecondTextEntry
            End If
            m_strLocation = strLocation

            m_strChannel = tt2.FirstTextEntry

            ' The match is on the control name, so renaming the button would make Run behave like
            ' Load.
            If cmd.Name = "cmdOKRun" Then
                m_bLaunchSeismogram = True
            End If

        End If

        ' The dialog result ends the dialog without disposing it, so the form and its selection
        ' properties stay available to the caller afterwards.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Public ReadOnly Property UserCancelled() As Boolean
        Get
            Return m_bUserCancelled
        End Get
    End Property

    Public ReadOnly Property NetworkSelected() As String
        Get
            Return m_strNetwork
        End Get
    End Property

    Public ReadOnly Property StationSelected() As String
        Get
            Return m_strStation
        End Get
    End Property

    Public ReadOnly Property LocationSelected() As String
        Get
            Return m_strLocation
        End Get
    End Property

    Public ReadOnly Property ChannelSelected() As String
        Get
            Return m_strChannel
        End Get
    End Property

    Public ReadOnly Property DisplaySeismogram() As Boolean
        Get
            Return m_bLaunchSeismogram
        End Get
    End Property

    ''' <summary>
    ''' Applies the colour scheme, fills the networks, then selects the first one so the station and
    ''' channel combos cascade from it. With no networks the combo is disabled and an error is shown
    ''' instead.
    ''' </summary>
    Private Sub FFindWebicorderStation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sNet As String
        Dim lstNetworks As New List(Of String)

        MGeneral.CreateColourValue(Me.BackColor, Me.ForeColor)

        lstNetworks = MGeneral.Config.ReturnRTNetworkList
        If lstNetworks.Count > 0 Then
            For Each sNet In lstNetworks
                cboNetwork.Items.Add(sNet)
            Next
            cboNetwork.SelectedIndex = 0
            LoadStationsForNetwork(cboNetwork.SelectedItem.ToString)
        Else
            cboNetwork.Enabled = False
            lblDetails.Text = "** Load Error **"
        End If

    End Sub

    ''' <summary>
    ''' Searching clears the previous results and disables both OK buttons until a result is loaded
    ''' back into the combos. Text search takes precedence: when txtFind has text, the latitude and
    ''' longitude boxes are ignored.
    ''' </summary>
    Private Sub cmdFind_Click(sender As System.Object, e As System.EventArgs) Handles cmdFind.Click

        Dim dt As New DataTable
        Dim bErrors As Boolean = False
        Dim bIncorrectLatLon As Boolean = False
        Dim y As DataRow
        Dim z As DataRow
        Dim str As String = ""
        Dim lat As Decimal = 0
        Dim lon As Decimal = 0

        Dim strParts As String()

        lstResults.Items.Clear()
        cmdOKLoad.Enabled = False
        cmdOKRun.Enabled = False

        ' The string comparison is true for any non-empty trimmed text.
        If txtFind.Text.Trim > "" Then
            dt = MGeneral.Config.ReturnRTStationsForTextSearch(txtFind.Text.Trim)
            If MGeneral.Config.ActionSucceeded Then
                For Each y In dt.Rows
                    ' The "NET.STA  -  location" format is what LoadToLeft parses back, so both
                    ' must change together.
                    lstResults.Items.Add(y("network").ToString + "." + y("station").ToString + "  -  " + y("location").ToString)
                Next
            Else
                MessageBox.Show("Nothing was found matching the criteria that has active real-time instruments.", _
                                MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            If txtLat.Text.Trim > "" Then
                If txtLon.Text.Trim > "" Then
                    ' Val reads the leading number and stops at the first character it cannot use,
                    ' so "-41.3S" gives -41.3 and non-numeric text gives 0.
                    lat = CDec(Val(txtLat.Text.Trim))
                    lon = CDec(Val(txtLon.Text.Trim))
                Else
                    ' With the longitude box empty, the latitude box may hold both values as
                    ' "lat,lon" or "lat;lon", with the comma checked first. For example, "-38.5,
                    ' 176.2" splits into "-38.5" and " 176.2", and Val skips the space to give
                    ' 176.2.
                    If txtLat.Text.Trim.Contains(",") OrElse txtLat.Text.Trim.Contains(";") Then
                        If txtLat.Text.Trim.Contains(",") Then
                            strParts = txtLat.Text.Trim.Split(",")
                        Else
                            strParts = txtLat.Text.Trim.Split(";")
                        End If
                        lat = CDec(Val(strParts(0)))
                        lon = CDec(Val(strParts(1)))
                    Else
                        bIncorrectLatLon = True
                    End If
                End If
                If Not bIncorrectLatLon Then
                    dt = MGeneral.Config.ReturnRTStationsForLatLonSearch(lat, lon)
                    If MGeneral.Config.ActionSucceeded Then
                        For Each z In dt.Rows
                            lstResults.Items.Add(z("network").ToString + "." + z("station").ToString + "  -  " + z("location").ToString)
                        Next
                    Else
                        MessageBox.Show("Nothing was found matching the criteria that has active real-time instruments.", _
                                    MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Else
                    MessageBox.Show("There seems to be a problem with the Latitude and Longitude data.", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Channels are keyed by "NET.STA", built from the current network and the chosen station code.
    ''' </summary>
    Private Sub StationSelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboStation.SelectionChangeCommitted

        Dim tt As New CfgLists.TT
        tt = DirectCast(cboStation.SelectedItem, CfgLists.TT)
        lblDetails.Text = tt.SecondEntry
        LoadChannelsForStation(cboNetwork.SelectedItem.ToString + "." + tt.FirstEntry)

    End Sub

    Private Sub cboNetwork_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboNetwork.SelectionChangeCommitted

        LoadStationsForNetwork(cboNetwork.SelectedItem.ToString)

    End Sub

    Private Sub ChannelSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboChannel.SelectionChangeCommitted

        Dim tt As New CfgLists.TT2Dec
        tt = DirectCast(cboChannel.SelectedItem, CfgLists.TT2Dec)
        ' ItemData1 holds the sample rate that LoadChannelsForStation stored for the channel.
        lblChanData.Text = "Loc = " + tt.SecondTextEntry + "   Rte = " + tt.ItemData1.ToString

    End Sub

    ''' <summary>
    ''' Rebuilds the station combo, selects the first station and loads its channels. If the network
    ''' has no stations, the channels are cleared so both OK buttons end up disabled.
    ''' </summary>
    Private Sub LoadStationsForNetwork(ByVal Network As String)

        Dim lstStations As New List(Of CfgLists.TT)
        Dim bErrors As Boolean = False

        Dim tt As New CfgLists.TT

        lstStations = MGeneral.Config.ReturnRTStationsForNetwork(Network)
        cboStation.Items.Clear()

        If lstStations.Count > 0 Then
            For Each tt In lstStations
                cboStation.Items.Add(New CfgLists.TT(tt.FirstEntry, tt.SecondEntry))
            Next
            cboStation.SelectedIndex = 0
            tt = DirectCast(cboStation.SelectedItem, CfgLists.TT)
            lblDetails.Text = tt.SecondEntry
            LoadChannelsForStation(Network + "." + tt.FirstEntry)
        Else
            cboNetwork.Enabled = True
            cboChannel.Items.Clear()
            lblDetails.Text = "** Station Load Error **"
        End If

        ' Recomputed here because the branch above either loaded channels or cleared them.
        cmdOKLoad.Enabled = cboChannel.Items.Count > 0
        cmdOKRun.Enabled = cboChannel.Items.Count > 0

    End Sub

    ''' <summary>
    ''' NetStation is "NET.STA". If the query fails, the channel list stays empty, which disables
    ''' OK.
    ''' </summary>
    Private Sub LoadChannelsForStation(ByVal NetStation As String)

        Dim dtChannels As New DataTable
        Dim bErrors As Boolean = False
        Dim y As DataRow

        Dim tt As New CfgLists.TT2Dec

        Dim strLocation As String = ""

        cboChannel.Items.Clear()

        dtChannels = MGeneral.Config.ReturnRTChannelsForStation(NetStation)
        If MGeneral.Config.ActionSucceeded Then
            For Each y In dtChannels.Rows
                strLocation = y("location").ToString
                ' Blank locations are shown as "--" so the label and combo have something visible.
                If strLocation.Trim = "" Then
                    strLocation = "--"
                End If
                cboChannel.Items.Add(New CfgLists.TT2Dec(y("channel").ToString, strLocation, CDec(y("sampleRate"))))
            Next
            ' The first channel is always preselected, which the OK handler depends on.
            cboChannel.SelectedIndex = 0
            tt = DirectCast(cboChannel.SelectedItem, CfgLists.TT2Dec)
            lblChanData.Text = "Loc = " + tt.SecondTextEntry + "   Rte = " + tt.ItemData1.ToString
        Else
            lblChanData.Text = "* No Data *"
        End If

        cmdOKLoad.Enabled = cboChannel.Items.Count > 0
        cmdOKRun.Enabled = cboChannel.Items.Count > 0

    End Sub

    Private Sub cmdLoadToLeft_Click(sender As System.Object, e As System.EventArgs) Handles cmdLoadToLeft.Click

        ' An empty selection beeps here, while a double-click with no selection is silently
        ' ignored.
        If lstResults.SelectedIndex > -1 Then
            LoadToLeft()
        Else
            Beep()
        End If

    End Sub

    Private Sub lstResults_DoubleClick(sender As Object, e As System.EventArgs) Handles lstResults.DoubleClick

        If lstResults.SelectedIndex > -1 Then
            LoadToLeft()
        End If

    End Sub

    ''' <summary>
    ''' Parses a result line back into the combos. For "AB.XYZ  -  10", splitting on "." gives "AB"
    ''' as the network and "XYZ  -  10". Splitting that on a space gives "XYZ" as the station code.
    ''' </summary>
    Private Sub LoadToLeft()

        Dim strSelected As String = lstResults.SelectedItem.ToString
        Dim strParts As String()
        Dim intIndex As Integer = 0
        Dim ttStation As New CfgLists.TT
        Dim strStation As String = ""

        strParts = strSelected.Split(".")
        intIndex = cboNetwork.FindStringExact(strParts(0))
        cboNetwork.SelectedIndex = intIndex
        ' Reloading the network first repopulates the stations so the search below sees the right
        ' list.
        LoadStationsForNetwork(cboNetwork.SelectedItem.ToString)

        strStation = strParts(1)
        strParts = strStation.Split(" ")
        ' A linear scan by station code. If nothing matches, the first station and its channels,
        ' selected by LoadStationsForNetwork, remain.
        For intIndex = 0 To cboStation.Items.Count - 1
            ttStation = DirectCast(cboStation.Items(intIndex), CfgLists.TT)
            If ttStation.FirstEntry = strParts(0) Then
                cboStation.SelectedIndex = intIndex
                lblDetails.Text = ttStation.SecondEntry
                LoadChannelsForStation(cboNetwork.SelectedItem.ToString & "." & ttStation.FirstEntry)
                Exit For
            End If
        Next

        ' Recomputed after the possible channel reload so the buttons reflect the final channel
        ' list.
        cmdOKLoad.Enabled = cboChannel.Items.Count > 0
        cmdOKRun.Enabled = cboChannel.Items.Count > 0

    End Sub

End Class
