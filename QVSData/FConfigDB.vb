' A Windows Forms editor for numbered configuration parameters. LoadNodes builds a tree in which
' each leaf node carries a parameter ID in its Tag, while group and separator nodes carry "*".
' Selecting a node makes NodeClick fetch that parameter's record through classConfig and pick an
' editor by ID: a slider, a combo list, a file or folder dialog, or a colour button. The shown
' editors all put their result into txtParamValue, and SaveChanges writes it back through
' SetParameterForID, rescaling or trimming it for a few IDs. ActiveNode, set on each selection, is
' the shared state that the save, combo, slider, dialog and colour handlers read, so they expect a
' node to have been selected first.
#Region "Option Stictures"
Option Explicit On
Option Strict On
#End Region
#Region "Imports"
Imports QVSConfiguration
Imports QVSConfiguration.CfgLists
Imports QVSConfiguration.ClassEnums
Imports QVSConfiguration.EnumSets
Imports QVSCommonRoutines
Imports QVSEventsHandler
Imports System.Data.SqlServerCe
#End Region
Public Class FConfigDB
    ''' <summary>
    ''' One configuration accessor serves the whole form. Every read (GetParameterRecordForID,
    ''' GetParameterForID) and every write (SetParameterForID) goes through it, and its
    ''' ConfigErrors(0) holds the message shown after a failed write.
    ''' </summary>
    Private classConfig As QVSConfig = New QVSConfig
    ''' <summary>
    ''' Set at the start of NodeClick. SaveChanges, ComboClose, GetFolderName, cmdGetColour_Click
    ''' and the reset path of LoadDisplayValues all read its Tag to learn which parameter they act
    ''' on, so they rely on a node having been selected before they run.
    ''' </summary>
    Private ActiveNode As TreeNode
    ''' <summary>
    ''' Full path of the configuration database file, filled in LoadForm. BackupDatabase uses it as
    ''' the copy source and DatabaseConnection uses it as the data source.
    ''' </summary>
    Private m_strServer As String = ""
#Region "Load and Unload"
    ''' <summary>
    ''' Load order matters. The file path is set first so that a later backup has a source, the
    ''' colour swatches are painted, and only then is the tree built. LoadDisplayValues(False) can
    ''' run before any node exists because only its ForceDefaults branch reads ActiveNode.
    ''' </summary>
    Private Sub LoadForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The database file is expected to sit directly in the application data folder under a
        ' fixed name.
        m_strServer = MGeneral.Config.ApplicationDataFolder & "\ConfigDB.sdf"
        MGeneral.CreateColourValue(Me.BackColor, Me.ForeColor)

        ' False means read the stored magnitude colours, writing a default back only for a value
        ' that is not in "R,G,B" form.
        LoadDisplayValues(False)
        ' Builds every group and parameter node. No node is selected yet, so no editor is shown
        ' until the user clicks one.
        LoadNodes()

    End Sub
#End Region
#Region "Node Clicked"
    ''' <summary>
    ''' Called by the tree after each selection change, including keyboard moves, and hands straight
    ''' over to NodeClick.
    ''' </summary>
    Private Sub NodeWasSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        NodeClick(sender, e)
    End Sub
    ''' <summary>
    ''' Remembers the node, resets the editor layout and turns the node's Tag into a parameter ID.
    ''' It then loads that parameter's database row into the text, limit and description fields and
    ''' picks an editor from the ID. A node with no numeric Tag only clears the fields. The editors
    ''' here only preload a value; the user's later change reaches txtParamValue through ComboClose,
    ''' the slider handler or the dialog handlers.
    ''' </summary>
    Private Sub NodeClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
        Dim CheckDT As DataRow
        Dim tmpInt As Integer = 0
        Dim paramID As Integer = 0
        Dim strBrowser As String
        Dim tmpV As Integer
        Dim strDTFormat As String
        Dim CurrentType As String
        Dim cboString As String
        Dim iCount As Integer

        CurrentType = ""
        tmpV = 0
        strBrowser = ""
        iCount = 0

        ' Stored before anything else so that every later handler works on this node.
        ActiveNode = e.Node

        ' Starts from the plain text editor, with the slider, colour and style panels disabled and
        ' the message cleared, so each case below only has to turn on what it needs.
        ResetPanels()

        ' Val reads the leading digits of the Tag and returns 0 when there are none. Tag "905"
        ' gives 905, while the "*" on group and separator nodes gives 0, which sends those nodes
        ' to the Else branch.
        paramID = CInt(Val(ActiveNode.Tag.ToString()))
        If paramID > 0 Then
            ' Nothing means no stored row for this ID. The fields then stay as ResetPanels left
            ' them and the save panel stays hidden.
            CheckDT = classConfig.GetParameterRecordForID(paramID)
            ' Kept hidden until a row has loaded, so a half-filled screen cannot be saved. It is
            ' shown again further down, and cases 15 and 800 hide it once more.
            pnlSave.Visible = False
            If Not CheckDT Is Nothing Then
                lblParamID.Text = CheckDT("ParameterID").ToString()
                ' Each type-combo item must begin with a two-digit type code. An item starting
                ' "03" parses to 3 and matches a ParameterDataType of 3. The first match wins.
                For Each cboString In cboParamType.Items
                    If CType(cboString.Substring(0, 2), Short) = CType(CheckDT("ParameterDataType"), Short) Then
                        CurrentType = cboString
                        Exit For
                    End If
                Next
                ' The type combo is only changed when a match was found. Otherwise it keeps
                ' whatever selection it had from the previous node.
                If CurrentType.Trim() > "" Then cboParamType.SelectedIndex = Me.cboParamType.FindStringExact(CurrentType)
                txtParamName.Text = CheckDT("ParameterName").ToString()
                txtParamValue.Text = CheckDT("ParameterValue").ToString()
                ' Parameters 300 and 310 store their limits in thousandths of the unit shown. A
                ' stored LowerLimit of 2500 displays as "2.5", because "/" produces a Double.
                If paramID = 300 Or paramID = 310 Then
                    lblLowerLimit.Text = (CInt(Val(CheckDT("LowerLimit").ToString())) / 1000) & ""
                Else

                    lblLowerLimit.Text = CheckDT("LowerLimit").ToString()

                End If
                If paramID = 300 Or paramID = 310 Then
                    lblUpperLimit.Text = (CInt(Val(CheckDT("UpperLimit").ToString())) / 1000) & ""
                Else

                    lblUpperLimit.Text = CheckDT("UpperLimit").ToString()

                End If
                ' UsesLimits is converted directly from the field's value, so the column must hold
                ' something CBool accepts.
                chkUsesLimits.Checked = CBool(CheckDT("UsesLimits"))
                txtDescription.Text = CheckDT("Description").ToString()

                pnlSave.Visible = True

                ' Picks an editor by parameter ID. Any ID not listed keeps the plain text box set
                ' up by ResetPanels, and the user edits txtParamValue directly.
                Select Case paramID
                    Case 10, 20, 60     ' Sliders
                        pnlSlider.Enabled = True
                        pnlFileDialog.Visible = False
                        ' The slider range comes from the stored limits, so a stored value outside
                        ' LowerLimit..UpperLimit makes the TrackBar throw when Value is assigned.
                        ' Setting Value also raises ValueChanged, which copies the number into
                        ' txtParamValue.
                        tbarSlider.SetRange(CInt(Val(CheckDT("LowerLimit").ToString())), CInt(Val(CheckDT("UpperLimit").ToString())))
                        tbarSlider.Value = CInt(Val(CheckDT("ParameterValue").ToString()))
                        lblMsg.Text = "Use the slider below to set the amplitude. Click 'Save Change' to store it."
                        ' Step and tick sizes are tuned per parameter. The sample-rate slider
                        ' moves 100 per arrow key and 1000 per page, while the amplitude slider
                        ' moves by 1 and 5.
                        If paramID = 10 Then
                            lblSliderCaption.Text = "Default Amplitude"
                            tbarSlider.SmallChange = 1 : tbarSlider.LargeChange = 5 : tbarSlider.TickFrequency = 1
                        ElseIf paramID = 20 Then
                            lblSliderCaption.Text = "Default Sample Rate"
                            tbarSlider.SmallChange = 100 : tbarSlider.LargeChange = 1000 : tbarSlider.TickFrequency = 1000
                        ElseIf paramID = 60 Then
                            lblSliderCaption.Text = "Low Rate Threshold"
                            tbarSlider.SmallChange = 10 : tbarSlider.TickFrequency = 100 : tbarSlider.LargeChange = 100
                        End If

                        ' *********** Options
                    Case 25, 35, 400, 499, 530, 540, 550, 600, 620, 650, 660, 670, 680, 695, 700, 842, 1000, 2000, 2101, 2320, 2325, 2999, 11210, 11211, 11900, 11910, 11920, 11930, 11940, 11990 To 11992, 11997, 11999, 15000
                        ' *********** True False

                        cboParameterValue.Items.Clear()
                        ' Index 0 means false and index 1 means true. ComboClose writes the chosen
                        ' index back as "0" or "1".
                        cboParameterValue.Items.AddRange(New String() {"No | False | Off | 0", "Yes | True | On | 1"})
                        ' CBool on the stored text accepts both "True"/"False" and numeric
                        ' strings, so either "1" or "True" preselects the Yes entry.
                        If CBool(CheckDT("ParameterValue").ToString()) Then
                            cboParameterValue.SelectedIndex = 1
                        Else
                            cboParameterValue.SelectedIndex = 0
                        End If
                        Call ShowComboPanel()

                        ' This one is shown as a yes/no list but cannot be changed. It has to come
                        ' after ShowComboPanel, because that routine re-enables the combo panel.
                        If paramID = 2325 Then
                            pnlCboBox.Enabled = False
                        End If

                    ' For folder parameters the value stays editable as text, and the Get Folder
                    ' button opens the folder browser in GetFolderName.
                    Case 110 To 135, 180 To 185, 195                    ' Folder Names
                        cmdGetFolder.Text = "&Get Folder"
                        pnlFileDialog.Visible = True

                    ' This ID keeps its values on screen but hides the save panel, so it cannot be
                    ' stored from this form.
                    Case 15
                        lblMsg.Text = "This parameter is not in use yet. Setting this will have no effect."
                        pnlSave.Visible = False
                        pnlFileDialog.Visible = False

                    Case 300, 310       ' Target Height ints
                        pnlSlider.Enabled = True
                        pnlFileDialog.Visible = False
                        ' The slider works in whole thousands. Integer division turns a stored
                        ' 12345 into 12, and SaveChanges later stores 12 * 1000 = 12000, so the
                        ' remainder below 1000 is lost on save. CInt here needs a purely numeric
                        ' field, unlike the Val calls above.
                        tmpV = CInt(CheckDT("ParameterValue").ToString()) \ 1000
                        tbarSlider.SetRange(CInt(CheckDT("LowerLimit").ToString()) \ 1000, _
                                            CInt(CheckDT("UpperLimit").ToString()) \ 1000)
                        ' Raises ValueChanged, so txtParamValue shows the scaled figure (12 in the
                        ' example), not the stored one. SaveChanges reads the slider itself for
                        ' these two IDs.
                        tbarSlider.Value = tmpV
                        lblMsg.Text = "Use the slider below to set the amplitude. Click 'Save Change' to store it."
                        If paramID = 300 Then
                            lblSliderCaption.Text = "Target Height (Above View)"
                            tbarSlider.SmallChange = 1
                            tbarSlider.LargeChange = 100
                            tbarSlider.TickFrequency = 100
                        ElseIf paramID = 310 Then
                            lblSliderCaption.Text = "Target Height (Tilted View)"
                            tbarSlider.SmallChange = 1 : tbarSlider.LargeChange = 5 : tbarSlider.TickFrequency = 1
                        End If

                        ' ********** Location styles
                    Case 635 To 640
                        cboParameterValue.Items.Clear()
                        ' Each TI pairs a caption with a style code, and the code equals the
                        ' item's position. SelectedIndex = stored value is only right while the
                        ' items stay in code order 0 to 11.
                        cboParameterValue.Items.Add(New TI("As is e.g. '10 km S of Mt Erebus'", 0))
                        cboParameterValue.Items.Add(New TI("Append SR e.g. '10 km S of Mt Erebus (50)'", 1))
                        cboParameterValue.Items.Add(New TI("FE sub area only e.g. 'Vanuatu Islands'", 2))
                        cboParameterValue.Items.Add(New TI("FE No - FE sub name e.g. '184 - Santa Cruz Islands'", 3))
                        cboParameterValue.Items.Add(New TI("GL sub area only e.g. 'West Chatham Rise'", 4))
                        cboParameterValue.Items.Add(New TI("GL No - GL sub name e.g. '68901 - West Chatham Rise'", 5))
                        cboParameterValue.Items.Add(New TI("Append FE Geo to As Is e.g. '15Km WNW Of Rincon (90)'", 6))
                        cboParameterValue.Items.Add(New TI("Append GL Geo to As Is e.g. '15Km WNW Of Rincon (9001)'", 7))
                        cboParameterValue.Items.Add(New TI("Replace FE Geo + Code e.g. 'Puerto Rico (90)'", 8))
                        cboParameterValue.Items.Add(New TI("Replace GL Geo to As Is e.g. 'Puerto Rico (9001)'", 9))
                        cboParameterValue.Items.Add(New TI("Full FE e.g Nr Some Town (14/184-Santa Cruz Islands)", 10))
                        cboParameterValue.Items.Add(New TI("Full GL e.g Nr Some Town (43/68901-Santa Cruz Islands)", 11))
                        ' The stored style code is used directly as the list position, so a value
                        ' outside 0..11 makes SelectedIndex throw.
                        cboParameterValue.SelectedIndex = CInt(CheckDT("ParameterValue"))
                        Call ShowComboPanel()

                    Case 800        ' ********** Grid Layout Settings
                        ' Shown for reference only. The save panel is hidden, so this value cannot
                        ' be written from here.
                        lblMsg.Text = "This setting cannot be edited here. Set this is the display screen."
                        pnlFileDialog.Visible = False
                        pnlSave.Visible = False

                    Case 810, 820, 830      ' ********** Coords, Depth, Magnitude Format
                        cboParameterValue.Items.Clear()
                        ' These are the numeric format strings themselves, and ComboClose stores
                        ' the chosen text unchanged.
                        cboParameterValue.Items.AddRange(New String() {"0", "0.0", "0.00", "0.000", "0.0000"})
                        ' FindStringExact returns -1 when the stored format is not one of the
                        ' five, which leaves nothing selected.
                        cboParameterValue.SelectedIndex = cboParameterValue.FindStringExact(CheckDT("ParameterValue").ToString())
                        Call ShowComboPanel()

                    Case 840, 841       ' ********* Date time format
                        cboParameterValue.Items.Clear()
                        cboParameterValue.Items.AddRange(New String() {"06 Jan 2015 13:23", _
                                                                       "06-01-2015 13:23", _
                                                                       "06 Jan 2015 13:23:33", _
                                                                       "06-01-2015 13:23:33", _
                                                                       "06 Jan 2015 13:23:33.431", _
                                                                       "06-01-2015 13:23:33.431", _
                                                                       "2015 Jan 06 13:23", _
                                                                       "2015-01-06 13:23", _
                                                                       "2015 Jan 16 13:23:33", _
                                                                       "2015-01-06 13:23:33", _
                                                                       "2015 Jan 06 13:23:33.431", _
                                                                       "2015-01-06 13:23:33.431"})
                        ' Maps the stored .NET date format string to its list position. The list
                        ' holds sample outputs in the same order as the format strings, and
                        ' ComboClose maps them back. A format not listed falls back to position 2,
                        ' "dd MMM yyyy HH:mm:ss".
                        strDTFormat = CheckDT("ParameterValue").ToString()
                        If strDTFormat = "dd MMM yyyy HH:mm" Then : cboParameterValue.SelectedIndex = 0
                        ElseIf strDTFormat = "dd-MM-yyyy HH:mm" Then : cboParameterValue.SelectedIndex = 1
                        ElseIf strDTFormat = "dd MMM yyyy HH:mm:ss" Then : cboParameterValue.SelectedIndex = 2
                        ElseIf strDTFormat = "dd-MM-yyyy HH:mm:ss" Then : cboParameterValue.SelectedIndex = 3
                        ElseIf strDTFormat = "dd MMM yyyy HH:mm:ss.fff" Then : cboParameterValue.SelectedIndex = 4
                        ElseIf strDTFormat = "dd-MM-yyyy HH:mm:ss.fff" Then : cboParameterValue.SelectedIndex = 5
                        ElseIf strDTFormat = "yyyy MMM dd HH:mm" Then : cboParameterValue.SelectedIndex = 6
                        ElseIf strDTFormat = "yyyy-MM-dd HH:mm" Then : cboParameterValue.SelectedIndex = 7
                        ElseIf strDTFormat = "yyyy MMM dd HH:mm:ss" Then : cboParameterValue.SelectedIndex = 8
                        ElseIf strDTFormat = "yyyy-MM-dd HH:mm:ss" Then : cboParameterValue.SelectedIndex = 9
                        ElseIf strDTFormat = "yyyy MMM dd HH:mm:ss.fff" Then : cboParameterValue.SelectedIndex = 10
                        ElseIf strDTFormat = "yyyy-MM-dd HH:mm:ss.fff" Then : cboParameterValue.SelectedIndex = 11
                        Else : cboParameterValue.SelectedIndex = 2
                        End If
                        Call ShowComboPanel()

                    Case 850       ' *********** General Colours
                        cboParameterValue.Items.Add(New TT("Default", "{default}"))
                        cboParameterValue.SelectedIndex = CInt(Val(CheckDT("ParameterValue").ToString()))
                        Call ShowComboPanel()

                    ' Magnitude colour parameters are edited only through the colour dialog button
                    ' or the reset button, so the text box is locked to keep the "R,G,B" form
                    ' intact.
                    Case 904 To 909 ' ************* Magnitude Colours
                        pnlFileDialog.Visible = False
                        pnlColours.Enabled = True
                        txtParamValue.Enabled = False
                        lblMsg.Text = "Use the button below to show the colour dialog. Click 'Save Change' to store it."

                    ' The style is chosen with the radio buttons in pnlGEStyles, and the text box
                    ' is locked so it cannot be typed over.
                    Case 920        ' ************** GE Quake button style
                        pnlGEStyles.Enabled = True
                        pnlFileDialog.Visible = False
                        txtParamValue.Enabled = False
                        lblMsg.Text = "Use the radion buttons to set the style. Click 'Save Change' to store it."

                    Case 1010       ' *************** Image location item
                        ' Same button as the folder case, relabelled. GetFolderName opens an
                        ' image-file dialog for this ID instead of the folder browser.
                        cmdGetFolder.Text = "&Get File"
                        pnlFileDialog.Visible = True

                    Case 1020       ' **************** Image fill style
                        cboParameterValue.Items.Clear()
                        ' ItemData holds the stored fill code (None=0 up to Zoomed=4), which
                        ' equals the list position, so the stored value can be used as the index.
                        cboParameterValue.Items.Add(New TTTI("None", "", 0))
                        cboParameterValue.Items.Add(New TTTI("Tiled", "", 1))
                        cboParameterValue.Items.Add(New TTTI("Centred", "", 2))
                        cboParameterValue.Items.Add(New TTTI("Stretched", "", 3))
                        cboParameterValue.Items.Add(New TTTI("Zoomed", "", 4))
                        cboParameterValue.SelectedIndex = CInt(Val(CheckDT("ParameterValue").ToString()))
                        Call ShowComboPanel()

                    ' Each browser slot holds an executable chosen through GetFolderName's file
                    ' dialog.
                    Case 3000 To 3009             ' ************ Browser locations
                        cmdGetFolder.Text = "&Get File"
                        pnlFileDialog.Visible = True

                    ' Offers only the browser slots that have a value. It reads parameters 3000 to
                    ' 3009 and lists each non-blank one with its slot ID as ItemData. If slots
                    ' 3000 and 3002 hold names and 3001 is blank, two items appear, carrying 3000
                    ' and 3002.
                    Case 3010       ' ************ Browser Session selection
                        cboParameterValue.Items.Clear()
                        iCount = 3000
                        Do
                            ' The integer is cast to the PValues enumeration to address the slot,
                            ' and the returned object is converted to text.
                            strBrowser = CStr(classConfig.GetParameterForID(CType(iCount, PValues)))
                            If strBrowser.Trim() > "" Then cboParameterValue.Items.Add(New TTTI(strBrowser, "", iCount))
                            iCount += 1
                        Loop While iCount <= 3009
                        If cboParameterValue.Items.Count > 0 Then
                            ' Defaults to the first browser, then moves to the entry whose name
                            ' equals the stored session value, if there is one.
                            cboParameterValue.SelectedIndex = 0
                            For tmpInt = 0 To cboParameterValue.Items.Count - 1
                                If CStr(CType(cboParameterValue.Items(tmpInt), TTTI).FirstEntry) = CheckDT("ParameterValue").ToString() Then
                                    cboParameterValue.SelectedIndex = tmpInt
                                    Exit For
                                End If
                            Next
                            Call ShowComboPanel()
                        Else
                            ' With no browsers configured the list stays empty and the plain text
                            ' editor remains on screen.
                            MessageBox.Show("You have not made any browser selections yet. Select 1 or more browsers and try again.", _
                            MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If

                End Select
            End If
        Else
            ' A group or separator node has no parameter behind it, so every field is blanked and
            ' both the save and dialog panels are hidden.
            lblParamID.Text = ""
            txtParamName.Text = ""
            txtParamValue.Text = ""
            lblLowerLimit.Text = ""
            lblUpperLimit.Text = ""
            chkUsesLimits.Checked = False
            txtDescription.Text = "Node - Not a parameter value"
            pnlSave.Visible = False
            pnlFileDialog.Visible = False
        End If

    End Sub
#End Region
    ''' <summary>
    ''' Puts the editor back to its neutral state before each node is shown. It selects the text
    ''' layout, disables the specialised panels and unlocks the text box that cases 904–909 and 920
    ''' lock.
    ''' </summary>
    Private Sub ResetPanels()
        ShowTextPanel()

        pnlColours.Enabled = False
        pnlGEStyles.Enabled = False
        pnlSlider.Enabled = False
        txtParamValue.Enabled = True

        lblMsg.Text = ""
    End Sub
    ''' <summary>
    ''' The text and combo panels share one position. The one not in use is parked at x = -14000,
    ''' off the form, and the other sits at x = 150. The limits panel is hidden because list values
    ''' do not use limits.
    ''' </summary>
    Private Sub ShowComboPanel()
        pnlFileDialog.Visible = False
        pnlTxtBox.Visible = False
        pnlTxtBox.Left = -14000
        pnlCboBox.Left = 150
        pnlCboBox.Visible = True
        pnlCboBox.Enabled = True
        pnlLimits.Visible = False
    End Sub
    ''' <summary>
    ''' The reverse of ShowComboPanel. The combo panel's Enabled flag is not touched here, so the
    ''' lock set for parameter 2325 stays in place until ShowComboPanel runs again.
    ''' </summary>
    Private Sub ShowTextPanel()
        pnlLimits.Visible = True
        pnlFileDialog.Visible = False
        pnlCboBox.Visible = False
        pnlCboBox.Left = -14000
        pnlTxtBox.Left = 150
        pnlTxtBox.Visible = True
    End Sub
    ''' <summary>
    ''' Writes the current node's value through SetParameterForID. IDs 300 and 310 save slider ×
    ''' 1000, IDs 635 to 640 save only the code before the first "-", and every other ID saves the
    ''' text box as it stands. On failure the first configuration error is shown and logged with the
    ''' parameter ID.
    ''' </summary>
    Private Sub SaveChanges(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChange.Click
        Dim tmpArr() As String
        Dim paramID As Integer = 0
        Dim tintID As Integer
        Dim strBrowser As String = ""

        tintID = 0

        paramID = CInt(Val(ActiveNode.Tag.ToString()))
        Select Case paramID
            Case 300
                ' Uses the slider rather than the text box. A slider at 12 stores "12000", the
                ' thousandths form that NodeClick divides back down.
                If classConfig.SetParameterForID(PValues.geTargetHeight, CStr(tbarSlider.Value * 1000)) = False Then
                    MessageBox.Show(classConfig.ConfigErrors(0).Message(), MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    ' The log entry records the message, an operational-error type, the parameter
                    ' ID and a fixed code string.
                    MGeneral.QVSEventsLog.WriteLogEntry(classConfig.ConfigErrors(0).Message(), QVSLogEntryType.qetOperationalError, paramID, "E3D664CDFF43DD429B47")
                End If
            Case 310
                If classConfig.SetParameterForID(PValues.geTargetHeightTilted, CStr(tbarSlider.Value * 1000)) = False Then
                    MessageBox.Show(classConfig.ConfigErrors(0).Message(), MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    MGeneral.QVSEventsLog.WriteLogEntry(classConfig.ConfigErrors(0).Message(), QVSLogEntryType.qetOperationalError, paramID, "E3D664CDFF43DD429B47")
                End If
            Case 635 To 640
                ' ComboClose writes text such as "3 - FE No - FE sub name ...". Splitting on '-'
                ' keeps "3 ", which trims to "3", the style code. A bare typed "3" gives the same
                ' result.
                tmpArr = txtParamValue.Text.Split("-"c)
                If classConfig.SetParameterForID(CType(paramID, PValues), tmpArr(0).Trim()) = False Then
                    MessageBox.Show(classConfig.ConfigErrors(0).Message(), MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    MGeneral.QVSEventsLog.WriteLogEntry(classConfig.ConfigErrors(0).Message(), QVSLogEntryType.qetOperationalError, paramID, "E3D664CDFF43DD429B47")
                End If

            Case Else
                ' Casting to PValues accepts any integer, so every node ID reaches
                ' SetParameterForID whether or not the enumeration names it.
                If classConfig.SetParameterForID(CType(paramID, PValues), txtParamValue.Text) = False Then
                    MessageBox.Show(classConfig.ConfigErrors(0).Message(), MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    MGeneral.QVSEventsLog.WriteLogEntry(classConfig.ConfigErrors(0).Message(), QVSLogEntryType.qetOperationalError, paramID, "E3D664CDFF43DD429B47")
                End If
        End Select
    End Sub
    ''' <summary>
    ''' SelectionChangeCommitted fires only when the user picks an item, not when NodeClick sets
    ''' SelectedIndex in code. Loading a node therefore never overwrites txtParamValue; only a real
    ''' user choice does, turning the chosen item into the text form that SaveChanges stores.
    ''' </summary>
    Private Sub ComboClose(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboParameterValue.SelectionChangeCommitted
        Dim strDateFormat As String = ""
        Dim paramID As Integer
        Dim tmpCfg As QVSConfiguration.CfgLists.TI
        Dim tmpTTT As TTTI
        Dim tmpSTTT As TTTI

        paramID = 0
        tmpCfg = New QVSConfiguration.CfgLists.TI


        paramID = CInt(Val(ActiveNode.Tag.ToString()))
        Select Case paramID
            ' The yes/no lists store the position itself, so "0" or "1".
            Case 25, 35, 400, 499, 530, 540, 550, 600, 620, 650, 660, 670, 680, 695, 700, 842, 1000, 2000, 2101, 2320, 2325, 2999, 11210, 11211, 11900, 11910, 11920, 11930, 11940, 11990 To 11992, 11997, 11999, 15000
                ' *********** True False
                txtParamValue.Text = CStr(cboParameterValue.SelectedIndex)
            Case 635, 636, 637, 638, 639, 640
                ' Produces "code - caption", for example "3 - FE No - FE sub name ...".
                ' SaveChanges relies on that leading code and the dash.
                tmpCfg = CType(cboParameterValue.SelectedItem, QVSConfiguration.CfgLists.TI)
                txtParamValue.Text = tmpCfg.ItemData.ToString() & " - " & tmpCfg.FirstEntry
            Case 810, 820, 830
                txtParamValue.Text = cboParameterValue.SelectedItem.ToString()
            Case 840, 841
                ' The reverse of the mapping in NodeClick. Both lists must keep the same twelve
                ' positions, or a saved format would reload as a different choice.
                Select Case cboParameterValue.SelectedIndex
                    Case 0 : strDateFormat = "dd MMM yyyy HH:mm"
                    Case 1 : strDateFormat = "dd-MM-yyyy HH:mm"
                    Case 2 : strDateFormat = "dd MMM yyyy HH:mm:ss"
                    Case 3 : strDateFormat = "dd-MM-yyyy HH:mm:ss"
                    Case 4 : strDateFormat = "dd MMM yyyy HH:mm:ss.fff"
                    Case 5 : strDateFormat = "dd-MM-yyyy HH:mm:ss.fff"
                    Case 6 : strDateFormat = "yyyy MMM dd HH:mm"
                    Case 7 : strDateFormat = "yyyy-MM-dd HH:mm"
                    Case 8 : strDateFormat = "yyyy MMM dd HH:mm:ss"
                    Case 9 : strDateFormat = "yyyy-MM-dd HH:mm:ss"
                    Case 10 : strDateFormat = "yyyy MMM dd HH:mm:ss.fff"
                    Case 11 : strDateFormat = "yyyy-MM-dd HH:mm:ss.fff"
                    Case Else : strDateFormat = "dd MMM yyyy HH:mm:ss"
                End Select
                txtParamValue.Text = strDateFormat
            ' Stores the fill code, not the caption, so picking "Centred" stores "2".
            Case 1020
                tmpTTT = New TTTI
                tmpTTT = CType(cboParameterValue.SelectedItem, TTTI)
                txtParamValue.Text = CStr(tmpTTT.ItemData)

            ' Stores the browser's name (FirstEntry), not its slot ID. NodeClick compares against
            ' FirstEntry when it reselects the entry.
            Case 3010
                tmpSTTT = New TTTI
                tmpSTTT = CType(cboParameterValue.SelectedItem, TTTI)
                txtParamValue.Text = tmpSTTT.FirstEntry

        End Select
    End Sub

    ''' <summary>
    ''' Mirrors every slider move into the text box. For 300 and 310 this is the thousands figure,
    ''' but SaveChanges recomputes from the slider, so the text is only a display.
    ''' </summary>
    Private Sub tbarSlider_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbarSlider.ValueChanged
        txtParamValue.Text = CStr(tbarSlider.Value)
    End Sub
    ''' <summary>
    ''' Chooses a dialog by parameter ID. 1010 opens an image-file picker and stores the full path,
    ''' or "{system}" on cancel. 3000–3009 open an .exe picker and store what
    ''' NameFromPathAndFilename returns, or an empty string on cancel. Any other ID opens the folder
    ''' browser at the current text and leaves the text unchanged on cancel.
    ''' </summary>
    Private Sub GetFolderName(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetFolder.Click
        Dim FileDlg As OpenFileDialog
        Dim FoldDlg As FolderBrowserDialog
        Dim tmpInt As Integer = 0

        tmpInt = CInt(Val(ActiveNode.Tag.ToString()))
        If tmpInt = 1010 Then
            FileDlg = New OpenFileDialog()
            With FileDlg
                .CheckFileExists = True
                ' Both the .jpg and .jpeg extensions are accepted under one filter entry.
                .Filter = "Permitted Files (.bmp, .jpg, .png)|*.bmp;*.jpg;*.jpeg;*.png"
                .Multiselect = False
                If .ShowDialog() = DialogResult.OK Then
                    txtParamValue.Text = .FileName
                Else
                    txtParamValue.Text = "{system}"
                End If
            End With
        ElseIf tmpInt >= 3000 AndAlso tmpInt <= 3009 Then
            FileDlg = New OpenFileDialog()
            With FileDlg
                .CheckFileExists = True
                .Filter = "Browser Programs (.exe)|*.exe"
                .Multiselect = False
                If .ShowDialog() = DialogResult.OK Then
                    ' The False argument is passed on to NameFromPathAndFilename together with the
                    ' chosen path.
                    txtParamValue.Text = MGeneral.NameFromPathAndFilename(.FileName, False)
                Else
                    txtParamValue.Text = ""
                End If
            End With
        Else
            FoldDlg = New FolderBrowserDialog()
            With FoldDlg
                .ShowNewFolderButton = True
                ' Starts browsing from the folder already in the text box, so a small change needs
                ' no navigation from the root.
                .SelectedPath = txtParamValue.Text
                If .ShowDialog() = DialogResult.OK Then
                    txtParamValue.Text = .SelectedPath
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Shows the colour dialog and, on OK, paints the chosen colour on the swatch that matches the
    ''' current parameter. It writes that colour into the text box as "R,G,B", the same form
    ''' LoadDisplayValues parses; orange, for instance, becomes "255,128,0". If the node matches
    ''' none of the six magnitude IDs, the text box is set to an empty string. Exceptions are
    ''' logged, not shown.
    ''' </summary>
    Private Sub cmdGetColour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetColour.Click
        Dim fClrDialog As New ColorDialog
        Dim strRetVal As String = ""

        Try
            With fClrDialog
                .AllowFullOpen = True
                .AnyColor = True
                .FullOpen = True
                If .ShowDialog() = DialogResult.OK Then
                    ' Val returns a Double, which is compared with each PValues member's numeric
                    ' value.
                    Select Case Val(ActiveNode.Tag.ToString())
                        Case QVSConfiguration.EnumSets.PValues.userMag4
                            lblMagColour4.BackColor = .Color
                            strRetVal = lblMagColour4.BackColor.R.ToString() & _
                                        "," & _
                                        lblMagColour4.BackColor.G.ToString & _
                                        "," & _
                                        lblMagColour4.BackColor.B.ToString()
                        Case QVSConfiguration.EnumSets.PValues.userMag5
                            lblMagColour5.BackColor = .Color
                            strRetVal = lblMagColour5.BackColor.R.ToString() & _
                                        "," & _
                                        lblMagColour5.BackColor.G.ToString() & _
                                        "," & _
                                        lblMagColour5.BackColor.B.ToString()
                        Case QVSConfiguration.EnumSets.PValues.userMag6
                            lblMagColour6.BackColor = .Color
                            strRetVal = lblMagColour6.BackColor.R.ToString() & _
                                        "," & _
                                        lblMagColour6.BackColor.G.ToString() & _
                                        "," & _
                                        lblMagColour6.BackColor.B.ToString()
                        Case QVSConfiguration.EnumSets.PValues.userMag7
                            lblMagColour7.BackColor = .Color
                            strRetVal = lblMagColour7.BackColor.R.ToString() & _
                                        "," & _
                                        lblMagColour7.BackColor.G.ToString() & _
                                        "," & _
                                        lblMagColour7.BackColor.B.ToString()
                        Case QVSConfiguration.EnumSets.PValues.userMag8
                            lblMagColour8.BackColor = .Color
                            strRetVal = lblMagColour8.BackColor.R.ToString() & _
                                        "," & _
                                        lblMagColour8.BackColor.G.ToString() & _
                                        "," & _
                                        lblMagColour8.BackColor.B.ToString()
                        Case QVSConfiguration.EnumSets.PValues.userMag9
                            lblMagColour9.BackColor = .Color
                            strRetVal = lblMagColour9.BackColor.R.ToString() & _
                                        "," & _
                                        lblMagColour9.BackColor.G.ToString() & _
                                        "," & _
                                        lblMagColour9.BackColor.B.ToString()
                    End Select
                    ' Runs after the Select even when no case matched, in which case the empty
                    ' string from the start is written.
                    txtParamValue.Text = strRetVal
                End If
            End With
        Catch ex As Exception
            ' Any failure in the dialog or conversion is logged with fixed numbers and a code
            ' string, and the form carries on.
            MGeneral.QVSEventsLog.WriteLogEntry(ex.Message(), QVSLogEntryType.qetOperationalError, 112, "55A5D958962EC3A6E237")
        End Try

    End Sub
    ' rest the magnitude colours back to the QVS  defaults
    Private Sub ResetColours(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetColours.Click
        ' The default button is No, so pressing Enter cancels. A Yes writes the six default
        ' colours and the dot mode straight to the store through LoadDisplayValues(True), with no
        ' separate Save Change.
        If MessageBox.Show("This will reset all the magnitude back colours to the QVS defaults colours." & vbCrLf & vbCrLf & _
                          "Are you sure you wish to do this?", _
                          MGeneral.AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then LoadDisplayValues(True)

    End Sub
    ''' <summary>
    ''' For each of the six magnitude swatches, this either reads the stored "R,G,B" value or writes
    ''' the fixed default, then paints the swatch with the result. When reading, a value that does
    ''' not split into exactly three parts is replaced by the default, which is also written back.
    ''' "255,255" has two parts and is reset. Three non-numeric parts make CInt throw, and numbers
    ''' outside 0–255 make Color.FromArgb throw. Each repair or reset logs its own number, 904–909
    ''' or 914–919.
    ''' </summary>
    Private Sub LoadDisplayValues(ByVal ForceDefaults As Boolean)
        Dim RGBColour() As String
        Dim sColour As String = ""
        Dim rInt As Integer
        Dim gInt As Integer
        Dim bInt As Integer
        Dim tColour As Color
        Dim achartoks() As Char

        ' Defaults to black until a branch sets real components.
        rInt = 0 : gInt = 0 : bInt = 0
        tColour = Nothing


        ' ******* load the generic details
        If ForceDefaults = False Then
            sColour = CStr(classConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.userMag4))
            ' Converts the one-character string into a Char array holding just the comma, as
            ' String.Split expects.
            achartoks = CType(",", Char())
            RGBColour = sColour.Split(achartoks)
            ' Only the number of parts is checked; their content is not.
            If RGBColour.Length() <> 3 Then
                sColour = "255,255,128"
                If classConfig.SetParameterForID(QVSConfiguration.EnumSets.PValues.userMag4, sColour) = False Then
                    MGeneral.QVSEventsLog.WriteLogEntry(classConfig.ConfigErrors(0).Message(), QVSLogEntryType.qetOperationalError, 904, "4A7F73E32942FCE7D347")
                End If
                rInt = 255 : gInt = 255 : bInt = 128
            Else
                rInt = CInt(RGBColour(0)) : gInt = CInt(RGBColour(1)) : bInt = CInt(RGBColour(2))
            End If
        Else
            sColour = "255,255,128"
            ' The reset path reads ActiveNode, so it expects a node to be selected. The text box
            ' is updated only when the node on screen is this very parameter, so the displayed
            ' value matches what was just stored.
            If Val(ActiveNode.Tag.ToString()) = QVSConfiguration.EnumSets.PValues.userMag4 Then
                txtParamValue.Text = sColour
            End If
            If classConfig.SetParameterForID(QVSConfiguration.EnumSets.PValues.userMag4, sColour) = False Then
                MGeneral.QVSEventsLog.WriteLogEntry(classConfig.ConfigErrors(0).Message(), QVSLogEntryType.qetOperationalError, 914, "4A7F73E32942FCE7D347")
            End If
            rInt = 255 : gInt = 255 : bInt = 128
        End If
        ' The three-argument FromArgb yields a fully opaque colour.
        tColour = Color.FromArgb(rInt, gInt, bInt)
        Me.lblMagColour4.BackColor = tColour

        ' ******* load the generic details
        If ForceDefaults = False Then
            sColour = CStr(classConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.userMag5))
            achartoks = CType(",", Char())
            RGBColour = sColour.Split(achartoks)
            If RGBColour.Length() <> 3 Then
                sColour = "242,181,38"
                If classConfig.SetParameterForID(QVSConfiguration.EnumSets.PValues.userMag5, sColour) = False Then
                    MGeneral.QVSEventsLog.WriteLogEntry(classConfig.ConfigErrors(0).Message(), QVSLogEntryType.qetOperationalError, 905, "4A7F73E32942FCE7D347")
                End If
                rInt = 242 : gInt = 181 : bInt = 38
            Else
                rInt = CInt(RGBColour(0)) : gInt = CInt(RGBColour(1)) : bInt = CInt(RGBColour(2))
            End If
        Else
            sColour = "242,181,38"
            If Val(ActiveNode.Tag.ToString()) = QVSConfiguration.EnumSets.PValues.userMag5 Then
                txtParamValue.Text = sColour
            End If
            If classConfig.SetParameterForID(QVSConfiguration.EnumSets.PValues.userMag5, sColour) = False Then
                MGeneral.QVSEventsLog.WriteLogEntry(classConfig.ConfigErrors(0).Message(), QVSLogEntryType.qetOperationalError, 915, "4A7F73E32942FCE7D347")
            End If
            rInt = 242 : gInt = 181 : bInt = 38
        End If
        tColour = Color.FromArgb(rInt, gInt, bInt)
        Me.lblMagColour5.BackColor = tColour

        ' ******* load the generic details
        If ForceDefaults = False Then
            sColour = CStr(classConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.userMag6))
            achartoks = CType(",", Char())
            RGBColour = sColour.Split(achartoks)
            If RGBColour.Length() <> 3 Then
                sColour = "255,128,0"
                If classConfig.SetParameterForID(QVSConfiguration.EnumSets.PValues.userMag6, sColour) = False Then
                    MGeneral.QVSEventsLog.WriteLogEntry(classConfig.ConfigErrors(0).Message(), QVSLogEntryType.qetOperationalError, 906, "4A7F73E32942FCE7D347")
                End If
                rInt = 255 : gInt = 128 : bInt = 0
            Else
                rInt = CInt(RGBColour(0)) : gInt = CInt(RGBColour(1)) : bInt = CInt(RGBColour(2))
            End If
        Else
            sColour = "255,128,0"
            If Val(ActiveNode.Tag.ToString()) = QVSConfiguration.EnumSets.PValues.userMag6 Then
                txtParamValue.Text = sColour
            End If
            If classConfig.SetParameterForID(QVSConfiguration.EnumSets.PValues.userMag6, sColour) = False Then
                MGeneral.QVSEventsLog.WriteLogEntry(classConfig.ConfigErrors(0).Message(), QVSLogEntryType.qetOperationalError, 916, "4A7F73E32942FCE7D347")
            End If
            rInt = 255 : gInt = 128 : bInt = 0
        End If
        tColour = Color.FromArgb(rInt, gInt, bInt)
        Me.lblMagColour6.BackColor = tColour

        ' ******* load the generic details
        If ForceDefaults = False Then
            sColour = CStr(classConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.userMag7))
            achartoks = CType(",", Char())
            RGBColour = sColour.Split(achartoks)
            If RGBColour.Length() <> 3 Then
                sColour = "255,0,0"
                If classConfig.SetParameterForID(QVSConfiguration.EnumSets.PValues.userMag7, sColour) = False Then
                    MGeneral.QVSEventsLog.WriteLogEntry(classConfig.ConfigErrors(0).Message(), QVSLogEntryType.qetOperationalError, 907, "4A7F73E32942FCE7D347")
                End If
                rInt = 255 : gInt = 0 : bInt = 0
            Else
                rInt = CInt(RGBColour(0)) : gInt = CInt(RGBColour(1)) : bInt = CInt(RGBColour(2))
            End If
        Else
            sColour = "255,0,0"
            If Val(ActiveNode.Tag.ToString()) = QVSConfiguration.EnumSets.PValues.userMag7 Then
                txtParamValue.Text = sColour
            End If
            If classConfig.SetParameterForID(QVSConfiguration.EnumSets.PValues.userMag7, sColour) = False Then
                MGeneral.QVSEventsLog.WriteLogEntry(classConfig.ConfigErrors(0).Message(), QVSLogEntryType.qetOperationalError, 917, "4A7F73E32942FCE7D347")
            End If
            rInt = 255 : gInt = 0 : bInt = 0
        End If
        tColour = Color.FromArgb(rInt, gInt, bInt)
        Me.lblMagColour7.BackColor = tColour

        ' ******* load the generic details
        If ForceDefaults = False Then
            sColour = CStr(classConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.userMag8))
            achartoks = CType(",", Char())
            RGBColour = sColour.Split(achartoks)
            If RGBColour.Length() <> 3 Then
                sColour = "191,128,255"
                If classConfig.SetParameterForID(QVSConfiguration.EnumSets.PValues.userMag8, sColour) = False Then
                    MGeneral.QVSEventsLog.WriteLogEntry(classConfig.ConfigErrors(0).Message(), QVSLogEntryType.qetOperationalError, 908, "4A7F73E32942FCE7D347")
                End If
                rInt = 191 : gInt = 128 : bInt = 255
            Else
                rInt = CInt(RGBColour(0)) : gInt = CInt(RGBColour(1)) : bInt = CInt(RGBColour(2))
            End If
        Else
            sColour = "191,128,255"
            If Val(ActiveNode.Tag.ToString()) = QVSConfiguration.EnumSets.PValues.userMag8 Then
                txtParamValue.Text = sColour
            End If
            If classConfig.SetParameterForID(QVSConfiguration.EnumSets.PValues.userMag8, sColour) = False Then
                MGeneral.QVSEventsLog.WriteLogEntry(classConfig.ConfigErrors(0).Message(), QVSLogEntryType.qetOperationalError, 918, "4A7F73E32942FCE7D347")
            End If
            rInt = 191 : gInt = 128 : bInt = 255
        End If
        tColour = Color.FromArgb(rInt, gInt, bInt)
        Me.lblMagColour8.BackColor = tColour

        ' ******* load the generic details
        If ForceDefaults = False Then
            sColour = CStr(classConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.userMag9))
            achartoks = CType(",", Char())
            RGBColour = sColour.Split(achartoks)
            If RGBColour.Length() <> 3 Then
                sColour = "128,0,255"
                If classConfig.SetParameterForID(QVSConfiguration.EnumSets.PValues.userMag9, sColour) = False Then
                    MGeneral.QVSEventsLog.WriteLogEntry(classConfig.ConfigErrors(0).Message(), QVSLogEntryType.qetOperationalError, 909, "4A7F73E32942FCE7D347")
                End If
                rInt = 128 : gInt = 0 : bInt = 255
            Else
                rInt = CInt(RGBColour(0)) : gInt = CInt(RGBColour(1)) : bInt = CInt(RGBColour(2))
            End If
        Else
            sColour = "128,0,255"
            If Val(ActiveNode.Tag.ToString()) = QVSConfiguration.EnumSets.PValues.userMag9 Then
                txtParamValue.Text = sColour
            End If
            If classConfig.SetParameterForID(QVSConfiguration.EnumSets.PValues.userMag9, sColour) = False Then
                MGeneral.QVSEventsLog.WriteLogEntry(classConfig.ConfigErrors(0).Message(), QVSLogEntryType.qetOperationalError, 919, "4A7F73E32942FCE7D347")
            End If
            rInt = 128 : gInt = 0 : bInt = 255
        End If
        tColour = Color.FromArgb(rInt, gInt, bInt)
        Me.lblMagColour9.BackColor = tColour

        ' ******* load the generic details
        If ForceDefaults = False Then
            sColour = CStr(classConfig.GetParameterForID(QVSConfiguration.EnumSets.PValues.userDotMode))
        Else
            ' A reset writes "0" and checks the orb option, pairing dot mode 0 with optUseOrbs.
            ' The text box follows only when the dot-mode node is the one on screen.
            If classConfig.SetParameterForID(QVSConfiguration.EnumSets.PValues.userDotMode, "0") = False Then
                MGeneral.QVSEventsLog.WriteLogEntry(classConfig.ConfigErrors(0).Message(), QVSLogEntryType.qetOperationalError, 920, "4A7F73E32942FCE7D347")
            End If
            Me.optUseOrbs.Checked = True
            If Val(ActiveNode.Tag.ToString()) = QVSConfiguration.EnumSets.PValues.userDotMode Then
                txtParamValue.Text = "0"
            End If
        End If


    End Sub

    ''' <summary>
    ''' Builds the whole tree with a single reused list. Each block adds TTTI entries (caption,
    ''' parameter ID as text, optional tooltip, ItemData), and then ProcessNodes attaches them under
    ''' that block's group and clears the list. Every block must end in a ProcessNodes call before
    ''' the next group starts, or its entries end up under the wrong parent. Separators use Tag "*"
    ''' and ItemData -99.
    ''' </summary>
    Private Sub LoadNodes() '#########################################################################################################################################################
        Dim tmpCfg As New System.Collections.Generic.List(Of QVSConfiguration.CfgLists.TTTI)
        Dim tvSplit As TreeNode = Nothing
        Dim nodeGeneral As New TreeNode("General Items")
        Dim BRGroup As TreeNode
        Dim DSKGroup As TreeNode
        Dim FSGroup As TreeNode
        Dim BMG As TreeNode

        nodeGeneral.Name = "tnrootGeneral"
        ' A "*" tag makes Val return 0, which NodeClick treats as a group and not a parameter.
        nodeGeneral.Tag = "*"
        Me.TreeView1.Nodes.Add(nodeGeneral)

        tmpCfg.Add(New TTTI("AutoRefreshDisplay", "600", 0))
        tmpCfg.Add(New TTTI("Default Magnitude Decimal Places", "615", 0))
        tmpCfg.Add(New TTTI("Provider Days USGS", "630", 0))
        tmpCfg.Add(New TTTI("Provider Days EMSC", "631", 0))
        tmpCfg.Add(New TTTI("Provider Days GFZ Potsdam", "633", 0))
        tmpCfg.Add(New TTTI("Save Multi-Filters", "695", 0))

        tmpCfg.Add(New TTTI("Warn If File Exists", "650", 0))
        tmpCfg.Add(New TTTI("Delete File After Import", "660", 0))
        tmpCfg.Add(New TTTI("Download On Import", "670", 0))
        tmpCfg.Add(New TTTI("No Auto Download", "680", 0))
        tmpCfg.Add(New TTTI("Rename/Move Action", "690", 0))
        ' The four-argument form adds a tooltip: ProcessNodes shows the third text when it is not
        ' blank.
        tmpCfg.Add(New TTTI("Show ATS Image Tool Item", "499", "Turns ON|OFF the ATS Image Tool", 0))
        tmpCfg.Add(New TTTI("Show NIED Convert menu", "2999", 0))
        ProcessNodes(nodeGeneral, tmpCfg)

        Dim objGroup As TreeNode
        objGroup = New TreeNode("User Display Formats")
        objGroup.Name = "nodeUserDisplay"
        objGroup.Tag = "*"
        TreeView1.Nodes.Add(objGroup)
        ' *********************************************************
        Dim NodeColours As TreeNode
        NodeColours = New TreeNode("Display Colours (Mag)")
        NodeColours.Name = "modeMagColours"
        NodeColours.Tag = "*"
        ' This group is a child of "User Display Formats", not a root, so the tree has nested
        ' sections.
        objGroup.Nodes.Add(NodeColours)
        tmpCfg.Add(New TTTI("Mag 4.0 - 4.9", "904", 0))
        tmpCfg.Add(New TTTI("Mag 5.0 - 5.9", "905", 0))
        tmpCfg.Add(New TTTI("Mag 6.0 - 6.9", "906", 0))
        tmpCfg.Add(New TTTI("Mag 7.0 - 7.9", "907", 0))
        tmpCfg.Add(New TTTI("Mag 8.0 - 8.9", "908", 0))
        tmpCfg.Add(New TTTI("Mag 9.0 +", "909", 0))
        tmpCfg.Add(New TTTI("GE Dot Display Mode", "920", 0))
        ' The six magnitude swatch IDs 904–909 and the style ID 920 are the same numbers NodeClick
        ' routes to the colour and radio-button editors.
        ProcessNodes(NodeColours, tmpCfg)

        ' *********************************************************
        Dim NodeLists As TreeNode
        NodeLists = New TreeNode("List Formats")
        NodeLists.Name = "nodeListFormats"
        NodeLists.Tag = "*"
        objGroup.Nodes.Add(NodeLists)
        tmpCfg.Add(New TTTI("Lowest Display Magnitude", "610", 0))
        tmpCfg.Add(New TTTI("Column Widths", "800", 0))
        tmpCfg.Add(New TTTI("Coordinates Format", "810", 0))
        tmpCfg.Add(New TTTI("Depth Format", "820", 0))
        tmpCfg.Add(New TTTI("Magnitude Format", "830", 0))
        tmpCfg.Add(New TTTI("Date/Time Format", "840", 0))
        tmpCfg.Add(New TTTI("CSV Date/Time Format", "841", 0))
        tmpCfg.Add(New TTTI("CSV Date/Time Active", "842", 0))
        tmpCfg.Add(New TTTI("Mag Difference Calculation DP", "845", 0))

        ProcessNodes(NodeLists, tmpCfg)


        Dim nodeTimeZones As New TreeNode("TimeOffsets")
        nodeTimeZones.Name = "nodeTimeOffsets"
        nodeTimeZones.Tag = "*"
        objGroup.Nodes.Add(nodeTimeZones)
        tmpCfg.Add(New TTTI("New Zealand - Use Time Offsets", "2320", 0))
        tmpCfg.Add(New TTTI("New Zealand - NZST Offset", "2321", 0))
        tmpCfg.Add(New TTTI("New Zealand - NZDT Offset", "2322", 0))
        tmpCfg.Add(New TTTI("New Zealand - NZDT Begins", "2323", 0))
        tmpCfg.Add(New TTTI("New Zealand - NZDT Ends", "2324", 0))
        tmpCfg.Add(New TTTI("New Zealand - Use NZDT", "2325", 0))
        ProcessNodes(nodeTimeZones, tmpCfg)


        DSKGroup = New TreeNode("User Folder Locations")
        DSKGroup.Name = "tnrootFileLocns"
        DSKGroup.Tag = "*"
        TreeView1.Nodes.Add(DSKGroup)

        tmpCfg.Add(New TTTI("ANSS Files Location", "110", 0))
        tmpCfg.Add(New TTTI("CSV Files Location", "115", 0))
        tmpCfg.Add(New TTTI("File Archive Location", "120", 0))
        tmpCfg.Add(New TTTI("File Dump Location", "125", 0))
        tmpCfg.Add(New TTTI("Default Seismo Folder", "130", 0))
        tmpCfg.Add(New TTTI("Default Wave (Sound) Folder", "135", 0))
        tmpCfg.Add(New TTTI("Default Plots Folder", "140", 0))
        tmpCfg.Add(New TTTI("Compact Backup Folder", "10045", 0))

        ProcessNodes(DSKGroup, tmpCfg)

        Dim ImportNodes As New TreeNode("Import Tweaks")
        Dim GroupNodes As TreeNode

        ImportNodes.Name = "nodeImport"
        ImportNodes.Tag = "*"
        TreeView1.Nodes.Add(ImportNodes)
        ' The group node is filled by ProcessNodes before it is attached to ImportNodes. A
        ' TreeNode can take children before it has a parent, so this order works.
        GroupNodes = New TreeNode("Group 1 Variance")
        GroupNodes.Name = "tnsubG1Var"
        GroupNodes.Tag = "*"
        ' Each variance group uses a block of ten IDs stepped by 10: group 1 runs 10200–10290 and
        ' group 2 runs 10300–10390. Group 3's Depth Variance Outer is therefore 10470.
        tmpCfg.Add(New TTTI("Latitude Variance Inner", "10200", 0))
        tmpCfg.Add(New TTTI("Latitude Variance Outer", "10210", 0))
        tmpCfg.Add(New TTTI("Longitude Variance Inner", "10220", 0))
        tmpCfg.Add(New TTTI("Longitude Variance Outer", "10230", 0))
        tmpCfg.Add(New TTTI("Magnitude Variance Inner", "10240", 0))
        tmpCfg.Add(New TTTI("Magnitude Variance Outer", "10250", 0))
        tmpCfg.Add(New TTTI("Depth Variance Inner", "10260", 0))
        tmpCfg.Add(New TTTI("Depth Variance Outer", "10270", 0))
        tmpCfg.Add(New TTTI("Time Variance Inner", "10280", 0))
        tmpCfg.Add(New TTTI("Time Variance Outer", "10290", 0))
        ProcessNodes(GroupNodes, tmpCfg)
        ImportNodes.Nodes.Add(GroupNodes)
        GroupNodes = New TreeNode("Group 2 Variance")
        GroupNodes.Name = "tnsubG2Var"
        GroupNodes.Tag = "*"
        tmpCfg.Add(New TTTI("Latitude Variance Inner", "10300", 0))
        tmpCfg.Add(New TTTI("Latitude Variance Outer", "10310", 0))
        tmpCfg.Add(New TTTI("Longitude Variance Inner", "10320", 0))
        tmpCfg.Add(New TTTI("Longitude Variance Outer", "10330", 0))
        tmpCfg.Add(New TTTI("Magnitude Variance Inner", "10340", 0))
        tmpCfg.Add(New TTTI("Magnitude Variance Outer", "10350", 0))
        tmpCfg.Add(New TTTI("Depth Variance Inner", "10360", 0))
        tmpCfg.Add(New TTTI("Depth Variance Outer", "10370", 0))
        tmpCfg.Add(New TTTI("Time Variance Inner", "10380", 0))
        tmpCfg.Add(New TTTI("Time Variance Outer", "10390", 0))
        ProcessNodes(GroupNodes, tmpCfg)
        ImportNodes.Nodes.Add(GroupNodes)
        ' Group 3 Variance
        GroupNodes = New TreeNode("Group 3 Variance")
        GroupNodes.Name = "tnsubG3Var"
        GroupNodes.Tag = "*"
        tmpCfg.Add(New TTTI("Latitude Variance Inner", "10400", 0))
        tmpCfg.Add(New TTTI("Latitude Variance Outer", "10410", 0))
        tmpCfg.Add(New TTTI("Longitude Variance Inner", "10420", 0))
        tmpCfg.Add(New TTTI("Longitude Variance Outer", "10430", 0))
        tmpCfg.Add(New TTTI("Magnitude Variance Inner", "10440", 0))
        tmpCfg.Add(New TTTI("Magnitude Variance Outer", "10450", 0))
        tmpCfg.Add(New TTTI("Depth Variance Inner", "10460", 0))
        tmpCfg.Add(New TTTI("Depth Variance Outer", "10470", 0))
        tmpCfg.Add(New TTTI("Time Variance Inner", "10480", 0))
        tmpCfg.Add(New TTTI("Time Variance Outer", "10490", 0))
        ProcessNodes(GroupNodes, tmpCfg)
        ImportNodes.Nodes.Add(GroupNodes)

        ' Group 4 Variance
        GroupNodes = New TreeNode("Group 4 Variance")
        GroupNodes.Name = "tnsubG4Var "
        GroupNodes.Tag = "*"
        tmpCfg.Add(New TTTI("Latitude Variance Inner", "10500", 0))
        tmpCfg.Add(New TTTI("Latitude Variance Outer", "10510", 0))
        tmpCfg.Add(New TTTI("Longitude Variance Inner", "10520", 0))
        tmpCfg.Add(New TTTI("Longitude Variance Outer", "10530", 0))
        tmpCfg.Add(New TTTI("Magnitude Variance Inner", "10540", 0))
        tmpCfg.Add(New TTTI("Magnitude Variance Outer", "10550", 0))
        tmpCfg.Add(New TTTI("Depth Variance Inner", "10560", 0))
        tmpCfg.Add(New TTTI("Depth Variance Outer", "10570", 0))
        tmpCfg.Add(New TTTI("Time Variance Inner", "10580", 0))
        tmpCfg.Add(New TTTI("Time Variance Outer", "10590", 0))
        ProcessNodes(GroupNodes, tmpCfg)
        ImportNodes.Nodes.Add(GroupNodes)

        ' Group 5 Variance
        GroupNodes = New TreeNode("Group 5 Variance")
        GroupNodes.Name = "tnsubG5Var"
        GroupNodes.Tag = "*"
        tmpCfg.Add(New TTTI("Latitude Variance Inner", "10600", 0))
        tmpCfg.Add(New TTTI("Latitude Variance Outer", "10610", 0))
        tmpCfg.Add(New TTTI("Longitude Variance Inner", "10620", 0))
        tmpCfg.Add(New TTTI("Longitude Variance Outer", "10630", 0))
        tmpCfg.Add(New TTTI("Magnitude Variance Inner", "10640", 0))
        tmpCfg.Add(New TTTI("Magnitude Variance Outer", "10650", 0))
        tmpCfg.Add(New TTTI("Depth Variance Inner", "10660", 0))
        tmpCfg.Add(New TTTI("Depth Variance Outer", "10670", 0))
        tmpCfg.Add(New TTTI("Time Variance Inner", "10680", 0))
        tmpCfg.Add(New TTTI("Time Variance Outer", "10690", 0))
        ProcessNodes(GroupNodes, tmpCfg)
        ImportNodes.Nodes.Add(GroupNodes)

        ' These entries and the location styles below are attached straight to ImportNodes, after
        ' the five variance subgroups.
        tmpCfg.Add(New TTTI("USGS Variance Group", "10951", "The variance group for USGS", 0))
        tmpCfg.Add(New TTTI("EMSC Variance Group", "10952", "The variance group for EMSC", 0))
        tmpCfg.Add(New TTTI("GeoNet (NZ) Variance Group", "10953", "The variance group for GeoNet New Zealand", 0))
        tmpCfg.Add(New TTTI("NOA (Greece) Variance Group", "10956", "The variance group for NOA Greece BBNET imports", 0))
        tmpCfg.Add(New TTTI("Canada Variance Group", "10957", "The variance group for Natural Resources Canada imports", 0))
        tmpCfg.Add(New TTTI("JMA (Japan) Variance Group", "10958", "The variance group for Japan Meterological Agency", 0))
        tmpCfg.Add(New TTTI("BSG (UK) Variance Group", "10959", "The variance group for BGS UK", 0))
        tmpCfg.Add(New TTTI("GFZ Potsdam Variance Group", "10960", "The variance group for GFZ Potsdam", 0))

        ' IDs 635–640 are the ones NodeClick shows as the location-style list and SaveChanges
        ' reduces to a leading code.
        tmpCfg.Add(New TTTI("Default Location Style", "635", 0))
        tmpCfg.Add(New TTTI("Location Style USGS", "636", 0))
        tmpCfg.Add(New TTTI("Location Style GeoNet (NZ)", "637", 0))
        tmpCfg.Add(New TTTI("Location Style EMSC", "638", 0))
        tmpCfg.Add(New TTTI("Location Style GeoScience (Oz)", "639", 0))
        tmpCfg.Add(New TTTI("Location Style GFZ Potsdam", "640", 0))

        ProcessNodes(ImportNodes, tmpCfg)

        FSGroup = New TreeNode("System Last folders")
        FSGroup.Name = "tnrootLastSysFolders"
        FSGroup.Tag = "*"
        TreeView1.Nodes.Add(FSGroup)

        tmpCfg.Add(New TTTI("Last Camera Snap Folder", "180", 0))
        tmpCfg.Add(New TTTI("Last Plot Store", "181", 0))
        tmpCfg.Add(New TTTI("Last Slide Viewer Folder", "182", 0))
        tmpCfg.Add(New TTTI("Last Slide Viewer Folder (Jobs)", "183", 0))
        tmpCfg.Add(New TTTI("Last Seismo Folder", "184", 0))
        tmpCfg.Add(New TTTI("Last Wave Folder", "185", 0))

        ProcessNodes(FSGroup, tmpCfg)

        Dim nodeService As New TreeNode("Service Settings")
        nodeService.Name = "nodeSER"
        nodeService.Tag = "*"
        TreeView1.Nodes.Add(nodeService)

        tmpCfg.Add(New TTTI("Data Service Lapse Time", "8910", 0))
        tmpCfg.Add(New TTTI("Data Service Immediate Launch", "8900", 0))
        tmpCfg.Add(New TTTI("Image Service Immediate Launch", "8950", 0))

        ProcessNodes(nodeService, tmpCfg)

        Dim nodeSEISMO As New TreeNode("Seismo Plot Settings")
        nodeSEISMO.Name = "nodePLOT"
        nodeSEISMO.Tag = "*"
        TreeView1.Nodes.Add(nodeSEISMO)

        tmpCfg.Add(New TTTI("Fav Tab 1 Name", "4001", 0))
        tmpCfg.Add(New TTTI("Fav Tab 2 Name", "4002", 0))
        tmpCfg.Add(New TTTI("Fav Tab 3 Name", "4003", 0))
        tmpCfg.Add(New TTTI("*4004 Reserved*", "4004", 0))

        tmpCfg.Add(New TTTI("IRIS Webicorder Prefix", "4010", 0))
        tmpCfg.Add(New TTTI("IRIS Alternate Prefix", "4012", 0))
        tmpCfg.Add(New TTTI("Webicorder Height", "2160", 0))
        tmpCfg.Add(New TTTI("Webicorder Width", "2161", 0))
        tmpCfg.Add(New TTTI("Webicorder Scale Values", "2162", 0))
        tmpCfg.Add(New TTTI("Webicorder Thumb Scale", "2163", 0))

        tmpCfg.Add(New TTTI("IRIS BUD Seed Plot Prefix", "4015", 0))
        tmpCfg.Add(New TTTI("IRIS USRA Seed Plot Prefix", "4020", 0))
        tmpCfg.Add(New TTTI("IRIS Quack Query Site", "4025", 0))
        tmpCfg.Add(New TTTI("NZ Drum Prefix", "4040", 0))

        ' A separator row: "*" as its Tag, so it is not a parameter; the third value as its node
        ' name; and ItemData -99, which sends it down the separator branch of ProcessNodes.
        tmpCfg.Add(New TTTI("--------------------", "*", "tnseissep01", -99))

        tmpCfg.Add(New TTTI("TS Plot Display Option", "2100", 0))
        tmpCfg.Add(New TTTI("TS Plot Demean", "2101", 0))
        tmpCfg.Add(New TTTI("TS Plot Filter Option", "2102", 0))
        tmpCfg.Add(New TTTI("TS Plot Low Filter", "2103", 0))
        tmpCfg.Add(New TTTI("TS Plot High Filter", "2104", 0))
        tmpCfg.Add(New TTTI("TS Plot Scale Option Value", "2105", 0))


        ProcessNodes(nodeSEISMO, tmpCfg)

        Dim nodeSEISAUDIO As New TreeNode("Seismo/Audio")
        nodeSEISAUDIO.Name = "nodeAudio"
        nodeSEISAUDIO.Tag = "*"
        TreeView1.Nodes.Add(nodeSEISAUDIO)

        tmpCfg.Add(New TTTI("Default Amplitude", "10", 0))
        ' The tooltip repeats that this ID, 15, is the one NodeClick marks as not savable.
        tmpCfg.Add(New TTTI("Echo Offset", "15", "(Not used yet)", 0))
        tmpCfg.Add(New TTTI("Sample Rate", "20", 0))
        tmpCfg.Add(New TTTI("Automatic Wave File", "25", 0))
        tmpCfg.Add(New TTTI("Graphing", "30", 0))
        tmpCfg.Add(New TTTI("Delete Temp Files", "35", 0))
        tmpCfg.Add(New TTTI("Last Amplitude", "40", "Not normally edited", 0))
        tmpCfg.Add(New TTTI("Last Sample Rate", "45", "Not normally edited", 0))
        tmpCfg.Add(New TTTI("Low Sample Rate Warning", "60", 0))


        tmpCfg.Add(New TTTI("--------------------", "*", "tnaudiosep01", -99))

        tmpCfg.Add(New TTTI("TS Audio Output Opt", "2120", 0))
        tmpCfg.Add(New TTTI("TS Audio De-mean", "2121", 0))
        tmpCfg.Add(New TTTI("TS Audio Filter", "2122", 0))
        tmpCfg.Add(New TTTI("TS Audio Lo-Filter", "2123", 0))
        tmpCfg.Add(New TTTI("TS Audio Hi-Filter", "2124", 0))
        tmpCfg.Add(New TTTI("TS Audio Scale", "2125", 0))
        tmpCfg.Add(New TTTI("TS Audio Hz Rate", "2126", 0))
        tmpCfg.Add(New TTTI("TS Audio Band Pass", "2130", 0))

        ProcessNodes(nodeSEISAUDIO, tmpCfg)

        Dim nodeTSDATADC As New TreeNode("Time Series Data Options")
        nodeTSDATADC.Name = "nodeTSData"
        nodeTSDATADC.Tag = "*"
        TreeView1.Nodes.Add(nodeTSDATADC)


        tmpCfg.Add(New TTTI("TS Data Output Opt", "2140", 0))
        tmpCfg.Add(New TTTI("TS Data De-mean", "2141", 0))
        tmpCfg.Add(New TTTI("TS Data Filter", "2142", 0))
        tmpCfg.Add(New TTTI("TS Data Lo-Filter", "2143", 0))
        tmpCfg.Add(New TTTI("TS Data Hi-Filter", "2144", 0))
        tmpCfg.Add(New TTTI("TS Data Scale", "2145", 0))
        tmpCfg.Add(New TTTI("TS Data Scale alue", "2146", 0))
        tmpCfg.Add(New TTTI("TS Data Band Pass", "2150", 0))
        ProcessNodes(nodeTSDATADC, tmpCfg)


        Dim nodePROV As New TreeNode("Provider Base Addresses")
        nodePROV.Name = "nodePROVADDR"
        nodePROV.Tag = "*"
        TreeView1.Nodes.Add(nodePROV)

        tmpCfg.Add(New TTTI("USGS Event Prefix", "4500", 0))
        tmpCfg.Add(New TTTI("EMSC Event Prefix", "4005", 0))
        tmpCfg.Add(New TTTI("GeoNet (NZ) Event Prefix", "4510", 0))
        tmpCfg.Add(New TTTI("Geoscience (Oz) Event Prefix", "4515", 0))
        tmpCfg.Add(New TTTI("Potsdam Event Prefix", "4550", 0))

        ProcessNodes(nodePROV, tmpCfg)

        Dim nodeGOOGLEEARTH As New TreeNode("Google Earth")
        nodeGOOGLEEARTH.Name = "nodeGoogleEarth"
        nodeGOOGLEEARTH.Tag = "*"
        TreeView1.Nodes.Add(nodeGOOGLEEARTH)

        ' IDs 300 and 310 use the thousandths slider in NodeClick and the ×1000 save in
        ' SaveChanges.
        tmpCfg.Add(New TTTI("Target Height", "300", 0))
        tmpCfg.Add(New TTTI("Target Hight (Tilt Mode)", "310", 0))


        ProcessNodes(nodeGOOGLEEARTH, tmpCfg)

        Dim noteNOTFELT As New TreeNode("Not Felt")
        Dim noteGEBUTTONS As TreeNode

        noteNOTFELT.Name = "nodeGEBNF"
        noteNOTFELT.Tag = "*"
        noteNOTFELT.ToolTipText = "Normally standard QVS buttons"
        ' Builds a two-level branch: "Not Felt" under this group and "GE Buttons" under that, with
        ' the magnitude button IDs 30011–30019 placed at the deepest level.
        nodeGOOGLEEARTH.Nodes.Add(noteNOTFELT)

        noteGEBUTTONS = New TreeNode("GE Buttons")
        noteGEBUTTONS.Name = "Node0"
        noteGEBUTTONS.Tag = "*"
        noteNOTFELT.Nodes.Add(noteGEBUTTONS)
        tmpCfg.Add(New TTTI("Magnitude 1", "30011", 0))
        tmpCfg.Add(New TTTI("Magnitude 2", "30012", 0))
        tmpCfg.Add(New TTTI("Magnitude 3", "30013", 0))
        tmpCfg.Add(New TTTI("Magnitude 4", "30014", 0))
        tmpCfg.Add(New TTTI("Magnitude 5", "30015", 0))
        tmpCfg.Add(New TTTI("Magnitude 6", "30016", 0))
        tmpCfg.Add(New TTTI("Magnitude 7", "30017", 0))
        tmpCfg.Add(New TTTI("Magnitude 8", "30018", 0))
        tmpCfg.Add(New TTTI("Magnitude 9", "30019", 0))
        ProcessNodes(noteGEBUTTONS, tmpCfg)

        Dim nodeSLIDEs As New TreeNode("Slide Show Settings")
        nodeSLIDEs.Name = "nodeSlides"
        nodeSLIDEs.Tag = "*"
        TreeView1.Nodes.Add(nodeSLIDEs)
        tmpCfg.Add(New TTTI("Loop Shows", "530", 0))
        tmpCfg.Add(New TTTI("Reset To Start", "540", 0))
        tmpCfg.Add(New TTTI("Resize To Fit", "550", 0))
        tmpCfg.Add(New TTTI("Timer Interval", "560", 0))

        ProcessNodes(nodeSLIDEs, tmpCfg)


        BRGroup = New TreeNode("Browsers")
        BRGroup.Name = "nodeBrowsers"
        BRGroup.Tag = "*"
        TreeView1.Nodes.Add(BRGroup)

        tmpCfg.Add(New TTTI("Browser Select Mode", "700", 0))
        tmpCfg.Add(New TTTI("Browser 1", "3000", 0))
        tmpCfg.Add(New TTTI("Browser 2", "3001", 0))
        tmpCfg.Add(New TTTI("Browser 3", "3002", 0))
        tmpCfg.Add(New TTTI("Browser 4", "3003", 0))
        tmpCfg.Add(New TTTI("Browser 5", "3004", 0))
        tmpCfg.Add(New TTTI("Browser 6", "3005", 0))
        tmpCfg.Add(New TTTI("Browser 7", "3006", 0))
        tmpCfg.Add(New TTTI("Browser 8", "3007", 0))
        tmpCfg.Add(New TTTI("Browser 9", "3008", 0))
        tmpCfg.Add(New TTTI("Browser 10", "3009", 0))
        ' The session choice is built at click time from whichever of the slots 3000–3009 above
        ' hold a value.
        tmpCfg.Add(New TTTI("Session Browser", "3010", 0))

        ProcessNodes(BRGroup, tmpCfg)


        Dim nodeDontAsk As New TreeNode("Dont Ask Switches")
        nodeDontAsk.Name = "nodeDontAsk"
        nodeDontAsk.Tag = "*"
        TreeView1.Nodes.Add(nodeDontAsk)
        tmpCfg.Add(New TTTI("New Dynamic Menu", "400", 0))
        tmpCfg.Add(New TTTI("ANSS No Ask", "450", 0))

        ProcessNodes(nodeDontAsk, tmpCfg)

        Dim nodeSTARTUP As New TreeNode("Startup Settings")
        nodeSTARTUP.Name = "nodeStartup"
        nodeSTARTUP.Tag = "*"
        TreeView1.Nodes.Add(nodeSTARTUP)
        tmpCfg.Add(New TTTI("Show Background Image", "1000", 0))
        tmpCfg.Add(New TTTI("Image To Show", "1010", 0))
        tmpCfg.Add(New TTTI("Image Layout", "1020", 0))

        ProcessNodes(nodeSTARTUP, tmpCfg)

        Dim nodeDIAG As New TreeNode("Diagnostics")
        nodeDIAG.Name = "nodeDiagnostics"
        nodeDIAG.Tag = "*"
        TreeView1.Nodes.Add(nodeDIAG)

        tmpCfg.Add(New TTTI("Mode Switch", "11900", 0))
        tmpCfg.Add(New TTTI("Plot Diagnostics", "11920", 0))
        tmpCfg.Add(New TTTI("Service Diagnostics Data", "11930", 0))
        tmpCfg.Add(New TTTI("Service Diagnostics Images", "11940", 0))
        tmpCfg.Add(New TTTI("Data Assembler Diagnostics", "11990", "Turns on/off verbose diagnostics for the Data Assembler", 0))
        ProcessNodes(nodeDIAG, tmpCfg)


        Dim nodeHELP As New TreeNode("Help Settings")
        nodeHELP.Name = "nodeHLP"
        nodeHELP.Tag = "*"
        TreeView1.Nodes.Add(nodeHELP)
        tmpCfg.Add(New TTTI("Use Internal Browser", "15000", 0))
        tmpCfg.Add(New TTTI("Quake List Help", "15100", 0))


        ProcessNodes(nodeHELP, tmpCfg)

        BMG = New TreeNode("Blog Mail Settings")
        BMG.Name = "nodeBlogMail"
        BMG.Tag = "*"
        TreeView1.Nodes.Add(BMG)

        tmpCfg.Add(New TTTI("Primary Mail Server", "5000", 0))
        tmpCfg.Add(New TTTI("Secondary Mail Server", "5002", 0))

        tmpCfg.Add(New TTTI("--------------------", "*", "tnblogsep01", -99))

        tmpCfg.Add(New TTTI("Mail From 01", "5010", 0))
        tmpCfg.Add(New TTTI("Blog Name 01", "5011", 0))
        tmpCfg.Add(New TTTI("Mail To 01", "5012", 0))
        tmpCfg.Add(New TTTI("Media Prefix 01", "5013", 0))
        tmpCfg.Add(New TTTI("Mail 01 Server", "5014", 0))
        tmpCfg.Add(New TTTI("--------------------", "*", "tnblogsep02", -99))

        tmpCfg.Add(New TTTI("Mail From 02", "5020", 0))
        tmpCfg.Add(New TTTI("Blog Name 02", "5021", 0))
        tmpCfg.Add(New TTTI("Mail To 02", "5022", 0))
        tmpCfg.Add(New TTTI("Media Prefix 02", "5023", 0))
        tmpCfg.Add(New TTTI("Mail 02 Server", "5024", 0))
        tmpCfg.Add(New TTTI("--------------------", "*", "tnblogsep03", -99))

        tmpCfg.Add(New TTTI("Mail From 03", "5030", 0))
        tmpCfg.Add(New TTTI("Blog Name 03", "5031", 0))
        tmpCfg.Add(New TTTI("Mail To 03", "5032", 0))
        tmpCfg.Add(New TTTI("Media Prefix 03", "5033", 0))
        tmpCfg.Add(New TTTI("Mail 03 Server", "5034", 0))
        tmpCfg.Add(New TTTI("--------------------", "*", "tnblogsep04", -99))

        tmpCfg.Add(New TTTI("Mail From 04", "5040", 0))
        tmpCfg.Add(New TTTI("Blog Name 04", "5041", 0))
        tmpCfg.Add(New TTTI("Mail To 04", "5042", 0))
        tmpCfg.Add(New TTTI("Media Prefix 04", "5043", 0))
        tmpCfg.Add(New TTTI("Mail 04 Server", "5044", 0))
        tmpCfg.Add(New TTTI("--------------------", "*", "tnblogsep05", -99))

        tmpCfg.Add(New TTTI("Mail From 05", "5050", 0))
        tmpCfg.Add(New TTTI("Blog Name 05", "5051", 0))
        tmpCfg.Add(New TTTI("Mail To 05", "5052", 0))
        tmpCfg.Add(New TTTI("Media Prefix 05", "5053", 0))
        tmpCfg.Add(New TTTI("Mail 05 Server", "5054", 0))
        tmpCfg.Add(New TTTI("--------------------", "*", "tnblogsep06", -99))

        tmpCfg.Add(New TTTI("Mail From 06", "5060", 0))
        tmpCfg.Add(New TTTI("Blog Name 06", "5061", 0))
        tmpCfg.Add(New TTTI("Mail To 06", "5062", 0))
        tmpCfg.Add(New TTTI("Media Prefix 06", "5063", 0))
        tmpCfg.Add(New TTTI("Mail 06 Server", "5064", 0))
        tmpCfg.Add(New TTTI("--------------------", "*", "tnblogsep07", -99))

        tmpCfg.Add(New TTTI("Mail From 07", "5070", 0))
        tmpCfg.Add(New TTTI("Blog Name 07", "5071", 0))
        tmpCfg.Add(New TTTI("Mail To 07", "5072", 0))
        tmpCfg.Add(New TTTI("Media Prefix 07", "5073", 0))
        tmpCfg.Add(New TTTI("Mail 07 Server", "5074", 0))
        tmpCfg.Add(New TTTI("--------------------", "*", "tnblogsep08", -99))

        tmpCfg.Add(New TTTI("Mail From 08", "5080", 0))
        tmpCfg.Add(New TTTI("Blog Name 08", "5081", 0))
        tmpCfg.Add(New TTTI("Mail To 08", "5082", 0))
        tmpCfg.Add(New TTTI("Media Prefix 08", "5083", 0))
        tmpCfg.Add(New TTTI("Mail 08 Server", "5084", 0))
        tmpCfg.Add(New TTTI("--------------------", "*", "tnblogsep09", -99))

        tmpCfg.Add(New TTTI("Mail From 09", "5090", 0))
        tmpCfg.Add(New TTTI("Blog Name 09", "5091", 0))
        tmpCfg.Add(New TTTI("Mail To 09", "5092", 0))
        tmpCfg.Add(New TTTI("Media Prefix 09", "5093", 0))
        tmpCfg.Add(New TTTI("Mail 09 Server", "5094", 0))
        tmpCfg.Add(New TTTI("--------------------", "*", "tnblogsep10", -99))

        tmpCfg.Add(New TTTI("Mail From 10", "5100", 0))
        tmpCfg.Add(New TTTI("Blog Name 10", "5101", 0))
        tmpCfg.Add(New TTTI("Mail To 10", "5102", 0))
        tmpCfg.Add(New TTTI("Media Prefix 10", "5103", 0))
        tmpCfg.Add(New TTTI("Mail 10 Server", "5104", 0))
        tmpCfg.Add(New TTTI("--------------------", "*", "tnblogsep11", -99))

        tmpCfg.Add(New TTTI("CreateTempPostUses", "5200", 0))
        tmpCfg.Add(New TTTI("Automation Blog Post Uses", "5202", 0))
        tmpCfg.Add(New TTTI("InfoSelectUse", "5210", 0))
        ' This ID sits in the 200s although it is listed in this group; ProcessNodes does not care
        ' about ranges, only about the order of entries in the list.
        tmpCfg.Add(New TTTI("DefaultImagesBlog", "212", 0))

        ProcessNodes(BMG, tmpCfg)


    End Sub
    ''' <summary>
    ''' Turns each list entry into a child of rootNode, in list order. An entry with ItemData above
    ''' -99 becomes a parameter node, so ("Sample Rate","20",0) gives a node named "tn20" with Tag
    ''' "20", plus a tooltip when the third text is not blank. An entry with ItemData -99 becomes a
    ''' separator named by its third text and tagged with its second. The list is emptied at the end
    ''' so the caller can refill it.
    ''' </summary>
    Private Sub ProcessNodes(ByRef rootNode As TreeNode, ByRef nodeList As List(Of TTTI)) '########################################################################################
        Dim splitNode As TreeNode = Nothing

        For Each tmpCfg As TTTI In nodeList
            If tmpCfg.ItemData > -99 Then
                splitNode = New TreeNode(tmpCfg.FirstEntry)
                splitNode.Name = "tn" & tmpCfg.SecondEntry
                splitNode.Tag = tmpCfg.SecondEntry
                If tmpCfg.ThirdEntry.Trim() > "" Then
                    splitNode.ToolTipText = tmpCfg.ThirdEntry
                End If
            Else
                splitNode = New TreeNode(tmpCfg.FirstEntry)
                splitNode.Name = tmpCfg.ThirdEntry
                splitNode.Tag = tmpCfg.SecondEntry
            End If
            rootNode.Nodes.Add(splitNode)
        Next
        ' The caller relies on this Clear to reuse the same list object for the next group.
        nodeList.Clear()
    End Sub
    ''' <summary>
    ''' Copies the configuration database file into a fixed backup folder, creating the folder if
    ''' needed. It overwrites any earlier backup, so only one copy is kept. Any error, such as a
    ''' locked or missing source file, is reported in a message box.
    ''' </summary>
    Private Sub BackupDatabase(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnBackupDB.Click
        Dim strBakDir As String

        ' The backup folder sits inside the application data folder.
        strBakDir = MGeneral.Config.ApplicationDataFolder & "\QVS Data Folder\Data Files\CompactBackups"
        Try
            With My.Computer.FileSystem
                If Not .DirectoryExists(strBakDir) Then .CreateDirectory(strBakDir)
                ' The True argument allows the copy to replace an existing backup file of the same
                ' name.
                .CopyFile(m_strServer, strBakDir & "\ConfigDB.sdf", True)
            End With
            MessageBox.Show("Your configuration file has been backed up.", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show("Sorry, hit a problem: " & ex.Message(), MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Builds a connection string for the local database file at m_strServer, with encryption off,
    ''' a 4091 MB size cap and a 1024 KB buffer.
    ''' </summary>
    Private Function DatabaseConnection() As String
        Dim strConnectionString As String = ""

        strConnectionString = "Data Source=" & m_strServer & ";" & _
                "Encrypt Database=False;" & _
                "Max Database Size=4091;" & _
                "Persist Security Info=False;" & _
                "Max Buffer Size=1024;" & _
                "Password='';"

        Return strConnectionString

    End Function
    ''' <summary>
    ''' Closing the form saves nothing; only values already written by Save Change or a colour reset
    ''' are kept.
    ''' </summary>
    Private Sub CloseForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnExit.Click
        Me.Close()

    End Sub
    ''' <summary>
    ''' Opens the help page through LaunchUrlOrDocument. A failure only sounds a beep, with no
    ''' message and no log entry.
    ''' </summary>
    Private Sub tsbtnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnHelp.Click

        Try
            LaunchUrlOrDocument("http://help.example/configdb")
        Catch ex As Exception
            Beep()
        End Try
    End Sub

End Class
