Imports QVSCommonRoutines.MGeneral
Imports QVSConfiguration

Partial Public Class FQDMain
    Inherits System.Windows.Forms.Form

#Region "Loading and unloading"

    ''' <summary>
    ''' Runs the startup sequence in order: config check, config patches, main database check, menu
    ''' and handler wiring, daily background check, review-record check, the optional /al view, then
    ''' the update check, help location and a report of any collected startup errors. Each failure
    ''' that ends startup closes the form and returns early.
    ''' </summary>
    Private Sub tmrLoad_Tick(sender As Object, e As System.EventArgs) Handles tmrLoad.Tick
        ' The timer is switched off first so that this handler runs only once per enabling, even
        ' while the modal dialogs below keep processing messages.
        tmrLoad.Enabled = False

        Const ROUTINE_NAME As String = "tmrLoad_Tick"

        Dim sError As String = ""
        Dim swHost As IO.StreamWriter = Nothing

        sError = ""

        Dim bDataReview As Boolean
        Try
            bDataReview = False
            Dim dtReview As New DataTable
            Dim lngReviewRecords As Long = 0
            Dim bDatabasePresent As Boolean = False
            Dim i As Integer = 0
            Dim lstTI As New List(Of CfgLists.TI)

            ' When m_bCommonFailure is set, the form is closed. Execution still carries on to the
            ' help settings and the error report after this If block.
            If Not m_bCommonFailure Then
                ' With no config found, both answers close the form, and the Return skips the rest
                ' of the sequence. Only the Yes answer builds a config database before closing.
                If m_bConfigFound = False Then
