' Fills the form's filter, output and map controls from saved configuration parameters, then keeps
' a latitude/longitude bounding box in step with what the user types. A centre latitude and
' longitude are typed or pasted in degree, minute and second forms. ParseLatLon turns them into
' decimal degrees, and the two spread handlers widen them by the track bar value into min/max
' boxes. The m_bLatParsed and m_bLonParsed flags are set by the focus handlers and gate those
' spread handlers. Boxes can be saved as named shapes through SaveShape, which writes to the
' configuration and the shape combo, and cmdFillBoxes recalls them. m_bLoading is cleared and
' tmrUpdate started only after Load has set every control.
Imports QVSDataClass.Constants
Imports QVSConfiguration

Partial Public Class IEBUrlBuilder
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Each parameter is read once as a string to test for blank, then read again and converted to
    ''' the control's type. A blank value falls back to a fixed default, such as 900 for the maximum
    ''' depth or the third number-of-events entry. A non-blank value must convert with CBool, CInt
    ''' or CDec, or the conversion throws.
    ''' </summary>
    Private Sub IEBUrlBuilder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sPrs As String = ""

        ' Removes the fourth tab page, so the remaining tabs are indexed 0 to 2 from here on.
        TabControl1.TabPages.RemoveAt(3)
        lblVer.Text = My.Application.Info.Version.ToString

        sPrs = CStr(Config.GetParameterForName("AllDatesChecked"))
        If sPrs.Trim = "" Then
            chkAllDates.Checked = True
        Else
            chkAllDates.Checked = CBool(Config.GetParameterForName("AllDatesChecked"))
        End If

        sPrs = CStr(Config.GetParameterForName("AllDepthsChecked"))
        If sPrs.Trim = "" Then
            chkAllDepths.Checked = True
        Else
            chkAllDepths.Checked = CBool(Config.GetParameterForName("AllDepthsChecked"))
        End If

        sPrs = CStr(Config.GetParameterForName("AllMagsChecked"))
        If sPrs.Trim = "" Then
            chkAllMags.Checked = True
        Else
            chkAllMags.Checked = CBool(Config.GetParameterForName("AllMagsChecked"))
        End If

        sPrs = CStr(Config.GetParameterForName("DisplayPriority"))
        If sPrs.Trim = "" Then
            cboPriority.SelectedIndex = 0
        Else
            cboPriority.SelectedIndex = CInt(Config.GetParameterForName("DisplayPriority"))
        End If

        sPrs = CStr(Config.GetParameterForName("Send2HTML"))
        If sPrs.Trim = "" Then
            chkSend2HTML.Checked = False
        Else
            chkSend2HTML.Checked = CBool(Config.GetParameterForName("Send2HTML"))
        End If

        sPrs = CStr(Config.GetParameterForName("Send2Map"))
        If sPrs.Trim = "" Then
            chkSend2Map.Checked = True
        Else
            chkSend2Map.Checked = CBool(Config.GetParameterForName("Send2Map"))
        End If

        sPrs = CStr(Config.GetParameterForName("MaxDepth"))
        If sPrs.Trim = "" Then
            nudMaxDepth.Value = 900
        Else
            nudMaxDepth.Value = CDec(Config.GetParameterForName("MaxDepth"))
        End If

        sPrs = CStr(Config.GetParameterForName("MaxMag"))
        If sPrs.Trim = "" Then
            nudMagMax.Value = 10
        Else
            nudMagMax.Value = CDec(Config.GetParameterForName("MaxMag"))
        End If

        sPrs = CStr(Config.GetParameterForName("MinDepth"))
        If sPrs.Trim = "" Then
            nudMinDepth.Value = 0
        Else
            nudMinDepth.Value = CDec(Config.GetParameterForName("MinDepth"))
        End If

        sPrs = CStr(Config.GetParameterForName("MinMag"))
        If sPrs.Trim = "" Then
            nudMagMin.Value = 0
        Else
            nudMagMin.Value = CDec(Config.GetParameterForName("MinMag"))
        End If

        sPrs = CStr(Config.GetParameterForName("NumEvents"))
        If sPrs.Trim = "" Then
            cboNumEvents.SelectedIndex = 2
        Else
            cboNumEvents.SelectedIndex = CInt(Config.GetParameterForName("NumEvents"))
        End If


        sPrs = CStr(Config.GetParameterForName("ShowPlates"))
        If sPrs.Trim = "" Then
            chkPB.Checked = False
        Else
            chkPB.Checked = CBool(Config.GetParameterForName("ShowPlates"))
        End If


        sPrs = CStr(Config.GetParameterForName("Send23DViewer"))
        If sPrs.Trim = "" Then
            chkSendTo3DV.Checked = False
        Else
            chkSendTo3DV.Checked = CBool(Config.GetParameterForName("Send23DViewer"))
        End If


        ' Today is local midnight converted to UTC, and the start date is seven days before it;
        ' these dates are not taken from the configuration.
        dtpEnd.Value = Today.ToUniversalTime
        dtpStart.Value = dtpEnd.Value.AddDays(-7)

        sPrs = CStr(Config.GetParameterForName("BrowserIndexValue"))
        If sPrs.Trim = "" Then
            cboBrowser.SelectedIndex = 0
        Else
            cboBrowser.SelectedIndex = CInt(Config.GetParameterForName("BrowserIndexValue"))
        End If

        sPrs = CStr(Config.GetParameterForName("MapBackground"))
        If sPrs.Trim = "" Then
            cboMapType.SelectedIndex = 0
        Else
            cboMapType.SelectedIndex = CInt(Config.GetParameterForName("MapBackground"))
        End If

        sPrs = CStr(Config.GetParameterForName("SprdSliderValue"))
        If sPrs.Trim = "" Then
            trbarSpread.Value = 1
        Else
            trbarSpread.Value = CInt(Config.GetParameterForName("SprdSliderValue"))
        End If


        ' Each shape row becomes a T4N holding the name, latitude min/max, longitude min/max and
        ' the event count, in that order; cmdFillBoxes reads them back as Value1 to Value4 and
        ' ItemData.
        Dim dt As New DataTable

        dt = Config.GetShapesTable
        If dt IsNot Nothing Then
            For Each dr As DataRow In dt.Rows
                cboAreaShapes.Items.Add(New CfgLists.T4N(CStr(dr.Item("ShapeName")), CDec(dr.Item("MinLatitude")), CDec(dr.Item("MaxLatitude")), CDec(dr.Item("MinLongitude")), CDec(dr.Item("MaxLongitude")), CInt(dr.Item("NumEvents"))))
            Next
        End If

        If cboAreaShapes.Items.Count > 0 Then
            cboAreaShapes.SelectedIndex = 0
        End If

        ' Cleared only after every control above has been set, and the timer starts last, so both
        ' see a fully loaded form.
        m_bLoading = False
        tmrUpdate.Enabled = True
    End Sub

    ''' <summary>
    ''' The date pickers are editable only while "all dates" is unchecked; the two handlers below
    ''' follow the same pattern for magnitude and depth.
    ''' </summary>
    Private Sub chkAllDates_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllDates.CheckedChanged
        If chkAllDates.Checked = False Then
            dtpEnd.Enabled = True
            dtpStart.Enabled = True
        Else
            dtpEnd.Enabled = False
            dtpStart.Enabled = False
        End If
    End Sub

    Private Sub chkAllMags_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllMags.CheckedChanged
        If chkAllMags.Checked = False Then
            nudMagMin.Enabled = True
            nudMagMax.Enabled = True
        Else
            nudMagMin.Enabled = False
            nudMagMax.Enabled = False
        End If
    End Sub

    Private Sub chkAllDepths_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllDepths.CheckedChanged
        If chkAllDepths.Checked = False Then
            nudMinDepth.Enabled = True
            nudMaxDepth.Enabled = True
        Else
            nudMinDepth.Enabled = False
            nudMaxDepth.Enabled = False
        End If
    End Sub

    Private Sub HelpClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        LaunchUrlOrDocument("http://help.example/iris-earthquake-browser-url-builder/")
    End Sub

    ''' <summary>
    ''' Requires all four bound boxes to be non-blank. A minimum longitude above zero with a maximum
    ''' below zero is flagged, which is the pair nudLonSpread_ValueChanged produces when it wraps
    ''' past ±180. The selected number-of-events text must be numeric for CInt.
    ''' </summary>
    Private Sub SaveShapeData(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveShape.Click
        Dim IEBFlag As Boolean = False

        If txtLatMin.Text.Trim > "" AndAlso _
            txtLatMax.Text.Trim > "" AndAlso _
            txtLonMin.Text.Trim > "" AndAlso _
            txtLonMax.Text.Trim > "" Then
            If Math.Sign(Val(txtLonMin.Text.Trim)) > 0 AndAlso _
                Math.Sign(Val(txtLonMax.Text.Trim)) < 0 Then
                IEBFlag = True
            End If
            If Not SaveShape(CDec(Val(txtLatMin.Text.Trim)), CDec(Val(txtLatMax.Text.Trim)), CDec(Val(txtLonMin.Text.Trim)), CDec(Val(txtLonMax.Text.Trim)), CInt(cboNumEvents.SelectedItem.ToString), IEBFlag, cboAreaShapes) Then
                MessageBox.Show("The save failed. A message has been written to the QVSData Event log.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            MessageBox.Show("You must complete all 4 boxes to be able to save a rectangle.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub


    ''' <summary>
    ''' Returns True when the user cancels or leaves the name blank, because bValOK starts True and
    ''' nothing is attempted. Any exception shows a message and returns False. A flagged or already
    ''' listed name is not added to ShapeCombo, but is still passed to Config.SaveAShape.
    ''' </summary>
    Private Function SaveShape(ByVal LatMin As Decimal, _
                               ByVal LatMax As Decimal, _
                               ByVal LonMin As Decimal, _
                               ByVal LonMax As Decimal, _
                               ByVal OtherData As Integer, _
                               ByVal IEBFlag As Boolean, _
                               ByRef ShapeCombo As ComboBox) As Boolean

        Dim sPrs As String = "", IsDup As Boolean = False, bValOK As Boolean = True

        Dim ipt As New CfgLists.T4N

        Try
            sPrs = InputBox("Enter a name for the shape. You may use spaces but no other punctuation.", "Save shape")
            If sPrs.Trim > "" Then
                ipt.Text = sPrs.ToUpper
                ipt.Value1 = LatMin
                ipt.Value2 = LatMax
                ipt.Value3 = LonMin
                ipt.Value4 = LonMax
                ipt.ItemData = OtherData
                ' The flag is recomputed from the decimal bounds; the caller's IEBFlag is used
                ' only when this test fails.
                If Math.Sign(LonMin) > 0 AndAlso _
                    Math.Sign(LonMax) < 0 Then
                    ipt.FlagStatus = True
                Else
                    ipt.FlagStatus = IEBFlag
                End If
                '---------------------------------------------------------------------
                ' See if the shape already exists in the combo items. It's not allowed
                ' to have the same shape name more than once.
                '---------------------------------------------------------------------
                For Each obj As CfgLists.T4N In ShapeCombo.Items
                    ' Names are compared after upper-casing, so "Chile" and "CHILE" count as the
                    ' same shape.
                    If obj.Text = ipt.Text Then IsDup = True
                Next

                If Not IsDup And Not ipt.FlagStatus Then
                    ShapeCombo.Items.Add(New CfgLists.T4N(sPrs.ToUpper, LatMin, LatMax, LonMin, LonMax, OtherData))  ' can't use "ipt" here - duplicate returned
                    ShapeCombo.SelectedIndex = ShapeCombo.FindStringExact(sPrs.ToUpper)
                End If
                ' A name not yet listed is a new record (an INSERT); a listed one is updated.
                bValOK = Config.SaveAShape(ipt, Not IsDup)
            End If
        Catch ex As Exception
            MessageBox.Show("Oops, failed to save the shape. Sorry!" & ControlChars.NewLine & ControlChars.NewLine _
                            & "Error: " & ex.Message, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            bValOK = False
        End Try

        Return bValOK

    End Function

    ''' <summary>
    ''' Copies the selected shape's four bounds into the text boxes. The event count is selected
    ''' only if it is positive and matches a list entry exactly; otherwise the current choice stays.
    ''' The form then switches back to the first tab.
    ''' </summary>
    Private Sub cmdFillBoxes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFillBoxes.Click
        Dim LatLon As New CfgLists.T4N, i As Integer = -1

        LatLon = DirectCast(cboAreaShapes.SelectedItem, CfgLists.T4N)
        txtLatMin.Text = CStr(LatLon.Value1)
        txtLatMax.Text = CStr(LatLon.Value2)
        txtLonMin.Text = CStr(LatLon.Value3)
        txtLonMax.Text = CStr(LatLon.Value4)
        If LatLon.ItemData > 0 Then
            i = cboNumEvents.FindStringExact(LatLon.ItemData.ToString)
            If i > -1 Then cboNumEvents.SelectedIndex = i
        End If

        Me.TabControl1.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Drives both spread boxes from the one track bar. Their ValueChanged handlers run only when
    ''' the new value differs from the old one.
    ''' </summary>
    Private Sub SpreadTrackBarValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbarSpread.ValueChanged
        nudLatSpread.Value = trbarSpread.Value
        nudLonSpread.Value = trbarSpread.Value
    End Sub

    ''' <summary>
    ''' Works only on a non-blank centre latitude that the focus handlers accepted, and uses the
    ''' track bar value as the offset. For example, latitude 10 with spread 5 gives min "5" and max
    ''' "15". Latitude 86 with spread 5 gives 91, which is above 88.82, so max becomes "88.92".
    ''' </summary>
    Private Sub nudLatSpread_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLatSpread.ValueChanged
        If txtLatitude.Text.Trim > "" AndAlso m_bLatParsed Then
            '#Valid Latitudes range from -88.92 at the South Pole to 88.92 at the North Pole.
            If Val(txtLatitude.Text) - trbarSpread.Value < -88.82 Then
                txtLatMin.Text = "-88.92"
            Else
                txtLatMin.Text = CStr(Val(txtLatitude.Text) - trbarSpread.Value)
            End If
            If Val(txtLatitude.Text) + trbarSpread.Value > 88.82 Then
                txtLatMax.Text = "88.92"
            Else
                txtLatMax.Text = CStr(Val(txtLatitude.Text) + trbarSpread.Value)
            End If
            RaiseDimsWarning(1)
        End If
    End Sub

    ''' <summary>
    ''' Ends outside the box wrap past ±180 back by 360. For example, longitude 178 with spread 5
    ''' gives min 173 and max 183, which becomes -177. A positive minimum with a negative maximum is
    ''' what SaveShapeData then flags.
    ''' </summary>
    Private Sub nudLonSpread_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLonSpread.ValueChanged
        If txtLongitude.Text.Trim > "" AndAlso m_bLonParsed Then
            '#Valid Latitudes range from -88.92 at the South Pole to 88.92 at the North Pole.
            '#Valid Longitudes range from -180 to 180 going counterclockwise from the Prime Meridian.
            If Val(txtLongitude.Text) - trbarSpread.Value < -180 Then
                txtLonMin.Text = CStr(Val(txtLongitude.Text) - trbarSpread.Value + 360)
            Else
                txtLonMin.Text = CStr(Val(txtLongitude.Text) - trbarSpread.Value)
            End If
            If Val(txtLongitude.Text) + trbarSpread.Value > 180 Then
                txtLonMax.Text = CStr(Val(txtLongitude.Text) + trbarSpread.Value - 360)
            Else
                txtLonMax.Text = CStr(Val(txtLongitude.Text) + trbarSpread.Value)
            End If
        End If
        ' Runs even when the longitude was not parsed and the bounds were left unchanged.
        RaiseDimsWarning(1)
    End Sub

    ''' <summary>
    ''' Text containing a space is marked unparsed here, because it still needs converting by
    ''' ParseLatLon in the LostFocus handler.
    ''' </summary>
    Private Sub ECLatitude_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLatitude.GotFocus
        If txtLatitude.Text.Trim = "" Then
            m_bLatParsed = False
        Else
            If txtLatitude.Text.Trim.Contains(" ") Then
                m_bLatParsed = False
            Else
                m_bLatParsed = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' A comma or semicolon means a pasted pair. Two parts fill both the latitude and longitude
    ''' boxes, and any other count keeps only the first part as latitude. For example, "38 52.502 N,
    ''' 109 35.157 W" gives latitude "38.8750" and longitude "-109.5860". Only the latitude bounds
    ''' are recomputed here.
    ''' </summary>
    Private Sub ECLatitude_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLatitude.LostFocus
        Dim LatSplit() As String
        Dim slat As String = "", slon As String = ""

        If txtLatitude.Text.Contains(",") Then      ' The user must have pasted in a lat/lon coord set
            LatSplit = txtLatitude.Text.Split(","c)
            If LatSplit.Length = 2 Then
                slat = ParseLatLon(LatSplit(0))
                slon = ParseLatLon(LatSplit(1))
                txtLatitude.Text = slat
                txtLongitude.Text = slon
                m_bLatParsed = True
                m_bLonParsed = True
            Else
                slat = ParseLatLon(LatSplit(0))
                txtLatitude.Text = slat
                m_bLatParsed = True
            End If
        ElseIf txtLatitude.Text.Contains(";") Then      ' The user must have pasted in a lat/lon coord set
            LatSplit = txtLatitude.Text.Split(";"c)
            If LatSplit.Length = 2 Then
                slat = ParseLatLon(LatSplit(0))
                slon = ParseLatLon(LatSplit(1))
                txtLatitude.Text = slat
                txtLongitude.Text = slon
                m_bLatParsed = True
                m_bLonParsed = True
            Else
                slat = ParseLatLon(LatSplit(0))
                txtLatitude.Text = slat
                m_bLatParsed = True
            End If
        Else
            If txtLatitude.Text.Trim = "" Then
                m_bLatParsed = False
            Else
                If txtLatitude.Text.Trim.Contains(" ") Then
                    slat = ParseLatLon(txtLatitude.Text.Trim)
                    txtLatitude.Text = slat
                    m_bLatParsed = True
                Else
                    m_bLatParsed = True
                End If
            End If
        End If

        If m_bLatParsed Then
            nudLatSpread_ValueChanged(sender, e)
        End If
    End Sub

    Private Sub ECLongitude_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLongitude.GotFocus
        If txtLongitude.Text.Trim = "" Then
            m_bLonParsed = False
        Else
            If txtLongitude.Text.Trim.Contains(" ") Then
                m_bLonParsed = False
            Else
                m_bLonParsed = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' For a pasted pair the longitude is always the second part. A paste that does not split into
    ''' exactly two parts empties the box and marks it unparsed.
    ''' </summary>
    Private Sub ECLongitude_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLongitude.LostFocus
        Dim LngSplit() As String, LonVal As String = ""

        If txtLongitude.Text.Contains(",") Then      ' The user must have pasted in a lat/lon coord set
            LngSplit = txtLongitude.Text.Split(","c)
            If LngSplit.Length = 2 Then
                LonVal = ParseLatLon(LngSplit(1))
                m_bLonParsed = True
            Else
                LonVal = ""
                m_bLonParsed = False
            End If
            txtLongitude.Text = LonVal
        ElseIf txtLongitude.Text.Contains(";") Then      ' The user must have pasted in a lat/lon coord set
            LngSplit = txtLongitude.Text.Split(";"c)
            If LngSplit.Length = 2 Then
                LonVal = ParseLatLon(LngSplit(1))
                m_bLonParsed = True
            Else
                LonVal = ""
                m_bLonParsed = False
            End If
            txtLongitude.Text = LonVal
        Else
            If txtLongitude.Text.Trim = "" Then
                m_bLonParsed = False
            Else
                If txtLongitude.Text.Trim.Contains(" ") Then
                    LonVal = ParseLatLon(txtLongitude.Text.Trim)
                    txtLongitude.Text = LonVal
                    m_bLonParsed = True
                Else
                    m_bLonParsed = True
                End If
            End If
        End If

        If m_bLonParsed Then
            nudLonSpread_ValueChanged(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Blank text has a Val of 0, so it is never clamped; the four LostFocus handlers only pull
    ''' values back inside ±180 and ±88.92.
    ''' </summary>
    Private Sub LonMinLostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLonMin.LostFocus
        If Val(txtLonMin.Text) < -180.0 Then
            txtLonMin.Text = "-180"
        End If
        RaiseDimsWarning(0)
    End Sub
    Private Sub LonMaxLostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLonMax.LostFocus
        If Val(txtLonMax.Text) > 180.0 Then
            txtLonMax.Text = "180"
        End If
        RaiseDimsWarning(0)
    End Sub
    Private Sub LatMinLostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLatMin.LostFocus
        ' The minimum latitude is -88.92.
        If Val(txtLatMin.Text) < -88.92 Then
            txtLatMin.Text = "-88.92"
        End If
        RaiseDimsWarning(0)
    End Sub
    Private Sub txtLatMax_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLatMax.LostFocus
        ' The maximum latitude is 88.92.
        If Val(txtLatMax.Text) > 88.92 Then
            txtLatMax.Text = "88.92"
        End If
        RaiseDimsWarning(0)
    End Sub

    ''' <summary>
    ''' Returns decimal degrees as a string, with S or W making the value negative. Split uses
    ''' single spaces, so doubled spaces add empty parts and change which case runs. Text with no
    ''' space and no degree sign is returned unchanged unless it ends in a direction letter.
    ''' </summary>
    Private Function ParseLatLon(ByVal IncomingValue As String) As String
        Dim SplitGeo() As String
        Dim strParsedValue As String = ""
        Dim iDegVal As Integer = 0
        Dim dMinVal As Decimal = 0
        Dim dSecVal As Decimal = 0
        Dim dLatLonVal As Decimal = 0

        '#Valid Latitudes range from -88.92 at the South Pole to 88.92 at the North Pole.
        '#Valid Longitudes range from -180 to 180 going counterclockwise from the Prime Meridian.
        ' To decimal degrees : Decimal = Degrees + minutes/60 + seconds/3600.
        ' Examples:
        'Maria Theresa reef, Great Barrier Reef - 16 53 S 145 47 E
        '38° 42' S - 38.7        South Latitudes are stored as negative values
        '120° 7'  W - -120.11667 Western Longitudes stored as negative values
        'between Antigua & Paraguay - 14° 49' 2" N, 62° 53' 31" W
        '14 49 02 N 62 52 31 W
        'N 38° 42.502  W 109° 35.157 = 38.7917 109.5860
        '38 52.502 N 109 35.157 W = 38.7917 109.5860
        'Or these forms: N38 52.502 W109 35.157 or 109 35.157 W 38 52.502 N or +38 52.502 -109 35.157

        Dim UpperItWs As String = IncomingValue.Trim.ToUpper
        ' Val stops at the first non-numeric character, so "38°" reads as 38 and "42'" reads as
        ' 42.
        If UpperItWs.Contains(" ") OrElse UpperItWs.Contains("°") Then
            SplitGeo = UpperItWs.Split(" "c)
            Select Case SplitGeo.Length
                ' A single part can get here only through a degree sign, as in "38°S", which gives
                ' Val 38 and then "-38".
                Case 1
                    If UpperItWs.EndsWith("N") OrElse UpperItWs.EndsWith("E") Then
                        strParsedValue = CStr(Val(IncomingValue))
                    ElseIf UpperItWs.EndsWith("S") OrElse UpperItWs.EndsWith("W") Then
                        strParsedValue = CStr(-Val(IncomingValue))
                    Else
                        strParsedValue = IncomingValue
                    End If
                ' Two parts are either a value and a direction, as "38 S" giving "-38", or degrees
                ' and minutes. For example, "38 52.502" gives 38 + 0.8750 = "38.8750".
                Case 2
                    'S38 52.502 W109 35.157
                    '«-=38 52.502   «-=109 35.157
                    'N 38° 42.502  W 109° 35.157
                    'N38° 42.502  W109° 35.157
                    '38 42.502 N 109 35.157 W    ' eliminated; not decimal degree standard
                    '109 35.157 W 38 42.502 N    ' eliminated; not decimal degree standard
                    '- 0 -
                    'S38 52.502 W109 35.157
                    'N 38° 42.502  W 109° 35.157
                    'N38° 42.502  W109° 35.157
                    '"+" = "N" & "E"       "-" = "S" & "W"     Not properly formatted decimal degrees, but I'll allow it.
                    'Note the space between "+38" and "52.552" is retained.     "+38 52.552 -109 35.157"
                    If SplitGeo(1).ToUpper = "N" OrElse _
                        SplitGeo(1).ToUpper = "S" OrElse _
                        SplitGeo(1).ToUpper = "E" OrElse _
                        SplitGeo(1).ToUpper = "W" Then
                        If SplitGeo(1).ToUpper = "S" OrElse SplitGeo(1).ToUpper = "W" Then
                            strParsedValue = CStr(-Val(SplitGeo(0)))
                        Else
                            strParsedValue = CStr(Val(SplitGeo(0)))
                        End If
                    Else
                        ' CInt rounds the degree part to a whole number, so any fraction of a
                        ' degree is dropped before the minutes are added.
                        iDegVal = CInt(Val(SplitGeo(0)))
                        dMinVal = CDec(Val(SplitGeo(1)) / 60)
                        dLatLonVal = iDegVal + dMinVal
                        strParsedValue = Format(dLatLonVal, "0.0000")
                    End If
                ' Three parts ending in a direction are degrees, minutes and direction; otherwise
                ' they are degrees, minutes and seconds. For example, "16 53 S" gives 16 + 0.8833
                ' = "-16.8833".
                Case 3
                    ' "+" = "N" & "E"       "-" = "S" & "W"     Not properly formatted decimal degrees, but I'll allow it.
                    ' This allows the user to move things around really easy.
                    '   - 1 -
                    'S 38° 52' 30" W 109° 42' 31" 
                    'N38° 42.502  W109° 35.157"
                    'N 38° 42.502  W 109° 35.157"
                    '- 0 -
                    'S38 52.502 W109 35.157
                    'N 38° 42.502  W 109° 35.157
                    'N38° 42.502  W109° 35.157
                    'Note: the space between "+38" and "52.552" is lost, it's all converted to decimal degrees with no spaces.
                    If SplitGeo(2).ToUpper = "N" OrElse _
                        SplitGeo(2).ToUpper = "S" OrElse _
                        SplitGeo(2).ToUpper = "E" OrElse _
                        SplitGeo(2).ToUpper = "W" Then
                        iDegVal = CInt(Val(SplitGeo(0)))
                        dMinVal = CDec(Val(SplitGeo(1)) / 60)
                        dLatLonVal = iDegVal + dMinVal
                        If SplitGeo(2).ToUpper = "S" OrElse SplitGeo(2).ToUpper = "W" Then
                            strParsedValue = "-" & Format(dLatLonVal, "0.0000")
                        Else
                            strParsedValue = Format(dLatLonVal, "0.0000")
                        End If
                    Else
                        iDegVal = CInt(Val(SplitGeo(0)))
                        dMinVal = CDec(Val(SplitGeo(1)) / 60)
                        dSecVal = CDec(Val(SplitGeo(2)) / 3600)
                        dLatLonVal = iDegVal + dMinVal + dSecVal
                        strParsedValue = Format(dLatLonVal, "0.0000")
                    End If
                ' Degrees, minutes, seconds and direction. For example, "14 49 02 N" gives 14 +
                ' 0.816667 + 0.000556 = "14.8172".
                Case 4
                    iDegVal = CInt(Val(SplitGeo(0)))
                    dMinVal = CDec(Val(SplitGeo(1)) / 60)
                    dSecVal = CDec(Val(SplitGeo(2)) / 3600)
                    dLatLonVal = iDegVal + dMinVal + dSecVal
                    If SplitGeo(3).ToUpper = "S" OrElse SplitGeo(3).ToUpper = "W" Then
                        strParsedValue = "-" & Format(dLatLonVal, "0.0000")
                    Else
                        strParsedValue = Format(dLatLonVal, "0.0000")
                    End If
                ' Five or more parts produce an empty string, and the caller writes that into the
                ' text box.
                Case Else
                    strParsedValue = ""
            End Select
        Else
            ' A plain number with a trailing letter: "38.7S" becomes "-38.7". With no letter the
            ' original, untrimmed text is returned.
            If UpperItWs.EndsWith("N") OrElse UpperItWs.EndsWith("E") Then
                strParsedValue = CStr(Val(IncomingValue))
            ElseIf UpperItWs.EndsWith("S") OrElse UpperItWs.EndsWith("W") Then
                strParsedValue = CStr(-Val(IncomingValue))
            Else
                strParsedValue = IncomingValue
            End If
        End If   ' End of Contains(" " or "°")

        Return strParsedValue

    End Function

End Class
