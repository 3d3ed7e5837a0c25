' Loads a saved mapping scheme into the form's controls and saves the form's current state back as
' a named scheme, along with handlers for output style, help buttons, the icon dialog and the
' output folder. Picking a scheme in cboScheme runs ProcessMappingScheme, which clears MMapper,
' fetches the scheme from Config() into MMapper.MMData and copies each value into a control while
' m_bLoading is True and m_bMapSchemeLoaded is False. Saving first runs BuildOutput and the
' DisplayMMData confirmation. It then builds SQL for the MMFieldMaps rows from MMapper.MapCols and
' stores MMData through SetMapSchemeData only when those rows were written. The focus handlers
' keep m_strCurrentTextControl naming whichever of four text boxes has focus.
#Region "Imports statements"
Imports System.Text
Imports QVSConfiguration.EnumSets
Imports QVSConfiguration.CfgLists
Imports QVSDataClass

#End Region
Partial Public Class FGMapper
    Inherits System.Windows.Forms.Form

#Region "General command event handlers"
    ''' <summary>
    ''' Google Earth output enables the highlight panel and forces its defaults: highlighting on,
    ''' highlighted label visible, normal label hidden with a scale of 0. The other two styles only
    ''' disable the panel and leave its values as they were.
    ''' </summary>
    Private Sub MapOutputStyleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles optGEOutput.Click, _
        optIFrame.Click, _
        optWordpress.Click

        Dim whichOpt As RadioButton = DirectCast(sender, RadioButton)

        ' The sender is matched by control Name, so only the three radio buttons wired to this
        ' handler can reach it.
        Select Case whichOpt.Name
            Case optGEOutput.Name
                pnlHighlight.Enabled = True
                chkUseHighlighting.Checked = True
                chkTextVisibleHighlght.Checked = True
                chkTextVisibleNormal.Checked = False
                nudNormTxtScale.Value = 0
            Case Else
                pnlHighlight.Enabled = False
        End Select
    End Sub
#End Region
#Region "Mapping scheme combo changed"
    Private Sub MappingSchemeCloseup(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cboScheme.SelectionChangeCommitted

        ' SelectedIndex is -1 when nothing is chosen, and there is then no SelectedItem to read.
        ' m_bMapSchemeLoaded stays False until ProcessMappingScheme reaches its end.
        If cboScheme.SelectedIndex >= 0 Then
            m_bMapSchemeLoaded = False
            ProcessMappingScheme(cboScheme.SelectedItem.ToString)
        End If
    End Sub
    ''' <summary>
    ''' Copies every stored scheme value into its control, with m_bLoading raised for the whole
    ''' copy. Text values are shown with ToString, and combo names are looked up with
    ''' FindStringExact.
    ''' </summary>
    Private Sub ProcessMappingScheme(ByVal SchemeName As String)
        Dim iVar1 As Integer
        Dim ttScheme As TT = New TT
        Dim strVars As String()
        Dim iInd As Integer = 0

        ' The map module is cleared before MMData is replaced by the data fetched for SchemeName.
        MMapper.ClearMapModule()
        m_bLoading = True
        MMapper.MMData = Config().GetMapSchemeData(SchemeName)

        With MMapper.MMData
            optInFileIcons.Checked = .IconsFromFile


            txtWidthPixels.Text = .FrameWidth.ToString
            txtHeightPixels.Text = .FrameHeight.ToString
            Select Case .MapOutputStyle
                Case (MMOutStyle.mmoIFrame)
                    optIFrame.Checked = True
                Case (MMOutStyle.mmoWordpress)
                    optWordpress.Checked = True
                Case (MMOutStyle.mmoGEarth)
                    optGEOutput.Checked = True
            End Select
            lblOutputFolder.Text = .OutputFolder


            txtDocTitle.Text = .DocTitleText
            txtDocDescription.Text = .DocDescriptionText
            txtDocSnippetText.Text = .DocSnippetText
            chkDocOpen.Checked = .DocumentOpen
            chkDocVisible.Checked = .DocumentVisible

            ' A blank name leaves iInd at 0, so the first item is selected. A name that is not in
            ' the list makes FindStringExact return -1, which clears the selection.
            If .AttachedIconScheme.Trim > "" Then
                iInd = cboIconScheme.FindStringExact(.AttachedIconScheme)
            End If
            cboIconScheme.SelectedIndex = iInd


            txtWaypointText.Text = .WaymarkText
            chkTextVisibleNormal.Checked = .NormalLabelVisible
            nudNormTxtScale.Value = .NormalLabelScale
            chkUseHighlighting.Checked = .UseHighlighting
            chkTextVisibleHighlght.Checked = .HighlightLabelVisible
            nudHighltTxtScale.Value = .HighlightLabelScale
            txtBalloonFormat.Text = .BalloonStyleText
            txtDescText.Text = .WaymarkDescriptionText

            ' iInd is reset because it still holds the icon scheme's index.
            iInd = 0
            If .FolderCreationCode.Trim > "" Then
                iInd = cboFolderInstances.FindStringExact(.FolderCreationCode)
            End If
            cboFolderInstances.SelectedIndex = iInd

            chkFolderOpen.Checked = .FoldersOpen
            chkFolderVisible.Checked = .FoldersVisible
            txtFolderText.Text = .FolderSnippetText
            nudFolderSnippetLines.Value = .FolderSnippetLines

            ' FieldMappingScheme holds pipe-separated parts: a separator code, a provider key,
            ' then minimum and maximum magnification, so at least four parts are needed. For
            ' example, "-1|?|3|7" sets m_bFromDisplay, leaves the provider alone, and sets the
            ' magnifications to 3 and 7.
            strVars = .FieldMappingScheme.Split("|"c)
            Select Case Val(strVars(0))
                Case -1
                    m_bFromDisplay = True
                Case (DATA_SEPERATORS.CSV)
                    optCSV.Checked = True
                Case (DATA_SEPERATORS.TAB)
                    optTab.Checked = True
                Case (DATA_SEPERATORS.FIXED_COLUMNS)
                    optFixed.Checked = True
                Case (DATA_SEPERATORS.KMZIN)
                    optKMZIN.Checked = True
                Case (DATA_SEPERATORS.PROGRAM)
                    optProgram.Checked = True
            End Select
            ' "?" means no provider is stored. Otherwise the loop selects the item whose
            ' SecondEntry matches; if several match, the last one wins, and if none match, the
            ' selection is unchanged.
            If strVars(1) <> "?" Then
                For iVar1 = 0 To cboProviders.Items.Count - 1
                    ttScheme = DirectCast(cboProviders.Items(iVar1), TT)
                    If ttScheme.SecondEntry = strVars(1) Then
                        cboProviders.SelectedIndex = iVar1
                    End If
                Next
            End If
            ' Val gives 0 for text that is not numeric. A NumericUpDown throws if the value falls
            ' outside its Minimum and Maximum.
            nudMinMag.Value = Val(strVars(2))
            nudMaxMag.Value = Val(strVars(3))

            txtCLat.Text = .CentreLatitude.ToString
            txtCLon.Text = .CentreLongitude.ToString
            txtSpanLatAlt.Text = .SpanLatitude.ToString
            txtSpanLon.Text = .SpanLongitude.ToString
            txtRange.Text = .Range.ToString
            txtTilt.Text = .Tilt.ToString
            iInd = 0
            If .AltitudeMode.Trim > "" Then
                iInd = cboAltMode.FindStringExact(.AltitudeMode)
            End If
            cboAltMode.SelectedIndex = iInd
            iInd = 0
            If .GMapsMode.Trim > "" Then
                iInd = cboMapStyle.FindStringExact(.GMapsMode)
            End If
            cboMapStyle.SelectedIndex = iInd
            optGLNames.Checked = .UseGabbitasLoringNames

            ' Codes 1 to 3 select the three parse options; any other value, 0 included, selects
            ' optDoNothing.
            Select Case .LocationParseMode
                Case 1
                    optFillMissing.Checked = True
                Case 2
                    optOverwrite.Checked = True
                Case 3
                    optCreateNFill.Checked = True
                Case Else
                    optDoNothing.Checked = True
            End Select
        End With
        ' Both flags are restored only when the copy finishes; an exception part way through
        ' leaves m_bLoading True.
        m_bMapSchemeLoaded = True
        m_bLoading = False
    End Sub