#Region " If no config found quit "
                    Select Case MessageBox.Show(uos(".ear ebea o a imropaa V h u vhuyei si h ish I.nsi bo me sbtdniauinceTdtecne vhtnymt agr tDSQetnrea o mttrfets itf gisme tseseaaa otrgfo h") _
                            & ControlChars.CrLf & ControlChars.CrLf & uos("?o lfetear tei o lownei h teco kluyduW"), _
                            AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        Case Windows.Forms.DialogResult.Yes
                            ' m_bInitset is set before CreateConfigDatabase runs and before the
                            ' form closes.
                            m_bInitset = True
                            CreateConfigDatabase()
                            Me.Close()
                        Case Else
                            MessageBox.Show(uos(".sl o lwaa V naaete tDetginrytdat rte sepyo ucbaea o I.sbtdniauincettotwnicu oncmty heocwnli tDSQ.ig rnCaa h nnu r n ieosreal pcpka  vhuyf eaaa otrgfo h uhi otnftna esseT"), AppTitle, MessageBoxButtons.OK)
                            ' Records that the user declined to create a config, which sets this
                            ' close apart from the Yes path.
                            m_bCloseNoConfig = True
                            Me.Close()
                    End Select
                    Return
#End Region
                Else
#Region " Run any config patches frst"
                    ' Patches run only when the stored LastTopPatchNumber is below the runner's
                    ' TopPatchNumber. For example, stored 12 against top 14 runs them and then
                    ' saves 14, so the next start skips them. If RunConfigPatches throws, the
                    ' outer Catch records it and the stored number stays unchanged, so the patches
                    ' are attempted again on the next start.
                    Dim ConfigPatchRunner As New PatchClass
                    If My.Settings.LastTopPatchNumber < ConfigPatchRunner.TopPatchNumber Then
                        MessageBox.Show("There are patches that need to be run. This operation is mandatory." & ControlChars.CrLf & ControlChars.CrLf _
                                        & "It should only take a few seconds to complete. The patches will be run when you click on OK.", _
                                        AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' The list returned by the patch run is shown in a modal viewer under the
                        ' heading "Patch". The new patch number is saved only after the viewer is
                        ' closed.
                        lstTI = ConfigPatchRunner.RunConfigPatches
                        Dim objOutputList As New FTextViewer
                        objOutputList.ViewListClass("Patch", lstTI)
                        objOutputList.ShowDialog()

                        My.Settings.LastTopPatchNumber = ConfigPatchRunner.TopPatchNumber
                        My.Settings.Save()
                    End If
#End Region
                    ' The presence of the main database is judged only by whether the file exists
                    ' in the application data folder. The file is not opened here.
                    bDatabasePresent = My.Computer.FileSystem.FileExists(Config.ApplicationDataFolder & "\QDCData.sdf")
                    ' Every branch of this prompt closes the form, and the Return stops the rest
                    ' of startup.
                    If Not bDatabasePresent Then
                        Select Case MessageBox.Show("The main database seems to be missing. If this is the first time you have run the QVS Data program it will not have been created." _
                                                    & ControlChars.CrLf & ControlChars.CrLf & "Would you like to go to create a new one or restore an existing one?", _
                                                    AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                            Case Windows.Forms.DialogResult.Yes
                                If MessageBox.Show("Do you wish to create a new database?", AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                    ' PerformClick runs the create-database menu handler
                                    ' synchronously before the form closes.
                                    mnuCreateDatabase.PerformClick()
                                    Me.Close()
                                Else
                                    MessageBox.Show("This cannot be done from within the program. Find your backup database and copy it to the " & Config.ApplicationDataFolder & " folder and then restart the program. This program will now close.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    Me.Close()
                                End If
                            Case Else
                                MessageBox.Show("The system cannot function without the main database. If you have a backup copy please restore it to " & Config.ApplicationDataFolder & " and try running the program again. QVS Data will now close.", AppTitle, MessageBoxButtons.OK)
                                Me.Close()
                        End Select
                        Return
                    End If

                    ' Wires the data-source menu handlers. Any exception inside goes into
                    ' m_startErrors instead of propagating here.
                    SetupPRO2Menus()

                    ' pro30dayCheck holds a date as a whole OLE Automation day number, and today
                    ' is passed as the default. If the record is missing, lngLast equals today, so
                    ' no check runs now, but yesterday is stored. For example, today 45000 writes
                    ' 44999, so the next launch reads 44999 < 45000 and runs the check.
                    Dim lngLast As Long = Config.GetParameterForName("pro30dayCheck", CInt(Today.ToOADate))
                    If Config.MissingParameterRecord Then
                        Config.SetParameterByName("pro30dayCheck", CStr(CInt(Today.AddDays(-1).ToOADate)), EnumSets.ParamDataTypes.usrInteger)
                    End If
                    If lngLast < CInt(Today.ToOADate) Then
                        ' The delegate's BeginInvoke runs ThirtyDayCheckLauncher on a thread-pool
                        ' thread and calls Check30Callback when it finishes. The parameter is
                        ' updated straight away, not on completion, so the check starts at most
                        ' once per day whatever its outcome.
                        Dim d30dayChecker As New ThirtyDayChecker(AddressOf ThirtyDayCheckLauncher)
                        d30dayChecker.BeginInvoke(New AsyncCallback(AddressOf Check30Callback), Nothing)
                        Config.SetParameterByName("pro30dayCheck", CStr(CInt(Today.ToOADate)), EnumSets.ParamDataTypes.usrInteger)
                    End If


                    ' The NIED menu item and its separator are shown, and its Click handler
                    ' attached, only when this parameter is true. The parameter defaults to False.
                    If CBool(Config.GetParameterForID(EnumSets.PValues.niedVisible, False)) Then
                        Me.sepNIED.Visible = True
                        Me.mnuParseNIED.Visible = True
                        AddHandler Me.mnuParseNIED.Click, AddressOf NIEDConvert
                    End If

                    ' Builds the configurable menus from the config database. Its failures are
                    ' also collected in m_startErrors.
                    LoadMenus()

                    If My.Computer.FileSystem.FileExists(Config.ApplicationDataFolder & "\admin-notes.txt") Then
                        Me.mnuViewAdminNotes.Visible = True
                    End If

                    ' All five output items share one MouseUp handler, so CSVListingsOutput has to
                    ' tell them apart by its sender.
                    AddHandler Me.mnuOutputCSV.MouseUp, AddressOf CSVListingsOutput
                    AddHandler Me.mnuOutputShortCSV.MouseUp, AddressOf CSVListingsOutput
                    AddHandler Me.mnuShortToClipboard.MouseUp, AddressOf CSVListingsOutput
                    AddHandler Me.mnuBlogCSVToClip.MouseUp, AddressOf CSVListingsOutput
                    AddHandler Me.mnuCSVMapLink.MouseUp, AddressOf CSVListingsOutput

                    AddQuakeWebHandlers()
                    AddVolcanoWebHandlers()
                    AddVolcanoCamHandlers()
                    AddSolarWebHandlers()
                    AddClimateWebHandlers()
                    AddToolWebHandlers()

                    ' Check if any data that needs a review is present
                    Try
                        Me.sslblStatus.Text = "Checking for review records."
                        cCommon.SendingRoutine = "BAEE72657C5A6A7D9B32"

                        ' bDataReview starts False, and the notice below appears only if this call
                        ' leaves it True.
                        dtReview = cCommon.SelectRowsIntoDataTable("SELECT * FROM tbl_WaitReview", bDataReview)

                        If bDataReview Then
                            'There is data for review then
                            Dim frm As New FTimedNotice
                            frm.DisplayMessage = "There are imported data queries that require your attention. Please use the 'Review Duplicates' menu item on the Data menu to review these queries."
                            frm.ShowDialog()

                            Me.mnuReviewDuplicates.Enabled = True
                        End If
                    Catch ex As Exception
                        Me.sslblStatus.Text = "Data review error!"
                    End Try

                    ' With the /al argument, the seven-day display is opened and then every MDI
                    ' child named FDisplayPro is maximised.
                    If ArgumentExists("/al") Then
                        LaunchDisplayForm("Q", False, 7)
                        mnuSevenDayView.PerformClick()
                        For Each FrmChild As Form In Me.MdiChildren
                            If FrmChild.Name = "FDisplayPro" Then
                                FrmChild.WindowState = FormWindowState.Maximized
                            End If
                        Next
                    End If

                    Me.mnuDonate.Visible = True
                    ' Starts the donate-button flashing, which FlashIt stops by itself after eight
                    ' ticks.
                    Me.tmrFlash.Enabled = True
                    ' The update check runs last, before the status is set to Ready.
                    CheckUpdateStatus()


                    Me.sslblStatus.Text = "Ready"
                End If
            Else
                ' Common error
                Me.Close()
            End If
            ' Local help defaults to on. An empty location resolves to the program's Help folder
            ' and is stored as the $AppDir\Help token. Any stored value that starts with $AppDir\
            ' maps to that same folder, so "$AppDir\Docs" still gives DirectoryPath\Help. Any
            ' other value is used as given.
            LocalHelpON = CBool(Config.GetParameterForID(EnumSets.PValues.helpLocal, True))
            If LocalHelpON Then
                Dim sLocalHelp As String = CStr(Config.GetParameterForID(EnumSets.PValues.helpLocationLocal, ""))
                If sLocalHelp = "" Then
                    LocalHelpRoot = My.Application.Info.DirectoryPath & "\Help"
                    Config.SetParameterForID(EnumSets.PValues.helpLocationLocal, "$AppDir\Help")
                Else
                    If sLocalHelp.StartsWith("$AppDir\") Then
                        LocalHelpRoot = My.Application.Info.DirectoryPath & "\Help"
                    Else
                        LocalHelpRoot = sLocalHelp
                    End If
                End If
            End If

        Catch ex As Exception
            ' Any exception not caught inside the sequence lands here with code 1287 and section
            ' 112, and the remaining startup steps are skipped.
            m_startErrors.Add(New ClassErrorData(1287, 112, ex.Message, ROUTINE_NAME, ex.Source, ex.StackTrace))
        End Try


        ' m_startErrors holds entries from this handler and from the helpers it calls. Entries
        ' that FlashIt adds on later timer ticks arrive after this check and are not part of this
        ' report.
        If m_startErrors.Count > 0 Then
            MessageBox.Show(uos(".tlnicu msn nka imropro amymth niaeoptasetgiu eeuceee rrEyiaotnfeo igicls agr uyne a atsotrp urt h nrddrton rwsor") & ControlChars.CrLf & ControlChars.CrLf & _
                            uos(".de it eweato Do itlaeeal rdo teuo uyo etr bo ub isor sh ositdgiito lfAyars inh rwfSA tsh im seP.elfsnmcdro tntiwe ttoas rreeetf lae nnancei "), AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)

            ' The report file name carries a 14-digit yyyyMMddHHmmss stamp, so each failing start
            ' writes its own file in My Documents.
            sError = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\QVSData_StartupErrors_" & Now.ToString("yyyyMMddHHmmss") & ".txt"
            ' False means the file is created or overwritten, not appended. Each error block ends
            ' with a separator line.
            swHost = New IO.StreamWriter(sError, False)
            For Each SingleError As ClassErrorData In m_startErrors
                swHost.WriteLine("Error code line: " & CStr(SingleError.ErrorCode))
                swHost.WriteLine("Error section: " & CStr(SingleError.ErrorSection))
                swHost.WriteLine("Error message: " & SingleError.Message)
                swHost.WriteLine("Error routine: " & SingleError.Routine)
                swHost.WriteLine("Error source: " & SingleError.Source)
                swHost.WriteLine("Stack trace:")
                swHost.WriteLine(SingleError.StackTrace)
                swHost.WriteLine("===========================================================================")
            Next
            swHost.Close()
            If MessageBox.Show(uos(" ei tntiwne a tdrreeT:lfo etr ebshaa or h") & sError & _
                               ControlChars.CrLf & ControlChars.CrLf & "Do you wish to open that folder now?", AppTitle, _
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Opens the My Documents folder itself, not the report file.
                LaunchUrlOrDocument(My.Computer.FileSystem.SpecialDirectories.MyDocuments)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Compares the running version against a version file on the web through the vuc object and
    ''' asks the user about upgrading. On Yes it stores the path returned by DownloadSetupFile in
    ''' m_strUpgradeFile. Cancel and No both clear that path and write log entries that differ only
    ''' in their codes.
    ''' </summary>
    Private Sub CheckUpdateStatus()
        Const ROUTINE_NAME As String = "CheckUpdateStatus"
        Try
            Dim ucCheckUp As New vuc
            Dim bUpdate As Boolean = False
            Dim sUpdateMessage As New Text.StringBuilder("")
            Dim dlgDecision As DialogResult
            Dim sVersionUrl As String
            Dim fileItem As String

            dlgDecision = DialogResult.None

            sVersionUrl = ""
            ' tmrUpdate is switched off before the check, whatever the check's outcome.
            Me.tmrUpdate.Enabled = False
            sVersionUrl = "https://updates.example/QVSData%20Programs/qvsprover.txt"
            Try
                With ucCheckUp
                    .CurrentVersion = My.Application.Info.Version.ToString
                    .VersionWebFile = sVersionUrl
                    .ApplicationFolder = Config.ApplicationDataFolder
                    ' NeedsUpgrade decides from the three values set just above: the current
                    ' version, the version file address and the application data folder.
                    bUpdate = .NeedsUpgrade
                    If bUpdate Then
                        ' Before the prompt, every file in the application data folder whose path
                        ' contains "_setup.exe" is deleted. This happens even if the user then
                        ' declines.
                        For Each fileItem In My.Computer.FileSystem.GetFiles(Config.ApplicationDataFolder)
                            If fileItem.Contains("_setup.exe") Then
                                My.Computer.FileSystem.DeleteFile(fileItem)
                            End If
                        Next

                        sUpdateMessage.Append(uos(" ose  ose e nirV-nirvwnA") & .NewVersion & uos(".laiv i-eblaas  ") & ControlChars.CrLf & ControlChars.CrLf)
                        sUpdateMessage.Append(uos(")dono lfpeseteiwyldtgl  bli rh(.agr h oeoct o u WNeic bo otenctnen uysrue iT.ien u lweaguetsYkicuyfsalwdei ut h lh ae hisae lweeT mropetf sl atntb,O vtae tnicno ertIro eiqrsh tx onrli drp h e cl o I") & _
                        ControlChars.CrLf & ControlChars.CrLf)
                        sUpdateMessage.Append(uos(".agr h rt o mtte enmre lwuyo cl o Imropettasuyei xnddie bli o Nkicuyf"))
                        dlgDecision = MessageBox.Show(sUpdateMessage.ToString, AppTitle, _
                                                      MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        Select Case dlgDecision
                            Case DialogResult.Yes

                                m_strUpgradeFile = .DownloadSetupFile

                            Case DialogResult.Cancel

                                m_strUpgradeFile = ""
                                QVSEventsLog.WriteLogEntry(uos(" ose enirvwN") & ucCheckUp.NewVersion & _
                                                           uos(""), QVSEventsHandler.QVSLogEntryType.qetInformation, _
                                                          3466, "AF29A288C57037D5")
                            Case Else
                                m_strUpgradeFile = ""
                                QVSEventsLog.WriteLogEntry(uos(" ose enirvwN") & ucCheckUp.NewVersion & _
                                                           uos(""), QVSEventsHandler.QVSLogEntryType.qetInformation, _
                                                           3471, "9617EFBB65595F79")
                        End Select
                    End If
                End With
                ' Exit Sub leaves from inside the With and Try blocks once the decision has been
                ' handled.
                Exit Sub

            Catch ex As Exception
                ' Errors during the check or the download are swallowed here. They only clear
                ' m_strUpgradeFile and are not added to m_startErrors.
                m_strUpgradeFile = ""
                Exit Sub
            End Try
        Catch ex As Exception
            ' Reached only by exceptions raised before the inner Try, such as while creating the
            ' vuc object.
            m_startErrors.Add(New ClassErrorData(5526, 112, ex.Message, ROUTINE_NAME, ex.Source, ex.StackTrace))
        End Try
    End Sub

    ''' <summary>
    ''' Attaches Click handlers at startup. The ten data-source items all share ReadMainData, and
    ''' the four dated-file items all share DatedFileCollection, so those handlers must work out the
    ''' source from their sender.
    ''' </summary>
    Private Sub SetupPRO2Menus()
        Const ROUTINE_NAME As String = "SetupPRO2Menus"
        Try
            AddHandler Me.mnuAUSTData.Click, AddressOf ReadMainData
            AddHandler Me.mnuEMSCData.Click, AddressOf ReadMainData
            AddHandler Me.mnuNZData.Click, AddressOf ReadMainData
            AddHandler Me.mnuUSGSData.Click, AddressOf ReadMainData
            AddHandler Me.mnuJapanData.Click, AddressOf ReadMainData

            AddHandler Me.mnuBGSData.Click, AddressOf ReadMainData
            AddHandler Me.mnuNRCANData.Click, AddressOf ReadMainData
            AddHandler Me.mnuGFZData.Click, AddressOf ReadMainData
            AddHandler Me.mnuNOAData.Click, AddressOf ReadMainData
            AddHandler Me.mnuCentCatData.Click, AddressOf ReadMainData

            AddHandler Me.mnuLocationsRefill.Click, AddressOf RefillLocationFields
            AddHandler Me.mnuGreekDataCheck.Click, AddressOf CheckNOAData
            AddHandler Me.mnuEMSCDatedFile.Click, AddressOf DatedFileCollection
            AddHandler Me.mnuNZDatedFile.Click, AddressOf DatedFileCollection
            AddHandler Me.mnuChileDatedFile.Click, AddressOf DatedFileCollection
            AddHandler mnuImportTaiwan.Click, AddressOf DatedFileCollection

            ' The ATS item stays visible only when the atsImageTool parameter is true. The
            ' parameter defaults to False.
            If Not CBool(Config.GetParameterForID(EnumSets.PValues.atsImageTool, False)) Then
                Me.mnuATSLinked.Visible = False
            End If
        Catch ex As Exception
            m_startErrors.Add(New ClassErrorData(5631, 112, ex.Message, ROUTINE_NAME, ex.Source, ex.StackTrace))
        End Try
    End Sub

    ''' <summary>
    ''' Each tick swaps the donate image and flips the Tag between "O" and "R". The Tag must already
    ''' hold a value, or ToString throws and the error is recorded.
    ''' </summary>
    Private Sub FlashIt(sender As Object, e As EventArgs) Handles tmrFlash.Tick
        Const ROUTINE_NAME As String = "FlashIt"
        ' Static keeps the tick count across calls, and the timer is switched off at exactly 8.
        Static lngLoop As Integer = 0 ' No need for downcount
        Try
            ' Need to check on tag on donate button to decide what to toggle through.
            If Me.mnuDonate.Tag.ToString = "O" Then
                Me.mnuDonate.Image = My.Resources.btn_donate_red
                Me.mnuDonate.Tag = "R"
            Else
                Me.mnuDonate.Image = My.Resources.btn_donate_only
                Me.mnuDonate.Tag = "O"
            End If

            ' Starting from Tag "O", tick 1 shows red, tick 2 plain, and so on, so tick 8 leaves
            ' the plain image and Tag "O". Starting from any other Tag, the image ends red.
            lngLoop += 1
            If lngLoop = 8 Then
                Me.tmrFlash.Enabled = False
            End If

        Catch ex As Exception
            m_startErrors.Add(New ClassErrorData(5547, 112, ex.Message, ROUTINE_NAME, ex.Source, ex.StackTrace))
        End Try
    End Sub

#End Region

#Region " Menuing "
    ''' <summary>
    ''' For each attach point in the config, this finds an existing menu item and appends the rows
    ''' of the top-level table for that attach point. Each row becomes either a separator or a menu
    ''' item with an optional icon, a tooltip and a hyperlink Tag. Deeper levels for each item are
    ''' handed to LoadSubMenus.
    ''' </summary>
    Private Sub LoadMenus()
        Const ROUTINE_NAME As String = "LoadMenus"
        Dim intLoop As Integer = 1
        Dim intSecondaryLoop As Integer
        Dim bOut As Boolean
        Dim dtAttachPoints As New DataTable
        Dim dtTopLevel As New DataTable
        Dim objMenu As ToolStripMenuItem
        Dim objTopLevel As ToolStripMenuItem = Nothing
        Dim sImagePath As String = ""
        Dim sImageName As String = ""
        Dim drAttach As DataRow
        Dim itemSeparator As ToolStripSeparator
        Dim mnuNew As ToolStripMenuItem
        Dim rowX As DataRow

        Try
            objTopLevel = Nothing
            objMenu = Nothing
            sImageName = ""
            sImagePath = ""
            bOut = False
            dtAttachPoints = Config.ReturnMenuAttachPoints
            ' If reading the attach points fails, nothing is built. One start error is recorded
            ' with section 1, and the user is told the program will run without these menus.
            If Config.ActionSucceeded Then
                ' intLoop numbers the attach points for error records, starting at 2 for the first
                ' one. It advances for every row, even when that row's table lookup fails.
                intLoop = 2

                For Each drAttach In dtAttachPoints.Rows
                    dtTopLevel = Config.ReturnTopLevelForTable(CStr(drAttach.Item("TableName")))
                    If Config.ActionSucceeded Then
                        ' An exception while filling one attach point skips the rest of that
                        ' point's rows but leaves the remaining attach points to be processed.
                        Try
                            ' A MenuName of "self" (any case) attaches rows directly under the
                            ' root item in mstrpMain. Otherwise they go under the dropdown item
                            ' named MenuName inside that root.
                            If drAttach.Item("MenuName").ToString.ToLower = "self" Then
                                sImageName = CStr(drAttach.Item("RootMenuName"))
                                objMenu = CType(Me.mstrpMain.Items(sImageName), ToolStripMenuItem)
                            Else
                                sImageName = CStr(drAttach.Item("MenuName"))
                                ' Find with False searches only the top-level items, and indexing
                                ' (0) throws when no match exists. The catch below handles that.
                                objTopLevel = DirectCast(Me.MainMenuStrip.Items.Find(drAttach.Item("RootMenuName").ToString, False)(0), ToolStripMenuItem)
                                objMenu = DirectCast(objTopLevel.DropDownItems(sImageName), ToolStripMenuItem)
                            End If
                            For Each rowX In dtTopLevel.Rows
                                ' A row becomes a separator only when KeyName contains "sep" in
                                ' any case and MenuText is exactly "-". For example, KeyName
                                ' "sep1" produces a separator named "sepsep1".
                                If rowX.Item("KeyName").ToString.ToLower.Contains("sep") AndAlso rowX.Item("MenuText").ToString = "-" Then
                                    itemSeparator = New ToolStripSeparator
                                    itemSeparator.Name = "sep" & rowX.Item("KeyName").ToString
                                    objMenu.DropDownItems.Add(itemSeparator)
                                Else
                                    mnuNew = New ToolStripMenuItem
                                    mnuNew.Text = rowX.Item("MenuText").ToString
                                    mnuNew.Name = "mnu_" & rowX.Item("KeyName").ToString
                                    If CBool(rowX.Item("HasIcon")) Then
                                        ' An IconSource of "@" takes the image from ConfigImages
                                        ' by name. Any other source is read as a folder joined to
                                        ' IconName.
                                        If rowX.Item("IconSource").ToString = "@" Then
                                            mnuNew.Image = ConfigImages.ImageFromName(rowX.Item("IconName").ToString)
                                        Else
                                            Try
                                                sImagePath = rowX.Item("IconSource").ToString & "\" & rowX.Item("IconName").ToString
                                                Dim imgFile As System.Drawing.Image = New System.Drawing.Bitmap(sImagePath)
                                                mnuNew.Image = imgFile
                                            Catch ex As Exception
                                                ' An icon file that is missing or unreadable falls
                                                ' back to the generic documents image rather than
                                                ' failing the row.
                                                mnuNew.Image = My.Resources.documents_16
                                            End Try
                                        End If
                                    End If
                                    mnuNew.ToolTipText = rowX.Item("ToolTipText").ToString
                                    ' The Tag carries the row's Hyperlink for MenuItemHandler,
                                    ' which every generated item uses on MouseDown.
                                    mnuNew.Tag = rowX.Item("Hyperlink").ToString
                                    AddHandler mnuNew.MouseDown, AddressOf MenuItemHandler
                                    objMenu.DropDownItems.Add(mnuNew)
                                    ' The new item is already added before LoadSubMenus is called
                                    ' with this row, the target menu, 2 and bOut.
                                    LoadSubMenus(drAttach, rowX, objMenu, 2, bOut)
                                End If
                            Next
                        Catch ex As Exception
                            m_startErrors.Add(New ClassErrorData(5720, intLoop, ex.Message, ROUTINE_NAME, ex.Source, ex.StackTrace))
                        End Try
                    End If
                    intLoop += 1
                Next
            Else
                ' The section value recorded here is intLoop, still 1 at this point.
                m_startErrors.Add(New ClassErrorData(5726, intLoop, "There is a critical problem with the menu system.", ROUTINE_NAME, "", ""))
                Dim sMsg As String = "There is a critical problem with the menu system. The menu database seems to be missing. The file ConfigDB.sdf should be in the same folder as the program files." & ControlChars.CrLf & ControlChars.CrLf & _
                                    "Please run the Data Centre program where you can search for and/or replace the missing file." & ControlChars.CrLf & ControlChars.CrLf & _
                                    "QVS Data will still function without the menus but access to all web based content will not be available."
                MessageBox.Show(sMsg, "Menuing problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            m_startErrors.Add(New ClassErrorData(5733, 112, ex.Message, ROUTINE_NAME, ex.Source, ex.StackTrace))
        End Try
    End Sub


#End Region
End Class
