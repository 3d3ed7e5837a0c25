' Wires up the main form's web-link menus and its data menus. At startup, AddClimateWebHandlers
' attaches click handlers to the fixed climate and regional items. It then applies configured rows
' through CheckCWebTagsList and LoadUserWebMenu, setting each item's address Tag, text, image and
' visibility, and AddToolWebHandlers does the same for the tool and archive-search items. The
' data-menu handlers open maintenance dialogs, run a manual import through a DataImportController,
' start a background thirty-day check and report service status. CSVListingsOutput finds the grid
' in the active docked data view and writes its rows to a CSV file or builds clipboard text;
' menu-setup errors go to m_startErrors rather than to the user.
Imports System.Threading
Imports System.IO
Imports System.Text
Imports QVSDataClass
Imports QVSConfiguration
Imports QVSDataAccess
Imports VB = Microsoft.VisualBasic
Imports QVSCommonRoutines
Imports System.IO.Compression
Imports QVSEventsHandler
Imports BRIRENIXMsgDialog
Imports QVSImageUpdateClass.QVSImageControllerClass
Imports QVSJSONReader
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForms = System.Windows.Forms


Partial Public Class FQDMain
    Inherits System.Windows.Forms.Form

#Region "Private variables"
    ''' <summary>List of start up errors to log</summary>
    ''' <remarks>This is not the same as the ClassErrorList, as this is not available at startu if the database does
    ''' not exist. This one always does. Errors added to this list are simpley written to the event log as they
    ''' are loaded.</remarks>

#End Region

#Region "Menu items"

#End Region

#Region "Collapsable part 4 of the main form"



