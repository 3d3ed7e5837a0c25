' Manages a pool of map marker icons and the icon schemes that assign them, storing everything
' through the shared Config object. On load it reads the local and web folder settings, seeds the
' application data MapIcons folder on first use, then fills the scheme combo and the icon list.
' The chosen scheme is held in currentScheme and the chosen magnitude band in currentMagnitude.
' LoadDataForMagnitude paints the scale spinners and the four marker slots from those two fields,
' and each successful icon swap writes through Config and then re-reads the scheme to refresh.
' While code sets control values, m_bloading is raised so the change handlers skip writing back.
Option Explicit On
Option Strict On

Imports QVSConfiguration
Imports System.Text
Imports System.Drawing.Imaging

Public Class FMMIcons
    ''' <summary>
    ''' Snapshot of the scheme chosen in cboMarkerScheme, as returned by Config.GetIconSchemeData.
    ''' After a successful icon swap it is replaced rather than edited, so the display matches
    ''' stored data. Its SchemeName is the key that every update handler passes to Config.
    ''' </summary>
    Private currentScheme As New IconSchemeData
    ''' <summary>
    ''' Magnitude band whose icons and scales are on show, normally 1 to 9. LoadDataForMagnitude
    ''' sets it, and ChangeScales, DisplayScales and GetRequest read it to pick the band. The scale
    ''' code treats 0 as band 1.
    ''' </summary>
    Private currentMagnitude As Integer = 1
    ''' <summary>
    ''' Raised while code fills controls so that ChangeScales and MagnitudeOptionChanged ignore the
    ''' events this causes. It starts True, so nothing is written during form construction before
    ''' the first load finishes.
    ''' </summary>
    Private m_bloading As Boolean = True
    ''' <summary>
    ''' Local folder and web base address for icon files. They are read from stored parameters on
    ''' load and changed by SetLocalFolder and SetWebFolder. AddIconToPool refuses to run unless
    ''' both are non-blank.
    ''' </summary>
    Private m_strLocalFolder As String = ""
    Private m_strWebFolder As String = ""

    ''' <summary>
    ''' Lists every scheme that uses the icon selected in the pool as one comma-joined message. It
    ''' does nothing when no icon is selected.
    ''' </summary>
    Private Sub IconInSchemes(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWhichSchemes.Click
        Dim strMessage As String
        Dim strText As String
        Dim strScheme As String
        Dim ltblSchemes As List(Of String)

        If lstIcons.SelectedIndex >= 0 Then
            ltblSchemes = New List(Of String)
            strText = ""
            strText = lstIcons.SelectedItem.ToString
            strMessage = "Icon " & strText & " was found in:" & vbNewLine & vbNewLine

            ' Config.WhichIconSchemes returns the names of the schemes holding this icon; an empty
            ' list takes the not-found branch.
            ltblSchemes = Config.WhichIconSchemes(strText)
            If ltblSchemes.Count > 0 Then
                For Each strScheme In ltblSchemes
                    strMessage &= strScheme & ", "
                Next

                ' Each name was appended with a trailing comma and space. For schemes A and B the
                ' text ends "A, B, ", trimming leaves "A, B," and the Substring cuts it to "A, B".
                strText = strMessage.Trim
                strMessage = strText.Substring(0, strText.Length - 1)
                MessageBox.Show(strMessage, AppTitle, MessageBoxButtons.OK)
            Else
                MessageBox.Show("Icon " & strText & " was not found in any schemes.", AppTitle, MessageBoxButtons.OK)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick one or more image files and adds each as a new pool icon. The file is
    ''' copied into the local icon folder and into the application data MapIcons folder, and
    ''' placeholder-based paths are stored. Names already in the pool are skipped and listed
    ''' afterwards in one message.
    ''' </summary>
    Private Sub AddIconToPool(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddIconToPool.Click
        Dim ofdChooser As New OpenFileDialog
        Dim strName As String = ""
        Dim intC As Integer = 0
        Dim strFilename As String = ""
        Dim ltblExists As New List(Of String)
        Dim ltblIcons As New List(Of String)

        ' Both folder settings must be non-blank before any file is chosen; otherwise only the
        ' warning at the end is shown.
        If m_strWebFolder.Trim > "" AndAlso m_strLocalFolder.Trim > "" Then
            With ofdChooser
                .CheckFileExists = True
                .CheckPathExists = True
                .Multiselect = True
                .Filter = "Image Files (*.png,*.jpg,*.bmp)|*.png;*.jpg;*.bmp"
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' With several files selected, FileNames holds them all; with one, FileName is
                    ' used. A cancelled dialog leaves the list empty, so the loop below is
                    ' skipped.
                    If .FileNames.Length > 1 Then
                        For Each strFile As String In .FileNames
                            ltblIcons.Add(strFile)
                        Next

                    Else
                        If .FileName.Trim > "" Then
                            ltblIcons.Add(.FileName)
                        End If
                    End If
                End If
            End With

            If ltblIcons.Count > 0 Then
                For Each strFile As String In ltblIcons
                    ' The pool name comes from the file path via FileOrExtensionFromPath. This
                    ' name, not the file name, is what IconExists checks for duplicates.
                    strName = FileOrExtensionFromPath(strFile, False)
                    If Config.IconExists(strName) Then
                        ltblExists.Add(strName)
                    Else
                        ' Config.IconData is one shared buffer: it is cleared, filled for this
                        ' icon and then committed by SetIconData. These calls must stay in this
                        ' order within one loop pass.
                        Config.IconData.ClearClassData()
                        Config.IconData.IconName = strName

                        ' strFilename is the file-name part, used for the copies and the stored
                        ' paths, while strName stays the pool name shown in the list.
                        strFilename = NameFromPathAndFilename(strFile, False)

                        'check that the file does actually not exist in these locations. Could exist in pool but not in folders.

                        If Not ofdChooser.FileName.Contains(m_strLocalFolder) AndAlso Not My.Computer.FileSystem.FileExists(m_strLocalFolder & "\" & strFilename) Then
                            My.Computer.FileSystem.CopyFile(strFile, m_strLocalFolder & "\" & strFilename)
                        End If

                        ' DisplayIcon resolves $AppDir paths to the application data MapIcons
                        ' folder, so a copy is placed there. A file of that name that is already
                        ' there is kept, not overwritten.
                        If Not My.Computer.FileSystem.FileExists(Config.ApplicationDataFolder & "\MapIcons\" & strFilename) Then
                            My.Computer.FileSystem.CopyFile(strFile, Config.ApplicationDataFolder & "\MapIcons\" & strFilename)
                        End If

                        ' Paths are stored against placeholders, not as absolute paths. For a
                        ' chosen file star.png the stored values are $AppDir\star.png and
                        ' $WebDir/star.png; the web form uses a forward slash.
                        Config.IconData.LocalIconFile = "$AppDir\" & strFilename
                        Config.IconData.IconFileOnWeb = "$WebDir/" & strFilename

                        Config.SetIconData()
                        ' The new name is appended to the list directly instead of reloading from
                        ' Config, so the list shows additions at the end until LoadIconNames next
                        ' runs.
                        lstIcons.Items.Add(strName)
                    End If
                Next

                ' Skipped duplicates are reported once, after all other files were added, joined
                ' with four spaces between names.
                If ltblExists.Count > 0 Then
                    strFilename = "The following icon names were not added as the name already exists in the list:" & vbNewLine & vbNewLine
                    For Each strName In ltblExists
                        strFilename &= strName & "    "
                    Next

                    MessageBox.Show(strFilename, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Else
            MessageBox.Show("In order to add icons the web/local folder pair must be set.", AppTitle, MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' Opens the hot-spot editor for an icon and fills it from Config.IconData. On OK it writes the
    ''' edited position, modes and hot-spot flag back through SetIconData.
    ''' </summary>
    Private Sub EditIconDetails(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles lblPUM.DoubleClick, lstIcons.DoubleClick
        Dim ifmIcon As New FIconEdit
        Dim lblIcon As Label
        Dim lstIcon As ListBox
        Dim intResult As DialogResult = Windows.Forms.DialogResult.Cancel

        ' The label and the list both open this editor. The icon name comes from the label text or
        ' the selected list item; with no item selected the list's double-click does nothing.
        If TypeOf (Sender) Is Label Then
            lblIcon = TryCast(Sender, Label)
            ifmIcon.lblIconName.Text = lblIcon.Text
            Config.PopulateIconData(lblIcon.Text)
        Else
            lstIcon = TryCast(Sender, ListBox)
            If lstIcon.SelectedIndex < 0 Then Exit Sub
            ifmIcon.lblIconName.Text = lstIcon.SelectedItem.ToString
            Config.PopulateIconData(lstIcon.SelectedItem.ToString)
        End If

        ' PopulateIconData reports problems through Config.ConfigErrors rather than a return
        ' value. A non-empty error list means IconData may not hold this icon, so the editor is
        ' not shown.
        If Config.ConfigErrors.Count = 0 Then
            ifmIcon.txtXPos.Text = CStr(Config.IconData.HotX)

            ' The stored mode letters map to combo positions: "f" is index 0 and "p" is index 1.
            ' Anything else, including "r" or an empty value, falls to index 2.
            If Config.IconData.HotXMode = "f" Then
                ifmIcon.cboXType.SelectedIndex = 0
            ElseIf Config.IconData.HotXMode = "p" Then
                ifmIcon.cboXType.SelectedIndex = 1
            Else
                ifmIcon.cboXType.SelectedIndex = 2
            End If

            ifmIcon.txtYPos.Text = CStr(Config.IconData.HotY)

            If Config.IconData.HotYMode = "f" Then
                ifmIcon.cboYType.SelectedIndex = 0
            ElseIf Config.IconData.HotYMode = "p" Then
                ifmIcon.cboYType.SelectedIndex = 1
            Else
                ifmIcon.cboYType.SelectedIndex = 2
            End If

            ifmIcon.chkUseHS.Checked = Config.IconData.UseHotSpot

            intResult = ifmIcon.ShowDialog
            If intResult = Windows.Forms.DialogResult.OK Then
                ' Val reads the leading number of the text and yields 0 when there is none, so
                ' "12px" saves 12 and "abc" saves 0; no error is raised here.
                Config.IconData.HotX = CDec(Val(ifmIcon.txtXPos.Text))
                ' The reverse mapping always writes one of f, p or r, so an unrecognised stored
                ' mode becomes "r" after any OK in this dialog.
                If ifmIcon.cboXType.SelectedIndex = 0 Then
                    Config.IconData.HotXMode = "f"
                ElseIf ifmIcon.cboXType.SelectedIndex = 1 Then
                    Config.IconData.HotXMode = "p"
                Else
                    Config.IconData.HotXMode = "r"
                End If
                Config.IconData.HotY = CDec(Val(ifmIcon.txtYPos.Text))
                If ifmIcon.cboYType.SelectedIndex = 0 Then
                    Config.IconData.HotYMode = "f"
                ElseIf ifmIcon.cboYType.SelectedIndex = 1 Then
                    Config.IconData.HotYMode = "p"
                Else
                    Config.IconData.HotYMode = "r"
                End If

                Config.IconData.UseHotSpot = ifmIcon.chkUseHS.Checked

                ' SetIconData commits the IconData buffer that PopulateIconData filled above.
                ' Success is judged only by whether ConfigErrors is empty afterwards.
                Config.SetIconData()

                If Config.ConfigErrors.Count > 0 Then
                    MessageBox.Show(":( Sorry something went wrong. If this persists please contact IxneNex.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    MessageBox.Show(":) The icon was updated.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Else
            MessageBox.Show(":( Sorry something went wrong. If this persists please contact IxneNex.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Saves a normal or highlight scale spinner value into the current scheme for the current
    ''' band. The field name combines the band with the spinner's Tag: band 3 with Tag "PUMH" gives
    ''' M3HighlightScale, and band 0 or 1 with "PUMN" gives M1NormalScale.
    ''' </summary>
    Private Sub ChangeScales(sender As Object, e As System.EventArgs) Handles nudPUMHigh.ValueChanged, nudPUMNorm.ValueChanged
        Dim nudScale As NumericUpDown
        Dim blnSuccess As Boolean
        Dim strScale As String = ""

        ' Skipped while DisplayScales or the load routines set the spinner values, so showing a
        ' band never writes its values back.
        If m_bloading Then Exit Sub

        nudScale = TryCast(sender, NumericUpDown)
        blnSuccess = False

        ' This Select only picks the field name. A band outside 0 to 9 or an unknown Tag leaves
        ' strScale empty.
        Select Case currentMagnitude
            Case 0, 1
                Select Case nudScale.Tag.ToString
                    Case "PUMH"
                        strScale = "M1HighlightScale"
                    Case "PUMN"
                        strScale = "M1NormalScale"
                End Select

            Case 2
                Select Case nudScale.Tag.ToString
                    Case "PUMH"
                        strScale = "M2HighlightScale"
                    Case "PUMN"
                        strScale = "M2NormalScale"
                End Select
            Case 3
                Select Case nudScale.Tag.ToString
                    Case "PUMH"
                        strScale = "M3HighlightScale"
                    Case "PUMN"
                        strScale = "M3NormalScale"
                End Select
            Case 4
                Select Case nudScale.Tag.ToString
                    Case "PUMH"
                        strScale = "M4HighlightScale"
                    Case "PUMN"
                        strScale = "M4NormalScale"
                End Select
            Case 5
                Select Case nudScale.Tag.ToString
                    Case "PUMH"
                        strScale = "M5HighlightScale"
                    Case "PUMN"
                        strScale = "M5NormalScale"
                End Select

            Case 6
                Select Case nudScale.Tag.ToString
                    Case "PUMH"
                        strScale = "M6HighlightScale"
                    Case "PUMN"
                        strScale = "M6NormalScale"
                End Select

            Case 7
                Select Case nudScale.Tag.ToString
                    Case "PUMH"
                        strScale = "M7HighlightScale"
                    Case "PUMN"
                        strScale = "M7NormalScale"
                End Select

            Case 8
                Select Case nudScale.Tag.ToString
                    Case "PUMH"
                        strScale = "M8HighlightScale"
                    Case "PUMN"
                        strScale = "M8NormalScale"
                End Select

            Case 9
                Select Case nudScale.Tag.ToString
                    Case "PUMH"
                        strScale = "M9HighlightScale"
                    Case "PUMN"
                        strScale = "M9NormalScale"
                End Select

        End Select

        ' The invariant culture is used for formatting, so 1.5 is sent as "1.5" even where the
        ' local decimal separator is a comma. The last argument is False, as for every update
        ' except the two overlay text fields.
        blnSuccess = Config.UpdateIconSchemeMember(currentScheme.SchemeName, strScale, nudScale.Value.ToString(Globalization.CultureInfo.InvariantCulture), False)

        If Not blnSuccess Then
            MessageBox.Show("Failed to set the value. If this condition persists please contact IxneNex.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub AddIconsFromList(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MessageBox.Show("In order to add from a list the local and web folders must be set.", AppTitle, MessageBoxButtons.OK)
    End Sub

    ''' <summary>
    ''' Deletes the selected pool icon only when no scheme uses it, then reloads the list from
    ''' Config so it matches the stored pool. It does nothing when no icon is selected.
    ''' </summary>
    Private Sub RemoveAnIcon(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveFromPool.Click
        Dim ltblSchemes As List(Of String)
        Dim strText As String = ""

        If lstIcons.SelectedIndex >= 0 Then
            ltblSchemes = New List(Of String)
            strText = ""
            strText = lstIcons.SelectedItem.ToString

            ltblSchemes = Config.WhichIconSchemes(strText)

            If ltblSchemes.Count > 0 Then
                MessageBox.Show("Icon " & strText & " was found in 1 or more schemes and therefore cannot be deleted.", AppTitle, MessageBoxButtons.OK)
            Else
                ' On failure the list is left untouched and only the error is shown.
                If Config.DeleteIconFromPool(strText) Then
                    LoadIconNames()
                Else
                    MessageBox.Show("Failed to delete the icon.", AppTitle, MessageBoxButtons.OK)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lets the user browse to the local icon folder, starting from the current setting. The field
    ''' is updated as soon as OK is pressed, before the parameter is stored, so it keeps the new
    ''' path even if storing fails.
    ''' </summary>
    Private Sub SetLocalFolder(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetLocalFolder.Click
        Dim fbdSelector As New FolderBrowserDialog

        With fbdSelector
            .ShowNewFolderButton = False
            .SelectedPath = m_strLocalFolder
            .Description = "Find the folder for the local copies of icons - the local dropbox folder."
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                m_strLocalFolder = .SelectedPath
                If Config.SetParameterForID(EnumSets.PValues.pppIconPrivateSide, m_strLocalFolder) Then
                    MessageBox.Show("Icon Local address was updated", AppTitle, MessageBoxButtons.OK)
                Else
                    MessageBox.Show("Icon Local address update failed", AppTitle, MessageBoxButtons.OK)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Asks for the web base address; a blank or cancelled entry changes nothing. Unlike
    ''' SetLocalFolder, the field is updated only after the parameter is stored successfully.
    ''' </summary>
    Private Sub SetWebFolder(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSetWebFolder.Click
        Dim strFolder As String = ""

        strFolder = InputBox("Paste (or type) the dropbox or web folder here. Do not include trailing / or filenames.", "Icon Web location", m_strWebFolder)
        If strFolder.Trim > "" Then
            If Config.SetParameterForID(EnumSets.PValues.pppIconPublicSide, strFolder) Then
                MessageBox.Show("Icon Web address was updated", AppTitle, MessageBoxButtons.OK)
                m_strWebFolder = strFolder
            Else
                MessageBox.Show("Icon Web address update failed", AppTitle, MessageBoxButtons.OK)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Creates a new icon scheme by cloning through Config under a name the user supplies. Blank
    ''' and existing names are refused, and on success the name is added to the scheme combo.
    ''' </summary>
    Private Sub NewScheme(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNewScheme.Click
        Dim strSchemeName As String
        Dim sndCleaner As StringBuilder

        strSchemeName = InputBox("Enter a name for the scheme (max 50 characters).", "New Scheme Name", "")
        ' Names over 50 characters first lose all their spaces and are cut to 50 only if still too
        ' long. A 60-character name with 12 spaces becomes 48 characters; one with 4 spaces
        ' becomes 56 and is then cut to 50. Names of 50 or fewer keep their spaces.
        If strSchemeName.Length > 50 Then
            sndCleaner = New StringBuilder(strSchemeName)
            sndCleaner.Replace(" ", "")
            strSchemeName = sndCleaner.ToString
            If strSchemeName.Length > 50 Then
                strSchemeName = sndCleaner.ToString.Substring(0, 50)
            End If
        End If

        ' A cancelled InputBox returns an empty string, so cancelling ends here with no message.
        If strSchemeName.Trim > "" Then
            If Config.IconSchemeExists(strSchemeName) Then
                MessageBox.Show("The scheme name already exists.", AppTitle, MessageBoxButtons.OK)
            Else
                If MessageBox.Show("Your new icon scheme - " & strSchemeName & " - will be created as a copy of the default system scheme using the plain markers only. You can then modify it as you wish." & vbNewLine & vbNewLine & "Contunue?", AppTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
                    ' Only the combo gains the name; the new scheme is not selected, so
                    ' currentScheme and the display stay on the previous scheme.
                    If Config.CloneIconScheme(strSchemeName) Then
                        'load the new one
                        cboMarkerScheme.Items.Add(strSchemeName)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected scheme after three checks: it is not the permanent "&lt;System
    ''' Default&gt;", no mapping scheme refers to it, and the user confirms. On success the combo is
    ''' rebuilt, which reselects the first scheme.
    ''' </summary>
    Private Sub DeleteScheme(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeleteScheme.Click
        Dim strSchemeName As String

        If cboMarkerScheme.SelectedIndex >= 0 Then
            strSchemeName = cboMarkerScheme.SelectedItem.ToString
            If strSchemeName <> "<System Default>" Then
                If Not Config.IconSchemeExistsInMapSchemes(strSchemeName) Then
                    If MessageBox.Show("Please confirm that you wish to delete the Icon Scheme " & strSchemeName, AppTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
                        If Not Config.DeleteIconScheme(strSchemeName) Then
                            MessageBox.Show("Failed to delete the selected scheme: " & strSchemeName, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Else
                            'success so reload the schemes
                            LoadIconSchemes()
                        End If
                    End If
                Else
                    MessageBox.Show("The selected scheme is attached to 1 or more mapping schemes and cannot be deleted at this time.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                MessageBox.Show("The default icon scheme is permanent and cannot be deleted.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub

    Private Sub ExitForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFinished.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads the folder settings, creates and seeds the MapIcons folder in application data on
    ''' first run, then fills the scheme combo before the icon list.
    ''' </summary>
    Private Sub FMMIcons_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ltblIcons As New List(Of String)

        'set the local and web folders
        m_strLocalFolder = CStr(Config.GetParameterForID(EnumSets.PValues.pppIconPrivateSide, ""))
        m_strWebFolder = CStr(Config.GetParameterForID(EnumSets.PValues.pppIconPublicSide, ""))

        ' The built-in marker images and the legend are written only when the folder itself is
        ' missing. If the folder exists, none of these files are restored, even if some are
        ' absent. The nine m*_dot files are saved as PNG and the legend as JPEG.
        If Not My.Computer.FileSystem.DirectoryExists(Config.ApplicationDataFolder & "\MapIcons") Then
            My.Computer.FileSystem.CreateDirectory(Config.ApplicationDataFolder & "\MapIcons")
            My.Resources.m1_dot.Save(IO.Path.Combine(Config.ApplicationDataFolder, "MapIcons", "m1_dot.png"), ImageFormat.Png)
            My.Resources.m2_dot.Save(IO.Path.Combine(Config.ApplicationDataFolder, "MapIcons", "m2_dot.png"), ImageFormat.Png)
            My.Resources.m3_dot.Save(IO.Path.Combine(Config.ApplicationDataFolder, "MapIcons", "m3_dot.png"), ImageFormat.Png)
            My.Resources.m4_dot.Save(IO.Path.Combine(Config.ApplicationDataFolder, "MapIcons", "m4_dot.png"), ImageFormat.Png)
            My.Resources.m5_dot.Save(IO.Path.Combine(Config.ApplicationDataFolder, "MapIcons", "m5_dot.png"), ImageFormat.Png)
            My.Resources.m6_dot.Save(IO.Path.Combine(Config.ApplicationDataFolder, "MapIcons", "m6_dot.png"), ImageFormat.Png)
            My.Resources.m7_dot.Save(IO.Path.Combine(Config.ApplicationDataFolder, "MapIcons", "m7_dot.png"), ImageFormat.Png)
            My.Resources.m8_dot.Save(IO.Path.Combine(Config.ApplicationDataFolder, "MapIcons", "m8_dot.png"), ImageFormat.Png)
            My.Resources.m9_dot.Save(IO.Path.Combine(Config.ApplicationDataFolder, "MapIcons", "m9_dot.png"), ImageFormat.Png)
            My.Resources.QVSLegend.Save(IO.Path.Combine(Config.ApplicationDataFolder, "MapIcons", "QVSLegend.jpg"), ImageFormat.Jpeg)
        End If

        ' LoadIconSchemes uses currentMagnitude, still 1 at this point, to choose which band to
        ' show first.
        LoadIconSchemes()
        LoadIconNames()
    End Sub

    ''' <summary>
    ''' Rebuilds the scheme combo from Config and shows the first scheme. m_bloading is raised
    ''' throughout so the control changes do not trigger writes.
    ''' </summary>
    Private Sub LoadIconSchemes()
        Dim lstrSchemes As New List(Of String)
        Dim strItem As String

        m_bloading = True

        cboMarkerScheme.Items.Clear()
        lstrSchemes = Config.GetAvailableIconSchemes

        If lstrSchemes.Count > 0 Then
            For Each strItem In lstrSchemes
                cboMarkerScheme.Items.Add(strItem)
            Next

            ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so the first
            ' scheme's data is fetched here directly. The current band, the one checked, is kept.
            cboMarkerScheme.SelectedIndex = 0

            ' currentScheme must be set before LoadDataForMagnitude and LoadOverlayDetail, because
            ' both read only from it.
            currentScheme = Config.GetIconSchemeData(cboMarkerScheme.SelectedItem.ToString)
            LoadDataForMagnitude(currentMagnitude)
            LoadOverlayDetail()

            cboMarkerScheme.Enabled = True
        Else
            ' With no schemes, the combo holds a single placeholder entry, currentScheme is left
            ' as it was, and the combo's Enabled state is not changed.
            cboMarkerScheme.Items.Add("No schemes found")
            cboMarkerScheme.SelectedIndex = 0
        End If

        m_bloading = False
    End Sub

    ''' <summary>
    ''' Refills the pool list from Config.GetAvailableIcons, which also clears any selection. It
    ''' runs after load and after a deletion.
    ''' </summary>
    Private Sub LoadIconNames()
        Dim lstrIcons As New List(Of String)
        Dim strItem As String

        m_bloading = True

        lstIcons.Items.Clear()
        lstrIcons = Config.GetAvailableIcons

        If lstrIcons.Count > 0 Then
            For Each strItem In lstrIcons
                lstIcons.Items.Add(strItem)
            Next
        End If

        m_bloading = False
    End Sub

    ''' <summary>
    ''' A radio button raises CheckedChanged both when it is unchecked and when it becomes checked.
    ''' The handler therefore ignores the sender and loads whichever band is checked at that moment;
    ''' if none is checked, nothing happens.
    ''' </summary>
    Private Sub MagnitudeOptionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optM1.CheckedChanged, optM2.CheckedChanged, optM3.CheckedChanged, optM4.CheckedChanged, optM5.CheckedChanged, optM6.CheckedChanged, optM7.CheckedChanged, optM8.CheckedChanged, optM9.CheckedChanged
        If m_bloading Then Exit Sub

        If optM1.Checked Then
            LoadDataForMagnitude(1)
        ElseIf optM2.Checked Then
            LoadDataForMagnitude(2)
        ElseIf optM3.Checked Then
            LoadDataForMagnitude(3)
        ElseIf optM4.Checked Then
            LoadDataForMagnitude(4)
        ElseIf optM5.Checked Then
            LoadDataForMagnitude(5)
        ElseIf optM6.Checked Then
            LoadDataForMagnitude(6)
        ElseIf optM7.Checked Then
            LoadDataForMagnitude(7)
        ElseIf optM8.Checked Then
            LoadDataForMagnitude(8)
        ElseIf optM9.Checked Then
            LoadDataForMagnitude(9)
        End If
    End Sub

    ''' <summary>
    ''' Handles the four slot buttons, whose Tag (FM, IFM, IOM or PUM) names the slot. It assigns
    ''' the icon selected in the pool to that slot, or clears the slot, for the current scheme and
    ''' band.
    ''' </summary>
    Private Sub GetRequest(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPUM.Click, cmdIOM.Click, cmdFM.Click, cmdIFM.Click
        Dim cmdCaller As Button
        Dim lblLabel As Label = Nothing

        Dim strRequest As String = ""
        Dim strName As String
        Dim strIconType As String = ""
        Dim blnbutMatched As Boolean = False
        Dim blnCheck As Boolean = True

        strName = ""
        blnbutMatched = False
        blnCheck = True

        cmdCaller = TryCast(sender, Button)
        If cmdCaller IsNot Nothing Then
            'If the default scheme is selected but the box not checked then plain is taken out.
            If cmdCaller.Name = cmdPUM.Name AndAlso cboMarkerScheme.SelectedItem.ToString = "<System Default>" AndAlso Not chkSetDefault.Checked Then
                MessageBox.Show("You cannot change the plain unmarked icon of the System Default unless you tick the check box below the scheme name. All other icons can be amended in the System Default.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                blnCheck = False
            ElseIf cmdCaller.Name = cmdPUM.Name AndAlso cboMarkerScheme.SelectedItem.ToString = "<System Default>" AndAlso lstIcons.SelectedIndex < 0 Then
                MessageBox.Show("You cannot remove the plain unmarked icon of the System Default, only change it. You must select an icon in the pool to be able to make this change.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                blnCheck = False
            End If

            If blnCheck Then
                If lstIcons.SelectedIndex >= 0 Then
                    strName = lstIcons.SelectedItem.ToString
                    strIconType = cmdCaller.Tag.ToString

                    ' The Tag picks both the prompt text and the label showing the slot's current
                    ' icon. lblLabel is used below to check whether there is anything to remove.
                    Select Case strIconType
                        Case "FM"
                            strRequest = "Change the Felt Icon to "
                            lblLabel = lblFM
                        Case "IFM"
                            strRequest = "Change the Combined Icon to "
                            lblLabel = lblIFM
                        Case "IOM"
                            strRequest = "Change the Information Icon to "
                            lblLabel = lblIOM
                        Case "PUM"
                            strRequest = "Change the Plain Unmarked Icon to "
                            lblLabel = lblPUM
                    End Select

                    ' For the default scheme's plain slot the prompt is a simple Yes/No change.
                    ' The Cancel-means-remove path below is not offered, which keeps that slot
                    ' from being emptied.
                    If cmdCaller.Name = cmdPUM.Name AndAlso cboMarkerScheme.SelectedItem.ToString = "<System Default>" Then
                        strRequest &= strName
                        If MessageBox.Show(strRequest, AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                            blnbutMatched = True
                        End If
                    Else
                        ' For other slots, Cancel leads to a second question that clears the slot,
                        ' asked only when its label shows an icon. strName is then set to empty,
                        ' so SwapSchemeIcon receives a blank name as the removal request.
                        strRequest &= strName & vbNewLine & vbNewLine & "Clicking Cancel will ask if you wish to remove the setting."
                        If MessageBox.Show(strRequest, AppTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK Then
                            blnbutMatched = True
                        ElseIf lblLabel.Text.Trim > "" Then
                            'remove the current icon def
                            strName = ""
                            strRequest = "Do you wish to remove the current icon from this setting?"
                            If MessageBox.Show(strRequest, AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                                blnbutMatched = True
                            End If
                        End If
                    End If

                    If blnbutMatched Then
                        ' After a successful swap the scheme is re-read from Config and the band
                        ' redrawn, because currentScheme is a snapshot and would still hold the
                        ' old icon.
                        If Not Config.SwapSchemeIcon(currentScheme.SchemeName, currentMagnitude, strIconType, strName) Then
                            MessageBox.Show("Failed to change the tcon.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Else
                            currentScheme = Config.GetIconSchemeData(cboMarkerScheme.SelectedItem.ToString)
                            LoadDataForMagnitude(currentMagnitude)
                        End If
                    End If
                Else
                    'must ask if remove setting - which if it is a blank anyway will be unecessary
                    strName = ""
                    ' With nothing selected in the pool, the only possible action is clearing the
                    ' slot. The question is asked only when the slot's label is non-blank, and the
                    ' empty strName passed below requests the removal.
                    strRequest = "Do you wish to remove the current icon from the "
                    strIconType = cmdCaller.Tag.ToString

                    Select Case strIconType
                        Case "FM"
                            strRequest &= "Felt Icon"
                            lblLabel = lblFM
                        Case "IFM"
                            strRequest &= "Combined Icon"
                            lblLabel = lblIFM
                        Case "IOM"
                            strRequest &= "Information Icon"
                            lblLabel = lblIOM
                        Case "PUM"
                            strRequest &= "Plain Unmarked Icon"
                            lblLabel = lblPUM
                    End Select
                    strRequest &= " setting?"
                    If lblLabel.Text.Trim > "" AndAlso MessageBox.Show(strRequest, AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        blnbutMatched = True
                    End If

                    If blnbutMatched Then
                        If Not Config.SwapSchemeIcon(currentScheme.SchemeName, currentMagnitude, strIconType, strName) Then
                            MessageBox.Show("Failed to change the tcon.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Else
                            currentScheme = Config.GetIconSchemeData(cboMarkerScheme.SelectedItem.ToString)
                            LoadDataForMagnitude(currentMagnitude)
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub MarkerSchemeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMarkerScheme.SelectionChangeCommitted
        ' Runs only when the user commits a combo choice. It loads the chosen scheme, keeps the
        ' current band, and refreshes the overlay fields.
        currentScheme = Config.GetIconSchemeData(cboMarkerScheme.SelectedItem.ToString)
        LoadDataForMagnitude(currentMagnitude)
        LoadOverlayDetail()

        'set chkDefault visible only for the system default plain marker
        If currentScheme.SchemeName = "<System Default>" Then
            chkSetDefault.Visible = True
        Else
            chkSetDefault.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Sets the scale spinners and the four slot icons for a band from currentScheme. DisplayIcon
    ''' has already shown the first error it meets, so the method stops at the first failing slot,
    ''' and later slots keep the previous band's icons. A band outside 1 to 9 only updates
    ''' currentMagnitude.
    ''' </summary>
    Private Sub LoadDataForMagnitude(ByVal Magnitude As Integer)
        Dim icon As New MapIconData
        Dim strSchemeName As String = ""
        Dim strIconScheme As String = ""

        ' Stored first because DisplayScales reads currentMagnitude instead of taking the band as
        ' an argument.
        currentMagnitude = Magnitude

        Select Case Magnitude
            Case 1
                'Set the scales
                DisplayScales(nudPUMNorm, nudPUMHigh)

                'Now do the icons
                DisplayIcon(currentScheme.M1PlainMarkerIcon.Trim, picPUM, lblPUM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
                DisplayIcon(currentScheme.M1InfoMarkerIcon.Trim, picIOM, lblIOM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
                DisplayIcon(currentScheme.M1FeltMarkerIcon.Trim, picFM, lblFM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
                DisplayIcon(currentScheme.M1CombinedMarkerIcon.Trim, picIFM, lblIFM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If

            Case 2
                'Set the scales
                DisplayScales(nudPUMNorm, nudPUMHigh)

                DisplayIcon(currentScheme.M2PlainMarkerIcon.Trim, picPUM, lblPUM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
                DisplayIcon(currentScheme.M2InfoMarkerIcon.Trim, picIOM, lblIOM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
                DisplayIcon(currentScheme.M2FeltMarkerIcon.Trim, picFM, lblFM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
                DisplayIcon(currentScheme.M2CombinedMarkerIcon.Trim, picIFM, lblIFM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
            Case 3
                'Set the scales
                DisplayScales(nudPUMNorm, nudPUMHigh)

                DisplayIcon(currentScheme.M3PlainMarkerIcon.Trim, picPUM, lblPUM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
                DisplayIcon(currentScheme.M3InfoMarkerIcon.Trim, picIOM, lblIOM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
                DisplayIcon(currentScheme.M3FeltMarkerIcon.Trim, picFM, lblFM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
                DisplayIcon(currentScheme.M3CombinedMarkerIcon.Trim, picIFM, lblIFM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
            Case 4
                'Set the scales
                DisplayScales(nudPUMNorm, nudPUMHigh)

                DisplayIcon(currentScheme.M4PlainMarkerIcon.Trim, picPUM, lblPUM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
                DisplayIcon(currentScheme.M4InfoMarkerIcon.Trim, picIOM, lblIOM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
                DisplayIcon(currentScheme.M4FeltMarkerIcon.Trim, picFM, lblFM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
                DisplayIcon(currentScheme.M4CombinedMarkerIcon.Trim, picIFM, lblIFM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
            Case 5
                'Set the scales
                DisplayScales(nudPUMNorm, nudPUMHigh)

                DisplayIcon(currentScheme.M5PlainMarkerIcon.Trim, picPUM, lblPUM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
                DisplayIcon(currentScheme.M5InfoMarkerIcon.Trim, picIOM, lblIOM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
                DisplayIcon(currentScheme.M5FeltMarkerIcon.Trim, picFM, lblFM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
                DisplayIcon(currentScheme.M5CombinedMarkerIcon.Trim, picIFM, lblIFM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
            Case 6
                'Set the scales
                DisplayScales(nudPUMNorm, nudPUMHigh)

                DisplayIcon(currentScheme.M6PlainMarkerIcon.Trim, picPUM, lblPUM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
                DisplayIcon(currentScheme.M6InfoMarkerIcon.Trim, picIOM, lblIOM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
                DisplayIcon(currentScheme.M6FeltMarkerIcon.Trim, picFM, lblFM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
                DisplayIcon(currentScheme.M6CombinedMarkerIcon.Trim, picIFM, lblIFM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
            Case 7
                'Set the scales
                DisplayScales(nudPUMNorm, nudPUMHigh)

                DisplayIcon(currentScheme.M7PlainMarkerIcon.Trim, picPUM, lblPUM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
                DisplayIcon(currentScheme.M7InfoMarkerIcon.Trim, picIOM, lblIOM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
                DisplayIcon(currentScheme.M7FeltMarkerIcon.Trim, picFM, lblFM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
                DisplayIcon(currentScheme.M7CombinedMarkerIcon.Trim, picIFM, lblIFM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
            Case 8
                'Set the scales
                DisplayScales(nudPUMNorm, nudPUMHigh)

                DisplayIcon(currentScheme.M8PlainMarkerIcon.Trim, picPUM, lblPUM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
                DisplayIcon(currentScheme.M8InfoMarkerIcon.Trim, picIOM, lblIOM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
                DisplayIcon(currentScheme.M8FeltMarkerIcon.Trim, picFM, lblFM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
                DisplayIcon(currentScheme.M8CombinedMarkerIcon.Trim, picIFM, lblIFM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
            Case 9
                'Set the scales
                DisplayScales(nudPUMNorm, nudPUMHigh)

                DisplayIcon(currentScheme.M9PlainMarkerIcon.Trim, picPUM, lblPUM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
                DisplayIcon(currentScheme.M9InfoMarkerIcon.Trim, picIOM, lblIOM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
                DisplayIcon(currentScheme.M9FeltMarkerIcon.Trim, picFM, lblFM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
                DisplayIcon(currentScheme.M9CombinedMarkerIcon.Trim, picIFM, lblIFM)
                If Config.ConfigErrors.Count > 0 Then
                    Exit Sub
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Copies the overlay, rotation, screen and size settings of currentScheme into their controls.
    ''' FindStringExact returns -1 when a stored unit is not in a combo's list, which leaves that
    ''' combo with no selection. Setting SelectedIndex from code does not raise
    ''' SelectionChangeCommitted, so UnitsSelectionChanged does not write these values back.
    ''' </summary>
    Private Sub LoadOverlayDetail()
        With currentScheme
            txtOverlayTitle.Text = .OverlayTitle
            chkOverlayVisible.Checked = .OverlayVisible
            txtImageHttp.Text = .OverlayIconFile

            txtOverX.Text = .OverlayX.ToString
            cboOverXUnits.SelectedIndex = cboOverXUnits.FindStringExact(.OverlayXUnits)
            txtOverY.Text = .OverlayY.ToString
            cboOverYUnits.SelectedIndex = cboOverYUnits.FindStringExact(.OverlayYUnits)

            txtRotX.Text = .RotationX.ToString
            cboRotXUnits.SelectedIndex = cboRotXUnits.FindStringExact(.RotationXUnits)
            txtRotY.Text = .RotationY.ToString
            cboRotYUnits.SelectedIndex = cboRotYUnits.FindStringExact(.RotationYUnits)

            txtScrX.Text = .ScreenX.ToString
            cboScrXUnits.SelectedIndex = cboScrXUnits.FindStringExact(.ScreenXUnits)
            txtScrY.Text = .ScreenY.ToString
            cboScrYUnits.SelectedIndex = cboScrYUnits.FindStringExact(.ScreenYUnits)

            txtSizeX.Text = .SizeX.ToString
            cboSizeXUnits.SelectedIndex = cboSizeXUnits.FindStringExact(.SizeXUnits)
            txtSizeY.Text = .SizeY.ToString
            cboSizeYUnits.SelectedIndex = cboSizeYUnits.FindStringExact(.SizeYUnits)
        End With
    End Sub

    ''' <summary>
    ''' Saves a unit choice as soon as the user commits it. The sender's name picks the scheme
    ''' field; for example, cboRotYUnits writes RotationYUnits with the chosen item text.
    ''' </summary>
    Private Sub UnitsSelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOverXUnits.SelectionChangeCommitted, cboOverYUnits.SelectionChangeCommitted, cboRotXUnits.SelectionChangeCommitted, cboRotYUnits.SelectionChangeCommitted, cboScrXUnits.SelectionChangeCommitted, cboScrYUnits.SelectionChangeCommitted, cboSizeXUnits.SelectionChangeCommitted, cboSizeYUnits.SelectionChangeCommitted
        Dim blnCheck As Boolean = False
        Dim cboCombo As ComboBox

        cboCombo = CType(sender, ComboBox)

        If cboCombo.SelectedIndex > -1 Then
            Select Case cboCombo.Name
                Case cboOverXUnits.Name
                    blnCheck = Config.UpdateIconSchemeMember(currentScheme.SchemeName, "OverlayXUnits", cboCombo.SelectedItem.ToString, False)
                Case cboOverYUnits.Name
                    blnCheck = Config.UpdateIconSchemeMember(currentScheme.SchemeName, "OverlayYUnits", cboCombo.SelectedItem.ToString, False)
                Case cboRotXUnits.Name
                    blnCheck = Config.UpdateIconSchemeMember(currentScheme.SchemeName, "RotationXUnits", cboCombo.SelectedItem.ToString, False)
                Case cboRotYUnits.Name
                    blnCheck = Config.UpdateIconSchemeMember(currentScheme.SchemeName, "RotationYUnits", cboCombo.SelectedItem.ToString, False)
                Case cboScrXUnits.Name
                    blnCheck = Config.UpdateIconSchemeMember(currentScheme.SchemeName, "ScreenXUnits", cboCombo.SelectedItem.ToString, False)
                Case cboScrYUnits.Name
                    blnCheck = Config.UpdateIconSchemeMember(currentScheme.SchemeName, "ScreenYUnits", cboCombo.SelectedItem.ToString, False)
                Case cboSizeXUnits.Name
                    blnCheck = Config.UpdateIconSchemeMember(currentScheme.SchemeName, "SizeXUnits", cboCombo.SelectedItem.ToString, False)
                Case cboSizeYUnits.Name
                    blnCheck = Config.UpdateIconSchemeMember(currentScheme.SchemeName, "SizeYUnits", cboCombo.SelectedItem.ToString, False)
            End Select
        End If

        If Not blnCheck Then
            MessageBox.Show("The value " & cboCombo.SelectedItem.ToString & " was not saved to the database due to an error. If this persists please contact IxneNex.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Saves a text box when it loses focus, whether or not its text changed. Each box maps to one
    ''' scheme field and sends its trimmed text. Only the image address and the overlay title pass
    ''' True as the last argument.
    ''' </summary>
    Private Sub OverlayValuesChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtImageHttp.Leave, txtOverlayTitle.Leave, txtOverX.Leave, txtOverY.Leave, txtRotX.Leave, txtRotY.Leave, txtScrX.Leave, txtScrY.Leave, txtSizeX.Leave, txtSizeY.Leave
        Dim blnCheck As Boolean = False
        Dim txtText As TextBox

        txtText = CType(sender, TextBox)

        Select Case txtText.Name
            Case txtImageHttp.Name
                blnCheck = Config.UpdateIconSchemeMember(currentScheme.SchemeName, "SOIcon", txtText.Text.Trim, True)
            Case txtOverlayTitle.Name
                blnCheck = Config.UpdateIconSchemeMember(currentScheme.SchemeName, "ScreenOverlayName", txtText.Text.Trim, True)
            Case txtOverX.Name
                blnCheck = Config.UpdateIconSchemeMember(currentScheme.SchemeName, "OverlayX", txtText.Text.Trim, False)
            Case txtOverY.Name
                blnCheck = Config.UpdateIconSchemeMember(currentScheme.SchemeName, "OverlayY", txtText.Text.Trim, False)
            Case txtRotX.Name
                blnCheck = Config.UpdateIconSchemeMember(currentScheme.SchemeName, "RotationX", txtText.Text.Trim, False)
            Case txtRotY.Name
                blnCheck = Config.UpdateIconSchemeMember(currentScheme.SchemeName, "RotationY", txtText.Text.Trim, False)
            Case txtScrX.Name
                blnCheck = Config.UpdateIconSchemeMember(currentScheme.SchemeName, "ScreenX", txtText.Text.Trim, False)
            Case txtScrY.Name
                blnCheck = Config.UpdateIconSchemeMember(currentScheme.SchemeName, "ScreenY", txtText.Text.Trim, False)
            Case txtSizeX.Name
                blnCheck = Config.UpdateIconSchemeMember(currentScheme.SchemeName, "SizeX", txtText.Text.Trim, False)
            Case txtSizeY.Name
                blnCheck = Config.UpdateIconSchemeMember(currentScheme.SchemeName, "SizeY", txtText.Text.Trim, False)
        End Select

        If Not blnCheck Then
            MessageBox.Show("The value " & txtText.Text.Trim & " was not saved to the database due to an error. If this persists please contact IxneNex.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Stores the overlay visibility in the SOVisible field, as "1" when checked and "0" otherwise.
    ''' </summary>
    Private Sub OverlayVisibilityChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'The screen overlay visibility flag has been checked or unchecked
        Dim blnCheck As Boolean = False
        Dim blnVisibility As String = "0"

        If chkOverlayVisible.Checked Then blnVisibility = "1"

        blnCheck = Config.UpdateIconSchemeMember(currentScheme.SchemeName, "SOVisible", blnVisibility, False)
        If Not blnCheck Then
            MessageBox.Show("The visibility change was not saved to the database due to an error. If this persists please contact IxneNex.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Sets the normal and highlight spinners from currentScheme for currentMagnitude, showing band
    ''' 0 as band 1. m_bloading is raised around the assignments so ChangeScales does not save them
    ''' back, and it is set False afterwards whatever it was before. A stored scale outside a
    ''' spinner's Minimum to Maximum range makes the Value assignment throw.
    ''' </summary>
    Private Sub DisplayScales(ByRef nudNorm As NumericUpDown, ByRef nudHigh As NumericUpDown)
        m_bloading = True

        Select Case currentMagnitude
            Case 0, 1
                nudNorm.Value = currentScheme.M1NormalScale
                nudHigh.Value = currentScheme.M1HighlightScale
            Case 2
                nudNorm.Value = currentScheme.M2NormalScale
                nudHigh.Value = currentScheme.M2HighlightScale
            Case 3
                nudNorm.Value = currentScheme.M3NormalScale
                nudHigh.Value = currentScheme.M3HighlightScale
            Case 4
                nudNorm.Value = currentScheme.M4NormalScale
                nudHigh.Value = currentScheme.M4HighlightScale
            Case 5
                nudNorm.Value = currentScheme.M5NormalScale
                nudHigh.Value = currentScheme.M5HighlightScale
            Case 6
                nudNorm.Value = currentScheme.M6NormalScale
                nudHigh.Value = currentScheme.M6HighlightScale
            Case 7
                nudNorm.Value = currentScheme.M7NormalScale
                nudHigh.Value = currentScheme.M7HighlightScale
            Case 8
                nudNorm.Value = currentScheme.M8NormalScale
                nudHigh.Value = currentScheme.M8HighlightScale
            Case 9
                nudNorm.Value = currentScheme.M9NormalScale
                nudHigh.Value = currentScheme.M9HighlightScale
        End Select

        m_bloading = False
    End Sub

    ''' <summary>
    ''' Shows one slot: the icon name in the label and its local image as the picture box
    ''' background. A blank name clears the label, image and tooltip. Otherwise PopulateIconData
    ''' loads the icon's record into Config.IconData; on error the first message is shown and the
    ''' slot is cleared.
    ''' </summary>
    Private Sub DisplayIcon(ByVal IconName As String, ByRef imageBox As PictureBox, ByRef labelBox As Label)
        Dim strName As String = ""
        Dim strLocalIcon As String = ""

        If IconName.Trim > "" Then
            labelBox.Text = IconName
            Config.PopulateIconData(IconName)
            If Config.ConfigErrors.Count > 0 Then
                MessageBox.Show(Config.ConfigErrors()(0).Message, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                labelBox.Text = ""
                imageBox.BackgroundImage = Nothing
                Exit Sub
            End If

            ' A local path containing $AppDir resolves to the file of the same name in the
            ' application data MapIcons folder, so $AppDir\star.png becomes the MapIcons folder's
            ' star.png. Any other path is used as stored.
            If Config.IconData.LocalIconFile.Trim > "" Then
                If Config.IconData.LocalIconFile.Trim.Contains("$AppDir") Then
                    strName = NameFromPathAndFilename(Config.IconData.LocalIconFile.Trim, False)
                    strLocalIcon = Config.ApplicationDataFolder & "\MapIcons\" & strName
                Else
                    strLocalIcon = Config.IconData.LocalIconFile.Trim
                End If
                ' Backslashes are swapped for the platform's separator, so stored Windows-style
                ' paths also open where the separator is a forward slash. Image.FromFile keeps the
                ' file open for as long as the image exists.
                imageBox.BackgroundImage = Image.FromFile(strLocalIcon.Replace("\", IO.Path.DirectorySeparatorChar))
                ToolTip1.SetToolTip(imageBox, strLocalIcon)
            Else
                ' An icon record with no local file shows no picture, and the tooltip says so.
                imageBox.BackgroundImage = Nothing
                ToolTip1.SetToolTip(imageBox, "Local icon version not found")
            End If
        Else
            labelBox.Text = ""
            imageBox.BackgroundImage = Nothing
            ToolTip1.SetToolTip(imageBox, "")
        End If
    End Sub

    ''' <summary>
    ''' Any exception from launching the help page is caught and reported in a message box rather
    ''' than leaving the handler.
    ''' </summary>
    Private Sub HelpOnIcons(ByVal sender As Object, ByVal e As EventArgs) Handles cmdIconHelp.Click
        Try
            LaunchUrlOrDocument("http://iconhelp.example/mapping-icons-set-up/")
        Catch ex As Exception
            MessageBox.Show("An error occurred launching help. Please try again later.", AppTitle, MessageBoxButtons.OK)
        End Try
    End Sub

End Class
