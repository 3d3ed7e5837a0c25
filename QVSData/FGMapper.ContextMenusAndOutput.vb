' Turns the form's settings and grid rows into the data the map maker needs, and provides the
' text-editing helpers around that. Context-menu handlers insert tag or HTML codes at the caret of
' whichever text box m_strCurrentTextControl names, and option buttons choose which of the two
' menus each box shows. CreateFile drives the output. BuildOutput checks that a file is read and
' columns are mapped, asks once for the map folder pair when needed, copies the settings into
' MMData and MMapper, works out the centre and span from the grid, and loads the rows;
' DisplayMMData then shows a review dialog, and MMapper starts the map only on OK. The lock
' button's Tag, "0" or "1", decides whether BuildOutput may overwrite the centre and span boxes.
#Region "Imported Namespaces"

Imports System.Text

Imports MireZa
Imports QVSConfiguration
Imports QVSDataClass
Imports QVSMapping

#End Region

Partial Public Class FGMapper
    Inherits System.Windows.Forms.Form

#Region "Part: Lock/Unlock LatLon"
    ''' <summary>
    ''' Toggles the lock that BuildOutput reads from the button's Tag. "0" lets the computed centre
    ''' and span overwrite the boxes; "1" keeps what the user typed and shows the computed values
    ''' only as tooltips.
    ''' </summary>
    Private Sub LockOrUnlock(sender As Object, e As System.EventArgs) Handles cmdLatLonLock.Click

        cmdLatLonLock.BackgroundImage = Nothing
        ' DoEvents processes pending messages, so the cleared button repaints before the modal
        ' message box blocks the form.
        System.Windows.Forms.Application.DoEvents()
        ' Any Tag text that Val reads as 0 counts as unlocked, so this branch switches to locked.
        If Val(cmdLatLonLock.Tag.ToString) = 0 Then
            MessageBox.Show("This will lock the Latitude and Longitude boxes which will prevent them from being altered by the program when the rows are parsed for the maxima and minima of these items. You can unlock them again if you did not mean to do this.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            cmdLatLonLock.Tag = "1"
            cmdLatLonLock.BackgroundImage = My.Resources.security_locked_16
        Else
            MessageBox.Show("This will unlock the Latitude and Longitude boxes which will allow the program to find the values when the rows are parsed for the maxima and minima of these items. You can re-lock them again if you did not mean to do this.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            cmdLatLonLock.Tag = "0"
            cmdLatLonLock.BackgroundImage = My.Resources.security_unlocked_16
        End If

    End Sub

#End Region

#Region "Part: Context Menus Handlers"
    ''' <summary>
    ''' Inserts the code held in the clicked menu item's Tag into the text box whose name is in
    ''' m_strCurrentTextControl, at that box's caret. Nothing changes when no box name is recorded
    ''' or the name matches none of the five boxes.
    ''' </summary>
    Private Sub TagsContextItemClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        cwzEvDateTime.Click,
        cwzEvDateOnly.Click,
        cwzEvDay.Click,
        cwzEvMonth.Click,
        cwzEvYear.Click,
        cwzEvTime.Click,
        cwzEvHour.Click,
        cwzEvMinute.Click,
        cwzEvSeconds.Click,
        cwzLatitude.Click,
        cwzLongitude.Click,
        cwzDepth.Click,
        cwzPlace.Click,
        cwzIEconCost.Click,
        cwzIDeaths.Click,
        cwzIInjured.Click,
        cwzDisplaced.Click,
        cwzIOther1.Click,
        cwzIOther2.Click,
        cwzFelt.Click,
        cwzOtherInfo.Click,
        cwzM1Value.Click,
        cwzM1Type.Click,
        cwzM1Stations.Click,
        cwzM1Source.Click,
        cwzM2Value.Click,
        cwzM2Type.Click,
        cwzM2Stations.Click,
        cwzM2Source.Click,
        cwzM3Value.Click,
        cwzM3Type.Click,
        cwzM3Stations.Click,
        cwzM3Source.Click,
        cwzM4Value.Click,
        cwzM4Type.Click,
        cwzM4Stations.Click,
        cwzM4Source.Click,
        cwzM5Value.Click,
        cwzM5Type.Click,
        cwzM5Stations.Click,
        cwzM5Source.Click,
        cwzM1Revised.Click,
        cwzM2Revised.Click,
        cwzM3Revised.Click,
        cwzM4Revised.Click,
        cwzM5Revised.Click,
        cwzM1Version.Click,
        cwzM2Version.Click,
        cwzM3Version.Click,
        cwzM4Version.Click,
        cwzM5Version.Click,
        cwzEQID.Click,
        cwzM1Energy.Click,
        cwzM2Energy.Click,
        cwzM3Energy.Click,
        cwzM4Energy.Click,
        cwzM5Energy.Click,
        cwzStatus.Click,
        cwzFEGLRegion.Click
        Dim strCode As String = ""
        Dim intCursorPos As Integer = 0

        Dim tsmiItem As ToolStripMenuItem = TryCast(sender, ToolStripMenuItem)
        If Not (tsmiItem Is Nothing) And (m_strCurrentTextControl.Trim > "") Then
            strCode = tsmiItem.Tag.ToString
            Select Case m_strCurrentTextControl

                Case txtBalloonFormat.Name
                    ' The caret is read before Text is replaced because assigning Text resets the
                    ' selection. The caret is then moved past the inserted code, so a caret at 5
                    ' and a five-character code leave it at 10.
                    intCursorPos = txtBalloonFormat.SelectionStart
                    txtBalloonFormat.Text = txtBalloonFormat.Text.Insert(intCursorPos, strCode)
                    txtBalloonFormat.SelectionStart = intCursorPos + strCode.Length
                Case txtDescText.Name
                    intCursorPos = txtDescText.SelectionStart
                    txtDescText.Text = txtDescText.Text.Insert(intCursorPos, strCode)
                    txtDescText.SelectionStart = intCursorPos + strCode.Length
                Case txtDocSnippetText.Name
                    intCursorPos = txtDocSnippetText.SelectionStart
                    txtDocSnippetText.Text = txtDocSnippetText.Text.Insert(intCursorPos, strCode)
                    txtDocSnippetText.SelectionStart = intCursorPos + strCode.Length
                Case txtFolderText.Name
                    intCursorPos = txtFolderText.SelectionStart
                    txtFolderText.Text = txtFolderText.Text.Insert(intCursorPos, strCode)
                    txtFolderText.SelectionStart = intCursorPos + strCode.Length
                Case txtWaypointText.Name
                    intCursorPos = txtWaypointText.SelectionStart
                    txtWaypointText.Text = txtWaypointText.Text.Insert(intCursorPos, strCode)
                    txtWaypointText.SelectionStart = intCursorPos + strCode.Length
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Works like TagsContextItemClicked but for HTML snippets. The caret is placed relative to the
    ''' first "&gt;&lt;" in the snippet rather than always at its end.
    ''' </summary>
    Private Sub HTMLContextItemClicked(sender As System.Object, e As System.EventArgs) Handles _
        chcDescription.Click,
        chcHTable.Click,
        chcHTR.Click,
        chcHTD.Click,
        chcHBold.Click,
        chcHUnder.Click,
        chcHUnorderList.Click,
        chcHListElement.Click

        Dim strCode As String = ""
        Dim intAddition As Integer = 0
        Dim intCursorPos As Integer = 0
        Dim lPosition As Integer
        Dim tsmiItem As ToolStripMenuItem = TryCast(sender, ToolStripMenuItem)
        lPosition = 0
        If Not (tsmiItem Is Nothing) And (m_strCurrentTextControl.Trim > "") Then
            strCode = tsmiItem.Tag.ToString
            ' InStr is 1-based and returns 0 when "><" is absent. For a code whose "><" starts at
            ' its third character, intAddition is 4, so the caret lands four characters past the
            ' insertion point.
            lPosition = InStr(strCode, "><", vbBinaryCompare)
            If lPosition > 0 Then
                intAddition = lPosition + 1
            Else
                ' Without "><" the caret goes to the end of the inserted code, as in
                ' TagsContextItemClicked.
                intAddition = strCode.Length
            End If
            Select Case m_strCurrentTextControl
                Case txtBalloonFormat.Name
                    intCursorPos = txtBalloonFormat.SelectionStart
                    txtBalloonFormat.Text = txtBalloonFormat.Text.Insert(intCursorPos, strCode)
                    txtBalloonFormat.SelectionStart = intCursorPos + intAddition
                Case txtDescText.Name
                    intCursorPos = txtDescText.SelectionStart
                    txtDescText.Text = txtDescText.Text.Insert(intCursorPos, strCode)
                    txtDescText.SelectionStart = intCursorPos + intAddition
                Case txtDocSnippetText.Name
                    intCursorPos = txtDocSnippetText.SelectionStart
                    txtDocSnippetText.Text = txtDocSnippetText.Text.Insert(intCursorPos, strCode)
                    txtDocSnippetText.SelectionStart = intCursorPos + intAddition
                Case txtFolderText.Name
                    intCursorPos = txtFolderText.SelectionStart
                    txtFolderText.Text = txtFolderText.Text.Insert(intCursorPos, strCode)
                    txtFolderText.SelectionStart = intCursorPos + intAddition
                Case txtWaypointText.Name
                    intCursorPos = txtWaypointText.SelectionStart
                    txtWaypointText.Text = txtWaypointText.Text.Insert(intCursorPos, strCode)
                    txtWaypointText.SelectionStart = intCursorPos + intAddition
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Switches the context menu of the boxes tied to the changed option between the HTML code menu
    ''' cmsHtmlCodes and the tag menu cmsWiz. CheckedChanged fires both when a button is checked and
    ''' when it is cleared, so the else branches restore cmsWiz when the option is turned off.
    ''' </summary>
    Private Sub ContextMenuCheckedChanged(sender As System.Object, e As System.EventArgs) Handles _
        optFtabHCtxt.CheckedChanged,
        optStabHCtxt.CheckedChanged

        ' The case is picked by the sender's Name, compared against each option's Name.
        Dim rbNewChoice As RadioButton = TryCast(sender, RadioButton)
        Select Case rbNewChoice.Name
            Case optDTtagHCtxt.Name
                If optDTtagHCtxt.Checked Then
                    txtDocSnippetText.ContextMenuStrip = cmsHtmlCodes
                Else
                    txtDocSnippetText.ContextMenuStrip = cmsWiz
                End If
            ' This option controls two boxes at once, the description and the balloon format.
            Case optFtabHCtxt.Name
                If optFtabHCtxt.Checked Then
                    txtDescText.ContextMenuStrip = cmsHtmlCodes
                    txtBalloonFormat.ContextMenuStrip = cmsHtmlCodes
                Else
                    txtDescText.ContextMenuStrip = cmsWiz
                    txtBalloonFormat.ContextMenuStrip = cmsWiz
                End If
            Case optStabHCtxt.Name
                If optStabHCtxt.Checked Then
                    txtWaypointText.ContextMenuStrip = cmsHtmlCodes
                Else
                    txtWaypointText.ContextMenuStrip = cmsWiz
                End If
        End Select

    End Sub

#End Region

#Region "Part: Setting Up the MMData Global Class and showing the values"

    ''' <summary>
    ''' Copies every form setting into MMData and MMapper, works out the map centre and span, and
    ''' loads the rows for the map maker, and returns True. It needs mapped columns and a file that
    ''' has been read; without both, or when a map folder prompt stops it, it returns False.
    ''' </summary>
    Private Function BuildOutput() As Boolean
        Dim bHasFormatError As Boolean = False
        Dim intLatCol As Integer
        Dim intLonCol As Integer
        Dim intColumnCount As Integer = 0
        Dim intRow As Integer
        Dim decLatMin As Decimal
        Dim decLatMax As Decimal
        Dim decLonMin As Decimal
        Dim decLonMax As Decimal
        Dim decLatSpan As Decimal
        Dim decLonSpan As Decimal
        Dim decLonDiff As Decimal
        Dim decCenterLat As Decimal
        Dim decCenterLon As Decimal

        Dim oTTag As New QVSConfiguration.CfgLists.TT
        Dim oShape As New QVSConfiguration.CfgLists.T4N

        Dim strRow As String
        Dim strFileName As String
        Dim strOutputToDisplay As String
        Dim strScrap As String = ""
        strRow = ""
        strOutputToDisplay = ""
        strFileName = ""
        ' The bounds are seeded at the opposite limits from the ones their names suggest.
        ' decLatMax and decLonMax are passed to GetMaxAndMin as its minimum holder, so they start
        ' at 90 and 180 and end as the smallest values. decLatMin and decLonMin start at -90 and
        ' -180 and end as the largest.
        decLatMin = -90
        decLatMax = 90
        decLonMin = -180
        decLonMax = 180
        decCenterLat = 0
        decLatSpan = 0
        decCenterLon = 0
        decLonSpan = 0
        decLonDiff = 0
        ' These stay -1 until FindElementFieldOrdinal returns the mapped grid columns.
        intLatCol = -1
        intLonCol = -1
        intRow = 0
        strScrap = ""
        Dim strMapStylePath As String = ""
        Dim ConfigSet As Boolean = False
        ' Collects FieldMappingScheme as one pipe-separated string: file format, provider,
        ' magnitude limits and area selection.
        Dim sbMapMask As New StringBuilder("")


        ' A read file and at least one mapped column are both needed. Otherwise the else branch
        ' says which is missing and the function returns False.
        If MapCols.Count > 0 AndAlso m_bFileRead Then

            'Ensure that private and public map folders are set up (see BAG 615,652 and 781)
            If MMData.MapOutputStyle <> EnumSets.MMOutStyle.mmoGEarth Then
                ' The style test above reads MMData.MapOutputStyle as left by an earlier call,
                ' because this call sets it from the option buttons further down. For non-Earth
                ' output a private folder must be stored; when it is blank, the user is prompted
                ' for both halves of the pair.
                strMapStylePath = Config.GetParameterForID(EnumSets.PValues.pppKMLPrivateSide, "").ToString.Trim
                If strMapStylePath = "" Then
                    strScrap = "There are a pair of values for the Private and Public side of the Dropbox, or other, folder you may be using for your Google Maps output files. (Note this is not necessarily the same as the icon public/private pair, and is a separate setting.)"
                    strScrap += ControlChars.CrLf & ControlChars.CrLf & _
                        "The private side has not been established yet, and probably the public side as well."
                    strScrap += ControlChars.CrLf & ControlChars.CrLf & _
                        "When you click on OK you will be asked for each of these in turn. This only has to be set up once."
                    MessageBox.Show(strScrap, AppTitle, MessageBoxButtons.OK)
                    ' Every Exit Function in this setup leaves BuildOutput at its default False,
                    ' so CreateFile stops before the review dialog.
                    strMapStylePath = InputBox("Paste the private side of the pair into this field. This is the folder on your drive that corresponds to the dropbox or similar folder. Normally you would use the 'Public' folder as the root but any below that is OK if you have a specific folder for KML/KMZ files.", "Private side address", "")
                    If strMapStylePath.Trim = "" Then
                        MessageBox.Show("Cannot continue without this values.", AppTitle, MessageBoxButtons.OK)
                        Exit Function
                    End If
                    'Strip any trailing \
                    If strMapStylePath.Trim.EndsWith("\") Then
                        ' A trailing backslash is dropped, so a path typed as "C:\Maps\" is stored
                        ' as "C:\Maps".
                        ConfigSet = Config.SetParameterForID(QVSConfiguration.EnumSets.PValues.pppKMLPrivateSide, strMapStylePath.Substring(0, strMapStylePath.Length - 1), "", True)
                    Else
                        ConfigSet = Config.SetParameterForID(QVSConfiguration.EnumSets.PValues.pppKMLPrivateSide, strMapStylePath, "", True)
                    End If
                    If ConfigSet Then
                        ' The public side is asked for only after the private side has been stored
                        ' successfully.
                        strMapStylePath = InputBox("Paste the public side of the pair into this field. This is the http or httpsaddress that corresponds to the private folder on your drive. This MUST be the same folder level as the private side..", "Public side address", "")
                        If strMapStylePath.Trim = "" Then
                            MessageBox.Show("Cannot continue without this values.", AppTitle, MessageBoxButtons.OK)
                            Exit Function
                        End If
                        'Strip and trailing / although there should be no need for this for a webaddress.
                        If strMapStylePath.Trim.EndsWith("/") Then
                            ' The same trimming applies to a trailing slash, so "maps/" is stored
                            ' as "maps".
                            ConfigSet = Config.SetParameterForID(QVSConfiguration.EnumSets.PValues.pppKMLPublicSide, strMapStylePath.Substring(0, strMapStylePath.Length - 1), "", True)
                        Else
                            ConfigSet = Config.SetParameterForID(QVSConfiguration.EnumSets.PValues.pppKMLPublicSide, strMapStylePath, "", True)
                        End If
                        If ConfigSet Then
                            'Do nothing, the work is complete
                        Else
                            MessageBox.Show("Failed to set the public side value. Please report this to IxneNex.", AppTitle, MessageBoxButtons.OK)
                            Exit Function
                        End If
                    Else
                        MessageBox.Show("Failed to set the private side value. Please report this to IxneNex.", AppTitle, MessageBoxButtons.OK)
                        Exit Function
                    End If
                End If
            End If

            '0 Set header information
            MMData.SchemeName = cboScheme.SelectedItem.ToString
            MMData.IconsFromFile = optInFileIcons.Checked
            ' Val yields 0 for empty or non-numeric pixel boxes.
            MMData.FrameWidth = Val(txtWidthPixels.Text.Trim)
            MMData.FrameHeight = Val(txtHeightPixels.Text.Trim)

            If optIFrame.Checked Then
                ' The options are checked in order: IFrame, then WordPress; anything else means
                ' Google Earth output.
                MMData.MapOutputStyle = EnumSets.MMOutStyle.mmoIFrame
            ElseIf optWordpress.Checked Then
                MMData.MapOutputStyle = EnumSets.MMOutStyle.mmoWordpress
            Else
                MMData.MapOutputStyle = EnumSets.MMOutStyle.mmoGEarth
            End If

            MMData.OutputFolder = lblOutputFolder.Text
            MMapper.MMOutFileName = FileOrExtensionFromPath(txtOutFile.Text, False)
            MMapper.MMRetainKML = chkRetainKML.Checked
            MMapper.MMOutputKMZ = optKMZ.Checked
            '0 Document parameters
            MMData.DocTitleText = txtDocTitle.Text
            MMData.DocumentOpen = chkDocOpen.Checked
            MMData.DocumentVisible = chkDocVisible.Checked

            ' Placeholder texts count as empty. The description is compared ignoring case, the
            ' document snippet after trimming, and the folder snippet below exactly as typed, so
            ' any edit to the default text keeps it.
            If txtDocDescription.Text.ToLower <> "this is a description of the document that appears when the document element is double clicked." Then
                MMData.DocDescriptionText = txtDocDescription.Text
            Else
                MMData.DocDescriptionText = ""
            End If
            If txtDocSnippetText.Text.Trim <> "<![CDATA[This is a text line that appears as a snippet of text under the document title]]>" Then
                MMData.DocSnippetText = txtDocSnippetText.Text
            Else
                MMData.DocSnippetText = ""
            End If
            ' Convert.ToInt16 rounds the decimal value and throws OverflowException for values
            ' outside the Int16 range.
            MMData.DocSnippetLines = Convert.ToInt16(nudDocSnippetLines.Value)

            ' With no icon scheme selected, AttachedIconScheme keeps whatever value it already
            ' had.
            If cboIconScheme.SelectedIndex >= 0 Then MMData.AttachedIconScheme = cboIconScheme.SelectedItem.ToString
            MMapper.MMHasHeader = chkHasHeader.Checked
            'Waymark Text
            MMData.WaymarkText = txtWaypointText.Text
            'Label Scale
            MMData.NormalLabelVisible = chkTextVisibleNormal.Checked
            MMData.NormalLabelScale = nudNormTxtScale.Value

            MMData.UseHighlighting = chkUseHighlighting.Checked
            MMData.HighlightLabelVisible = chkTextVisibleHighlght.Checked
            MMData.HighlightLabelScale = nudHighltTxtScale.Value
            MMData.BalloonStyleText = txtBalloonFormat.Text
            'Waymark Description tag
            MMData.WaymarkDescriptionText = txtDescText.Text

            '1 FOLDER FORMATS
            MMData.FolderCreationCode = cboFolderInstances.SelectedItem.ToString
            MMData.FoldersOpen = chkFolderOpen.Checked
            MMData.FoldersVisible = chkFolderVisible.Checked
            If txtFolderText.Text <> "<![CDATA[This is a text line that appears as a snippet of text under the folder title]]>" Then
                MMData.FolderSnippetText = txtFolderText.Text
            Else
                MMData.FolderSnippetText = ""
            End If
            MMData.FolderSnippetLines = Convert.ToInt16(nudFolderSnippetLines.Value)

            'Deal with FileFormat added for v3.0
            'Not used when re-displayed
            If Not m_bFromDisplay Then
                ' First field of the mask: 0 for CSV, 1 for tab, 2 for fixed, 3 for KMZ/KML input
                ' and 4 for anything else. When the rows came from a display rather than a file,
                ' the field is -1.
                If optCSV.Checked Then
                    intColumnCount = 0
                ElseIf optTab.Checked Then
                    intColumnCount = 1
                ElseIf optFixed.Checked Then
                    intColumnCount = 2
                ElseIf optKMZIN.Checked Then
                    intColumnCount = 3
                Else
                    intColumnCount = 4
                End If
            Else
                intColumnCount = -1
            End If

            ' Each field is followed by "|", so a CSV file with no provider selected starts the
            ' mask as "0|?|".
            sbMapMask.Append(intColumnCount.ToString + "|")

            'ProvidersSelected
            If cboProviders.SelectedIndex >= 0 Then
                ' The provider is written as the selected entry's SecondEntry, or as "?" when none
                ' is chosen.
                oTTag = CType(cboProviders.SelectedItem, CfgLists.TT)
                sbMapMask.Append(oTTag.SecondEntry + "|")
            Else
                sbMapMask.Append("?|")
            End If

            'Append MagnitudeLimits
            sbMapMask.Append(nudMinMag.Value.ToString + "|")
            ' The minimum and then the maximum magnitude are written with Decimal.ToString, which
            ' follows the current culture's decimal separator.
            sbMapMask.Append(nudMaxMag.Value.ToString + "|")


            'Get whether names or coords
            If tctrlNamesOrShapes.SelectedIndex = 0 Then
                ' The area part starts with the tab index. Names are cut to their first 20
                ' characters, so a 25-character name keeps only 20. Shapes write the four values
                ' of the selected entry, and "?" is written when a list has no selection.
                If txtName.Text.Length > 20 Then
                    sbMapMask.Append("0|" + txtName.Text.Substring(0, 20))
                Else
                    sbMapMask.Append("0|" + txtName.Text)
                End If
            ElseIf tctrlNamesOrShapes.SelectedIndex = 1 Then
                If cboShape.SelectedIndex >= 0 Then
                    oShape = CType(cboShape.SelectedItem, CfgLists.T4N)
                    sbMapMask.Append("1|" + oShape.Value1.ToString + "|" + oShape.Value2.ToString + "|" + oShape.Value3.ToString + "|" + oShape.Value4.ToString)
                Else
                    sbMapMask.Append("1|?")
                End If
            ElseIf tctrlNamesOrShapes.SelectedIndex = 2 Then
                ' The rectangle writes the raw text of the four coordinate boxes. With a tab index
                ' outside 0 to 3, nothing follows the magnitudes and the mask ends in "|".
                sbMapMask.Append("2|" + txtLatMin.Text + "|" + txtLatMax.Text + "|" + txtLonMin.Text + "|" + txtLonMax.Text)
            ElseIf tctrlNamesOrShapes.SelectedIndex = 3 Then
                If cboFEGL.SelectedIndex >= 0 Then
                    Dim feglItem As MireZa.TI = CType(cboFEGL.SelectedItem, MireZa.TI)
                    ' The FEGL choice is recorded by the selected item's ItemData.
                    sbMapMask.Append("3|" + feglItem.ItemData.ToString)
                Else
                    sbMapMask.Append("3|?")
                End If
            End If

            ' For example, tab-delimited input with no provider and the names tab holding "Chile"
            ' gives "1|?|min|max|0|Chile", where min and max are the two magnitude values.
            MMData.FieldMappingScheme = sbMapMask.ToString

            'Map sizing
            MMData.CentreLatitude = Val(txtCLat.Text)
            ' These box values remain in MMData unless the unlocked branch below replaces them
            ' with computed ones.
            MMData.CentreLongitude = Val(txtCLon.Text)
            MMData.SpanLatitude = Val(txtSpanLatAlt.Text)
            MMData.SpanLongitude = Val(txtSpanLon.Text)
            MMData.Range = Val(txtRange.Text)
            MMData.Tilt = Val(txtTilt.Text)
            MMData.GMapsMode = cboMapStyle.SelectedItem.ToString
            MMData.AltitudeMode = cboAltMode.SelectedItem.ToString


            If optDoNothing.Checked Then
                ' Location parse mode is 0 to 3 by option; when none is checked it falls back to
                ' 0, the same as optDoNothing.
                MMData.LocationParseMode = 0
            ElseIf optFillMissing.Checked Then
                MMData.LocationParseMode = 1
            ElseIf optOverwrite.Checked Then
                MMData.LocationParseMode = 2
            ElseIf optCreateNFill.Checked Then
                MMData.LocationParseMode = 3
            Else
                MMData.LocationParseMode = 0
            End If
            'Gabbitas & Loring Mode FOr names
            If optGLNames.Checked Then
                MMData.UseGabbitasLoringNames = True
            Else
                MMData.UseGabbitasLoringNames = False
            End If

            If m_bFileRead Then

                If MapCols.Count > 0 Then
                    ' After GetMaxAndMin, decLatMax holds the lowest latitude found and decLatMin
                    ' the highest, because the two arguments are passed in swapped order.
                    intLatCol = MapCols.FindElementFieldOrdinal("{LAT}")
                    GetMaxAndMin(intLatCol, decLatMax, decLatMin)

                    ' With a single grid row, the centre is that row's latitude and a fixed span
                    ' of 2 is used.
                    If dgvInputRows.Rows.Count = 1 Then
                        decCenterLat = decLatMax
                        decLatSpan = 2
                    Else
                        ' Because the names are swapped, this is highest minus lowest. Latitudes
                        ' 10 and 30 give span 20 and centre 10 + 10 = 20. If no cell held a value,
                        ' the seeds remain, giving span -180 and centre 0.
                        decLatSpan = decLatMin - decLatMax
                        decCenterLat = decLatMax + (decLatSpan / 2)
                    End If

                    intLonCol = MapCols.FindElementFieldOrdinal("{LON}")
                    ' As for latitude, decLonMax ends as the lowest longitude and decLonMin as the
                    ' highest.
                    GetMaxAndMin(intLonCol, decLonMax, decLonMin)
                    If dgvInputRows.Rows.Count = 1 Then
                        decCenterLon = decLonMax
                        decLonSpan = 2
                    Else
                        decLonDiff = decLonMin - decLonMax
                        ' A difference over 180 means the points lie closer going across the ±180
                        ' meridian, so the span is measured the other way round.
                        If decLonDiff <= 180 Then
                            decLonSpan = decLonDiff
                        Else
                            decLonSpan = 360 - decLonDiff
                        End If
                        'Add half the span
                        'Check if we cross the boundary - will be less than 0 and not <180 away
                        Dim dist As Decimal = decLonSpan / 2
                        ' Longitudes 160 and -170 give difference 330, span 30 and dist 15. Since
                        ' the lowest is negative, -170 - 15 = -185 falls below -180 and wraps to
                        ' 175. Longitudes 10 and 50 give span 40 and centre 10 + 20 = 30.
                        If decLonMax < 0 And decLonDiff > 180 Then
                            If decLonMax - dist < -180 Then
                                decCenterLon = 360 + (decLonMax - dist)
                            Else
                                decCenterLon = decLonMax - dist
                            End If
                        Else
                            decCenterLon = decLonMax + dist
                        End If
                    End If
                    'Only Now can we output Map Params for y types

                    If MMData.MapOutputStyle <> EnumSets.MMOutStyle.mmoGEarth Then
                        'Set centre lat and lon and span
                        'Check if locked for those not using Latitude Longitude set-up
                        If Val(cmdLatLonLock.Tag.ToString) = 0 Then
                            ' Unlocked: the tooltips are cleared, and the computed centre and span
                            ' go into MMData and are written back into the boxes.
                            ToolTip1.SetToolTip(txtCLat, "")
                            ToolTip1.SetToolTip(txtCLon, "")
                            ToolTip1.SetToolTip(txtSpanLatAlt, "")
                            ToolTip1.SetToolTip(txtSpanLon, "")
                            MMData.CentreLatitude = decCenterLat
                            txtCLat.Text = MMData.CentreLatitude.ToString
                            MMData.SpanLatitude = decLatSpan
                            txtSpanLatAlt.Text = MMData.SpanLatitude
                            MMData.CentreLongitude = decCenterLon
                            txtCLon.Text = MMData.CentreLongitude.ToString
                            MMData.SpanLongitude = decLonSpan
                            txtSpanLon.Text = MMData.SpanLongitude
                        Else
                            ' Locked: MMData keeps the values read from the boxes earlier, and the
                            ' computed ones appear only as tooltips.
                            ToolTip1.SetToolTip(txtCLat, "Calculated value: " + decCenterLat.ToString)
                            ToolTip1.SetToolTip(txtCLon, "Calculated value: " + decCenterLon.ToString)
                            ToolTip1.SetToolTip(txtSpanLatAlt, "Calculated value: " + decLatSpan.ToString)
                            ToolTip1.SetToolTip(txtSpanLon, "Calculated value: " + decLonSpan.ToString)
                        End If
                    Else
                        'Now sort this out
                        If Val(cmdLatLonLock.Tag.ToString) = 0 Then
                            ' Google Earth output works the same way, except that the latitude
                            ' span box is set to 100000 while MMData.SpanLatitude takes the
                            ' computed span. The longitude span keeps the value read from its box.
                            ToolTip1.SetToolTip(txtCLat, "")
                            ToolTip1.SetToolTip(txtCLon, "")
                            ToolTip1.SetToolTip(txtSpanLatAlt, "")
                            ToolTip1.SetToolTip(txtSpanLon, "")
                            MMData.CentreLatitude = decCenterLat
                            txtCLat.Text = MMData.CentreLatitude.ToString
                            MMData.CentreLongitude = decCenterLon
                            txtCLon.Text = MMData.CentreLongitude.ToString
                            MMData.SpanLatitude = decLatSpan
                            txtSpanLatAlt.Text = 100000
                        Else
                            ToolTip1.SetToolTip(txtCLat, "Calculated value: " + decCenterLat.ToString)
                            ToolTip1.SetToolTip(txtCLon, "Calculated value: " + decCenterLon.ToString)
                            ToolTip1.SetToolTip(txtSpanLatAlt, "Calculated value: " + decLatSpan.ToString)
                            ToolTip1.SetToolTip(txtSpanLon, "Calculated value: " + decLonSpan.ToString)
                        End If
                    End If
                End If
                ' Rows from an earlier display are handed over as they are; otherwise the list is
                ' cleared and rebuilt from the grid.
                If m_bFromDisplay Then
                    MMapper.MMDataList = m_listDisplayData
                Else
                    'Instead Direct dump to Miss Mapper class
                    m_listDisplayData.Clear()
                    ' Each grid row becomes one line of cell text, with a comma before every cell
                    ' after the first column.
                    For Each r As DataGridViewRow In dgvInputRows.Rows
                        strRow = ""
                        For Each c As DataGridViewCell In r.Cells
                            If c.ColumnIndex > 0 Then strRow += ","
                            strRow += c.Value.ToString
                        Next
                        m_listDisplayData.Add(strRow)
                        ' An MMLastDataRow above 0 caps the rows. The count is checked after a row
                        ' is added, so with a cap of 3 the fourth row is added before the loop
                        ' exits.
                        If MMapper.MMLastDataRow > 0 Then
                            intRow += 1
                            If intRow > MMapper.MMLastDataRow Then
                                Exit For
                            End If
                        End If
                    Next
                    MMapper.MMDataList = m_listDisplayData
                End If
            End If
            ' Reached only on the main path; every early exit and the else branch leave the result
            ' False.
            BuildOutput = True

        Else
            If Not m_bFileRead Then
                strScrap = "The data from the file has not been read so the map cannot be made. Please read the file and set the column mappings."
            Else
                strScrap = "The data from the file has been read but the map cannot be made as the columns have not been mapped. Please set the column mappings and try again."
            End If
            MessageBox.Show(strScrap, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If


    End Function

    ''' <summary>
    ''' Widens the bounds passed by reference using the non-blank cells of one grid column.
    ''' MinHolder is lowered to any smaller value and MaxHolder raised to any larger one, so the
    ''' caller seeds them with the opposite ends of the range. With no rows, or only blank cells,
    ''' both come back unchanged.
    ''' </summary>
    Private Sub GetMaxAndMin(ByVal fieldNumber As Integer, ByRef MinHolder As Decimal, ByRef MaxHolder As Decimal)
        If (dgvInputRows.Rows.Count > 0) Then
            For Each r As DataGridViewRow In dgvInputRows.Rows
                'Skip empty strings (extras y grid added as blank lines)
                If r.Cells(fieldNumber).Value.ToString.Trim > "" Then
                    'Val appears to conert spaces to 0 but not filter out lon values > 180
                    If Val(r.Cells(fieldNumber).Value) < MinHolder Then
                        ' The lower bound is tested with Val, which reads leading numeric text and
                        ' gives 0 when there is none; the upper bound uses CDec, which needs fully
                        ' convertible text and throws otherwise.
                        MinHolder = r.Cells(fieldNumber).Value
                    End If
                    If CDec(r.Cells(fieldNumber).Value) > MaxHolder Then
                        MaxHolder = r.Cells(fieldNumber).Value
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Shows FShowMMData for review and returns its dialog result. The file format follows the same
    ''' option buttons as the mask's first field. For program input, the provider and the start and
    ''' end dates as short date strings are passed as well. If no format option is checked,
    ''' FileFormat is not assigned here.
    ''' </summary>
    Private Function DisplayMMData() As Windows.Forms.DialogResult
        Dim fmmd As New FShowMMData()
        fmmd.FromDisplay = m_bFromDisplay
        If optCSV.Checked Then
            fmmd.FileFormat = EnumSets.MMFileFormats.mmfCSV
        ElseIf optTab.Checked Then
            fmmd.FileFormat = EnumSets.MMFileFormats.mmfTAB
        ElseIf optFixed.Checked Then
            fmmd.FileFormat = EnumSets.MMFileFormats.mmfFIXED
        ElseIf optKMZIN.Checked Then
            fmmd.FileFormat = EnumSets.MMFileFormats.mmfKML
        ElseIf optProgram.Checked Then
            fmmd.FileFormat = EnumSets.MMFileFormats.mmfPROG
            ' The provider code is passed only when a provider is selected.
            If cboProviders.SelectedIndex > -1 Then fmmd.ProviderCode = cboProviders.SelectedItem.ToString
            fmmd.StartDate = dtpStart.Value.ToShortDateString
            fmmd.EndDate = dtpEnd.Value.ToShortDateString
        End If
        DisplayMMData = fmmd.ShowDialog()

    End Function

    ''' <summary>
    ''' The steps run in order: BuildOutput must return True, then the review dialog must end with
    ''' OK, and only then does MMapper.InvokeMapCreator start the map, which the message describes
    ''' as running on another thread.
    ''' </summary>
    Private Sub CreateFile(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCreateFile.Click
        Dim dr As System.Windows.Forms.DialogResult
        If Not BuildOutput() Then Exit Sub
        dr = DisplayMMData()
        If dr = Windows.Forms.DialogResult.OK Then
            MessageBox.Show("The QVS Map Maker will now create your file on a different thread. You can continue working while this is happening.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            MMapper.InvokeMapCreator()
        End If
    End Sub


#End Region

End Class