#End Region
#Region "Text box focus and help routines"
    ''' <summary>
    ''' The focused box's Name is recorded, and LostFocus clears it again, so the field is empty
    ''' whenever none of the four boxes has focus.
    ''' </summary>
    Private Sub TextBoxGotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles txtDescText.GotFocus, txtFolderText.GotFocus, txtWaypointText.GotFocus, txtBalloonFormat.GotFocus

        Dim theBox As TextBox = TryCast(sender, TextBox)

        m_strCurrentTextControl = theBox.Name
    End Sub
    Private Sub TextBoxLostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles txtDescText.LostFocus, txtFolderText.LostFocus, txtWaypointText.LostFocus, txtBalloonFormat.LostFocus

        m_strCurrentTextControl = ""
    End Sub

    Private Sub HelpCommandClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cmdMapStuffHelp.Click, _
        cmdFmtHelp.Click, _
        cmdFolderTitleHelp.Click, cmdDocTitleHelp.Click, _
        cmdHelp.Click

        Dim strHlpURL As String = ""

        Dim whichButton As Button = TryCast(sender, Button)

        ' Only cmdHelp and cmdMapStuffHelp set a URL; the other listed buttons leave strHlpURL
        ' empty before the launch call.
        Select Case whichButton.Name

            Case cmdDocTitleHelp.Name
            Case cmdFmtHelp.Name
            Case cmdFolderTitleHelp.Name
            Case cmdHelp.Name
                strHlpURL = "http://mapper-help.example/the-google-maps-and-google-earth-file-maker/"
            Case cmdMapStuffHelp.Name
                strHlpURL = "http://mapper-help.example/the-google-maps-and-google-earth-file-maker/#mappingstuff"
            Case cmdPlacesHelp.Name
            Case cmdSchemePlaceMkHelp.Name
        End Select

        ' A launch failure is reported in a message box instead of propagating out of the click
        ' handler.
        Try
            LaunchUrlOrDocument(strHlpURL)
        Catch exc As Exception
            MessageBox.Show("Oops - error: " & exc.Message, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region
#Region "Application pass thru"
    ''' <summary>
    ''' The form is shown modally and disposed explicitly, since a form shown with ShowDialog is not
    ''' disposed when it closes.
    ''' </summary>
    Private Sub SetUpIcons(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetIcons.Click

        Dim frmIcons As FMMIcons = New FMMIcons
        frmIcons.ShowDialog()
        frmIcons.Dispose()

    End Sub
#End Region
#Region "Saving data"
    ''' <summary>
    ''' Saves in this order: build the output, pick the name, confirm via DisplayMMData, write the
    ''' column mappings, then write the scheme data. Any step that fails or is declined stops the
    ''' save before the next step.
    ''' </summary>
    Private Sub SaveAsScheme(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveAsScheme.Click
        Dim allOK As Boolean
        Dim sBuilder As StringBuilder = New StringBuilder("")
        Dim schemeName As String = ""

        allOK = False
        ' If BuildOutput returns False, the save stops here without a message from this routine.
        If Not BuildOutput() Then Exit Sub
        ' Index 0 stands for a new scheme, so a name is prompted for and upper-cased with ToUpper.
        ' Any other index overwrites the selected scheme under its existing name.
        If cboScheme.SelectedIndex = 0 Then

            schemeName = InputBox("Please enter a name for the scheme, which will be saved in upper" _
                                  & " case with no spaces.", "Save Mapping Scheme")
            ' InputBox returns "" both on Cancel and on an empty entry, and either one abandons
            ' the save.
            If schemeName > "" Then
                schemeName = schemeName.ToUpper
                sBuilder.Append("You are about to create a new scheme called " & schemeName)
            Else
                Exit Sub
            End If
        Else

            schemeName = cboScheme.SelectedItem.ToString
            sBuilder.Append("You are about to overwrite the scheme " & schemeName)
        End If
        sBuilder.Append(" with the data shown in the next screen. Please study this and" _
                        & " ensure it is what you intended.")
        sBuilder.Append(ControlChars.CrLf & ControlChars.CrLf)
        sBuilder.Append("Click on the Continue button to commit that data.")
        MessageBox.Show(sBuilder.ToString, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' Any result other than OK abandons the save before anything is written.
        If DisplayMMData() <> Windows.Forms.DialogResult.OK Then Exit Sub

        ' The name is stored into MMData only after confirmation, so the saved record carries the
        ' chosen name.
        MMapper.MMData.SchemeName = schemeName
        Dim thisColumn As MapColumn
        Dim colMapsEnum As IEnumerator = MMapper.MapCols.GetEnumerator
        Dim colMaps As StringBuilder = New StringBuilder("")
        Dim sSQLList As List(Of String) = New List(Of String)

        'This is much like writing the data out to a file and reading it back in.
        'Firstly remove all rows for the scheme name in column mapping 
        If Config().ColumnMappingExists(schemeName) Then
            ' Existing rows are deleted first so that re-saving does not duplicate them. Single
            ' quotes are doubled for the SQL literal, so O'NEIL becomes 'O''NEIL'.
            sSQLList.Add("DELETE FROM MMFieldMaps WHERE mapSchemeName = '" & Replace(schemeName, "'", "''") & "'")
        End If

        'Then pull the columns into the SQL list
        colMapsEnum.Reset()
        ' Each MapColumn gives one INSERT with skipImport and caseMode both 0. For example, column
        ' 3 named Lat with code X gives VALUES ('NAME',3,'Lat','X',0,0).
        While colMapsEnum.MoveNext
            thisColumn = DirectCast(colMapsEnum.Current, MapColumn)
            ' Setting Length to 0 empties the builder so it can be reused for each statement.
            colMaps.Length = 0
            colMaps.Append("INSERT INTO MMFieldMaps (mapSchemeName, fileColumn, fileColumnName, mappingVariable," _
                           & " skipImport, caseMode) VALUES ('" & Replace(schemeName, "'", "''") & "',")

            colMaps.Append(thisColumn.ColumnNumber & ",'" & Replace(thisColumn.ColumnName, "'", "''") & "','" _
                           & Replace(thisColumn.MappedCode, "'", "''") & "',0,0)")
            sSQLList.Add(colMaps.ToString)
        End While
        thisColumn = Nothing


        'Then insert the new values
        allOK = Config.SetColumnMappingData(sSQLList)

        ' The scheme data is written only when the column-mapping statements reported success, and
        ' each failure gets its own message.
        If allOK Then
            allOK = Config().SetMapSchemeData(MMapper.MMData)
            If Not allOK Then
                MessageBox.Show("Changes were not made due to an error. Please try again. If this error persists please" _
                                & " contact IxneNex.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Success! All changes were applied.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            MessageBox.Show("Changes were not made due to a failure to store the column mappings. Please try again. If this error persists please" _
                                & " contact IxneNex.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Cancelling the dialog blanks the folder, as its description says. An existing folder is
    ''' preselected so that OK keeps or changes it.
    ''' </summary>
    Private Sub GetOutputFolder(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cmdGetOutFolder.Click
        Dim fileDlg As FolderBrowserDialog = New FolderBrowserDialog

        With fileDlg
            .Description = "Select the folder where the output file is to be placed. " _
                            & "Cancelling will blank the value."
            If lblOutputFolder.Text.Trim > "" Then .SelectedPath = lblOutputFolder.Text.Trim
            .ShowNewFolderButton = True

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                lblOutputFolder.Text = .SelectedPath
            Else
                lblOutputFolder.Text = ""
            End If
        End With

    End Sub
End Class