#Region "Set up Navigation & ClimateWebs"


    ''' <summary>Sets up the menus in the climate web sub menus</summary>
    ''' <remarks></remarks> 
    Private Sub CheckCWebTagsList()

        ' Rows come from Config.GetClimateWebMenuTags. For each row, FirstText names the item,
        ' SecondText becomes its Tag address, ThirdText its text and FourthText its image,
        ' FirstFlag allows the custom text and image, and SecondFlag hides the item. Any exception
        ' stops the loop, so rows after the failing one are left as the designer set them.
        Try
            Dim webs As New List(Of CfgLists.T3B2)
            Dim mnuitem As ToolStripMenuItem
            Dim climateMnu, earthMnu As ToolStripMenuItem
            climateMnu = Nothing : earthMnu = Nothing
            climateMnu = CType(MainMenuStrip.Items("mnuClimateWebs"), ToolStripMenuItem)
            earthMnu = CType(climateMnu.DropDownItems("mnuOtherCWebs"), ToolStripMenuItem)

            webs = Config.GetClimateWebMenuTags

            For Each web As CfgLists.T3B2 In webs
                'First assign parent menu
                If web.FirstText.StartsWith("CW1") Then
                    ' Rows prefixed "CW1" match designer items directly under mnuClimateWebs; for
                    ' example, a row "CW105" updates the CW105 item. All other rows go to the
                    ' mnuOtherCWebs submenu.
                    mnuitem = TryCast(climateMnu.DropDownItems(web.FirstText), ToolStripMenuItem)
                Else
                    mnuitem = TryCast(earthMnu.DropDownItems(web.FirstText), ToolStripMenuItem)
                    ' The Other menu has no designer items: a row gets its own, named by its identifier.
                    If mnuitem Is Nothing Then mnuitem = CType(earthMnu.DropDownItems.Add(If(web.ThirdText.Trim > "", web.ThirdText, web.SecondText), Nothing, AddressOf ClimateWebMenusHandler), ToolStripMenuItem) : mnuitem.Name = web.FirstText
                End If

                ' If the webs not hidden
                If web.SecondFlag = False Then
                    'THen we need to make sure everything is right
                    mnuitem.Tag = web.SecondText
                    ' When FirstFlag is off, only the Tag changes, so the item keeps its designer
                    ' text and image.
                    If web.FirstFlag Then 'Then ShowOnMenu is true
                        mnuitem.Text = web.ThirdText
                        If web.FourthText.Trim > "" Then
                            Try
                                ' A value containing ":\" is treated as an absolute file path and
                                ' loaded as a Bitmap. Anything else is looked up by name in the
                                ' project resources, and a name that isn't found gives Nothing,
                                ' which leaves the item without an image.
                                If web.FourthText.Contains(":\") Then
                                    Dim img As New Bitmap(web.FourthText)
                                    mnuitem.Image = img
                                Else 'Is a resource
                                    mnuitem.Image = My.Resources.ResourceManager.GetObject(web.FourthText)
                                End If

                            Catch ex As Exception
                                'Nothing , just no image returns an error.
                            End Try
                        End If
                    End If
                Else
                    ' Hidden rows don't get their Tag or text set; the item only has its
                    ' visibility turned off.
                    mnuitem.Visible = False
                End If
            Next
        Catch ex As Exception
            ' Setup failures are recorded in the startup error list instead of being shown, so a
            ' bad config row doesn't interrupt loading the form.
            m_startErrors.Add(New ClassErrorData(1243, 112, ex.Message, "CheckCWebTagsList", ex.Source, ex.StackTrace))
        End Try

    End Sub

    ''' <summary>
    ''' Order matters here: the fixed handlers are attached first, then the configured rows set
    ''' Tags, text and images on those items, and finally the user's own rows are appended. Items
    ''' created for the Other submenu get their handler when they are added, so they need no
    ''' AddHandler here.
    ''' </summary>
    Private Sub AddClimateWebHandlers()
        Try
            AddEarthHandlers()
            ' CW101 isn't wired to ClimateWebMenusHandler; its regional sub-items get
            ' CW101SubMnuItem in AddEarthHandlers instead.
            AddHandler CW102.Click, AddressOf Me.ClimateWebMenusHandler
            AddHandler CW103.Click, AddressOf Me.ClimateWebMenusHandler
            AddHandler CW104.Click, AddressOf Me.ClimateWebMenusHandler
            AddHandler CW105.Click, AddressOf Me.ClimateWebMenusHandler
            AddHandler CW106.Click, AddressOf Me.ClimateWebMenusHandler
            AddHandler CW107.Click, AddressOf Me.ClimateWebMenusHandler
            AddHandler CW108.Click, AddressOf Me.ClimateWebMenusHandler
            AddHandler CW109.Click, AddressOf Me.ClimateWebMenusHandler
            CheckCWebTagsList()
            ' User rows share ClimateWebMenusHandler with the configured items, so they open their
            ' Tag address the same way.
            LoadUserWebMenu(Config.GetClimateUserMenuTags(), mnuMyClimateWebs, sepCUsers, AddressOf ClimateWebMenusHandler)
        Catch ex As Exception
            m_startErrors.Add(New ClassErrorData(1269, 112, ex.Message, "AddClimateWebHandlers", ex.Source, ex.StackTrace))
        End Try

    End Sub

    ''' <summary>
    ''' All twelve regional items share the single CW101SubMnuItem handler. If one AddHandler
    ''' throws, the remaining ones are skipped, but the exception is caught here, so
    ''' AddClimateWebHandlers still goes on to apply the config rows.
    ''' </summary>
    Private Sub AddEarthHandlers()
        Try
            AddHandler mnuAfrica.Click, AddressOf Me.CW101SubMnuItem
            AddHandler mnuAntarctica.Click, AddressOf Me.CW101SubMnuItem
            AddHandler mnuArctic.Click, AddressOf Me.CW101SubMnuItem
            AddHandler mnuAustralasia.Click, AddressOf Me.CW101SubMnuItem
            AddHandler mnuEurope.Click, AddressOf Me.CW101SubMnuItem
            AddHandler mnuIndia.Click, AddressOf Me.CW101SubMnuItem
            AddHandler mnuJapanChina.Click, AddressOf Me.CW101SubMnuItem
            AddHandler mnuNorthAmerica.Click, AddressOf Me.CW101SubMnuItem
            AddHandler mnuNorthernAtlantic.Click, AddressOf Me.CW101SubMnuItem
            AddHandler mnuNZFiji.Click, AddressOf Me.CW101SubMnuItem
            AddHandler mnuSouthAmerica.Click, AddressOf Me.CW101SubMnuItem
            AddHandler mnuSouthernAtlantic.Click, AddressOf Me.CW101SubMnuItem
        Catch ex As Exception
            m_startErrors.Add(New ClassErrorData(1287, 112, ex.Message, "AddEarthHandlers", ex.Source, ex.StackTrace))
        End Try
    End Sub

    ''' <summary>
    ''' Lists the user's own rows (QU, VU, SU, CU; Get*UserMenuTags leaves suspended ones out) under
    ''' their My ... Webs menu, each opening its address through the handler of the menu's other
    ''' items. The menu and its separator show only when the menu holds an item.
    ''' </summary>
    Private Sub LoadUserWebMenu(ByVal Rows As List(Of CfgLists.T3B2), ByVal UserMenu As ToolStripMenuItem, ByVal UserSep As ToolStripSeparator, ByVal Handler As EventHandler)
        ' Items are appended without clearing the menu first. Text falls back to the address when
        ' the name is blank; for example, a row with ThirdText "" and SecondText holding an
        ' address shows that address as the item's text.
        For Each row As CfgLists.T3B2 In Rows
            ' Add returns the new item, so its Tag can be set to the row's address in the same
            ' statement.
            UserMenu.DropDownItems.Add(If(row.ThirdText.Trim > "", row.ThirdText, row.SecondText), Nothing, Handler).Tag = row.SecondText
        Next
        ' With an empty list, the menu and its separator are both hidden.
        UserMenu.Visible = Rows.Count > 0
        UserSep.Visible = UserMenu.Visible
    End Sub

    ''' <summary>
    ''' Tools › Additional Tools (TW rows) and Data › Search Earthquake Archives (DW101) open their
    ''' WebMenuTags address through the web handler, with the same hide and text rules as the
    ''' QuakeWeb items.
    ''' </summary>
    Private Sub AddToolWebHandlers()
        ' Tool rows and data rows are merged into one list and handled by the same loop.
        Try
            Dim mnuTags As List(Of CfgLists.T3B2) = Config.GetToolWebMenuTags()
            mnuTags.AddRange(Config.GetDataWebMenuTags())
            For Each row As CfgLists.T3B2 In mnuTags
                ' The archive-search item is matched when the row identifier equals its designer
                ' Tag. Every other row is looked up by name among the Additional Tools items.
                Dim mnuItem As ToolStripMenuItem = If(row.FirstText = CStr(mnuSearchArchives.Tag), mnuSearchArchives, CType(mnuAdditionalTools.DropDownItems(row.FirstText), ToolStripMenuItem))
                ' Rows with no matching menu item are ignored rather than raising an error.
                If mnuItem Is Nothing Then Continue For
                mnuItem.Tag = row.SecondText
                ' Unlike CheckCWebTagsList, visibility is set in both directions here, so a config
                ' row can unhide an item as well as hide it.
                mnuItem.Visible = Not row.SecondFlag
                If row.FirstFlag Then mnuItem.Text = row.ThirdText
                ' These items use QuakeWebMenusHandler, not the climate handler.
                AddHandler mnuItem.Click, AddressOf QuakeWebMenusHandler
            Next
        Catch ex As Exception
            m_startErrors.Add(New ClassErrorData(1288, 112, ex.Message, "AddToolWebHandlers", ex.Source, ex.StackTrace))
        End Try
    End Sub

#End Region

#Region "Data Grid menu handlers for returned data." 

    ''' <summary>
    ''' Each of these data-grid tools is opened as a modal dialog, so the main form waits until it
    ''' closes.
    ''' </summary>
    Private Sub DeduplicateDataFile(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDeDupeMain.Click

        Dim dedup As New FDeDuplicate
        dedup.ShowDialog()

    End Sub

    Private Sub DeduplicationResolver(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDeDupeResolver.Click

        Dim resolver As New FDeDupeResolver
        resolver.ShowDialog()

    End Sub

    ''' <summary>
    ''' The same CleanDataTable dialog serves two tables; DataTableName must be set before
    ''' ShowDialog so the dialog knows which table to clean.
    ''' </summary>
    Private Sub CleanDeletedValues(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCleanDeleted.Click
        Dim nDel As New CleanDataTable
        nDel.DataTableName = "Deleted Events"
        nDel.ShowDialog()

    End Sub

    Private Sub CleanFormerValues(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCleanFV.Click
        Dim nDel As New CleanDataTable
        nDel.DataTableName = "Former Quake Values"
        nDel.ShowDialog()
    End Sub

#End Region


#Region "Menu Item Handlers"

#Region "Menu Item Handlers for the data jobs."


    ''' <summary>
    ''' Menu handler - when the item is clicked, the data stream is opened,
    ''' and the records are updated if necessary.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ImportNewDataFiles(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
                                   Handles mnuImportData.MouseUp
        ' The handler runs on MouseUp: a left click runs the import, and any other button opens
        ' the help page instead.
        If e.Button = WinForms.MouseButtons.Left Then
            ' This value is passed as the event ID when an error is logged. It stays 10 through
            ' the service and job checks and becomes 12 once the controller is being set up, so a
            ' failure in GetDataJobsList logs 10 while one in StartDownloads logs 12.
            Dim dimportCnt As Integer = 10
            'This can'tbe a background thread as it's displaying data collection forms.

            Dim DataController As New QVSDataClass.DataImportController(EnumSets.QVSOperationalMode.modeQVSProg)
            Dim jobsList As New List(Of String)


            Try
                ' The manual import won't run while the data service is running. Because this Exit
                ' Sub is inside the Try, the Finally block still runs, and removing handlers that
                ' were never added does nothing.
                If QVSDataServiceRunning() Then
                    MessageBox.Show(My.Resources.MsgService, AppTitle, _
                                  MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                jobsList = Config.GetDataJobsList

                ' An empty job list means every job is suspended. If the user agrees, four jobs
                ' are un-suspended one at a time; each failure gets its own message, and the
                ' remaining jobs are still tried.
                If jobsList.Count = 0 Then
                    If MessageBox.Show(My.Resources.MsgJobsOff, AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = _
                             DialogResult.Yes Then

                        If Not Config.SetDataJobParameter("US07M1", EnumSets.DataJobParams.djpSuspended, "0") Then
                            MessageBox.Show(My.Resources.MsgE1 & " USGS.", AppTitle, _
                                                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                        If Not Config.SetDataJobParameter("EMSC", EnumSets.DataJobParams.djpSuspended, "0") Then
                            MessageBox.Show(My.Resources.MsgE1 & " EMSC.", AppTitle, _
                                                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                        If Not Config.SetDataJobParameter("NEWZ", EnumSets.DataJobParams.djpSuspended, "0") Then
                            MessageBox.Show(My.Resources.MsgE1 & " GeoNet.", AppTitle, _
                                                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                        If Not Config.SetDataJobParameter("AUST", EnumSets.DataJobParams.djpSuspended, "0") Then
                            MessageBox.Show(My.Resources.MsgE1 & " GeoScience", AppTitle, _
                                                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                    End If
                End If
                dimportCnt = 12
                ' Handlers are attached before InitialiseComponent so messages raised during
                ' initialisation and the downloads reach the form. They are detached again in
                ' Finally on every path.
                AddHandler DataController.MessageBoxMsg, AddressOf DataControllerMsgBoxCall
                AddHandler DataController.ValuedProcessingMessage, AddressOf DataControllerValuedMsgBoxCall
                AddHandler DataController.ProcessingMessage, AddressOf DataControllerStatusMessage
                AddHandler DataController.Yield, AddressOf DataControllerYields

                ' The wait cursor is always restored in Finally, even if an exception is thrown.
                Cursor = WinForms.Cursors.WaitCursor

                DataController.InitialiseComponent()
                If DataController.WasInitialised Then
                    ' The stop-on-error setting is read from config as a Boolean before any
                    ' download starts.
                    DataController.StopProcessingOnError = CType(Config.GetParameterForID(EnumSets.PValues.jobStopOnError), Boolean)
                    ' As this is a manual (modeQVSProg) (not a service) system for importing data,
                    ' there is no need to check for duplicates with events already downloaded. THey were checked on the last download when
                    ' imported by the service.
                    DataController.StartDownloads(0)

                Else
                    ' If the controller fails to initialise, nothing is downloaded; the user is
                    ' pointed to the event log.
                    MessageBox.Show(My.Resources.MsgDataFail & My.Resources.MsgSeeQVSEvents, AppTitle, MessageBoxButtons.OK, _
                                   MessageBoxIcon.Information)
                End If

            Catch ex As Exception
                ' The user sees a generic message, while the actual exception text goes to the
                ' event log with the stage ID.
                MessageBox.Show(My.Resources.MsgDataError, AppTitle, MessageBoxButtons.OK, _
                                     MessageBoxIcon.Error)
                QVSEventsLog.WriteLogEntry(ex.Message, EventLogEntryType.Error, dimportCnt, "356B9BE9879B5DE5C748")
            Finally
                RemoveHandler DataController.ValuedProcessingMessage, AddressOf DataControllerValuedMsgBoxCall
                RemoveHandler DataController.MessageBoxMsg, AddressOf DataControllerMsgBoxCall
                RemoveHandler DataController.ProcessingMessage, AddressOf DataControllerStatusMessage
                RemoveHandler DataController.Yield, AddressOf DataControllerYields
                DataController = Nothing
                Cursor = WinForms.Cursors.Default
            End Try

            ' This check runs after every completed left-click attempt, including failed ones, but
            ' not after the service-running exit. It only ever enables the review item and never
            ' disables it.
            If ReviewRecordsWaiting() Then
                MessageBox.Show(My.Resources.MsgReviewPending, AppTitle, MessageBoxButtons.OK, _
                                     MessageBoxIcon.Information)
                mnuReviewDuplicates.Enabled = True
            End If
        Else
            LaunchHelpPage("", "http://qvsdata.example/import-earthquake-data/")
        End If

    End Sub


    ''' <summary>The menu item for handling single file updates.</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SingleFileImport(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSingleFileImport.Click
        ImportSingleFile()
    End Sub

    ' The code below runs the 30 day datacheck in a seperate thread, and allows users to continue loading other data.

    Private Sub Launch30DayCheck(ByVal sender As Object, ByVal e As System.EventArgs) _
                                       Handles mnuThirtyDayCheckLaunch.Click
        ' BeginInvoke on the delegate runs ThirtyDayCheckLauncher on a thread-pool thread and
        ' calls Check30Callback when it finishes. Any form access inside either of them has to be
        ' marshalled back to the UI thread.
        Dim thrDayCkr As New ThirtyDayChecker(AddressOf ThirtyDayCheckLauncher)
        thrDayCkr.BeginInvoke(New AsyncCallback(AddressOf Check30Callback), Nothing)
    End Sub

    ' 06 Sept 10
    ' Handler for outputting map maker files.
    Private Sub MapMakerOutput(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
                                                     Handles mnuOutputMAPPER.MouseUp

        UnderConstruction()
    End Sub

    ' 07 Aug 10 A menu handler for ANSS data imports.
    Private Sub ImportANSSDataFile(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
                                  Handles mnuANSSImport.MouseUp
        ' Uses the same mouse-button split as the main import: a left click opens the import
        ' dialog, and any other button opens help.
        If e.Button = WinForms.MouseButtons.Left Then
            Dim ANSSImport As New FANSSImport
            ANSSImport.ShowDialog()
        Else
            LaunchHelpPage("anss-data-import.html", "http://qvsdata.example/anss-data-import/")
        End If

    End Sub

    Private Sub MaintainDataJobs(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles mnuDataServiceJobs.Click

        Dim dataJobs As New FDataJobMaint
        dataJobs.ShowDialog()
    End Sub

    Private Sub MaintainImageJobs(ByVal sender As Object, ByVal e As System.EventArgs) _
       Handles mnuImageJobs.Click

        Dim imageJobs As New FImgJobMaint
        imageJobs.ShowDialog()
    End Sub

    Private Sub SeeServiceStatus(ByVal sender As Object, ByVal e As System.EventArgs) _
       Handles mnuServiceStatus.Click

        ' Both services are queried by name, and each ServiceState is shown through its ToString
        ' value.
        Dim svc As ServiceState = ServiceStatusDC.GetServiceStatus("QVSDataService")
        Dim imagesvc As ServiceState = ServiceStatusDC.GetServiceStatus("QVSImageService")
        Dim rsp As New StringBuilder("The current status of the services is:" & vbCrLf & vbCrLf)
        rsp.Append("Data service: " & svc.ToString & vbCrLf)
        rsp.Append("Image service: " & imagesvc.ToString)

        MessageBox.Show(rsp.ToString, AppTitle, MessageBoxButtons.OK, _
                          MessageBoxIcon.Information)

    End Sub

#End Region

#Region "Menu Item Handlers for CSV listing." 


    ''' <summary>
    ''' Shared MouseUp handler for the CSV and clipboard items; the sender's Name picks the output.
    ''' OutputCSV writes full rows to a file and OutputShortCSV writes short rows to a file.
    ''' ShortToClipboard copies short rows, BlogCSVToClip copies short forum rows wrapped in tags,
    ''' and CSVMapLink copies short forum rows built with the image-list option.
    ''' </summary>
    Private Sub CSVListingsOutput(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        Dim currentDoc As Form = ActiveMdiChild
        Dim strSFName As String = ""
        Dim isShort As Boolean = False
        Dim isForumList As Boolean = False
        Dim dgData As DataGridView = Nothing
        Dim notDataForm As Boolean = False
        Dim frm As Form = Nothing
        Dim gridNotFound As Boolean = False
        Dim errMsg As String = ""
        Dim controlsFound As Boolean = True
        Dim success As Boolean = True
        Dim dpnls As DockPanel
        Dim btnClicked As ToolStripMenuItem

        ' The NZ time-offset setting is applied before any rows are formatted, but only when
        ' MGeneral reports OneFound and OnlyThis("NEWZ"). This runs on any mouse button, including
        ' the help path.
        If MGeneral.OneFound AndAlso MGeneral.OnlyThis("NEWZ") Then
            UseTimeOffset(CType(MGeneral.Config.GetParameterForID(EnumSets.PValues.timeNZTimeZoneInUse, False), Boolean), "NEWZ")

        End If

        ' The sender must be a ToolStripMenuItem, because its Name drives every later choice.
        btnClicked = CType(sender, ToolStripMenuItem)

        If e.Button = WinForms.MouseButtons.Left Then 'is left mouse button CLicked
            ' Uses Or rather than OrElse, so every comparison is evaluated; this has no side
            ' effects here.
            If btnClicked.Name = mnuOutputShortCSV.Name Or btnClicked.Name = mnuShortToClipboard.Name Or _
               btnClicked.Name = mnuBlogCSVToClip.Name Or btnClicked.Name = mnuCSVMapLink.Name Then
                isShort = True
                If btnClicked.Name = mnuBlogCSVToClip.Name Or btnClicked.Name = mnuCSVMapLink.Name Then
                    isForumList = True
                End If
            End If

            ' With no active MDI child, the handler does nothing and shows no message.
            If Not currentDoc Is Nothing Then
                ' Only child forms tagged "DATA" host the docked data views.
                If CType(currentDoc.Tag, String) = "DATA" Then 'Is a data form
                    Try
                        Try
                            'Hack to deal with the new docking form
                            'Gets the current form
                            dpnls = CType(currentDoc.Controls("dockPanel"), DockPanel)
                            ' ActiveContent is preferred, with ActiveDocument as the fallback. If
                            ' both are Nothing, or the dockPanel control is missing, the next
                            ' lines throw; the Catch turns that into the "not a data form"
                            ' message.
                            Dim dcc As IDockContent = If(dpnls.ActiveContent, dpnls.ActiveDocument)
                            frm = CType(dcc, Form)
                            ' Only an FDisplayDataView is accepted. Any other docked content asks
                            ' the user to click the listing so it becomes active.
                            If Not frm.Name = "FDisplayDataView" Then
                                MessageBox.Show("Can't determine the active form. Please click the listing once and try again.", MGeneral.AppTitle, MessageBoxButtons.OK)
                                Exit Sub
                            End If
                        Catch ex As Exception
                            notDataForm = True
                            controlsFound = False
                        End Try

                        If Not notDataForm Then
                            ' The grid is looked up by its control key. A missing key returns
                            ' Nothing and sets gridNotFound, while a control of another type makes
                            ' the cast throw and is caught by the outer Catch.
                            dgData = CType(frm.Controls.Item("EA8BD8266812D198"), DataGridView)
                            If dgData Is Nothing Then
                                gridNotFound = True
                            End If
                        End If
                    Catch ex As Exception
                        gridNotFound = True
                        controlsFound = False
                    End Try

                    ' When both flags are set, the "not a data form" case takes priority over the
                    ' internal-error message.
                    If Not controlsFound Then
                        If notDataForm Then
                            errMsg = "Sorry, not a data form!"
                            MessageBox.Show(errMsg, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                        errMsg = "Sorry, an internal error has resulted in the program being unable to determine the controls. Please try again later. If this error persists please report it to Brightfield Labs."
                        MessageBox.Show(errMsg, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    If Not gridNotFound Then

                        ' Only the two file outputs reach this branch; the three clipboard items
                        ' build text instead.
                        If Not btnClicked.Name = mnuShortToClipboard.Name And Not btnClicked.Name = mnuBlogCSVToClip.Name _
                                    And Not btnClicked.Name = mnuCSVMapLink.Name Then
                            Dim saveFdiag As New SaveFileDialog
                            With saveFdiag
                                .CheckPathExists = True
                                .DefaultExt = "csv"
                                .FileName = ""
                                .Filter = "CSV Files (*.csv)|*.csv"
                                .OverwritePrompt = True
                                If .ShowDialog() = DialogResult.OK Then
                                    strSFName = .FileName
                                End If
                            End With

                            ' If the save dialog is cancelled, the name stays empty, so nothing is
                            ' written and no message is shown.
                            If strSFName.Trim > "" Then
                                Dim DataOut As New StreamWriter(strSFName)
                                Try
                                    If Not dgData Is Nothing Then

                                        ' The header is built with the same isShort flag as the
                                        ' rows, so its columns line up with each data line.
                                        DataOut.WriteLine(GetCSVHeader(dgData, isShort, ","))
                                        ' When multi-select mode is on, only the selected rows are
                                        ' exported; otherwise every grid row is.
                                        If Not DataMultiSelectOn Then
                                            For Each row As DataGridViewRow In dgData.Rows
                                                DataOut.WriteLine(CreateSingleDisplayLine(row, isShort, isForumList))
                                            Next
                                        Else
                                            For Each row As DataGridViewRow In dgData.SelectedRows
                                                DataOut.WriteLine(CreateSingleDisplayLine(row, isShort, isForumList))
                                            Next
                                        End If
                                    End If
                                Catch ex As Exception
                                    errMsg = "Sorry an error has occurred. [" & ex.Message & " - Source: " & ex.Source & "]" _
                                               & vbCrLf & vbCrLf & "This does not need to close, but unfortunately just don't get your data!"
                                    MessageBox.Show(errMsg, AppTitle, _
                                                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    success = False
                                End Try
                                ' The writer is closed whether or not writing failed, but the
                                ' success message appears only when no exception occurred.
                                DataOut.Close()
                                DataOut.Dispose()
                                If success Then
                                    MessageBox.Show("Success! The data file has been written.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End If
                            End If
                        Else
                            ' A multiline TextBox collects the clipboard text before it is copied.
                            Dim blogBox As New WinForms.TextBox
                            blogBox.Multiline = True
                            Try
                                If Not dgData Is Nothing Then
                                    If btnClicked.Name = mnuBlogCSVToClip.Name Then
                                        ' For the forum format, an extra "Prov" column heads the
                                        ' output and each row is prefixed with the value of its
                                        ' third cell. For example, the header becomes "[ex]Prov,"
                                        ' followed by the header line, and each row becomes that
                                        ' cell's value, a comma, then the row line.
                                        blogBox.Text = "[ex]Prov,"
                                    End If
                                    blogBox.Text &= GetCSVHeader(dgData, isShort, ",") & vbCrLf
                                    If Not DataMultiSelectOn Then
                                        For Each row As DataGridViewRow In dgData.Rows
                                            If btnClicked.Name = mnuCSVMapLink.Name Then
                                                'Builds a cs list of all the images approprite to that record
                                                blogBox.Text &= CreateSingleDisplayLine(row, isShort, isForumList, ",", False, True) & vbCrLf
                                            Else
                                                If btnClicked.Name = mnuBlogCSVToClip.Name Then
                                                    blogBox.Text &= row.Cells(2).Value.ToString & ","
                                                End If
                                                blogBox.Text &= CreateSingleDisplayLine(row, isShort, isForumList) & vbCrLf
                                            End If
                                        Next
                                    Else
                                        For Each row As DataGridViewRow In dgData.SelectedRows
                                            If btnClicked.Name = mnuCSVMapLink.Name Then
                                                blogBox.Text &= CreateSingleDisplayLine(row, isShort, isForumList, ",", False, True) & vbCrLf
                                            Else
                                                If btnClicked.Name = mnuBlogCSVToClip.Name Then
                                                    blogBox.Text &= row.Cells(2).Value.ToString & ","
                                                End If
                                                blogBox.Text &= CreateSingleDisplayLine(row, isShort, isForumList) & vbCrLf
                                            End If
                                        Next
                                    End If
                                    ' Only the forum format gets the closing tag and the trailing
                                    ' signature image line.
                                    If btnClicked.Name = mnuBlogCSVToClip.Name Then
                                        blogBox.Text &= "[/ex]" & vbCrLf & vbCrLf & _
                                           "[img]http://forum-images.example/member/signature.jpg[/img]"
                                    End If
                                    ' The clipboard is cleared before the new text is set.
                                    My.Computer.Clipboard.Clear()
                                    My.Computer.Clipboard.SetText(blogBox.Text)

                                    MessageBox.Show("Data copied to the clipboard.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    blogBox.Dispose()
                                End If
                            Catch ex As Exception
                                errMsg = "Sorry an error has occurred. [" & ex.Message & " - Source: " & ex.Source & "]" _
                                       & vbCrLf & vbCrLf & "This does not need to close, but unfortunately just don't get your data!"
                                MessageBox.Show(errMsg, AppTitle, _
                                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End Try

                        End If
                    Else
                        ' Reached when the active view has no grid under the expected key.
                        errMsg = "Sorry, an internal error has resulted in the propgram being unable to determine the controls. Please try again later. If this error persists please report it to Brightfield Labs."
                        MessageBox.Show(errMsg, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Else
                    ' Reached when the active child form isn't tagged "DATA".
                    errMsg = "Sorry, not a data form!"
                    MessageBox.Show(errMsg, AppTitle, _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If 'Is a data form
            End If ' currentDoc.Nothing

        Else 'Is left mouse button clicked
            ' Show help
            Select Case btnClicked.Name
                ' Right-click help covers the file outputs, the short clipboard copy and the forum
                ' copy. CSVMapLink has no case here, so a right-click on it does nothing.
                Case mnuOutputCSV.Name, mnuOutputShortCSV.Name, mnuShortToClipboard.Name
                    LaunchHelpPage("", "http://qvsdata.example/csv-file-output/")
                Case mnuBlogCSVToClip.Name
                    LaunchHelpPage("", "http://qvsdata.example/forum-style-lists-and-posts/")
            End Select

        End If 'is left mouse button Clicked
    End Sub


#End Region

#End Region

#End Region


End Class
