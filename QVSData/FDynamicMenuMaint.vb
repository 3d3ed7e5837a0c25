Imports System.Text
Imports QVSConfiguration

''' <summary>
''' Maintenance form for the dynamic menu tree. Edits change only the in-memory classDM collection.
''' The database changes only when CommitChangesToDatabase runs, from the Save Changes toolbar
''' button or on close.
''' </summary>
Public Class FDynamicMenuMaint

    'The name of this class is strictly nothing more than a user context name.
    'The collection of menus is stored in a class called clsDM
    Private classDM As CDynamicMenus = New CDynamicMenus        'Class for storing dynamic menu stuff
    ''' <summary>
    ''' Holds at most one cut item, read back as classCut(1) on paste and cleared afterwards.
    ''' </summary>
    Private classCut As CDynamicMenus = New CDynamicMenus       'Used for temporary storage for "Cut/Paste" actions
    Private classConfig As QVSConfig = New QVSConfig            'Database config class
    Private classImages As ConfigImages = New ConfigImages      'To access the icons stored in config db

    ''' <summary>
    ''' The node that every add, cut, delete and move acts on. NodeClick sets it on selection, and
    ''' cut and delete move it to the removed node's parent.
    ''' </summary>
    Private ActiveNode As TreeNode
    Private SwapNode As TreeNode                                'Temp storage for swapping 2 menus about
    
    ''' <summary>
    ''' Set whenever the collection changes. It makes CloseForm offer a commit.
    ''' </summary>
    Private m_bEdited As Boolean = False
    ''' <summary>
    ''' Set by any successful database write during a commit. It triggers the restart notice.
    ''' </summary>
    Private m_bRemovedOrAdded As Boolean = False

    'TreeNode names must not begin with a numeral. The code used should really begin with a letter but numerals
    'are allowed in all but the first character.
    Const DATA_MENUS As String = "DataMenus"
    ''' <summary>
    ''' These names are the top-level keys in classDM and the first piece of every compound key.
    ''' They must equal the TableName values in the configuration database, since the commit uses
    ''' them as table names in its SQL.
    ''' </summary>
    Const MY_CAMS As String = "MyCamsItems"
    Const MY_WEBS As String = "MyWebsItems"
    Const QUAKE_WEBS As String = "QuakeWebMenus"
    Const SUN_WEBS As String = "SunWebMenus"
    Const VOLCANO_WEBS As String = "VolcanoWebMenus"
    Const TOOLS_MENUS As String = "ToolsMenus"
    Const WEBCAM_MENUS As String = "WebCamMenus"

    Private Sub GetIcon(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGetIcon.Click
        '***************************************************************************************
        'Routine to open a dialog to allow the user to select an icon, used and/or created by the
        'user.
        '***************************************************************************************
        Dim opFile As New OpenFileDialog
        Dim SizeOK As Boolean

        SizeOK = False

        With opFile
            .CheckFileExists = True
            .CheckPathExists = True
            .FileName = ""
            .Filter = "PNG files (*.png)|*.png|BMP files (*.bmp)|*.bmp|Permitted files (*.bmp, *.png)|*.bmp;*.png"
            .Multiselect = False
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The bitmap is loaded only to read its size and is disposed straight after, which
                ' also releases the lock it holds on the file.
                Dim bm As Bitmap = New Bitmap(.FileName)
                ' A side over 128 pixels asks for confirmation. Answering No leaves both boxes
                ' unchanged.
                If bm.Width > 128 Or bm.Height > 128 Then
                    If MessageBox.Show("This image is a bit large for use as an icon. Do you wish to continue?", AppTitle, _
                                MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                        SizeOK = True
                    End If
                Else
                    SizeOK = True
                End If
                bm.Dispose()

                If SizeOK Then
                    txtIconSource.Text = NameFromPathAndFilename(.FileName, True)
                    txtSelectedIcon.Text = NameFromPathAndFilename(.FileName, False)
                End If
            End If
        End With
    End Sub

    Private Sub SaveChanges(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSaveChanges.Click
        '*************************************************************************************
        'Simply store the content of the edit fields.
        '*************************************************************************************
        Dim CollectionData As String                                        'Used to choose the collection to update
        Dim Chunks() As String                                              'For separating the request key
        ' pnlData.Tag holds the compound key of the item being edited, set when its node was
        ' selected. The first piece names a top-level table collection, each middle piece walks
        ' one NextLevel down, and the last piece is the item's key in the collection reached.
        ' Example: "TableA|itemB|itemC" has 3 pieces and stores into
        ' classDM("TableA").NextLevel("itemB").NextLevel under "itemC".
        CollectionData = pnlData.Tag.ToString()

        Chunks = CollectionData.Split("|"c)                                 'Separating character
        ' Only 2 to 10 pieces are handled. An empty Tag splits into one piece, matches no case and
        ' stores nothing, but the tree and toolbar are still re-enabled below. The same 2 to 10
        ' piece range applies to every compound-key walk in this form.
        Select Case Chunks.Length
            Case 2
                StoreText(classDM(Chunks(0)).NextLevel, Chunks(1))
            Case 3
                StoreText(classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel, Chunks(2))
            Case 4
                StoreText(classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel, Chunks(3))
            Case 5
                StoreText(classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel, Chunks(4))
            Case 6
                StoreText(classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).NextLevel, Chunks(5))
            Case 7
                StoreText(classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).NextLevel(Chunks(5)).NextLevel, Chunks(6))
            Case 8
                StoreText(classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).NextLevel(Chunks(5)).NextLevel(Chunks(6)).NextLevel, Chunks(7))
            Case 9
                StoreText(classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).NextLevel(Chunks(5)).NextLevel(Chunks(6)).NextLevel(Chunks(7)).NextLevel, Chunks(8))
            Case 10
                StoreText(classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).NextLevel(Chunks(5)).NextLevel(Chunks(6)).NextLevel(Chunks(7)).NextLevel(Chunks(8)).NextLevel, Chunks(9))
        End Select

        tvwMenus.Enabled = True
        tstripMain.Enabled = True
        pnlData.Enabled = False
    End Sub

    Private Sub CommitChangesToDisk(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnSaveChanges.Click
        CommitChangesToDatabase()
    End Sub

    Private Sub CutMenu(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnCutMenu.Click
        '************************************************************************************
        'Cut the just "Cut" branch and offer the option to paste.
        '14/09/2013 - New code to show the cut menu look greyed
        '************************************************************************************
        Dim Pieces() As String
        Dim strData As String = ""                              'Holds compressed target data
        Dim newkey As String = ""                               'For creating a new node key when pasting
        Dim sybling As TreeNode
        ' The parent is captured before the node is removed, because a removed TreeNode no longer
        ' has a Parent. It becomes ActiveNode, so a following paste or add goes under it.
        sybling = ActiveNode.Parent

        Select Case tsbtnCutMenu.Tag.ToString
            Case "C"
                '25/08/2013 - The rules are:
                '1. Key = SysCode
                '2. one menu can only be moved to one other menu.
                '3. Separators are not cut and moved.
                'So - create an entry for the cut collection using the menu "contents" from the dynamicMenus class.
                strData = classDM.SearchForKey(ActiveNode.Name)                 'Find out where this node can be stored
                If strData.Trim > "" Then
                    Pieces = strData.Split("|"c)                                'Separate compound key data
                    Select Case Pieces.Length
                        ' The item is only flagged WasDeleted, not removed. On commit its row is
                        ' deleted from its table and copied to UnattachedMenus. A copy is kept in
                        ' classCut under its ID for the paste.
                        Case 2
                            newkey = classDM(Pieces(0)).NextLevel(Pieces(1)).ID
                            classDM(Pieces(0)).NextLevel(Pieces(1)).WasDeleted = True
                            classCut.Add(newkey)
                            With classDM(Pieces(0)).NextLevel(Pieces(1))    'Save the data about the cut menu object
                                classCut(newkey).FixedMenu = False
                                classCut(newkey).IconName = .IconName
                                classCut(newkey).IconPath = .IconPath
                                classCut(newkey).IsResourceIcon = .IsResourceIcon
                                classCut(newkey).IsSeparator = .IsSeparator
                                classCut(newkey).MenuText = .MenuText
                                classCut(newkey).MenuURL = .MenuURL
                                ' Paste reads only the ID, text, icon name and path, URL and
                                ' tooltip from this copy. This ordinal and the other flags are not
                                ' used by it.
                                classCut(newkey).Ordinal = 1                    'ie cut
                                classCut(newkey).ParentMenuName = .ParentMenuName
                                classCut(newkey).ToolTip = .ToolTip
                                classCut(newkey).UnderMenu = .UnderMenu
                            End With
                        Case 3
                            newkey = classDM(Pieces(0)).NextLevel(Pieces(1)).NextLevel(Pieces(2)).ID
                            classDM(Pieces(0)).NextLevel(Pieces(1)).NextLevel(Pieces(2)).WasDeleted = True
                            classCut.Add(newkey)
                            With classDM(Pieces(0)).NextLevel(Pieces(1)).NextLevel(Pieces(2))           'Save the data about the cut menu object
                                classCut(newkey).FixedMenu = False
                                classCut(newkey).IconName = .IconName
                                classCut(newkey).IconPath = .IconPath
                                classCut(newkey).IsResourceIcon = .IsResourceIcon
                                classCut(newkey).IsSeparator = .IsSeparator
                                classCut(newkey).MenuText = .MenuText
                                classCut(newkey).MenuURL = .MenuURL
                                classCut(newkey).Ordinal = 1                    'ie cut
                                classCut(newkey).ParentMenuName = .ParentMenuName
                                classCut(newkey).ToolTip = .ToolTip
                                classCut(newkey).UnderMenu = .UnderMenu
                            End With
                        Case 4
                            newkey = classDM(Pieces(0)).NextLevel(Pieces(1)).NextLevel(Pieces(2)).NextLevel(Pieces(3)).ID
                            classDM(Pieces(0)).NextLevel(Pieces(1)).NextLevel(Pieces(2)).NextLevel(Pieces(3)).WasDeleted = True
                            classCut.Add(newkey)
                            With classDM(Pieces(0)).NextLevel(Pieces(1)).NextLevel(Pieces(2)).NextLevel(Pieces(3))           'Save the data about the cut menu object
                                classCut(newkey).FixedMenu = False
                                classCut(newkey).IconName = .IconName
                                classCut(newkey).IconPath = .IconPath
                                classCut(newkey).IsResourceIcon = .IsResourceIcon
                                classCut(newkey).IsSeparator = .IsSeparator
                                classCut(newkey).MenuText = .MenuText
                                classCut(newkey).MenuURL = .MenuURL
                                classCut(newkey).Ordinal = 1                    'ie cut
                                classCut(newkey).ParentMenuName = .ParentMenuName
                                classCut(newkey).ToolTip = .ToolTip
                                classCut(newkey).UnderMenu = .UnderMenu
                            End With
                        Case 5
                            newkey = classDM(Pieces(0)).NextLevel(Pieces(1)).NextLevel(Pieces(2)).NextLevel(Pieces(3)).NextLevel(Pieces(4)).ID
                            classDM(Pieces(0)).NextLevel(Pieces(1)).NextLevel(Pieces(2)).NextLevel(Pieces(3)).NextLevel(Pieces(4)).WasDeleted = True
                            classCut.Add(newkey)
                            With classDM(Pieces(0)).NextLevel(Pieces(1)).NextLevel(Pieces(2)).NextLevel(Pieces(3)).NextLevel(Pieces(4))           'Save the data about the cut menu object
                                classCut(newkey).FixedMenu = False
                                classCut(newkey).IconName = .IconName
                                classCut(newkey).IconPath = .IconPath
                                classCut(newkey).IsResourceIcon = .IsResourceIcon
                                classCut(newkey).IsSeparator = .IsSeparator
                                classCut(newkey).MenuText = .MenuText
                                classCut(newkey).MenuURL = .MenuURL
                                classCut(newkey).Ordinal = 1                    'ie cut
                                classCut(newkey).ParentMenuName = .ParentMenuName
                                classCut(newkey).ToolTip = .ToolTip
                                classCut(newkey).UnderMenu = .UnderMenu
                            End With
                        Case 6
                            newkey = classDM(Pieces(0)).NextLevel(Pieces(1)).NextLevel(Pieces(2)).NextLevel(Pieces(3)).NextLevel(Pieces(4)).NextLevel(Pieces(5)).ID
                            classDM(Pieces(0)).NextLevel(Pieces(1)).NextLevel(Pieces(2)).NextLevel(Pieces(3)).NextLevel(Pieces(4)).NextLevel(Pieces(5)).WasDeleted = True
                            classCut.Add(newkey)
                            With classDM(Pieces(0)).NextLevel(Pieces(1)).NextLevel(Pieces(2)).NextLevel(Pieces(3)).NextLevel(Pieces(4)).NextLevel(Pieces(5))           'Save the data about the cut menu object
                                classCut(newkey).FixedMenu = False
                                classCut(newkey).IconName = .IconName
                                classCut(newkey).IconPath = .IconPath
                                classCut(newkey).IsResourceIcon = .IsResourceIcon
                                classCut(newkey).IsSeparator = .IsSeparator
                                classCut(newkey).MenuText = .MenuText
                                classCut(newkey).MenuURL = .MenuURL
                                classCut(newkey).Ordinal = 1                    'ie cut
                                classCut(newkey).ParentMenuName = .ParentMenuName
                                classCut(newkey).ToolTip = .ToolTip
                                classCut(newkey).UnderMenu = .UnderMenu
                            End With
                        Case 7
                            newkey = classDM(Pieces(0)).NextLevel(Pieces(1)).NextLevel(Pieces(2)).NextLevel(Pieces(3)).NextLevel(Pieces(4)).NextLevel(Pieces(5)).NextLevel(Pieces(6)).ID
                            classDM(Pieces(0)).NextLevel(Pieces(1)).NextLevel(Pieces(2)).NextLevel(Pieces(3)).NextLevel(Pieces(4)).NextLevel(Pieces(5)).NextLevel(Pieces(6)).WasDeleted = True
                            classCut.Add(newkey)
                            With classDM(Pieces(0)).NextLevel(Pieces(1)).NextLevel(Pieces(2)).NextLevel(Pieces(3)).NextLevel(Pieces(4)).NextLevel(Pieces(5)).NextLevel(Pieces(6))           'Save the data about the cut menu object
                                classCut(newkey).FixedMenu = False
                                classCut(newkey).IconName = .IconName
                                classCut(newkey).IconPath = .IconPath
                                classCut(newkey).IsResourceIcon = .IsResourceIcon
                                classCut(newkey).IsSeparator = .IsSeparator
                                classCut(newkey).MenuText = .MenuText
                                classCut(newkey).MenuURL = .MenuURL
                                classCut(newkey).Ordinal = 1                    'ie cut
                                classCut(newkey).ParentMenuName = .ParentMenuName
                                classCut(newkey).ToolTip = .ToolTip
                                classCut(newkey).UnderMenu = .UnderMenu
                            End With
                        Case 8
                            newkey = classDM(Pieces(0)).NextLevel(Pieces(1)).NextLevel(Pieces(2)).NextLevel(Pieces(3)).NextLevel(Pieces(4)).NextLevel(Pieces(5)).NextLevel(Pieces(6)).NextLevel(Pieces(7)).ID
                            classDM(Pieces(0)).NextLevel(Pieces(1)).NextLevel(Pieces(2)).NextLevel(Pieces(3)).NextLevel(Pieces(4)).NextLevel(Pieces(5)).NextLevel(Pieces(6)).NextLevel(Pieces(7)).WasDeleted = True
                            classCut.Add(newkey)
                            With classDM(Pieces(0)).NextLevel(Pieces(1)).NextLevel(Pieces(2)).NextLevel(Pieces(3)).NextLevel(Pieces(4)).NextLevel(Pieces(5)).NextLevel(Pieces(6)).NextLevel(Pieces(7))           'Save the data about the cut menu object
                                classCut(newkey).FixedMenu = False
                                classCut(newkey).IconName = .IconName
                                classCut(newkey).IconPath = .IconPath
                                classCut(newkey).IsResourceIcon = .IsResourceIcon
                                classCut(newkey).IsSeparator = .IsSeparator
                                classCut(newkey).MenuText = .MenuText
                                classCut(newkey).MenuURL = .MenuURL
                                classCut(newkey).Ordinal = 1                    'ie cut
                                classCut(newkey).ParentMenuName = .ParentMenuName
                                classCut(newkey).ToolTip = .ToolTip
                                classCut(newkey).UnderMenu = .UnderMenu
                            End With
                        Case 9
                            newkey = classDM(Pieces(0)).NextLevel(Pieces(1)).NextLevel(Pieces(2)).NextLevel(Pieces(3)).NextLevel(Pieces(4)).NextLevel(Pieces(5)).NextLevel(Pieces(6)).NextLevel(Pieces(7)).NextLevel(Pieces(8)).ID
                            classDM(Pieces(0)).NextLevel(Pieces(1)).NextLevel(Pieces(2)).NextLevel(Pieces(3)).NextLevel(Pieces(4)).NextLevel(Pieces(5)).NextLevel(Pieces(6)).NextLevel(Pieces(7)).NextLevel(Pieces(8)).WasDeleted = True
                            classCut.Add(newkey)
                            With classDM(Pieces(0)).NextLevel(Pieces(1)).NextLevel(Pieces(2)).NextLevel(Pieces(3)).NextLevel(Pieces(4)).NextLevel(Pieces(5)).NextLevel(Pieces(6)).NextLevel(Pieces(7)).NextLevel(Pieces(8))           'Save the data about the cut menu object
                                classCut(newkey).FixedMenu = False
                                classCut(newkey).IconName = .IconName
                                classCut(newkey).IconPath = .IconPath
                                classCut(newkey).IsResourceIcon = .IsResourceIcon
                                classCut(newkey).IsSeparator = .IsSeparator
                                classCut(newkey).MenuText = .MenuText
                                classCut(newkey).MenuURL = .MenuURL
                                classCut(newkey).Ordinal = 1                    'ie cut
                                classCut(newkey).ParentMenuName = .ParentMenuName
                                classCut(newkey).ToolTip = .ToolTip
                                classCut(newkey).UnderMenu = .UnderMenu
                            End With
                        Case 10
                            newkey = classDM(Pieces(0)).NextLevel(Pieces(1)).NextLevel(Pieces(2)).NextLevel(Pieces(3)).NextLevel(Pieces(4)).NextLevel(Pieces(5)).NextLevel(Pieces(6)).NextLevel(Pieces(7)).NextLevel(Pieces(8)).NextLevel(Pieces(9)).ID
                            classDM(Pieces(0)).NextLevel(Pieces(1)).NextLevel(Pieces(2)).NextLevel(Pieces(3)).NextLevel(Pieces(4)).NextLevel(Pieces(5)).NextLevel(Pieces(6)).NextLevel(Pieces(7)).NextLevel(Pieces(8)).NextLevel(Pieces(9)).WasDeleted = True
                            classCut.Add(newkey)
                            With classDM(Pieces(0)).NextLevel(Pieces(1)).NextLevel(Pieces(2)).NextLevel(Pieces(3)).NextLevel(Pieces(4)).NextLevel(Pieces(5)).NextLevel(Pieces(6)).NextLevel(Pieces(7)).NextLevel(Pieces(8)).NextLevel(Pieces(9))           'Save the data about the cut menu object
                                classCut(newkey).FixedMenu = False
                                classCut(newkey).IconName = .IconName
                                classCut(newkey).IconPath = .IconPath
                                classCut(newkey).IsResourceIcon = .IsResourceIcon
                                classCut(newkey).IsSeparator = .IsSeparator
                                classCut(newkey).MenuText = .MenuText
                                classCut(newkey).MenuURL = .MenuURL
                                classCut(newkey).Ordinal = 1                    'ie cut
                                classCut(newkey).ParentMenuName = .ParentMenuName
                                classCut(newkey).ToolTip = .ToolTip
                                classCut(newkey).UnderMenu = .UnderMenu
                            End With
                    End Select
                End If

                ' From here the same button pastes. ToolBarSwitcher enables it on attach points
                ' and on parent items while the Tag is "P".
                tsbtnCutMenu.Text = "&Paste Menu"                   'Change the function
                tsbtnCutMenu.Tag = "P"                              'Change the function
                tsbtnCutMenu.ToolTipText = "Paste the stored menu"
                tsbtnCutMenu.Image = My.Resources.paste_16
                ' Clearing the Tag makes any later save store nothing rather than write into the
                ' cut item.
                pnlData.Tag = ""
                ActiveNode.Parent.Nodes.Remove(ActiveNode)      'Don't need it anymore
                ActiveNode = sybling
                m_bEdited = True
            Case "P"
                '1. Insert data objects. Make sure of the selected parent key.
                ClearBoxes()                                    'Set things up to paste by "editing" a new menu from the classCut class.
                ' classCut(1) is the single item saved by the cut. The pasted copy is a new
                ' collection entry under ActiveNode with the same key and text. The flagged
                ' original stays in the collection until the commit removes its row.
                AddToCollection(classCut(1).ID, classCut(1).MenuText, False)
                ' Selecting the new node raises AfterSelect. That makes it ActiveNode, sets
                ' pnlData.Tag to its compound key and reloads the boxes from the blank entry just
                ' created. The cut data must therefore be written into the boxes after this line,
                ' or it would be cleared.
                tvwMenus.SelectedNode = ActiveNode.Nodes.Item(classCut(1).ID)
                With nudOrdinal
                    ' ActiveNode is now the pasted node, so its parent's count already includes it
                    ' and the ordinal puts it last. Example: a parent with three children has four
                    ' after the add, which gives ordinal 4.
                    .Value = ActiveNode.Parent.Nodes.Count
                End With
                ' Separators cannot be cut, since ToolBarSwitcher disables the button for them, so
                ' a paste never restores one.
                chkSep.Checked = False                          'Don't allow the paste of separators
                txtSelectedIcon.Text = classCut(1).IconName.ToString
                txtIconSource.Text = classCut(1).IconPath.ToString
                ' "@" marks a resource icon. Its boxes are locked and its grid row is found
                ' through the hidden key column. A file path stays editable.
                If txtIconSource.Text = "@" Then
                    txtSelectedIcon.ReadOnly = True
                    txtIconSource.ReadOnly = True
                    For Each dgvrow As DataGridViewRow In dgvImages.Rows
                        If dgvrow.Cells(2).Value.ToString = classCut(1).IconName.ToString Then
                            dgvrow.Selected = True
                            If Not dgvrow.Displayed Then
                                dgvImages.FirstDisplayedScrollingRowIndex = dgvrow.Index
                            End If
                        Else
                            dgvrow.Selected = False
                        End If
                    Next
                Else
                    txtSelectedIcon.ReadOnly = False
                    txtIconSource.ReadOnly = False
                End If

                txtUrlAddress.Text = classCut(1).MenuURL
                txtToolTip.Text = classCut(1).ToolTip
                ' The edit click has to come first. It enables pnlData, and Button.PerformClick
                ' does nothing while the button cannot be selected, so the save click below would
                ' otherwise be silently ignored. The save then writes the boxes filled above into
                ' the new entry, using the compound key that the selection put in pnlData.Tag.
                tsbtnEditMenu.PerformClick()
                cmdSaveChanges.PerformClick()

                ' Clearing classCut ends the pending paste, and the button goes back to Cut below.
                classCut.Clear()

                tsbtnCutMenu.Text = "&Cut Menu"
                tsbtnCutMenu.Tag = "C"
                tsbtnCutMenu.ToolTipText = "Cut menu"
                tsbtnCutMenu.Image = My.Resources.cut_16
        End Select
    End Sub

    Private Sub EditMenu(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnEditMenu.Click
        '************************************************************************************
        'Enable editing of the stored contents for this menu
        '************************************************************************************
        tvwMenus.Enabled = False
        tstripMain.Enabled = False
        pnlData.Enabled = True
    End Sub

    Private Sub CancelChanges(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        '************************************************************************************
        'Abandon changes, but we don't know the currently selected node (do we?)...should.
        '************************************************************************************
        tvwMenus.Enabled = True
        tstripMain.Enabled = True
        pnlData.Enabled = False
    End Sub

    Private Sub CloseForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnClose.Click
        '************************************************************************************
        'Close the form. Check for updates and insert before closing if needed
        '************************************************************************************
        Dim strQuestion As String

        strQuestion = "Click OK to commit the changes you have made or Cancel to abandon them."
        ' Only collection edits raise the prompt. Cancel discards them, because nothing reaches
        ' the database before a commit. The form closes in both cases.
        If m_bEdited Then
            If MessageBox.Show(strQuestion, AppTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = _
                    Windows.Forms.DialogResult.OK Then
                CommitChangesToDatabase()
            End If
        End If
        Close()
    End Sub

    Private Sub AddNewMenu(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmnuAddMenu.Click
        '************************************************************************************
        'Adding a new menu ...
        'The user has chosen "Add Menu" from the drop down list.
        '22/10/2013 - Check that the menu name contains only allowable characters (uppercase A-Z and 0-9)
        '        :  - Force a maximum of 40 to be added.
        '************************************************************************************
        Dim MenuText As String = ""                                         'The text to be displayed for the sub Menu
        Dim Message As String = ""
        Dim Chunks() As String
        Dim FromPrompt As String = ""                                       'For assembling the parts of the intended key
        '1. Get Menu text using an input box
        '2. Check for validity
        '3. Check again for duplicates
        MenuText = ""
        FromPrompt = ""
        '4. If valid, choose a location if not already defined
        Do
            ' InputBox returns an empty string on Cancel, so Cancel and a blank entry both leave
            ' the loop. After a failed check the prompt shows the rejected text again so it can be
            ' corrected.
            MenuText = InputBox("Enter the text for the new Menu item. Please only use alpha-numeric characters", _
                                    "New Menu Name", MenuText)
            If MenuText.Trim <= "" Then Exit Do
            If Not ValidateMenuName(MenuText) Then
                MessageBox.Show("The name must start with a letter and may only contain " & _
                            "'ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789-_ '. Validation of the name failed.", _
                            AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Else
                Exit Do
            End If
        Loop

        If MenuText.Trim > "" Then
            ' ActiveNode is the node the new item will be added under.
            Message = "Please confirm these details:" & vbCrLf & vbCrLf & _
                        "New menu name: " & MenuText & vbCrLf & _
                        "Parent menu: " & ActiveNode.Text & vbCrLf & vbCrLf & _
                        "Click 'Yes' to continue or 'No' to abandon the menu creation."
            If MessageBox.Show(Message, AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                    MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                'Need to remove spaces from the key
                Chunks = MenuText.Split(CChar(" "))
                ' The key is the text with its spaces removed, cut to 40 characters, which is the
                ' txtMenuName limit. The visible text keeps its spaces. Example: "Quake Map 2"
                ' gives the key "QuakeMap2". Hyphens and underscores stay in the key.
                For Each Portion As String In Chunks
                    FromPrompt &= Portion
                Next
                If FromPrompt.Length > 40 Then      'Restrict the length
                    FromPrompt = FromPrompt.Substring(0, 40)
                End If
                AddToCollection(FromPrompt, MenuText, False)
                ' Selecting the new node raises AfterSelect. That makes it ActiveNode and loads
                ' its blank entry into the boxes before the edit panel is opened.
                tvwMenus.SelectedNode = ActiveNode.Nodes.Item(FromPrompt)
                EditMenu(sender, e)
            End If
        End If
    End Sub

    Private Sub AddNewSeparator(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmnuAddSep.Click
        '************************************************************************************
        'Add a menu separator.
        '************************************************************************************
        Dim separator As String
        Dim sequence As Integer
        Dim menuText As String = "-"
        sequence = ActiveNode.Nodes.Count + 1
        ' Example: a parent named "subunderQWebs" with 4 children gives "sep_subunderQWebs005",
        ' with the sequence padded to three digits. The "sep" prefix makes NodeClick and
        ' ToolBarSwitcher treat the node as a separator. The "-" text together with "sep" in the
        ' key is what LoadMenus and LoadSubMenus check to recognise it on reload.
        separator = "sep_" & ActiveNode.Name & Format(sequence, "000")
        AddToCollection(separator, menuText, True)

    End Sub

    Private Sub AddFromUnattached(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmnuAddUnattached.Click
        '************************************************************************************
        'Bring a menu back from the unattached table.
        '11/Sep/2013 - New colouring to show the usage.
        '************************************************************************************
        Dim FGSLForm As FGenSelectList
        Dim dtAdd As DataTable
        Dim listEntries As List(Of String)
        Dim FromPrompt As String
        Dim Chunks() As String

        FGSLForm = New FGenSelectList
        dtAdd = New DataTable

        listEntries = New List(Of String)
        FromPrompt = ""
        dtAdd = classConfig.ReturnUnattachedItems
        ' ActionSucceeded being false with no recorded errors is read as "nothing unattached".
        ' When errors are recorded, the first one is shown.
        If classConfig.ActionSucceeded Then
            ' Only MenuText is offered in the list, so the choice is matched back by text. When
            ' two unattached rows share a text, the first one is used because of the Exit For
            ' below.
            For Each dr As DataRow In dtAdd.Rows        'We just need to show whatever is available as a menu name
                listEntries.Add(CStr(dr.Item("MenuText")))
            Next
            FGSLForm.ItemsList = listEntries
            FGSLForm.Width = 500
            FGSLForm.InitialiseValues(False)
            If FGSLForm.ShowDialog = Windows.Forms.DialogResult.OK Then
                For Each dr As DataRow In dtAdd.Rows
                    If CStr(dr.Item("MenuText")) = FGSLForm.SelectedListItem Then   'This is the one to extract
                        'Mimic all the proper functions of this form BUT copy data from the dr
                        ClearBoxes()                                        'Set things up to paste by "editing" a new menu from the unattached table
                        ' The row's KeyName becomes both the tree key and the collection key of
                        ' the restored item.
                        AddToCollection(dr("KeyName").ToString, dr("MenuText").ToString, False)
                        ' Selecting the new node raises AfterSelect, which makes it ActiveNode and
                        ' reloads the boxes from the empty entry. The row values are copied in
                        ' after this line so they are not overwritten.
                        tvwMenus.SelectedNode = ActiveNode.Nodes.Item(dr("KeyName").ToString)
                        With nudOrdinal
                            ' ActiveNode is the new node here, so the count includes it and the
                            ' item is placed last.
                            .Value = ActiveNode.Parent.Nodes.Count
                        End With
                        chkSep.Checked = False                              'Don't allow the paste of separators
                        txtSelectedIcon.Text = dr("IconName").ToString
                        txtIconSource.Text = dr("IconSource").ToString
                        ' "@" marks an icon from the program's own image list. Those boxes are
                        ' locked and the matching grid row is selected by the hidden key in cell
                        ' 2. Any other value is a file path the user may edit.
                        If txtIconSource.Text = "@" Then
                            txtSelectedIcon.ReadOnly = True
                            txtIconSource.ReadOnly = True
                            For Each dgvrow As DataGridViewRow In dgvImages.Rows
                                If dgvrow.Cells(2).Value.ToString = dr("IconName").ToString Then
                                    dgvrow.Selected = True
                                    If Not dgvrow.Displayed Then
                                        dgvImages.FirstDisplayedScrollingRowIndex = dgvrow.Index
                                    End If
                                Else
                                    dgvrow.Selected = False
                                End If
                            Next                                'Now ready to accept any textual/interpreted changes
                        Else
                            txtSelectedIcon.ReadOnly = False
                            txtIconSource.ReadOnly = False
                        End If
                        txtUrlAddress.Text = dr("Hyperlink").ToString
                        txtToolTip.Text = dr("ToolTipText").ToString
                        ' As in the paste path, the edit click must come before the save click. It
                        ' enables pnlData, and PerformClick on the save button is ignored while
                        ' that panel is disabled.
                        tsbtnEditMenu.PerformClick()
                        cmdSaveChanges.PerformClick()                       'Capture the edited data about this menu

                        ' This runs after the save, so the entry already holds the row's data.
                        ' ActiveNode is the new node, so the lookup finds the entry just created.
                        ' FromUnattached makes the commit remove the row from UnattachedMenus.
                        FromPrompt = classDM.SearchForKey(ActiveNode.Name)  'Find out where this node can be stored
                        If FromPrompt.Trim > "" Then
                            Chunks = FromPrompt.Split("|"c)                                 'Separate compound key data
                            Select Case Chunks.Length
                                Case 2
                                    classDM(Chunks(0)).NextLevel(Chunks(1)).FromUnattached = True
                                Case 3
                                    classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).FromUnattached = True
                                Case 4
                                    classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).FromUnattached = True
                                Case 5
                                    classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).FromUnattached = True
                                Case 6
                                    classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).NextLevel(Chunks(5)).FromUnattached = True
                                Case 7
                                    classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).NextLevel(Chunks(5)).NextLevel(Chunks(6)).FromUnattached = True
                                Case 8
                                    classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).NextLevel(Chunks(5)).NextLevel(Chunks(6)).NextLevel(Chunks(7)).FromUnattached = True
                                Case 9
                                    classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).NextLevel(Chunks(5)).NextLevel(Chunks(6)).NextLevel(Chunks(7)).NextLevel(Chunks(8)).FromUnattached = True
                                Case 10
                                    classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).NextLevel(Chunks(5)).NextLevel(Chunks(6)).NextLevel(Chunks(7)).NextLevel(Chunks(8)).NextLevel(Chunks(9)).FromUnattached = True
                            End Select
                        End If

                        Exit For                                            'That's all needed
                    End If
                Next
            End If
            FGSLForm.Close()
            FGSLForm.Dispose()
        Else
            If classConfig.ConfigErrors.Count() = 0 Then        'There are no unattached menus
                MessageBox.Show("There are no menus currently unattached.", AppTitle, MessageBoxButtons.OK, _
                            MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Else        'There was a database error. Yukky!
                MessageBox.Show("An error occurred: " & classConfig.ConfigErrors.Item(0).Message, AppTitle, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End If
        End If
    End Sub

    Private Sub AddToCollection(ByVal LevelName As String, ByVal MenuText As String, ByVal Separator As Boolean)
        '************************************************************************************
        'Adds the stated node details to the DynamicMenus collection, generates a unique 
        'menu name on the form, saves it with the toolbars to the selected sub menu and 
        'leaves it in non editable mode.
        '
        '23/08/2013 - Genuine creation of a new menu should now finish with a leaf on the nominated
        'node.
        '26/08/2013 - Sorted out "add from unattached" to give reasonably safe regression and 
        'current release level.
        '27/09/2013 - Bug fixes and magic
        '******************************************************************************************
        Dim Chunks() As String
        Dim newkey As String = ""
        'Example semaphore and compound keys - ":DataMenus|sysNewZealand|subNZVolcanoes|sysMtRuapehu|sysSeismogramsImages|subSeisImages|sysLevel2 Seismo Images|subLevel2SeismoImages|sysDynamicMenuSEISMO"
        '1. Store the data in the collection
        '2. Add the menu to the form. Get the key and menu text (ie not name but readable)
        '3. Think about where it sits. Get the key from the name. If none then it hangs off the top-level
        '    node of the selected name.
        '4. Obtain a menu level by counting the levels
        '5. Insert into the parent at menu level. Doh!

        Select Case ActiveNode.Name
            ' The seven attach points map straight to their table's top-level collection, so their
            ' children are stored at menu level 1 of that table. Any other node is located through
            ' its compound key, and the new entry goes into that item's NextLevel.
            Case "subrightMyCams"
                CreateCollectionEntry(classDM(MY_CAMS).NextLevel, LevelName, MenuText, Separator)
            Case "subrightMySites"
                CreateCollectionEntry(classDM(MY_WEBS).NextLevel, LevelName, MenuText, Separator)
            Case "subunderQWebs"
                CreateCollectionEntry(classDM(QUAKE_WEBS).NextLevel, LevelName, MenuText, Separator)
            Case "subunderSWebs"
                CreateCollectionEntry(classDM(SUN_WEBS).NextLevel, LevelName, MenuText, Separator)
            Case "subunderVWebs"
                CreateCollectionEntry(classDM(VOLCANO_WEBS).NextLevel, LevelName, MenuText, Separator)
            Case "subrightAddTools"
                CreateCollectionEntry(classDM(TOOLS_MENUS).NextLevel, LevelName, MenuText, Separator)
            Case "subrightWebCams"
                CreateCollectionEntry(classDM(WEBCAM_MENUS).NextLevel, LevelName, MenuText, Separator)
            Case Else
                Dim semaphore As String = classDM.SearchForKey(ActiveNode.Name)
                If semaphore.Trim > "" Then
                    Chunks = semaphore.Split("|"c)                              'Separating character
                    Select Case Chunks.Length
                        Case 2
                            CreateCollectionEntry(classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel, LevelName, MenuText, Separator)
                        Case 3
                            CreateCollectionEntry(classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel, LevelName, MenuText, Separator)
                        Case 4
                            CreateCollectionEntry(classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel, LevelName, MenuText, Separator)
                        Case 5
                            CreateCollectionEntry(classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).NextLevel, LevelName, MenuText, Separator)
                        Case 6
                            CreateCollectionEntry(classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).NextLevel(Chunks(5)).NextLevel, LevelName, MenuText, Separator)
                        Case 7
                            CreateCollectionEntry(classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).NextLevel(Chunks(5)).NextLevel(Chunks(6)).NextLevel, LevelName, MenuText, Separator)
                        Case 8
                            CreateCollectionEntry(classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).NextLevel(Chunks(5)).NextLevel(Chunks(6)).NextLevel(Chunks(7)).NextLevel, LevelName, MenuText, Separator)
                        Case 9
                            CreateCollectionEntry(classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).NextLevel(Chunks(5)).NextLevel(Chunks(6)).NextLevel(Chunks(7)).NextLevel(Chunks(8)).NextLevel, LevelName, MenuText, Separator)
                        Case 10
                            CreateCollectionEntry(classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).NextLevel(Chunks(5)).NextLevel(Chunks(6)).NextLevel(Chunks(7)).NextLevel(Chunks(8)).NextLevel(Chunks(9)).NextLevel, LevelName, MenuText, Separator)
                    End Select
                End If
        End Select
        ' The tree node is keyed by LevelName so callers can fetch it back with
        ' Nodes.Item(LevelName) and select it.
        ActiveNode.Nodes.Add(LevelName, MenuText)       'Leave the display in a sensible order
    End Sub

    Private Sub DeleteMenu(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnDeleteMenu.Click
        '************************************************************************************
        'Remove the node contents from the collection and remove the node from the tvwMenus. 
        '
        'NOTE: The "marked for deletion" property will be set to true so that it is not 
        'physically deleted from the collection and hence elements can be restored 
        'completely as per their original position on the menu.
        '01/10/2013 - Clean up ElseIfs to cope with apparently random deletions.
        '************************************************************************************
        Dim chunks() As String
        Dim Message As String = "STOP!! This will remove the currently selected node. The removed" & _
                        " node will be stored ON EXIT, or if you Commit Changes but not before." & vbCrLf & vbCrLf & _
                        "Are you sure you wish to do this?"
        ' The parent is taken before removal because a removed node has no Parent. It becomes
        ' ActiveNode afterwards.
        Dim nodName As TreeNode = ActiveNode.Parent
        Dim semaphore As String

        semaphore = ""
        ' Button2 (Cancel) is the default, so pressing Enter does not delete.
        If MessageBox.Show(Message, AppTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Stop, _
                            MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK Then
            ' As with cut, the entry is only flagged. The commit deletes its row and copies it to
            ' UnattachedMenus, and "Add From Unattached" can bring it back from there.
            semaphore = classDM.SearchForKey(ActiveNode.Name)
            If semaphore.Trim > "" Then
                chunks = semaphore.Split("|"c)                              'Separating character
                Select Case chunks.Length
                    Case 2
                        classDM(chunks(0)).NextLevel(chunks(1)).WasDeleted = True
                    Case 3
                        classDM(chunks(0)).NextLevel(chunks(1)).NextLevel(chunks(2)).WasDeleted = True
                    Case 4
                        classDM(chunks(0)).NextLevel(chunks(1)).NextLevel(chunks(2)).NextLevel(chunks(3)).WasDeleted = True
                    Case 5
                        classDM(chunks(0)).NextLevel(chunks(1)).NextLevel(chunks(2)).NextLevel(chunks(3)).NextLevel(chunks(4)).WasDeleted = True
                    Case 6
                        classDM(chunks(0)).NextLevel(chunks(1)).NextLevel(chunks(2)).NextLevel(chunks(3)).NextLevel(chunks(4)).NextLevel(chunks(5)).WasDeleted = True
                    Case 7
                        classDM(chunks(0)).NextLevel(chunks(1)).NextLevel(chunks(2)).NextLevel(chunks(3)).NextLevel(chunks(4)).NextLevel(chunks(5)).NextLevel(chunks(6)).WasDeleted = True
                    Case 8
                        classDM(chunks(0)).NextLevel(chunks(1)).NextLevel(chunks(2)).NextLevel(chunks(3)).NextLevel(chunks(4)).NextLevel(chunks(5)).NextLevel(chunks(6)).NextLevel(chunks(7)).WasDeleted = True
                    Case 9
                        classDM(chunks(0)).NextLevel(chunks(1)).NextLevel(chunks(2)).NextLevel(chunks(3)).NextLevel(chunks(4)).NextLevel(chunks(5)).NextLevel(chunks(6)).NextLevel(chunks(7)).NextLevel(chunks(8)).WasDeleted = True
                    Case 10
                        classDM(chunks(0)).NextLevel(chunks(1)).NextLevel(chunks(2)).NextLevel(chunks(3)).NextLevel(chunks(4)).NextLevel(chunks(5)).NextLevel(chunks(6)).NextLevel(chunks(7)).NextLevel(chunks(8)).NextLevel(chunks(9)).WasDeleted = True
                End Select
            End If
            ActiveNode.Parent.Nodes.Remove(ActiveNode)
            ActiveNode = nodName
            m_bEdited = True
        End If
    End Sub

    ''' <summary>
    ''' Always returns True. A new entry starts with no icon, URL or tooltip and is not a resource
    ''' icon. The caller fills these in through the edit panel.
    ''' </summary>
    Private Function CreateCollectionEntry(ByRef clsdm As CDynamicMenus, ByVal LevelName As String, ByVal MenuText As String, ByVal Separator As Boolean) As Boolean
        '***********************************************************************************
        'Insert a fixed data set for a standard main menu or sub-menu
        '***********************************************************************************

        CreateCollectionEntry = True

        clsdm.Add(LevelName)
        With clsdm.Item(LevelName)
            ' Count is read after the Add, so the new entry takes the last position. Example: a
            ' collection holding three items gives ordinal 4. AddToCollection then adds the tree
            ' node last as well, which keeps ordinal and tree position in step.
            .Ordinal = clsdm.Count       'So that it goes on the end
            .MenuText = MenuText
            .IsSeparator = Separator
            .IsResourceIcon = False
            .IconName = ""
            .IconPath = ""
            .MenuURL = ""
            .ToolTip = ""
        End With
    End Function

    Private Function ValidateMenuName(ByVal NewName As String) As Boolean
        '**************************************************************************************
        'As per the specification of what a menu name must be ...
        'Well here it is:
        '1. Must start with an uppercase letter
        '2. Must contain only uppercase letters or 0-9, underscore, hyphen or space
        '3. Not fussed about length as long as it makes sense.
        '4. Allow up to 40 in length, but truncate beyond that.
        '****************************************************************************************
        Dim lupTest As Integer = 0

        ValidateMenuName = True
        'Make sure character 1 is OK
        If Asc(NewName) < 65 Then
            ValidateMenuName = False
        Else
            For lupTest = 0 To NewName.Length - 1
                If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789-_ ", _
                                NewName.Substring(lupTest, 1).ToUpper) = 0 Then
                    ValidateMenuName = False
                    Exit For
                End If
            Next
        End If
    End Function

    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnHelp.Click

    End Sub

    Private Sub MoveMenuUP(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnUp.Click
        '************************************************************************************
        'The question asked is: "Does the menu being moved paste after the node above it". 
        '
        'Under the current node is a collection of other nodes parented by the same node
        'All of them must be moved to another list and inserted onto the same parent, but
        'with the highlighted one being moved up one place. 
        'The only way to do this is with say the highlighted one then "copy" the others 
        'from the index of the node before the highlight until the end of the list. 
        'Remove the nodes in a backwards fashion from the last to the index of the one before 
        '   the highlighted one. 
        'Add the nodes in order to the selected parent node. The calling code is supposed 
        '   to have put the highlighted one onto the last EoL position of the selected parent.
        'The whinge: There is no move collection method in the object. Just remove and add. Doh!
        '
        'More nuts: I should have only moved the index values of the currently selected 
        'node and the one above it. *sigh*
        '
        '************************************************************************************
        Dim Chunks() As String
        Dim strData As String = ""
        Dim lupSwap As Integer = 0
        Dim lupFrom As Integer = 0
        Dim lupUpto As Integer = 0
        Dim listOfNodes As New List(Of TreeNode)
        Dim parentNode As TreeNode
        Dim prevNode As TreeNode
        Dim nudNode As TreeNode

        'Is the current menu under a sub-menu or a separator? 
        'Use a short list and sort after adding to the listOfNodes
        parentNode = ActiveNode.Parent
        prevNode = ActiveNode.PrevNode

        If Not prevNode Is Nothing Then     'IE there ARE one or more siblings above it

            '1. Put all the siblings into a list in order of ordinal - least to most
            '2. "Swap" the details so that the subsequent ordinals are as in the list , but 
            'the properties in the richText editors are the same as before.
            listOfNodes.Add(ActiveNode)
            listOfNodes.Add(prevNode)
            lupSwap = ActiveNode.PrevNode.Index
            lupUpto = ActiveNode.PrevNode.Index + 2

            If lupUpto <= parentNode.Nodes.Count - 1 Then
                For lupFrom = lupUpto To parentNode.Nodes.Count - 1
                    listOfNodes.Add(parentNode.Nodes(lupFrom))
                Next
            End If

            ' Removal runs backwards so each RemoveAt leaves the lower indexes unchanged. The
            ' nodes were collected into the list first because removal detaches them from
            ' parentNode.Nodes.
            For lupFrom = parentNode.Nodes.Count - 1 To lupSwap Step -1
                parentNode.Nodes.RemoveAt(lupFrom)                     'Don't need them anymore
            Next

            For Each nudNode In listOfNodes                 'Nodes will be added in positional order
                parentNode.Nodes.Add(nudNode)
            Next

            ' Setting SelectedNode raises AfterSelect, so ActiveNode, the boxes and the toolbar
            ' follow the moved item.
            tvwMenus.SelectedNode = parentNode.Nodes(lupSwap)

            'Correct the ordinal of each and store it to the dynamic menus collection
            lupFrom = 1
            ' Ordinals are rewritten as 1-based tree positions for every sibling. The counter
            ' advances even for a node with no collection entry, so its position still counts.
            ' m_bEdited is set only when at least one sibling was found.
            For Each nudNode In parentNode.Nodes
                strData = classDM.SearchForKey(nudNode.Name)
                If strData.Trim > "" Then
                    Chunks = strData.Split("|"c)                                'Separating character
                    Select Case Chunks.Length
                        Case 2
                            classDM(Chunks(0)).NextLevel(Chunks(1)).Ordinal = lupFrom
                        Case 3
                            classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).Ordinal = lupFrom
                        Case 4
                            classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).Ordinal = lupFrom
                        Case 5
                            classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).Ordinal = lupFrom
                        Case 6
                            classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).NextLevel(Chunks(5)).Ordinal = lupFrom
                        Case 7
                            classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).NextLevel(Chunks(5)).NextLevel(Chunks(6)).Ordinal = lupFrom
                        Case 8
                            classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).NextLevel(Chunks(5)).NextLevel(Chunks(6)).NextLevel(Chunks(7)).Ordinal = lupFrom
                        Case 9
                            classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).NextLevel(Chunks(5)).NextLevel(Chunks(6)).NextLevel(Chunks(7)).NextLevel(Chunks(8)).Ordinal = lupFrom
                        Case 10
                            classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).NextLevel(Chunks(5)).NextLevel(Chunks(6)).NextLevel(Chunks(7)).NextLevel(Chunks(8)).NextLevel(Chunks(9)).Ordinal = lupFrom
                    End Select
                    m_bEdited = True
                End If
                lupFrom += 1
            Next 'Process the menuTree nodes
        Else
            MessageBox.Show("This menu is already at the top!", AppTitle, MessageBoxButtons.OK, _
                            MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        End If
    End Sub

    Private Sub MoveMenuDOWN(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnDown.Click
        '************************************************************************************
        'What is the same as the MoveMenuUp routine except that the highlighted or selected 
        'menu ordinal has to go after the ordinal of the next (ie +1). **SIGH**
        '
        'More nuts: I should have only moved the index values of the currently selected 
        'node and the one below it. *sigh*
        '
        '************************************************************************************
        Dim Chunks() As String
        Dim strData As String = ""
        Dim lupSwap As Integer = 0
        Dim lupFrom As Integer = 0
        Dim lupUpto As Integer = 0
        Dim listOfNodes As New List(Of TreeNode)
        Dim parentNode As TreeNode
        Dim nextNode As TreeNode
        Dim nudNode As TreeNode

        'Is the current menu under a sub-menu or a separator? 
        'Use a short list and sort after adding to the listOfNodes
        parentNode = ActiveNode.Parent
        nextNode = ActiveNode.NextNode

        If Not nextNode Is Nothing Then     'IE there ARE one or more siblings after it

            '1. Put all the siblings into a list in order of ordinal - least to most
            '2. "Swap" the details so that the subsequent ordinals are as in the list , but 
            'the properties in the richText editors are the same as before.
            listOfNodes.Add(nextNode)
            listOfNodes.Add(ActiveNode)
            lupSwap = ActiveNode.Index
            lupUpto = ActiveNode.Index + 2

            If lupUpto <= parentNode.Nodes.Count - 1 Then
                For lupFrom = lupUpto To parentNode.Nodes.Count - 1
                    listOfNodes.Add(parentNode.Nodes.Item(lupFrom))
                Next
            End If

            ' Backwards removal keeps the lower indexes stable. The list already holds every node
            ' from lupSwap on, so nothing is lost.
            For lupFrom = parentNode.Nodes.Count - 1 To lupSwap Step -1
                parentNode.Nodes.RemoveAt(lupFrom)                     'Don't need them anymore
            Next

            For Each nudNode In listOfNodes                 'Nodes will be added in positional order
                parentNode.Nodes.Add(nudNode)
            Next

            tvwMenus.SelectedNode = parentNode.Nodes(lupSwap + 1)

            'Correct the ordinal of each and store it to the dynamic menus collection
            lupFrom = 1

            ' As in MoveMenuUP, every sibling's ordinal becomes its 1-based position in the tree.
            For Each nudNode In parentNode.Nodes
                strData = classDM.SearchForKey(nudNode.Name)
                If strData.Trim > "" Then
                    Chunks = strData.Split("|"c)                                'Separating character
                    Select Case Chunks.Length
                        Case 2
                            classDM(Chunks(0)).NextLevel(Chunks(1)).Ordinal = lupFrom
                        Case 3
                            classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).Ordinal = lupFrom
                        Case 4
                            classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).Ordinal = lupFrom
                        Case 5
                            classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).Ordinal = lupFrom
                        Case 6
                            classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).NextLevel(Chunks(5)).Ordinal = lupFrom
                        Case 7
                            classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).NextLevel(Chunks(5)).NextLevel(Chunks(6)).Ordinal = lupFrom
                        Case 8
                            classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).NextLevel(Chunks(5)).NextLevel(Chunks(6)).NextLevel(Chunks(7)).Ordinal = lupFrom
                        Case 9
                            classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).NextLevel(Chunks(5)).NextLevel(Chunks(6)).NextLevel(Chunks(7)).NextLevel(Chunks(8)).Ordinal = lupFrom
                        Case 10
                            classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).NextLevel(Chunks(5)).NextLevel(Chunks(6)).NextLevel(Chunks(7)).NextLevel(Chunks(8)).NextLevel(Chunks(9)).Ordinal = lupFrom
                    End Select
                    m_bEdited = True
                End If
                lupFrom += 1
            Next 'Process the menuTree nodes
        Else
            MessageBox.Show("This menu is already at the bottom!", AppTitle, MessageBoxButtons.OK, _
                            MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        End If
    End Sub

    Private Sub cmdPlus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPlus.Click
        tvwMenus.ExpandAll()
    End Sub

    Private Sub cmdMinus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMinus.Click
        ' The boxes are emptied because the selected item may be hidden by the collapse.
        ClearBoxes()
        tvwMenus.CollapseAll()
    End Sub

    Private Sub NodeWasSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwMenus.AfterSelect
        '*************************************************************************************
        'Dual purpose - 
        'Click to get to an associated menu record or 
        'switch the toolbar to appropriate choices.
        '*************************************************************************************
        NodeClick(sender, e)
        ' This must run after NodeClick. It reads chkSep, which NodeClick has just loaded, or
        ' cleared, for the newly selected node.
        ToolBarSwitcher(e.Node)
    End Sub

    Private Sub NodeClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
        '**************************************************************************************
        'Show the menu stuff ... Below trusts the treeview that the stored content has a unique parent name
        '16/10/2013 - Cope with fixed menu(s) correctly.
        '**************************************************************************************
        Dim xNode As New TreeNode
        Dim strData As String = ""
        Dim lupLvl As Integer = 0
        Dim Chunks() As String

        xNode = e.Node
        ActiveNode = e.Node

        ' Names starting with "sys", "sub" or "sep" are fixed headings, attach points or
        ' separators, and these tests are case-sensitive. Such nodes have no editable data, so the
        ' Tag is cleared and a later save stores nothing.
        If Not xNode.Name.ToString.StartsWith("sys") AndAlso Not xNode.Name.ToString.StartsWith("sub") AndAlso _
                        Not xNode.Name.ToString.StartsWith("sep") Then
            pnlData.Tag = classDM.SearchForKey(xNode.Name)
            ' Direct children of the seven fixed attach points are looked up by name in their
            ' table's top collection. Anything deeper resolves through the compound key. Children
            ' of the data root are not listed here and take the Case Else path.
            Select Case xNode.Parent.Name
                'Data entry for users is only here for sites and cams allegedly supplied by them. 
                'All other menus are system managed and their data is "permanent"
                Case "subrightMyCams"
                    ShowText(classDM(MY_CAMS).NextLevel, xNode.Name)
                Case "subrightMySites"
                    ShowText(classDM(MY_WEBS).NextLevel, xNode.Name)
                Case "subunderQWebs"
                    ShowText(classDM(QUAKE_WEBS).NextLevel, xNode.Name)
                Case "subunderSWebs"
                    ShowText(classDM(SUN_WEBS).NextLevel, xNode.Name)
                Case "subunderVWebs"
                    ShowText(classDM(VOLCANO_WEBS).NextLevel, xNode.Name)
                Case "subrightAddTools"
                    ShowText(classDM(TOOLS_MENUS).NextLevel, xNode.Name)
                Case "subrightWebCams"
                    ShowText(classDM(WEBCAM_MENUS).NextLevel, xNode.Name)
                Case Else
                    strData = classDM.SearchForKey(xNode.Name)
                    If strData.Trim > "" Then
                        Chunks = strData.Split("|"c)                                'Separating character
                        Select Case Chunks.Length
                            Case 2
                                ShowText(classDM(Chunks(0)).NextLevel, Chunks(1))
                            Case 3
                                ShowText(classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel, Chunks(2))
                            Case 4
                                ShowText(classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel, Chunks(3))
                            Case 5
                                ShowText(classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel, Chunks(4))
                            Case 6
                                ShowText(classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).NextLevel, Chunks(5))
                            Case 7
                                ShowText(classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).NextLevel(Chunks(5)).NextLevel, Chunks(6))
                            Case 8
                                ShowText(classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).NextLevel(Chunks(5)).NextLevel(Chunks(6)).NextLevel, Chunks(7))
                            Case 9
                                ShowText(classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).NextLevel(Chunks(5)).NextLevel(Chunks(6)).NextLevel(Chunks(7)).NextLevel, Chunks(8))
                            Case 10
                                ShowText(classDM(Chunks(0)).NextLevel(Chunks(1)).NextLevel(Chunks(2)).NextLevel(Chunks(3)).NextLevel(Chunks(4)).NextLevel(Chunks(5)).NextLevel(Chunks(6)).NextLevel(Chunks(7)).NextLevel(Chunks(8)).NextLevel, Chunks(9))
                        End Select
                    End If
            End Select
        Else        'Not interested
            pnlData.Tag = ""
            tsbtnCutMenu.Enabled = False
            ClearBoxes()
        End If
    End Sub

    Private Sub ShowText(ByRef clsdm As CDynamicMenus, ByVal LevelName As String)
        Dim dgvRow As DataGridViewRow
        ' ClearBoxes runs first so no field from the previously shown item remains.
        ClearBoxes()
        With clsdm.Item(LevelName)
            ' nudOrdinal keeps the designer's default range of 0 to 100, and assigning a Value
            ' outside that range raises an ArgumentOutOfRangeException.
            nudOrdinal.Value = CDec(.Ordinal)
            chkSep.Checked = .IsSeparator
            txtMenuText.Text = .MenuText
            txtMenuName.Text = .ID
            txtSelectedIcon.Text = .IconName
            txtIconSource.Text = .IconPath
            If .IsResourceIcon Then
                txtSelectedIcon.ReadOnly = True
                txtIconSource.ReadOnly = True
                For Each dgvRow In dgvImages.Rows
                    ' Cell 2 is the hidden "mtext" column holding the key stored as IconName. Cell
                    ' 1 is only the display label.
                    If dgvRow.Cells(2).Value.ToString = .IconName Then
                        dgvRow.Selected = True
                        If Not dgvRow.Displayed Then
                            ' Scrolls the grid so the selected icon row is visible.
                            dgvImages.FirstDisplayedScrollingRowIndex = dgvRow.Index
                        End If
                    Else
                        dgvRow.Selected = False
                    End If
                Next
            Else
                txtSelectedIcon.ReadOnly = False
                txtIconSource.ReadOnly = False
            End If
            txtUrlAddress.Text = .MenuURL
            txtToolTip.Text = .ToolTip
        End With
    End Sub

    Private Sub ToolBarSwitcher(ByRef CurrentNode As TreeNode)
        '************************************************************************************
        'The logic here is ...
        '
        '07/09/2013 - There are two states cut/paste.
        '************************************************************************************
        Dim hasChildren As Boolean = Not (CurrentNode.GetNodeCount(False) = 0)
        If Not CurrentNode.Name.ToString.StartsWith("sys") AndAlso _
                    Not CurrentNode.Name.ToString.StartsWith("sub") AndAlso _
                    Not CurrentNode.Name.ToString.StartsWith("sep") Then
            ' chkSep was just loaded for this node by NodeClick. Separators cannot be cut and
            ' cannot receive children, but they can be deleted, edited and moved.
            If chkSep.Checked Then              'Separators must not be cut or copied and there is no way to add a menu to them
                tsddbtnAdd.Enabled = False
                tsbtnCutMenu.Enabled = False
                tsbtnDeleteMenu.Enabled = True
                tsbtnEditMenu.Enabled = True
                tsbtnDown.Enabled = True
                tsbtnUp.Enabled = True
            Else
                tsddbtnAdd.Enabled = True
                tsbtnEditMenu.Enabled = True
                ' An item with children can receive new children or a paste, but it cannot be cut
                ' or deleted, so a whole branch is never moved or removed in one step.
                ' GetNodeCount(False) counts direct children only.
                If hasChildren Then
                    ' The cut button doubles as the paste button. While its Tag is "P" a cut item
                    ' is waiting, and it may be pasted under this node.
                    If tsbtnCutMenu.Tag.ToString = "P" Then
                        tsbtnCutMenu.Enabled = True
                    Else
                        tsbtnCutMenu.Enabled = False
                    End If
                    tsbtnDeleteMenu.Enabled = False
                Else
                    ' A leaf can be cut or deleted. If a cut is already pending, the button shows
                    ' Paste, and a click pastes under this leaf instead.
                    tsbtnCutMenu.Enabled = True
                    tsbtnDeleteMenu.Enabled = True
                End If
                tsbtnDown.Enabled = True
                tsbtnUp.Enabled = True
            End If
        ElseIf CurrentNode.Name.ToString.StartsWith("sep") And CurrentNode.ForeColor.Name.ToString = "0" Then
            tsddbtnAdd.Enabled = False
            tsbtnCutMenu.Enabled = False
            tsbtnDeleteMenu.Enabled = True
            tsbtnEditMenu.Enabled = False
            tsbtnDown.Enabled = True
            tsbtnUp.Enabled = True
        ElseIf CurrentNode.Name.ToString.StartsWith("sub") Then
            tsddbtnAdd.Enabled = True
            If tsbtnCutMenu.Tag.ToString = "P" Then
                tsbtnCutMenu.Enabled = True
            Else
                tsbtnCutMenu.Enabled = False
            End If
            tsbtnDeleteMenu.Enabled = False
            tsbtnEditMenu.Enabled = False
            tsbtnDown.Enabled = False
            tsbtnUp.Enabled = False
        Else            'A system heading. Miss out or disable all
            tsddbtnAdd.Enabled = False
            tsbtnCutMenu.Enabled = False
            tsbtnDeleteMenu.Enabled = False
            tsbtnEditMenu.Enabled = False
            tsbtnDown.Enabled = False
            tsbtnUp.Enabled = False
        End If
    End Sub

    Private Sub ClearBoxes()
        With Me
            chkSep.Checked = False
            txtMenuText.Text = ""
            txtMenuName.Text = ""
            txtSelectedIcon.Text = ""
            txtIconSource.Text = ""
            txtToolTip.Text = ""
            txtUrlAddress.Text = ""
            txtSelectedIcon.ReadOnly = False
            txtIconSource.ReadOnly = False
            nudOrdinal.Value = 0
        End With
    End Sub

    ''' <summary>
    ''' Copies the edit boxes into the entry and sets m_bEdited only when a value differs. A
    ''' separator always counts as an edit.
    ''' </summary>
    Private Sub StoreText(ByRef clsdm As CDynamicMenus, ByVal LevelName As String)
        Dim resourced As Boolean = False
        With clsdm.Item(LevelName)
            resourced = .IsResourceIcon
            If .Ordinal <> nudOrdinal.Value Then
                m_bEdited = True
                .Ordinal = CInt(nudOrdinal.Value)
            End If
            If .IsSeparator <> chkSep.Checked Then
                m_bEdited = True
                .IsSeparator = chkSep.Checked
            End If
            ' A separator keeps "-" as its text and has no icon. That is what the loaders check,
            ' together with "sep" in the key, to treat a row as a separator.
            If chkSep.Checked Then          'These values must be zapped!!! Also resolves even tho the notice says "changes will not be saved so this will not be a problem."
                m_bEdited = True
                .MenuText = "-"
                .IconName = ""
                .IconPath = ""
                .IsResourceIcon = False
            Else
                If .MenuText <> txtMenuText.Text Then
                    m_bEdited = True
                    .MenuText = txtMenuText.Text
                End If
                If .IconName <> txtSelectedIcon.Text Then
                    m_bEdited = True
                    .IconName = txtSelectedIcon.Text
                End If
                If .IconPath <> txtIconSource.Text Then
                    m_bEdited = True
                    .IconPath = txtIconSource.Text
                End If
                ' IsResourceIcon is worked out again from the "@" marker in the icon source box
                ' rather than kept from before. Picking from the grid or typing "@" makes it a
                ' resource icon.
                If txtIconSource.Text = "@" Then
                    .IsResourceIcon = True
                    If .IsResourceIcon <> resourced Then
                        m_bEdited = True
                    End If
                Else
                    .IsResourceIcon = False
                    If .IsResourceIcon <> resourced Then
                        m_bEdited = True
                    End If
                End If
            End If
            ' txtMenuName is editable, so the ID can change here too. The commit builds its table
            ' keys from the ID.
            If .ID <> txtMenuName.Text Then
                m_bEdited = True
                .ID = txtMenuName.Text
            End If
            If .MenuURL <> txtUrlAddress.Text Then
                m_bEdited = True
                .MenuURL = txtUrlAddress.Text
            End If
            If .ToolTip <> txtToolTip.Text Then
                m_bEdited = True
                .ToolTip = txtToolTip.Text
            End If

        End With
    End Sub

    Private Sub DynamicMenuFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Colour it all up
        Dim formTargBackColour As Color = BackColor
        Dim formTargForeColour As Color = ForeColor
        CreateColourValue(formTargBackColour, formTargForeColour)
        ForeColor = formTargForeColour
        BackColor = formTargBackColour
        ' LoadFixedMenus must run before LoadMenus, which looks up the attach nodes and root
        ' collections it creates.
        LoadFixedMenus()
        LoadMenus()
        LoadImages()
    End Sub

    Private Sub LoadFixedMenus()
        '************************************************************************************
        'Load the first level of menu titles to the treeview control which show the first level
        'of menu options for the systems. These are also dependant on the need to be available
        'or not. They should in most cases cascade from the top - unavailable to available in 
        'groups.
        '16/10/2013 - BOTH levels of menus.
        '************************************************************************************
        Dim chunks() As String
        Dim dtSystemMenus As DataTable = New DataTable
        Dim dtSystemSubs As DataTable = New DataTable
        Dim newNode As New TreeNode
        Dim drNode As DataRow
        Dim drSub As DataRow
        Dim nodeKey As String = ""

        dtSystemMenus = classConfig.SystemRootMenus
        If classConfig.ActionSucceeded Then
            For Each drNode In dtSystemMenus.Rows
                ' Root rows are keyed by nodeName. LoadMenus later finds "sysData" among these
                ' top-level nodes with Nodes.Item.
                tvwMenus.Nodes.Add(drNode.Item("nodeName").ToString, drNode.Item("nodeText").ToString)
                ' "LG" and "GOLD" are the only colour codes handled. Any other value leaves
                ' ForeColor as Color.Empty.
                Select Case drNode.Item("textColour").ToString
                    Case "LG"
                        tvwMenus.Nodes.Item(drNode.Item("nodeName").ToString).ForeColor = Color.LightGray
                    Case "GOLD"
                        tvwMenus.Nodes.Item(drNode.Item("nodeName").ToString).ForeColor = Color.Gold
                End Select
                If drNode.Item("ToolTipText").ToString.Trim > "" Then
                    tvwMenus.Nodes.Item(drNode.Item("nodeName").ToString).ToolTipText = drNode.Item("ToolTipText").ToString
                End If
                newNode = tvwMenus.Nodes.Item(drNode.Item("nodeName").ToString)
                dtSystemSubs = classConfig.SystemSubMenus(drNode.Item("nodeName").ToString)
                If classConfig.ActionSucceeded Then     'Add sub nodes ...
                    For Each drSub In dtSystemSubs.Rows
                        chunks = drSub.Item("nodeName").ToString.Split("|"c)
                        ' Sub rows carry a compound nodeName. Only its last piece becomes the tree
                        ' key, so attach points such as "subrightMyCams" are found by that piece
                        ' alone.
                        nodeKey = chunks(chunks.Length - 1)             'Only want the last portion of the compound key
                        newNode.Nodes.Add(nodeKey, drSub.Item("nodeText").ToString)
                        Select Case drSub.Item("textColour").ToString
                            Case "LG"
                                newNode.Nodes.Item(nodeKey).ForeColor = Color.LightGray
                            Case "GOLD"
                                newNode.Nodes.Item(nodeKey).ForeColor = Color.Gold
                        End Select
                        If drSub.Item("ToolTipText").ToString.Trim > "" Then
                            newNode.Nodes.Item(nodeKey).ToolTipText = drSub.Item("ToolTipText").ToString
                        End If
                    Next
                End If
            Next       'Do the next top level menu(s)
        End If

        'Also initialise the root level memory stuff for future storage. Should be OK
        'Lets keep it down and standardise it by storing it in the const area
        'The reasoning here is that there will never be a collection of collections if two or more nodes share this
        'meta data as a parent.
        classDM.Add(DATA_MENUS)
        ' The eight top-level collections must exist before LoadMenus, which adds each table's
        ' rows into classDM(TableName).NextLevel. The commit treats each of these IDs as a table
        ' name.
        classDM(DATA_MENUS).FixedMenu = True
        classDM.Add(MY_CAMS)
        classDM(MY_CAMS).FixedMenu = True
        classDM.Add(MY_WEBS)
        classDM(MY_WEBS).FixedMenu = True
        classDM.Add(QUAKE_WEBS)
        classDM(QUAKE_WEBS).FixedMenu = True
        classDM.Add(SUN_WEBS)
        classDM(SUN_WEBS).FixedMenu = True
        classDM.Add(TOOLS_MENUS)
        classDM(TOOLS_MENUS).FixedMenu = True
        classDM.Add(VOLCANO_WEBS)
        classDM(VOLCANO_WEBS).FixedMenu = True
        classDM.Add(WEBCAM_MENUS)
        classDM(WEBCAM_MENUS).FixedMenu = True
    End Sub

    Private Sub LoadMenus()
        '************************************************************************************
        'Load the top two levels of the menu system
        'Data structure is HORRIBLE in the config db - Seriously, alternate rows are used
        'to store the data for the "under" menus. Should be columns !!!!! *sigh*
        'NOTES:
        'To allow subsequent lookups of the stored values, the key must be the parent table
        '(hence the Major Menu) and the menu index value. This is stored in a compound key.
        'Most in the collection will have only ONE index value. Some are created for the
        'System Menus.
        'Render this down to a standard format of the collection for both keying, building and
        'assembling the menus.
        '************************************************************************************
        Dim boolTest As Boolean
        Dim tvwMenuNodes() As TreeNode
        Dim dtPrime As DataTable = New DataTable
        Dim dtSecond As DataTable = New DataTable
        Dim MajorNode As New TreeNode
        Dim drRoot As DataRow
        Dim drItem As DataRow
        Dim strMsg As String
        boolTest = False
        'Firstly get the first level of menu names and identify if they are possibly under a ground.
        dtPrime = classConfig.ReturnMenuAttachPoints(True)
        If classConfig.ActionSucceeded Then
            For Each drRoot In dtPrime.Rows
                Select Case drRoot.Item("TableName").ToString
                    Case DATA_MENUS
                        ' Data menus hang off the root node "sysData", found directly among the
                        ' top-level nodes.
                        MajorNode = tvwMenus.Nodes.Item("sysData")
                        ' boolTest becomes UnderMenu for this table's first-level items. It is
                        ' True for the data, quake, sun and volcano tables and False for cams,
                        ' sites, tools and webcams. Deeper items always get True.
                        boolTest = True
                    Case MY_CAMS
                        ' Find with searchAll looks through every level and compares keys without
                        ' regard to case, so the loop keeps only a node whose name matches
                        ' exactly.
                        tvwMenuNodes = tvwMenus.Nodes.Find("subrightMyCams", True)
                        For Each fnod As TreeNode In tvwMenuNodes
                            If fnod.Name = "subrightMyCams" Then
                                MajorNode = fnod
                            End If
                        Next
                        boolTest = False
                    Case MY_WEBS
                        tvwMenuNodes = tvwMenus.Nodes.Find("subrightMySites", True)
                        For Each fnod As TreeNode In tvwMenuNodes
                            If fnod.Name = "subrightMySites" Then
                                MajorNode = fnod
                                Exit For
                            End If
                        Next
                        boolTest = False
                    Case QUAKE_WEBS
                        tvwMenuNodes = tvwMenus.Nodes.Find("subunderQWebs", True)
                        For Each fnod As TreeNode In tvwMenuNodes
                            If fnod.Name = "subunderQWebs" Then
                                MajorNode = fnod
                                Exit For
                            End If
                        Next
                        boolTest = True
                    Case SUN_WEBS
                        tvwMenuNodes = tvwMenus.Nodes.Find("subunderSWebs", True)
                        For Each fnod As TreeNode In tvwMenuNodes
                            If fnod.Name = "subunderSWebs" Then
                                MajorNode = fnod
                                Exit For
                            End If
                        Next
                        boolTest = True
                    Case TOOLS_MENUS
                        tvwMenuNodes = tvwMenus.Nodes.Find("subrightAddTools", True)
                        For Each fnod As TreeNode In tvwMenuNodes
                            If fnod.Name = "subrightAddTools" Then
                                MajorNode = fnod
                                Exit For
                            End If
                        Next
                        boolTest = False
                    Case VOLCANO_WEBS
                        tvwMenuNodes = tvwMenus.Nodes.Find("subunderVWebs", True)
                        For Each fnod As TreeNode In tvwMenuNodes
                            If fnod.Name = "subunderVWebs" Then
                                MajorNode = fnod
                                Exit For
                            End If
                        Next
                        boolTest = True
                    Case WEBCAM_MENUS
                        tvwMenuNodes = tvwMenus.Nodes.Find("subrightWebCams", True)
                        For Each fnod As TreeNode In tvwMenuNodes
                            If fnod.Name = "subrightWebCams" Then
                                MajorNode = fnod
                                Exit For
                            End If
                        Next
                        boolTest = False
                End Select
                'Now check whether there are menus for this ...
                'Push the menu into the classDN class.
                dtSecond = classConfig.ReturnTopLevelForTable(drRoot.Item("TableName").ToString)
                If classConfig.ActionSucceeded Then
                    For Each drItem In dtSecond.Rows
                        'Add stuff to our collection
                        classDM(drRoot.Item("TableName")).NextLevel.Add(drItem.Item("KeyName").ToString)
                        With classDM(drRoot.Item("TableName")).NextLevel(drItem.Item("KeyName").ToString)
                            ' Loading stays raised while the fields are filled and the sub-levels
                            ' load, and is lowered at the end of the With block.
                            .Loading = True                     'So that events are minimised.
                            .ParentMenuName = drRoot.Item("TableName").ToString
                            .MenuText = drItem.Item("MenuText").ToString
                            .IconName = drItem.Item("IconName").ToString
                            .IconPath = drItem.Item("IconSource").ToString
                            ' "@" in IconSource marks a resource icon. Otherwise IsResourceIcon is
                            ' left as it was.
                            If .IconPath = "@" Then
                                .IsResourceIcon = True
                            End If
                            .Ordinal = CInt(drItem.Item("Ordinal"))
                            .UnderMenu = boolTest
                            .ToolTip = drItem.Item("ToolTipText").ToString
                            .MenuURL = drItem.Item("Hyperlink").ToString
                            ' A row is a separator only when its key contains "sep" in any case
                            ' and its text is exactly "-". Separators are shown as a dash line and
                            ' are never searched for sub-menus.
                            If drItem.Item("KeyName").ToString.ToLower.Contains("sep") AndAlso _
                                        drItem.Item("MenuText").ToString = "-" Then
                                MajorNode.Nodes.Add(drItem.Item("KeyName").ToString, "---------------")
                                .IsSeparator = True
                            Else
                                ' Sub-menus start at level 2, with this row's key serving as both
                                ' the root key and the parent node name.
                                MajorNode.Nodes.Add(drItem.Item("KeyName").ToString, drItem.Item("MenuText").ToString)
                                .IsSeparator = False
                                'Now look for sub-nodes
                                If Not LoadSubMenus(drRoot, drItem, drItem.Item("KeyName").ToString, drItem.Item("KeyName").ToString, _
                                        classDM(drRoot.Item("TableName")).NextLevel, 2) Then
                                    QVSEventsLog().WriteLogEntry("A menu node failed. Key=" & drItem.Item("KeyName").ToString, _
                                        QVSEventsHandler.QVSLogEntryType.qetGeneralError, 112, "D645A9668DC9DB3BDE45")
                                End If
                            End If
                            .Loading = False
                        End With
                    Next
                End If
            Next 'to get the next top-level menu item for the database
        Else                    'Problem with the original data
            strMsg = "There is a critical problem with the menu system. The menu database " & _
            "seems to be missing. The file ConfigDB.sdf should be in the same menu as the " & _
            "program files." & vbCrLf & vbCrLf & _
            "Please run the Data Centre program where you can search for and/or replace the" & _
            " missing file." & vbCrLf & vbCrLf & _
            "QVS Data will still function without the menus but access to all web based content will not be" & _
            " available."
            MessageBox.Show(strMsg, "Menuing problem", MessageBoxButtons.OK, MessageBoxIcon.Stop)   'Should be visible
        End If
    End Sub

    ''' <summary>
    ''' Recursive loader for one level of one table. Keys are compound: level 1 is "A", level 2 is
    ''' "A|B" and level 3 is "A|B|C". TopLevelNode stays the level-1 key on every call, NodeName is
    ''' the tree node to attach to, and DMClass is the collection that holds the parent entry.
    ''' </summary>
    Private Function LoadSubMenus(ByRef tableData As DataRow, ByRef drMenu As DataRow, _
                    ByVal TopLevelNode As String, ByVal NodeName As String, _
                    ByVal DMClass As CDynamicMenus, ByVal MenuLevel As Integer) As Boolean
        '************************************************************************************
        'Recursive to load the sub-menu levels
        'NOTES:
        'Assume that the table has been properly sorted but the data values have no pre-defined
        'meaning.
        'Note also that the "nodeName" of the parent must be TRUSTED for the collection Key 
        '18/11/2013 - Extra safety when accessing menu(s) located under separators
        '************************************************************************************
        Dim dtSecond As DataTable = New DataTable
        Dim intLvl As Integer = 0
        Dim Chunks() As String
        Dim strLvl As String = ""
        Dim strNodeName As String = ""
        Dim keyMatched As Boolean = False
        Dim newNode As New TreeNode
        Dim underNodes() As TreeNode
        Dim drItem As DataRow

        LoadSubMenus = True
        intLvl = MenuLevel
        'You may locate the sub menu under (or over ...) the separator
        dtSecond = classConfig.ReturnSubLevelForTable(tableData.Item("TableName").ToString, TopLevelNode, intLvl)

        If classConfig.ActionSucceeded Then
            ' Find compares case-insensitively across the whole tree, so the exact-name test picks
            ' out the parent node.
            underNodes = tvwMenus.Nodes.Find(NodeName, True)
            For Each tvwnod As TreeNode In underNodes
                If tvwnod.Name = NodeName Then
                    newNode = tvwnod
                    Exit For
                End If
            Next
            ' strLvl is the last piece of the parent's key, which is also the parent's key within
            ' DMClass.
            If drMenu.Item("KeyName").ToString.Contains("|") Then
                Chunks = drMenu.Item("KeyName").ToString.Split("|"c)
                strLvl = Chunks(Chunks.Length - 1)
            Else
                strLvl = drMenu.Item("KeyName").ToString
            End If
            For Each drItem In dtSecond.Rows
                keyMatched = False
                Chunks = drItem.Item("KeyName").ToString.Split("|"c)
                ' A row belongs to this parent when the piece before its last one equals strLvl,
                ' and its own last piece becomes the node and collection key. Example at level 3:
                ' "A|B|C" matches parent "B" through Chunks(1) and yields "C". Only levels 2 to 10
                ' are matched; rows at other levels are skipped.
                Select Case intLvl
                    Case 2
                        If Chunks(0) = strLvl Then
                            strNodeName = Chunks(1)
                            keyMatched = True
                        End If
                    Case 3
                        If Chunks(1) = strLvl Then
                            strNodeName = Chunks(2)
                            keyMatched = True
                        End If
                    Case 4
                        If Chunks(2) = strLvl Then
                            strNodeName = Chunks(3)
                            keyMatched = True
                        End If
                    Case 5
                        If Chunks(3) = strLvl Then
                            strNodeName = Chunks(4)
                            keyMatched = True
                        End If
                    Case 6
                        If Chunks(4) = strLvl Then
                            strNodeName = Chunks(5)
                            keyMatched = True
                        End If
                    Case 7
                        If Chunks(5) = strLvl Then
                            strNodeName = Chunks(6)
                            keyMatched = True
                        End If
                    Case 8
                        If Chunks(6) = strLvl Then
                            strNodeName = Chunks(7)
                            keyMatched = True
                        End If
                    Case 9
                        If Chunks(7) = strLvl Then
                            strNodeName = Chunks(8)
                            keyMatched = True
                        End If
                    Case 10
                        If Chunks(8) = strLvl Then
                            strNodeName = Chunks(9)
                            keyMatched = True
                        End If
                End Select
                If keyMatched Then      'Does this belong to the current collection level
                    'Issue is that there may be > 2 levels deep ...
                    DMClass(strLvl).NextLevel.Add(strNodeName)
                    With DMClass(strLvl).NextLevel(strNodeName)
                        .Loading = True                         'So that events don't fire.
                        .ParentMenuName = strLvl
                        .MenuText = drItem.Item("MenuText").ToString
                        .IconName = drItem.Item("IconName").ToString
                        .IconPath = drItem.Item("IconSource").ToString
                        If .IconPath = "@" Then                 'Only one char so case is irrelevant
                            .IsResourceIcon = True
                        End If
                        .Ordinal = CInt(drItem.Item("Ordinal"))
                        .UnderMenu = True
                        .ToolTip = drItem.Item("ToolTipText").ToString
                        .MenuURL = drItem.Item("Hyperlink").ToString
                        If drItem.Item("KeyName").ToString.ToLower.Contains("sep") AndAlso _
                                    drItem.Item("MenuText").ToString = "-" Then
                            newNode.Nodes.Add(strNodeName, "---------------")
                            .IsSeparator = True
                        Else
                            ' Recursion goes one level deeper, with this item's own collection as
                            ' DMClass and its node as the attach point.
                            newNode.Nodes.Add(strNodeName, drItem.Item("MenuText").ToString)
                            .IsSeparator = False
                            'Now look for sub-nodes
                            If Not LoadSubMenus(tableData, drItem, TopLevelNode, strNodeName, DMClass(strLvl).NextLevel, intLvl + 1) Then
                                QVSEventsLog().WriteLogEntry("A recursive sub menu node failed. Key=" & drItem.Item("KeyName").ToString, _
                                        QVSEventsHandler.QVSLogEntryType.qetGeneralError, 112, "C27CE6929382C683B3A8")
                            End If
                        End If
                        .Loading = False
                    End With
                End If
            Next
        End If
    End Function

    ''' <summary>
    ''' Adds one grid row per built-in icon: cell 0 holds the image, cell 1 the display label, and
    ''' cell 2 the key stored in IconName. Saved menus with "@" as their source are matched to a row
    ''' by that key, so the keys must stay unchanged. Row order is only display order.
    ''' </summary>
    Private Sub LoadImages()
        With dgvImages
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.ATS_Logo
            .Rows(.Rows.Count - 1).Cells(1).Value = "Above Top Secret"
            .Rows(.Rows.Count - 1).Cells(2).Value = "ATS_Logo"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.Admin
            .Rows(.Rows.Count - 1).Cells(1).Value = "Admin"
            .Rows(.Rows.Count - 1).Cells(2).Value = "Admin"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.ANSS_Logo
            .Rows(.Rows.Count - 1).Cells(1).Value = "ANSS"
            .Rows(.Rows.Count - 1).Cells(2).Value = "ANSS_Logo"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.Calculator
            .Rows(.Rows.Count - 1).Cells(1).Value = "Calculator"
            .Rows(.Rows.Count - 1).Cells(2).Value = "Calculator"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.Camera
            .Rows(.Rows.Count - 1).Cells(1).Value = "Camera"
            .Rows(.Rows.Count - 1).Cells(2).Value = "Camera"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.CDRom
            .Rows(.Rows.Count - 1).Cells(1).Value = "CD Rom"
            .Rows(.Rows.Count - 1).Cells(2).Value = "CDRom"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.Clock
            .Rows(.Rows.Count - 1).Cells(1).Value = "Clock"
            .Rows(.Rows.Count - 1).Cells(2).Value = "Clock"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.Computer
            .Rows(.Rows.Count - 1).Cells(1).Value = "Computer"
            .Rows(.Rows.Count - 1).Cells(2).Value = "Computer"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.Documents
            .Rows(.Rows.Count - 1).Cells(1).Value = "Document"
            .Rows(.Rows.Count - 1).Cells(2).Value = "Documents"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.EMSC_Logo
            .Rows(.Rows.Count - 1).Cells(1).Value = "EMSC"
            .Rows(.Rows.Count - 1).Cells(2).Value = "EMSC_Logo"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.FCC_Logo
            .Rows(.Rows.Count - 1).Cells(1).Value = "FCC"
            .Rows(.Rows.Count - 1).Cells(2).Value = "FCC_Logo"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.GoogleEarth
            .Rows(.Rows.Count - 1).Cells(1).Value = "Google Earth"
            .Rows(.Rows.Count - 1).Cells(2).Value = "GoogleEarth"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.Graph
            .Rows(.Rows.Count - 1).Cells(1).Value = "Graph"
            .Rows(.Rows.Count - 1).Cells(2).Value = "Graph"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.HardDisk
            .Rows(.Rows.Count - 1).Cells(1).Value = "Hard Disk"
            .Rows(.Rows.Count - 1).Cells(2).Value = "HardDisk"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.Indonesia
            .Rows(.Rows.Count - 1).Cells(1).Value = "Indonesia"
            .Rows(.Rows.Count - 1).Cells(2).Value = "Indonesia"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.Info
            .Rows(.Rows.Count - 1).Cells(1).Value = "Information"
            .Rows(.Rows.Count - 1).Cells(2).Value = "Info"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.IsThisThingOn
            .Rows(.Rows.Count - 1).Cells(1).Value = "Is This Thing On?"
            .Rows(.Rows.Count - 1).Cells(2).Value = "IsThisThingOn"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.Mila_Iceland
            .Rows(.Rows.Count - 1).Cells(1).Value = "Mila (Iceland)"
            .Rows(.Rows.Count - 1).Cells(2).Value = "Mila_Iceland"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.NOAALogo
            .Rows(.Rows.Count - 1).Cells(1).Value = "N.O.A.A"
            .Rows(.Rows.Count - 1).Cells(2).Value = "NOAALogo"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.GeoNet_Logo
            .Rows(.Rows.Count - 1).Cells(1).Value = "NZ Geonet"
            .Rows(.Rows.Count - 1).Cells(2).Value = "GeoNet_Logo"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.Picture_Image
            .Rows(.Rows.Count - 1).Cells(1).Value = "Picture"
            .Rows(.Rows.Count - 1).Cells(2).Value = "Picture_Image"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.Picture_Frame
            .Rows(.Rows.Count - 1).Cells(1).Value = "Picture-Frame"
            .Rows(.Rows.Count - 1).Cells(2).Value = "Picture_Frame"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.Picture_Page
            .Rows(.Rows.Count - 1).Cells(1).Value = "Picture-OnPage"
            .Rows(.Rows.Count - 1).Cells(2).Value = "Picture_Page"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.USGS_Logo
            .Rows(.Rows.Count - 1).Cells(1).Value = "U.S.G.S"
            .Rows(.Rows.Count - 1).Cells(2).Value = "USGS_Logo"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.RSOE_Logo
            .Rows(.Rows.Count - 1).Cells(1).Value = "RSOE"
            .Rows(.Rows.Count - 1).Cells(2).Value = "RSOE_Logo"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.ScienceBlogs_Logo
            .Rows(.Rows.Count - 1).Cells(1).Value = "Science blogs"
            .Rows(.Rows.Count - 1).Cells(2).Value = "ScienceBlogs_Logo"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.Smithsonian_Volcano
            .Rows(.Rows.Count - 1).Cells(1).Value = "Smithsonian"
            .Rows(.Rows.Count - 1).Cells(2).Value = "Smithsonian_Volcano"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.SOHO_Logo
            .Rows(.Rows.Count - 1).Cells(1).Value = "SOHO"
            .Rows(.Rows.Count - 1).Cells(2).Value = "SOHO_Logo"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.Speaker
            .Rows(.Rows.Count - 1).Cells(1).Value = "Speaker"
            .Rows(.Rows.Count - 1).Cells(2).Value = "Speaker"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.Sun
            .Rows(.Rows.Count - 1).Cells(1).Value = "Sun"
            .Rows(.Rows.Count - 1).Cells(2).Value = "Sun"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.SpaceWeather_Logo
            .Rows(.Rows.Count - 1).Cells(1).Value = "Space Weather"
            .Rows(.Rows.Count - 1).Cells(2).Value = "SpaceWeather_Logo"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.Text
            .Rows(.Rows.Count - 1).Cells(1).Value = "Text"
            .Rows(.Rows.Count - 1).Cells(2).Value = "Text"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.Vodafone_Is
            .Rows(.Rows.Count - 1).Cells(1).Value = "Vodafone (Iceland)"
            .Rows(.Rows.Count - 1).Cells(2).Value = "Vodafone_Is"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.Volcano_Live
            .Rows(.Rows.Count - 1).Cells(1).Value = "Volcano Live"
            .Rows(.Rows.Count - 1).Cells(2).Value = "Volcano_Live"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.Web_Icon
            .Rows(.Rows.Count - 1).Cells(1).Value = "WWW (Web)"
            .Rows(.Rows.Count - 1).Cells(2).Value = "Web_Icon"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.Webicorder_Icon
            .Rows(.Rows.Count - 1).Cells(1).Value = "Webicorder(s)"
            .Rows(.Rows.Count - 1).Cells(2).Value = "Webicorder_Icon"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.WebWhere_Icon
            .Rows(.Rows.Count - 1).Cells(1).Value = "Web Query(?)"
            .Rows(.Rows.Count - 1).Cells(2).Value = "WebWhere_Icon"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.Webcam_Icon
            .Rows(.Rows.Count - 1).Cells(1).Value = "Web Cam"
            .Rows(.Rows.Count - 1).Cells(2).Value = "Webcam_Icon"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.Wordpress_Logo
            .Rows(.Rows.Count - 1).Cells(1).Value = "Wordpress"
            .Rows(.Rows.Count - 1).Cells(2).Value = "Wordpress_Logo"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.WorldClock_Logo
            .Rows(.Rows.Count - 1).Cells(1).Value = "World Clock"
            .Rows(.Rows.Count - 1).Cells(2).Value = "WorldClock_Logo"
            .Rows.Add()
            .Rows(.Rows.Count - 1).Cells(0).Value = classImages.FourShared_Logo
            .Rows(.Rows.Count - 1).Cells(1).Value = "4 Shared"
            .Rows(.Rows.Count - 1).Cells(2).Value = "FourShared_Logo"
        End With
    End Sub

    Private Sub CommitChangesToDatabase()
        '************************************************************************************
        'With the new code to "get everything" this will reorganise the entire menu stuff in
        'preparation for saving to the database.
        '
        'Flow:
        '1. Walk the current collection
        '2. Set up the class to do the delete/insert/updates against the DB
        '3. Send the data to the DB class
        '************************************************************************************

        Dim objDM As CDynamicMenu
        Dim enumDM As IEnumerator = classDM.GetEnumerator
        Dim DMTopLevel As String = ""                           'Top level is directly associated with the table name
        Dim boolOK As Boolean = False
        Dim dlgMenu As DASMsgDialog.DialogBox


        enumDM.Reset()

        ' Each top-level entry's ID is a table name. Its children are written at menu level 1 with
        ' an empty compound key.
        While enumDM.MoveNext
            objDM = CType(enumDM.Current, CDynamicMenu)
            DMTopLevel = objDM.ID
            If objDM.NextLevel.Count > 0 Then
                EnumerateSubMenu(objDM, DMTopLevel, "", DMTopLevel, 1)
            End If
        End While
        objDM = Nothing
        ' The tree and collections are read again from the tables just written, so entries deleted,
        ' cut or brought back in this commit are not written again by a later one. Selecting the
        ' first node moves ActiveNode and the toolbar onto the new tree.
        tvwMenus.Nodes.Clear()
        classDM.Clear()
        LoadFixedMenus()
        LoadMenus()
        tvwMenus.SelectedNode = tvwMenus.Nodes(0)

        ' m_bRemovedOrAdded is set by any successful insert, update or delete, so edits alone also
        ' show this notice.
        If m_bRemovedOrAdded Then
            ' When parameter 400 is true the notice is skipped. Ticking the box stores "1" for it.
            If Not CBool(Config.GetParameterForID(EnumSets.PValues.noaskDMMAdded)) Then
                dlgMenu = New DASMsgDialog.DialogBox
                With dlgMenu
                    .MessageFontSize = 16
                    .ButtonFontSize = 14
                    .DialogBackColor = BackColor
                    .IconImage = My.Resources.info_32
                    .DialogText("Items were removed or added. In order to see the new items and to remove" & _
                    " the deleted ones you should close QVS Data and restart it." & vbCrLf & vbCrLf & _
                    "No changes will be apparent until the program has been closed and re-opened.")
                    .MessageBoxHeightIncrement(25, False)
                    .ButtonText("OK")
                    .ButtonReturnValues(DialogResult.OK)
                    .CheckboxVisible = True
                    .CheckboxText = "Do not remind me of this again"
                    .Caption = MGeneral.AppTitle
                    If .ShowMessageBox = DialogResult.OK Then
                        If .BoxIsChecked Then
                            boolOK = Config.SetParameterForID(EnumSets.PValues.noaskDMMAdded, "1")
                        End If
                    End If
                End With
            End If
        End If

        m_bRemovedOrAdded = False
        ' Clearing m_bEdited stops CloseForm from offering to commit again.
        m_bEdited = False           'Things should have been all OK.
    End Sub

    ''' <summary>
    ''' Example: "it's" becomes "it''s". Nothing gives "".
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        '************************************************************************************
        'Double any single quotes so that a value can be placed inside a SQL string literal.
        '************************************************************************************
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

    Private Function KeyNameExists(ByVal TableName As String, ByVal KeyName As String, ByVal MenuLevel As Integer) As Boolean
        '************************************************************************************
        'True when a row with exactly this compound KeyName exists at this level of the table.
        '************************************************************************************
        Dim dtRows As DataTable = classConfig.ReturnSubLevelForTable(TableName, KeyName, MenuLevel)
        If Not classConfig.ActionSucceeded Then Return False
        For Each dr As DataRow In dtRows.Rows
            If dr.Item("KeyName").ToString = KeyName Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Writes one level of one table and then recurses. For each entry it inserts the row if
    ''' missing, writes the entry's children, and then either updates the row, deletes it, or clears
    ''' its UnattachedMenus copy. CompoundKey is the parent's full key, or "" at level 1.
    ''' </summary>
    Private Sub EnumerateSubMenu(ByRef thisMenu As CDynamicMenu, ByVal ParentDataTable As String, ByVal CompoundKey As String, _
                                 ByVal IndexName As String, ByVal MenuLevel As Integer)
        '************************************************************************************
        'Assumption is that CDynamicMenus is within the called object. It is first CDynamicMenu or thisMenu
        'DETAILS: 2013-09-08 - Filter the entries vs current entries and add any which have been added to
        'the current or lower levels.
        'UPDATES: 
        'NOTE - code to delete a level is beyond the scope of this project
        'NOTE - LIMITED AMENDMENTS, ie the order of insertion to be the toolbar
        '21/10/2013 - It seems that - possibly on an insert - the ID is
        'being returned as the TopLevel which is the table name. Very not good!!
        '30/10/2013 - Recoding other bits to fix the "second level ads/updates" problems.
        '************************************************************************************
        Dim thisId As String
        Dim boolExists As Boolean
        Dim objDM As CDynamicMenu
        Dim enumDM As IEnumerator = thisMenu.NextLevel.GetEnumerator
        Dim SQLStatement As StringBuilder = New StringBuilder("")
        Dim lupImag As Integer = 0
        Dim lupText As Integer = 0
        Dim DMTopLevel As String = ""
        Dim listEntries As List(Of String)
        Dim completedAction As Boolean                              'Do we put this to the unattached table?

        thisId = ""
        boolExists = False                                          'Assume the worst at first
        listEntries = New List(Of String)
        completedAction = False

        'Set up the starting point for this item. This will be called again to cover deeper levels...
        '1. Check for existence. If not there then add. It is expected that rows are incremental ie no gaps and
        '   that all menus get to the "end of the tree". Includes catch-all for a possible formerly hung menu.
        '2. Recursively pass back to the caller.
        '
        'NOTE: Inserts rely on them at the caller end.
        enumDM.Reset()
        While enumDM.MoveNext
            completedAction = False
            objDM = CType(enumDM.Current, CDynamicMenu)
            thisId = objDM.ID                                       'Necessary for compound key(s)
            ' Existence is tested by table, full compound key and menu level.
            If CompoundKey.Trim = "" Then
                boolExists = KeyNameExists(ParentDataTable, objDM.ID, MenuLevel)
            Else
                boolExists = KeyNameExists(ParentDataTable, CompoundKey & "|" & objDM.ID, MenuLevel)
            End If
            If Not boolExists Then                                  'Must insert
                'Set up the SQL statement ...
                completedAction = True
                SQLStatement.Length = 0
                SQLStatement.Append("INSERT INTO " & ParentDataTable & " " & _
                                    "(MenuLevel,KeyName,MenuText,ToolTipText,HasIcon,IconName,IconSource,Ordinal,InfoField1,InfoField2,Hyperlink) VALUES (" & _
                                    MenuLevel.ToString & ",")
                ' Example: a level-1 row is keyed "A", its level-2 child "A|B", and a level-3 row
                ' "A|B|C".
                If CompoundKey.Trim = "" Then                       'This is the first level of the table
                    SQLStatement.Append("'" & SqlText(objDM.ID) & "',")
                Else                                                'Must add a compound key
                    SQLStatement.Append("'" & SqlText(CompoundKey) & "|" & SqlText(objDM.ID) & "',")
                End If
                SQLStatement.Append("'" & SqlText(objDM.MenuText.Trim) & "',")
                SQLStatement.Append("'" & SqlText(objDM.ToolTip.Trim) & "',")
                ' HasIcon is 1 only when the icon name is not blank. Otherwise the name and source
                ' are stored empty even if a path is held.
                If objDM.IconName.Trim > "" Then
                    SQLStatement.Append("1,")
                    SQLStatement.Append("'" & SqlText(objDM.IconName.Trim) & "',")
                    SQLStatement.Append("'" & SqlText(objDM.IconPath.Trim) & "',")
                Else
                    SQLStatement.Append("0,")
                    SQLStatement.Append("'',")
                    SQLStatement.Append("'',")
                End If
                SQLStatement.Append(objDM.Ordinal.ToString & ",")
                SQLStatement.Append("'',")
                SQLStatement.Append("'',")
                SQLStatement.Append("'" & SqlText(objDM.MenuURL.Trim) & "')")
                If classConfig.ExecuteTextQuery(SQLStatement.ToString) Then
                    m_bRemovedOrAdded = True
                End If
            End If
            'Dive deeper if needed
            If objDM.NextLevel.Count > 0 Then
                If CompoundKey.Trim = "" Then
                    DMTopLevel = thisId
                Else
                    DMTopLevel = CompoundKey & "|" & thisId
                End If
                EnumerateSubMenu(objDM, ParentDataTable, DMTopLevel, thisId, MenuLevel + 1)
            End If

            'ONLY do UPDATES if the row has been edited AND it has NOT just been entered.
            If objDM.WasEdited AndAlso Not completedAction AndAlso Not objDM.WasDeleted Then      'If the value is true then the row is not just entered
                SQLStatement.Length = 0
                SQLStatement.Append("UPDATE " & ParentDataTable & " ")
                SQLStatement.Append("SET MenuText = '" & SqlText(objDM.MenuText.Trim) & "',")
                SQLStatement.Append("ToolTipText = '" & SqlText(objDM.ToolTip.Trim) & "',")
                If objDM.IconName.Trim > "" Then
                    SQLStatement.Append("HasIcon = 1,")
                    SQLStatement.Append("IconName = '" & SqlText(objDM.IconName.Trim) & "',")
                    SQLStatement.Append("IconSource = '" & SqlText(objDM.IconPath.Trim) & "',")
                Else
                    SQLStatement.Append("HasIcon = 0,")
                    SQLStatement.Append("IconName = '',")
                    SQLStatement.Append("IconSource = '',")
                End If
                SQLStatement.Append("Ordinal = " & objDM.Ordinal.ToString & ",")
                SQLStatement.Append("Hyperlink = '" & SqlText(objDM.MenuURL.Trim) & "' WHERE MenuLevel = " & MenuLevel.ToString)
                If CompoundKey.Trim = "" Then           'This is the first level of the table
                    DMTopLevel = thisId
                Else                'Must add a compound key
                    DMTopLevel = CompoundKey & "|" & thisId
                End If
                SQLStatement.Append(" AND KeyName = '" & SqlText(DMTopLevel) & "'")
                If classConfig.ExecuteTextQuery(SQLStatement.ToString) Then
                    m_bRemovedOrAdded = True
                End If
            ElseIf objDM.WasDeleted Then                'The record needs to be updated then removed
                SQLStatement.Length = 0
                If CompoundKey.Trim = "" Then           'This is the first level of the table
                    DMTopLevel = objDM.ID
                Else                'Must add a compound key
                    DMTopLevel = CompoundKey & "|" & objDM.ID
                End If
                SQLStatement.Append("DELETE FROM " & ParentDataTable & " WHERE KeyName = '" & SqlText(DMTopLevel) & "'")
                If classConfig.ExecuteTextQuery(SQLStatement.ToString) Then
                    m_bRemovedOrAdded = True
                    SQLStatement.Length = 0
                    SQLStatement.Append("INSERT INTO UnattachedMenus " & _
                        "(KeyName,MenuText,ToolTipText,HasIcon,IconName,IconSource,InfoField1,InfoField2,Hyperlink) VALUES (")
                    SQLStatement.Append("'" & SqlText(objDM.ID) & "',")
                    SQLStatement.Append("'" & SqlText(objDM.MenuText.Trim) & "',")
                    SQLStatement.Append("'" & SqlText(objDM.ToolTip.Trim) & "',")

                    If objDM.IconName.Trim > "" Then
                        SQLStatement.Append("1,")
                        SQLStatement.Append("'" & SqlText(objDM.IconName.Trim) & "',")
                        SQLStatement.Append("'" & SqlText(objDM.IconPath.Trim) & "',")
                    Else
                        SQLStatement.Append("0,")
                        SQLStatement.Append("'',")
                        SQLStatement.Append("'',")
                    End If

                    SQLStatement.Append("'',")
                    SQLStatement.Append("'',")
                    SQLStatement.Append("'" & SqlText(objDM.MenuURL.Trim) & "')")
                    If classConfig.ExecuteTextQuery(SQLStatement.ToString) Then
                        m_bRemovedOrAdded = True
                    End If
                End If
            ElseIf objDM.FromUnattached Then                'This is a menu prompted in as having come from the unattached table. Need to delete it there
                SQLStatement.Length = 0
                SQLStatement.Append("DELETE FROM UnattachedMenus WHERE KeyName = '" & SqlText(objDM.ID) & "'")
                If classConfig.ExecuteTextQuery(SQLStatement.ToString) Then
                    m_bRemovedOrAdded = True
                End If
            End If
        End While
        objDM = Nothing
    End Sub

    Private Sub dgvImages_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvImages.CellDoubleClick
        ' RowIndex is -1 for the header row, which is ignored.
        If e.RowIndex >= 0 Then
            Dim col As Integer
            col = dgvImages.Rows(e.RowIndex).Cells.Count
            ' Stores the key from the hidden column. The "@" source then makes StoreText set
            ' IsResourceIcon.
            txtSelectedIcon.Text = dgvImages.Rows(e.RowIndex).Cells(2).Value.ToString
            txtIconSource.Text = "@"        'So we set it as a resource and flag that it has been edited. Nothing else should be able to change it
        End If
    End Sub

    Private Sub txtToolTip_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToolTip.Enter
        txtToolTip.Tag = txtToolTip.Text
    End Sub

    Private Sub txtToolTip_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToolTip.Leave
        Try
            If txtToolTip.Tag.ToString <> txtToolTip.Text Then

            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
