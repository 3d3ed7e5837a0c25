' Builds part of the application's MDI parent form: at construction it saves the current Windows
' version string, and a menu item later reports it. LoadSubMenus recursively turns configuration
' rows into nested menu items, recording any failure in m_startErrors rather than showing it.
' Clicks on those items go to MenuItemHandler, which opens the link externally or in an FWeb01
' child window. The DataController methods show messages or status text and then pump pending
' window messages. A thirty-day check runs through the ThirtyDayChecker delegate; Check30Callback
' collects its result, reads the newest check log and hands its rows to ShowPopupForm.
Imports System.Threading
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports ImageDownloadClass.CImageDownload
Imports System.Data.SqlServerCe
Imports System.IO
Imports ICSharpCode.SharpZipLib
Imports QVSConfiguration

Partial Class FQDMain
    Inherits System.Windows.Forms.Form

    Private player As New System.Media.SoundPlayer
    Dim m_red As New System.Timers.Timer
    Dim m_bCommonFailure As Boolean = False     'if True, will trigger a close of the programme
    Dim m_bConfigFound As Boolean = False       'True = the configuration file was found on start
    Dim m_bCloseNoConfig As Boolean = False     'Closes the form 
    Dim m_bInitset As Boolean = False
    Dim m_bCannotClose As Boolean = False
    Dim m_strUpgradeFile As String = ""
    Dim m_bBreakOP As Boolean = False
    ''' <summary>
    ''' Errors raised while building menus are appended here instead of being shown at once, so one
    ''' bad table does not stop the rest of the menu from loading.
    ''' </summary>
    Dim m_startErrors As List(Of ClassErrorData) = New List(Of ClassErrorData)
    Dim m_bBackupBeforeRestore As Boolean = False     'True if we want to backup prior to the restore option
    Dim m_bBackupBeforeAbandoned As Boolean = False
    Delegate Function ThirtyDayChecker() As Boolean
    Delegate Sub MapperProcess(ByVal FileName As String, ByVal Header As Boolean)
    Delegate Sub LoadRed(ByVal listItems As List(Of String))
    Delegate Sub SetTextCallback(ByVal [text] As String)

    Public Sub New()


        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        My.Settings.LastWindowsVersion = Environment.OSVersion.VersionString
        ' The version is written and saved on every construction, so mnuLastWVersion_Click always
        ' reports the Windows version seen at the most recent start.
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Trap for saving the last windos version
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>Partially to prevent initialisation routine from naming it as unset causing more confusion</remarks>
    Private Sub mnuLastWVersion_Click(sender As Object, e As EventArgs) Handles mnuLastWVersion.Click
        ' Reads the saved setting rather than Environment.OSVersion, so it shows what was captured
        ' when the form was built.
        Dim WindowsText As String = My.Settings.LastWindowsVersion
        Dim NoSPText As String = ""

        ' The tests are substring matches tried top to bottom, and the first hit wins; for example
        ' "Microsoft Windows NT 6.1.7601 Service Pack 1" fails every test above it and lands on
        ' the 6.1.7601 branch.
        If WindowsText.Contains("5.1.2600") Then
            NoSPText = "Windows 2000"
        ElseIf WindowsText.Contains("5.1.2600") Then
            NoSPText = "Windows XP or Windows XP 64-Bit Edition Version 2002 (Itanium)"
        ElseIf WindowsText.Contains("5.2.3790") Then
            NoSPText = "Windows Server 2003 or " & _
                       "Windows XP x64 Edition (AMD64/EM64T) or " & _
                       "Windows XP 64-Bit Edition Version 2003 (Itanium)"
        ElseIf WindowsText.Contains("6.0.6000") Then
            NoSPText = "Windows Vista"
        ElseIf WindowsText.Contains("6.0.6001") Then
            NoSPText = "Windows Vista with Service Pack 1 or " & _
                       "Windows Server 2008"
        ElseIf WindowsText.Contains("6.1.7600") Then
            NoSPText = "Windows 7 or Windows Server 2008 R2"
        ElseIf WindowsText.Contains("6.1.7601") Then
            NoSPText = "Windows 7 with Service Pack 1 or " & _
                       "Windows Server 2008 R2 with Service Pack 1"
        ElseIf WindowsText.Contains("6.2.9200") Then
            NoSPText = "Windows 8 or Windows Server 2012, " & _
                       "or may have been updated to Windows 8.1 Update 1 " & _
                       "and is misreported"
        ElseIf WindowsText.Contains("6.3.9200") Then
            NoSPText = "Windows 8.1 or Windows Server 2012 R2"
        ElseIf WindowsText.Contains("6.3.9600") Then
            NoSPText = "Windows 8.1 with Update 1"
        ElseIf WindowsText.Contains("10.0") Then
            NoSPText = "Windows 10"
        Else
            ' Reached when no build number above matches, so the message still reads as a full
            ' sentence.
            NoSPText = "not determined in this programme."
        End If
        MessageBox.Show("The version of Windows is: " & _
                         WindowsText & _
                        " which is " & NoSPText & vbNewLine & vbNewLine & _
                        "This may not be reported correctly on some installations.", _
                        MGeneral.AppTitle, _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Adds the rows at level MenuLevel beneath the item named "mnu_" plus the last segment of
    ''' drMenu's KeyName, found inside UserWebMenu, then recurses one level deeper for each item it
    ''' adds. NoMenus reports whether the configuration returned any rows for that level. Example: a
    ''' parent key "A" at level 2 matches a row keyed "A|B", which adds "mnu_B" under "mnu_A". The
    ''' recursive call then uses level 3 with "A|B" as the parent, and a row "A|B|C" matches because
    ''' segment 1 is "B".
    ''' </summary>
    Private Sub LoadSubMenus(ByRef tableData As DataRow, _
                             ByRef drMenu As DataRow, _
                             ByRef UserWebMenu As ToolStripMenuItem, _
                             ByVal MenuLevel As Integer, _
                             ByRef NoMenus As Boolean)
        Dim SubMenu As ToolStripMenuItem = Nothing
        Dim MenuLevelExpectedValue As Integer = 0
        Dim dtSubMenus As DataTable = New DataTable
        Dim IconFile As String = ""
        Dim ShaveKeyName As Boolean = False
        Dim DoAdd As Boolean = False
        Dim MLevelingName As String = ""
        Dim strKeyName As String = ""
        Dim strKeySplit() As String

        Try
            MenuLevelExpectedValue = MenuLevel
            ' The configuration call fills dtSubMenus with candidate rows for this level;
            ' ActionSucceeded, not the row count, decides whether NoMenus becomes False.
            dtSubMenus = MGeneral.Config.ReturnSubLevelForTable(tableData("TableName"), _
                                                                 drMenu("KeyName"), _
                                                                 MenuLevelExpectedValue)
            If MGeneral.Config.ActionSucceeded = True Then
                'that returned a value for MenuLevelExpectedValue, i.e. another menu row, _
                'unless the file was changed (by product manager) and took it above 10
                NoMenus = False
                ' Keys of deeper rows hold the whole path separated by pipes, so only the last
                ' segment names the parent's menu item.
                If drMenu("KeyName").ToString.Contains("|") = True Then
                    strKeySplit = drMenu("KeyName").ToString.Split("|")
                    strKeyName = strKeySplit(strKeySplit.Length - 1)
                Else
                    strKeyName = drMenu("KeyName").ToString
                End If
                ' The parent must already have been added under this exact name; at each recursion
                ' the newly added SubMenu2 is passed in as UserWebMenu, which is how the next
                ' level finds it.
                SubMenu = DirectCast(UserWebMenu.DropDownItems("mnu_" & strKeyName), ToolStripMenuItem)

                For Each Record As DataRow In dtSubMenus.Rows
                    'For each record in the subMMenus table, we want to add into the KeyName entry the first few parts of the parent
                    'key. Then check if the mid points we've added are the same across the board, otherwise they are different
                    'branches and we need to bypass. It also allows for the same level descriptor to be used in different branches
                    'which ends up in the precursor menus appearing more than once.
                    DoAdd = False
                    strKeySplit = Record("KeyName").ToString.Split("|")
                    ' At level 2 the first key segment is compared with the parent's full key,
                    ' while deeper levels compare only segment level-2 with the parent's last
                    ' segment. A key with too few segments throws, which ends this level's loop
                    ' and is logged through the outer Catch.
                    Select Case MenuLevelExpectedValue
                        Case 2      'level 2, deflt level 1, should be one part extra
                            If strKeySplit(0) = drMenu("keyname").ToString Then
                                MLevelingName = strKeySplit(1)
                                DoAdd = True
                            End If
                        Case 3      'Level 3, default level 2, should be two parts extra
                            If strKeySplit(1) = strKeyName Then
                                MLevelingName = strKeySplit(2)
                                DoAdd = True
                            End If
                        Case 4
                            If strKeySplit(2) = strKeyName Then
                                MLevelingName = strKeySplit(3)
                                DoAdd = True
                            End If
                        Case 5
                            If strKeySplit(3) = strKeyName Then
                                MLevelingName = strKeySplit(4)
                                DoAdd = True
                            End If
                        Case 6
                            If strKeySplit(4) = strKeyName Then
                                MLevelingName = strKeySplit(5)
                                DoAdd = True
                            End If
                        Case 7
                            If strKeySplit(5) = strKeyName Then
                                MLevelingName = strKeySplit(6)
                                DoAdd = True
                            End If
                        Case 8
                            If strKeySplit(6) = strKeyName Then
                                MLevelingName = strKeySplit(7)
                                DoAdd = True
                            End If
                        Case 9
                            If strKeySplit(7) = strKeyName Then
                                MLevelingName = strKeySplit(8)
                                DoAdd = True
                            End If
                        Case 10
                            If strKeySplit(8) = strKeyName Then
                                MLevelingName = strKeySplit(9)
                                DoAdd = True
                            End If
                    End Select
                    If DoAdd = True Then
                        'the last member should be mnu_|mnu_|mnu_ MenuText
                        If MLevelingName.ToLower.Contains("sep") = True _
                           AndAlso Record("MenuText").ToString = "-" Then
                            Dim separator As New ToolStripSeparator
                            separator.Name = "sep_" & MLevelingName
                            SubMenu.DropDownItems.Add(separator)
                        Else
                            Dim SubMenu2 As New ToolStripMenuItem
                            SubMenu2.Text() = Record("MenuText").ToString
                            SubMenu2.Name() = "mnu_" & MLevelingName
                            If Record("HasIcon") Then
                                'retrieve the icon from wherever it is
                                If Record("IconSource").ToString = "@" Then
                                    SubMenu2.Image = MGeneral.ConfigImages.ImageFromName(Record("IconName").ToString)

                                Else
                                    'only other option is iconurl
                                    Try
                                        IconFile = Record("IconSource").ToString & "\" & Record("IconName").ToString
                                        Dim pic As Bitmap = New Bitmap(IconFile)
                                        SubMenu2.Image = pic
                                    Catch ex As Exception
                                        ' Any failure to load the bitmap, such as a missing file
                                        ' or bad format, falls back to a generic document icon so
                                        ' the item still appears.
                                        SubMenu2.Image = My.Resources.documents_16
                                    End Try

                                End If
                            End If
                            SubMenu2.ToolTipText() = Record("ToolTipText").ToString
                            ' The hyperlink travels on the Tag; MenuItemHandler reads it back, and
                            ' only items with a non-empty link get the MouseDown handler.
                            SubMenu2.Tag = Record("Hyperlink").ToString
                            If SubMenu2.Tag.ToString > "" Then
                                AddHandler SubMenu2.MouseDown, AddressOf MenuItemHandler
                            End If
                            SubMenu.DropDownItems.Add(SubMenu2)
                            ' The recursive call's "no menus" result lands in ShaveKeyName and is
                            ' not used afterwards; only this level's NoMenus reaches the caller.
                            LoadSubMenus(tableData, Record, SubMenu, MenuLevelExpectedValue + 1, ShaveKeyName)
                        End If
                    End If
                Next
            Else
                NoMenus = True

            End If
        Catch ex As Exception
            m_startErrors.Add(New ClassErrorData(5858, 112, "For table: " & CStr(tableData("TableName")) & "[" & ex.Message & "]", "LoadSubMenus", ex.Source, ex.StackTrace))
        End Try
    End Sub

    Private Sub StatusStrip1_DoubleClick(sender As Object, e As EventArgs) Handles StatusStrip1.DoubleClick
        ' Double-clicking the status strip toggles this label between blank and a fixed text.
        If sslblYellowDelta.Text.Trim > "" Then
            sslblYellowDelta.Text = ""
        Else
            sslblYellowDelta.Text = " [WY delta=44.5,-110.5,0,50]"
        End If
    End Sub

    ''' <summary>
    ''' The Yes/No choice goes back through ResultValue. DoEvents then lets the form repaint and
    ''' handle queued input before control returns to the caller.
    ''' </summary>
    Private Sub DataControllerValuedMsgBoxCall(ByVal Message As String, ByRef ResultValue As DialogResult)
        ResultValue = MessageBox.Show(Message, MGeneral.AppTitle, MessageBoxButtons.YesNo)
        Application.DoEvents()
    End Sub
    Private Sub DataControllerMsgBoxCall(ByVal Message As String)
        MessageBox.Show(Message, MGeneral.AppTitle, MessageBoxButtons.OK)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Sets the status text and pumps messages so the new text is drawn even while the caller keeps
    ''' the UI thread busy.
    ''' </summary>
    Private Sub DataControllerStatusMessage(ByVal Message As String)
        sslblStatus.Text = Message
        Application.DoEvents()
    End Sub
    Private Sub DataControllerYields()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' A left click opens the Tag link through LaunchUrlOrDocument; any other button opens it
    ''' inside the application in an FWeb01 child. Any exception, such as a missing Tag or a launch
    ''' that fails, ends in the same error message.
    ''' </summary>
    Private Sub MenuItemHandler(sender As Object, e As MouseEventArgs)
        Try
            Dim MyMenu As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
            If MyMenu.Tag.ToString.Trim > "" Then
                If e.Button = Windows.Forms.MouseButtons.Left Then
                    LaunchUrlOrDocument(MyMenu.Tag.ToString)
                Else
                    LaunchSiteLocally(MyMenu.Tag.ToString, MyMenu.Text)
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("That menu item was not valid. It may have been removed, in which case it will not appear when you open the program again.", _
                            AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub LaunchSiteLocally(ByVal SiteAddress As String,
                                  ByVal SiteName As String)

        ' Each call creates a new child window, so opening the same link twice gives two windows.
        Dim ws As New FWeb01
        ws.SiteName = SiteName
        ws.SiteAddress = SiteAddress
        ws.MdiParent() = Me
        ws.Show()

    End Sub


    ''' <summary>
    ''' The genBrowserSelect parameter switches on a choice of browser. If no preferred browser is set,
    ''' the user picks from &lt;Default&gt; plus every configured browser with a non-blank value.
    ''' Cancelling, picking &lt;Default&gt;, or a browser that fails to start all fall back to the
    ''' system default.
    ''' </summary>
    Private Sub LaunchWebSite(ByVal SiteAddress As String)
        ' The parameter value is converted with CBool, so it must hold text or a number that
        ' converts to Boolean.
        Dim UseAlternate As Boolean = CBool(MGeneral.Config.GetParameterForID(EnumSets.PValues.genBrowserSelect))
        Dim GotAlternate As Boolean = False
        Dim drBrowser As DataRow
        Dim PrefBrowser As String = ""
        Dim currentSetting As String = ""
        Dim AddressToUse As String = ""
        Dim BrowserList As New List(Of CfgLists.TT)
        Dim BrowserSelection As CfgLists.TT = New CfgLists.TT

        If UseAlternate = True Then
            PrefBrowser = MGeneral.Config.GetParameterForID(EnumSets.PValues.brwsrSession)
            ' A blank session browser means no preference is stored, so the user is asked to
            ' choose from a list.
            If PrefBrowser.Trim = "" Then
                'go find out what is in the browsers list
                BrowserList.Add(New CfgLists.TT("<Default>", "<Default>"))
                ' The range is inclusive of both brwsr01 and brwsr10.
                For k As Integer = EnumSets.PValues.brwsr01 To EnumSets.PValues.brwsr10
                    ' The loop steps through integer values, so brwsr01 to brwsr10 must be
                    ' consecutive enum members for every browser slot to be read.
                    drBrowser = MGeneral.Config.GetParameterRecordForID(k)
                    'so if the parameter exists, put it in
                    If drBrowser("ParameterValue").ToString.Trim > "" Then
                        ' The first entry holds the parameter name shown in the list, and the
                        ' second holds the value started as the browser program.
                        BrowserList.Add(New CfgLists.TT(drBrowser("ParameterName"), drBrowser("ParameterValue")))
                    End If
                Next
                Dim GenSL As FGenSelectList = New FGenSelectList
                GenSL.ItemsClassTT = BrowserList
                GenSL.InitialiseValues(False)
                GenSL.ShowDialog()
                If GenSL.DialogResult = DialogResult.OK Then
                    BrowserSelection = GenSL.SelectedClassItem
                    If BrowserSelection.FirstEntry = "<Default>" Then
                        LaunchUrlOrDocument(SiteAddress)
                    Else
                        Try
                            Process.Start(BrowserSelection.SecondEntry, SiteAddress)
                        Catch ex As Exception
                            LaunchUrlOrDocument(SiteAddress)
                        End Try
                    End If
                Else
                    LaunchUrlOrDocument(SiteAddress)
                End If
            Else
                'there is a preferred one set
                Try
                    ' The stored preference is started as the program, with the address as its
                    ' argument.
                    Process.Start(PrefBrowser, SiteAddress)
                Catch ex As Exception
                    LaunchUrlOrDocument(SiteAddress)
                End Try
            End If
        Else
            'use the operating system default to pick a browser
            LaunchUrlOrDocument(SiteAddress)
        End If

    End Sub


    ''' <summary>
    ''' Its signature matches the ThirtyDayChecker delegate, and Check30Callback collects its
    ''' Boolean result through EndInvoke.
    ''' </summary>
    Private Function ThirtyDayCheckLauncher() As Boolean
        Dim ThirtyDayCheck As CThirtyDayCheck = New CThirtyDayCheck

        'Are we being run from a pc that has the svcQVSData running?
        If MGeneral.QVSDataServiceRunning = True Then
            ' The checker is told whether the data service is running on this machine, as the
            ' inverse flag NoServiceRunning.
            ThirtyDayCheck.NoServiceRunning = False
        Else
            ThirtyDayCheck.NoServiceRunning = True
        End If

        If ThirtyDayCheck.Perform30DayChecks = False Then
            'Possibly a security breach - do we just stop work
            Beep()
            Return False
        End If
        Return True

    End Function

    ''' <summary>
    ''' Used as the completion callback of an asynchronous ThirtyDayChecker call. It recovers the
    ''' delegate from the remoting AsyncResult so that EndInvoke can return the check's result. The
    ''' log is read only when the check passed.
    ''' </summary>
    Private Sub Check30Callback(ByVal ar As IAsyncResult)
        Dim ThirtyDayCheckAsyncResult As ThirtyDayChecker = DirectCast(CType(ar, System.Runtime.Remoting.Messaging.AsyncResult).AsyncDelegate, ThirtyDayChecker)
        Dim returnValue As Boolean = ThirtyDayCheckAsyncResult.EndInvoke(ar)
        Dim MonthFolderCheck As String = ""
        Dim MagFiles(0) As String
        Dim MagFolder As List(Of String) = New List(Of String)
        Dim LogFolder As String = MGeneral.Config.ApplicationDataFolder & "\Logs"
        Dim FileForMonth As String = ""
        Dim MyData As StreamReader = Nothing
        Dim ReadLine As String = ""
        Dim PopupData As Boolean = False        'if false then don't present the form
        Dim MagLine As String()
        Dim listOfMags As List(Of String()) = New List(Of String())

        Try
            If returnValue = True Then
                MonthFolderCheck = Today.ToString("yyyyMMdd")

                ' Only the top level of the Logs folder is searched, for names starting
                ' "30DayChecker_".
                MagFiles(0) = "30DayChecker_*.log"
                'filenames 30daychecker_yyyyMMdd.Log
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(LogFolder, FileIO.SearchOption.SearchTopLevelOnly, MagFiles)
                    MagFolder.Add(foundFile)
                Next
                If MagFolder.Count > 0 Then
                    'this gives an ordered list of the files, select the greater of the two (20150830 vs 20150730) = 20150830 is greater
                    MagFolder.Sort()
                    FileForMOnth = MagFolder(MagFolder.Count - 1)
                End If

                If FileForMOnth > "" Then
                    'there is a file with this month to look at for Screen popup
                    MyData = New StreamReader(FileForMOnth)
                    While (MyData.EndOfStream = False)
                        ReadLine = MyData.ReadLine
                        ' Lines without a pipe are skipped; every other line becomes one row of
                        ' fields for the popup.
                        If ReadLine.Contains("|") = True Then
                            MagLine = ReadLine.Split("|")
                            listOfMags.Add(MagLine)
                        End If
                    End While

                    If listOfMags.Count > 0 Then
                        ShowPopupForm(listOfMags)
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("An error occurred: " & ex.Message & " [Source: " & ex.Source & "]", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Closing in Finally releases the log file even when reading or showing the popup
            ' fails.
            If MyData IsNot Nothing Then
                MyData.Close()
            End If
        End Try

    End Sub


    ''' <summary>
    ''' Copies each field array into a seven-column string table for the MagNotePopup grid. Only the
    ''' first seven fields are used, and an array with fewer than seven fields throws, which shows
    ''' the crash message instead of the popup.
    ''' </summary>
    Private Sub ShowPopupForm(ByVal ListOfMags As List(Of String()))
        Dim dtMags As DataTable = New DataTable      ' mags table
        Dim drMags As DataRow = Nothing

        'now display it on the form.
        Dim Mags As New MagNotePopup

        'We need to copy it to the form - prior to this we need to add the new column headers
        Try
            dtMags.Columns.Add("Col 1", GetType(String))
            dtMags.Columns.Add("Col 2", GetType(String))
            dtMags.Columns.Add("Col 3", GetType(String))
            dtMags.Columns.Add("Col 4", GetType(String))
            dtMags.Columns.Add("Col 5", GetType(String))
            dtMags.Columns.Add("Col 6", GetType(String))
            dtMags.Columns.Add("Col 7", GetType(String))

            For Each aMag() As String In ListOfMags
                drMags = dtMags.NewRow
                drMags(0) = aMag(0)
                drMags(1) = aMag(1)
                drMags(2) = aMag(2)
                drMags(3) = aMag(3)
                drMags(4) = aMag(4)
                drMags(5) = aMag(5)
                drMags(6) = aMag(6)

                dtMags.Rows.Add(drMags)
            Next

            Mags.MagsTable = dtMags
            ' The popup is centred on the screen and shown modally, so this call returns only
            ' after the user closes it.
            Mags.DisplayPosition = EnumSets.puPositions.CenterScreen

            Mags.ShowDialog()

        Catch ex As Exception
            MessageBox.Show("30 day update popup crashed - can't display information.", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    Private Sub ProcessMapData(ByVal FileName As String,
                               ByVal Header As Boolean)
    End Sub

End Class
