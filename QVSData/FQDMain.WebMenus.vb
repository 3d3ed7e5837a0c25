' Sets up the main form's web-link menus (quake, volcano, volcano cam, solar and climate) and the
' admin-notes help item. Each link item holds its target address or document path in its Tag, and
' every click handler here reads that Tag and passes it to LaunchUrlOrDocument, beeping if that
' fails. Each Add...Handlers method first attaches a click handler to a fixed set of items, then
' calls its Check...TagsList. That method applies configuration rows from MGeneral.Config() to set
' each item's Tag, text and image, or to hide it. Setup exceptions are not shown to the user; they
' are added to m_startErrors, together with the name of the failing method.
#Region "Imports"

Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.IO
Imports System.Math
Imports System.Net.Mail
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.DataVisualization

Imports System.ServiceProcess
Imports System.Xml.Serialization
Imports System.Xml.XPath

Imports QVSData.My

Imports ZedGraph

Imports MireZa
Imports ICSharpCode.SharpZipLib
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core
Imports QVSCommonRoutines
Imports GarreRix
Imports DASMsgDialog
Imports ImageDownloadClass
Imports QVSDataClass
Imports QVSInformation
Imports QuavoVo
Imports QVSMapping
Imports QVSEventsHandlerClass
Imports QVSConfiguration
#End Region

Partial Public Class FQDMain
    Inherits System.Windows.Forms.Form

#Region "Help and the Help Menu items"
    '*************************************
    '**  Start of the Help Menu Actions 
    '*************************************
    '
    Private Sub ViewAdminFile(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mnuViewAdminNotes.MouseUp
        ' This handles MouseUp rather than Click, so the handler can tell which button was used. A
        ' left click opens the plain-text notes file in the data folder, and any other button
        ' opens the HTML help page.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Try
                ' If the notes file is missing, nothing happens and no message is shown. The error
                ' box appears only when the launch itself throws.
                If My.Computer.FileSystem.FileExists(MGeneral.Config().ApplicationDataFolder & "\admin-notes.txt") = True Then
                    LaunchUrlOrDocument(MGeneral.Config().ApplicationDataFolder & "\admin-notes.txt")
                End If
            Catch ex As Exception
                ' The full path is repeated in the message so the user can find the file and open
                ' it by hand.
                MessageBox.Show("Failed to launch the file '" & MGeneral.Config().ApplicationDataFolder & "\admin-notes.txt' using your default text file reader", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            Try
                ' LocalHelpON decides whether the first attempt uses the local help root or the
                ' online page.
                If MGeneral.LocalHelpON Then
                    LaunchUrlOrDocument(MGeneral.LocalHelpRoot & "\admin-notes.html")
                Else
                    LaunchUrlOrDocument("http://help.example/admin-notes")
                End If
            Catch ex As Exception
                ' The user is offered the local copy only when the online attempt failed. If the
                ' local copy was already the first attempt, the error is just reported.
                If Not MGeneral.LocalHelpON Then
                    Dim msg1 As String = "Failed to connect. Do you wish to try the local version?"
                    If MessageBox.Show(msg1, MGeneral.AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Try
                            LaunchUrlOrDocument(MGeneral.LocalHelpRoot & "\admin-notes.html")
                        Catch ex1 As Exception
                            ' A failed fallback shows the second exception's message, not the
                            ' first one's.
                            Dim msg2 As String = "Oops, that did not work either. Please try again later. [" & vbCrLf & vbCrLf & "The error message was: " & ex1.Message & "]"
                            MessageBox.Show(msg2, MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    End If
                Else
                    Dim msg1 As String = "Oops, something went wrong. Please try again later. [" & vbCrLf & vbCrLf & "The error message was: " & ex.Message & "]"
                    MessageBox.Show(msg1, MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End Try
        End If
    End Sub


#Region "QuakeWeb Menu"
    '
    '**************************************************
    '**  Start of the QuakeWeb Menu Action Handlers 
    '**************************************************
    Private Sub QuakeWebMenusHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        ' This handler is shared by every fixed QW item and by the user entries loaded through
        ' LoadUserWebMenu. TryCast returns Nothing for any sender that is not a menu item, so such
        ' a sender is silently ignored.
        Dim clickedMnuItem As ToolStripMenuItem = TryCast(sender, ToolStripMenuItem)
        If clickedMnuItem IsNot Nothing Then
            Try
                ' An item that no configuration row reached keeps whatever Tag it already had. If
                ' that Tag is Nothing, Tag.ToString throws inside the Try, and the only feedback
                ' is a beep.
                LaunchUrlOrDocument(clickedMnuItem.Tag.ToString)
            Catch ex As Exception
                Beep()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Each T3B2 row names a designer menu item in FirstText. If SecondFlag is set, the item is
    ''' hidden. Otherwise SecondText becomes its Tag, and when FirstFlag is also set, ThirdText
    ''' replaces its caption and a non-blank FourthText sets its icon. Rows are applied in list
    ''' order, so if two rows name the same item, the later one wins.
    ''' </summary>
    Private Sub CheckQWebTagsList()
        Try
            Dim mnuTags As New List(Of QVSConfiguration.CfgLists.T3B2)
            Dim mnuItem As ToolStripMenuItem
            Dim mnuTop1 As ToolStripMenuItem = Nothing
            Dim mnuOther As ToolStripMenuItem = Nothing

            ' Both parent menus are looked up by name. If either is missing, the first row that
            ' uses it throws a NullReferenceException. The outer Catch then logs it, and no later
            ' rows are applied.
            mnuTop1 = MainMenuStrip.Items("mnuQuakeWebs")
            mnuOther = mnuTop1.DropDownItems("mnuOtherQWebs")

            ' The list returned by the configuration replaces the empty list created above, so
            ' that first list is never used.
            mnuTags = MGeneral.Config().GetQuakeWebMenuTags()
            For Each row As CfgLists.T3B2 In mnuTags
                ' For example, "QW105" is looked up directly under mnuQuakeWebs, while "QW210" or
                ' any name without the QW1 prefix is looked up under mnuOtherQWebs. StartsWith
                ' here is case-sensitive.
                If row.FirstText.StartsWith("QW1") Then
                    mnuItem = TryCast(mnuTop1.DropDownItems(row.FirstText), ToolStripMenuItem)
                Else
                    mnuItem = TryCast(mnuOther.DropDownItems(row.FirstText), ToolStripMenuItem)
                End If

                ' A configured name that is not in the matching submenu leaves mnuItem as Nothing,
                ' and that row is skipped.
                If mnuItem Is Nothing Then
                ElseIf Not row.SecondFlag Then
                    ' The Tag is set even when FirstFlag is false. This lets a row change where an
                    ' item links without changing how it looks.
                    mnuItem.Tag = row.SecondText     'the website 

                    If row.FirstFlag Then
                        mnuItem.Text = row.ThirdText        'the new menu text. If no entry assume no change needed to default text

                        ' Trim > "" is true only for a string that is not blank after trimming. A
                        ' FourthText of Nothing would throw at Trim, which sits outside the inner
                        ' Try, and that would end the whole loop through the outer Catch.
                        If row.FourthText.Trim > "" Then
                            Try
                                ' A string containing ":\" is treated as a drive path and loaded
                                ' from disk, for example "C:\icons\web.png". Anything else is
                                ' treated as a resource name. An unknown resource name makes
                                ' GetObject return Nothing, which clears the item's image. A bad
                                ' file or a non-image resource throws and is ignored by the inner
                                ' Catch.
                                If row.FourthText.Contains(":\") Then
                                    Dim bmpImage As New Bitmap(row.FourthText)
                                    mnuItem.Image = bmpImage
                                Else
                                    mnuItem.Image = My.Resources.ResourceManager.GetObject(row.FourthText)
                                End If
                            Catch ex As Exception
                                'forget it
                            End Try
                        End If
                    Else
                        'no entry in the 3rd/4th blocks so no text change, assume no icon change 
                    End If
                Else
                    ' A hidden item keeps its old Tag, caption and image; only Visible changes.
                    mnuItem.Visible = False
                End If
            Next

        Catch ex As Exception
            ' Because the Try wraps the whole loop, the first exception stops processing. Rows
            ' before it stay applied and rows after it are skipped.
            m_startErrors.Add(New ClassErrorData(756, 112, ex.Message, "CheckQWebTagsList", ex.Source, ex.StackTrace))
        End Try
    End Sub

    ''' <summary>
    ''' The handlers are attached before the tags list is applied, so the items are clickable even
    ''' if configuration fails partway. Each AddHandler adds one more subscription, so calling this
    ''' method twice would launch every link twice per click.
    ''' </summary>
    Private Sub AddQuakeWebHandlers()
        Try
            AddHandler QW101.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW102.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW103.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW104.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW105.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW106.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW107.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW108.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW109.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW110.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW111.Click, AddressOf QuakeWebMenusHandler

            AddHandler QW201.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW202.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW203.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW204.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW205.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW206.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW207.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW208.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW209.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW210.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW211.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW212.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW213.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW214.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW215.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW216.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW217.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW218.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW219.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW220.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW221.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW222.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW223.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW224.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW225.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW226.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW227.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW228.Click, AddressOf QuakeWebMenusHandler
            AddHandler QW229.Click, AddressOf QuakeWebMenusHandler

            ' This fills in Tags, captions and icons for the items that were just wired. An item
            ' with no matching row keeps its designer settings.
            CheckQWebTagsList()
            ' User entries are passed the same handler, so they also launch whatever their Tag
            ' holds. mnuMyQuakeWebs and sepQUsers tell LoadUserWebMenu which menu and separator to
            ' use.
            LoadUserWebMenu(MGeneral.Config().GetQuakeUserMenuTags(), mnuMyQuakeWebs, sepQUsers, AddressOf QuakeWebMenusHandler)
        Catch ex As Exception
            ' An exception here can come from the config calls or from LoadUserWebMenu. Handlers
            ' attached before the failure stay attached.
            m_startErrors.Add(New ClassErrorData(804, 112, ex.Message, "AddQuakeWebHandlers", ex.Source, ex.StackTrace))
        End Try
    End Sub
#End Region

#Region "VolcanoWeb Menus"
    ''' <summary>
    ''' This is the same Tag-to-launch logic as the quake handler, used by the fixed VW items,
    ''' mnuVolcanoWatch and the user volcano entries.
    ''' </summary>
    Private Sub VolcanoWebMenusHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim clickedMnuItem As ToolStripMenuItem = TryCast(sender, ToolStripMenuItem)
        If clickedMnuItem IsNot Nothing Then
            Try
                LaunchUrlOrDocument(clickedMnuItem.Tag.ToString)
            Catch ex As Exception
                Beep()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Used only by the webcam items wired in AddVolcanoCamHandlers. It behaves the same way as the
    ''' other link handlers.
    ''' </summary>
    Private Sub VolcanoCamMenusHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim clickedMnuItem As ToolStripMenuItem = TryCast(sender, ToolStripMenuItem)
        If clickedMnuItem IsNot Nothing Then
            Try
                LaunchUrlOrDocument(clickedMnuItem.Tag.ToString)
            Catch ex As Exception
                Beep()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Applies volcano rows with the same hide, Tag, caption and icon rules as CheckQWebTagsList,
    ''' but with mnuVolcanoWebs as the top level and mnuOtherVWebs as the second level.
    ''' </summary>
    Private Sub CheckVWebTagsList()
        Try
            Dim mnuTags As New List(Of QVSConfiguration.CfgLists.T3B2)
            Dim mnuItem As ToolStripMenuItem
            Dim mnuTop0, mnuTop1, mnuOther As ToolStripMenuItem

            mnuTop1 = Nothing : mnuTop0 = Nothing : mnuOther = Nothing
            ' If mnuVolcanoWebs is missing, the next line throws, and the error is logged without
            ' any row being applied.
            mnuTop0 = MainMenuStrip.Items("mnuVolcanoWebs")
            mnuOther = mnuTop0.DropDownItems("mnuOtherVWebs")

            mnuTags = MGeneral.Config().GetVolcanoWebMenuTags()
            For Each row As CfgLists.T3B2 In mnuTags
                ' VW1 names are looked up under mnuVolcanoWebs itself and all others under
                ' mnuOtherVWebs. A missing name is skipped, as in CheckQWebTagsList.
                If row.FirstText.StartsWith("VW1") Then
                    mnuItem = TryCast(mnuTop0.DropDownItems(row.FirstText), ToolStripMenuItem)
                Else
                    mnuItem = TryCast(mnuOther.DropDownItems(row.FirstText), ToolStripMenuItem)
                End If

                If mnuItem Is Nothing Then
                ElseIf Not row.SecondFlag Then
                    mnuItem.Tag = row.SecondText     'the website 

                    If row.FirstFlag Then
                        mnuItem.Text = row.ThirdText        'the new menu text. If no entry assume no change needed to default text

                        If row.FourthText.Trim > "" Then
                            Try
                                If row.FourthText.Contains(":\") Then
                                    Dim bmpImage As New Bitmap(row.FourthText)
                                    mnuItem.Image = bmpImage
                                Else
                                    mnuItem.Image = My.Resources.ResourceManager.GetObject(row.FourthText)
                                End If
                            Catch ex As Exception
                                'forget it
                            End Try
                        End If
                    Else
                        'no entry in the 3rd/4th blocks so no text change, assume no icon change 
                    End If
                Else
                    mnuItem.Visible = False
                End If
            Next

        Catch ex As Exception
            m_startErrors.Add(New ClassErrorData(886, 112, ex.Message, "CheckVWebTagsList", ex.Source, ex.StackTrace))
        End Try

    End Sub

    ''' <summary>
    ''' Cam items sit one level deeper: mnuVolcanoWebs, then mnuVWCams, then a region submenu such
    ''' as WCEURO, then the item. The first six letters of each row name choose the region, and the
    ''' rest of the rules match the flat lists.
    ''' </summary>
    Private Sub CheckVCamWebTagsList()
        Try
            Dim camItemFound As Boolean = False
            Dim mnuTags As New List(Of QVSConfiguration.CfgLists.T3B2)
            Dim camMnuItem As ToolStripMenuItem = Nothing
            Dim mnuTop0, mnuTop1, mnuAFRI, mnuAMER, mnuASIA, mnuCARI, mnuOCEA, mnuEURO, mnuMEST, mnuOther As ToolStripMenuItem

            mnuTop1 = Nothing
            mnuTop0 = Nothing
            mnuOther = Nothing
            mnuAFRI = Nothing : mnuAMER = Nothing : mnuASIA = Nothing : mnuCARI = Nothing : mnuEURO = Nothing : mnuMEST = Nothing : mnuOCEA = Nothing

            mnuTop0 = MainMenuStrip.Items("mnuVolcanoWebs")
            mnuOther = mnuTop0.DropDownItems("mnuVWCams")


            ' All seven region submenus are looked up once, before the loop. If one is missing,
            ' its variable stays Nothing, and the first row for that region throws at
            ' HasDropDownItems, which ends the loop.
            mnuAFRI = mnuOther.DropDownItems("WCAFRI")
            mnuAMER = mnuOther.DropDownItems("WCAMER")
            mnuASIA = mnuOther.DropDownItems("WCASIA")
            mnuCARI = mnuOther.DropDownItems("WCCARI")
            mnuEURO = mnuOther.DropDownItems("WCEURO")
            mnuMEST = mnuOther.DropDownItems("WCMEST")
            mnuOCEA = mnuOther.DropDownItems("WCOCEA")

            mnuTags = MGeneral.Config().GetVolcanoCamMenuTags()
            For Each row As CfgLists.T3B2 In mnuTags
                'Search the middle menu level to find this row's menu item
                camMnuItem = Nothing
                ' The prefixes are tested in this order, and the first match wins. For example,
                ' "WCAMER103" selects the WCAMER branch, while a name matching no region prefix
                ' leaves camMnuItem as Nothing, so that row is skipped.
                If row.FirstText.StartsWith("WCAFRI") Then
                    camItemFound = mnuAFRI.HasDropDownItems
                    If camItemFound Then
                        ' TryCast of a missing name gives Nothing, so such a row is skipped below,
                        ' as in the flat lists.
                        camMnuItem = TryCast(mnuAFRI.DropDownItems(row.FirstText), ToolStripMenuItem)
                    Else
                        ' A region submenu with no children is disabled. Every row naming that
                        ' region repeats this and applies nothing.
                        mnuAFRI.Enabled = False
                    End If
                ElseIf row.FirstText.StartsWith("WCAMER") Then
                    camItemFound = mnuAMER.HasDropDownItems
                    If camItemFound Then
                        camMnuItem = TryCast(mnuAMER.DropDownItems(row.FirstText), ToolStripMenuItem)
                    Else
                        mnuAMER.Enabled = False
                    End If
                ElseIf row.FirstText.StartsWith("WCASIA") Then
                    camItemFound = mnuASIA.HasDropDownItems
                    If camItemFound Then
                        camMnuItem = TryCast(mnuASIA.DropDownItems(row.FirstText), ToolStripMenuItem)
                    Else
                        mnuASIA.Enabled = False
                    End If
                ElseIf row.FirstText.StartsWith("WCCARI") Then
                    camItemFound = mnuCARI.HasDropDownItems
                    If camItemFound Then
                        camMnuItem = TryCast(mnuCARI.DropDownItems(row.FirstText), ToolStripMenuItem)
                    Else
                        mnuCARI.Enabled = False
                    End If
                ElseIf row.FirstText.StartsWith("WCEURO") Then
                    camItemFound = mnuEURO.HasDropDownItems
                    If camItemFound Then
                        camMnuItem = TryCast(mnuEURO.DropDownItems(row.FirstText), ToolStripMenuItem)
                    Else
                        mnuEURO.Enabled = False
                    End If
                ElseIf row.FirstText.StartsWith("WCMEST") Then
                    camItemFound = mnuMEST.HasDropDownItems
                    If camItemFound Then
                        camMnuItem = TryCast(mnuMEST.DropDownItems(row.FirstText), ToolStripMenuItem)
                    Else
                        mnuMEST.Enabled = False
                    End If
                ElseIf row.FirstText.StartsWith("WCOCEA") Then
                    camItemFound = mnuOCEA.HasDropDownItems
                    If camItemFound Then
                        camMnuItem = TryCast(mnuOCEA.DropDownItems(row.FirstText), ToolStripMenuItem)
                    Else
                        mnuOCEA.Enabled = False
                    End If
                End If

                'if there is a menu item with this tag, do your thing
                If camMnuItem IsNot Nothing Then
                    If camItemFound Then
                        ' From here the rules are the same as the flat lists: SecondFlag hides the
                        ' item, otherwise SecondText becomes the Tag, and FirstFlag allows the
                        ' caption and icon changes.
                        If Not row.SecondFlag Then
                            camMnuItem.Tag = row.SecondText     'the website 

                            If row.FirstFlag Then
                                camMnuItem.Text = row.ThirdText        'the new menu text. If no entry assume no change needed to default text

                                If row.FourthText.Trim > "" Then
                                    Try
                                        ' A drive-path check separates disk icons from resource
                                        ' names, as in CheckQWebTagsList.
                                        If row.FourthText.Contains(":\") Then
                                            Dim bmpImage As New Bitmap(row.FourthText)
                                            camMnuItem.Image = bmpImage
                                        Else
                                            camMnuItem.Image = My.Resources.ResourceManager.GetObject(row.FourthText)
                                        End If
                                    Catch ex As Exception
                                        'forget it
                                    End Try
                                End If
                            Else
                                'no entry in the 3rd/4th blocks so no text change, assume no icon change 
                            End If
                        Else
                            ' Hiding a cam item leaves its region submenu enabled, even if every
                            ' item in it ends up hidden.
                            camMnuItem.Visible = False
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ' Cam setup errors are logged separately from the volcano web errors, so a failure
            ' here does not stop the volcano links.
            m_startErrors.Add(New ClassErrorData(1008, 112, ex.Message, "CheckVCamWebTagsList", ex.Source, ex.StackTrace))
        End Try

    End Sub

    ''' <summary>
    ''' mnuVolcanoWatch uses the same handler even though it does not follow the VW naming.
    ''' CheckVWebTagsList reaches it only if a row names it and it sits under mnuOtherVWebs, because
    ''' names without the VW1 prefix are looked up there.
    ''' </summary>
    Private Sub AddVolcanoWebHandlers()
        Try
            AddHandler VW101.Click, AddressOf VolcanoWebMenusHandler
            AddHandler VW102.Click, AddressOf VolcanoWebMenusHandler
            AddHandler VW103.Click, AddressOf VolcanoWebMenusHandler
            AddHandler VW104.Click, AddressOf VolcanoWebMenusHandler
            AddHandler VW105.Click, AddressOf VolcanoWebMenusHandler
            AddHandler VW106.Click, AddressOf VolcanoWebMenusHandler
            AddHandler VW107.Click, AddressOf VolcanoWebMenusHandler
            AddHandler VW108.Click, AddressOf VolcanoWebMenusHandler
            AddHandler VW109.Click, AddressOf VolcanoWebMenusHandler
            AddHandler VW110.Click, AddressOf VolcanoWebMenusHandler
            AddHandler VW111.Click, AddressOf VolcanoWebMenusHandler
            AddHandler VW112.Click, AddressOf VolcanoWebMenusHandler

            AddHandler VW201.Click, AddressOf VolcanoWebMenusHandler
            AddHandler VW202.Click, AddressOf VolcanoWebMenusHandler
            AddHandler VW203.Click, AddressOf VolcanoWebMenusHandler
            AddHandler VW204.Click, AddressOf VolcanoWebMenusHandler
            AddHandler mnuVolcanoWatch.Click, AddressOf VolcanoWebMenusHandler

            ' The tags are applied after all handlers are attached, in the same order as the quake
            ' setup.
            CheckVWebTagsList()
            ' User volcano entries share VolcanoWebMenusHandler and are placed in mnuMyVolcanoWebs
            ' after sepVUsers.
            LoadUserWebMenu(MGeneral.Config().GetVolcanoUserMenuTags(), mnuMyVolcanoWebs, sepVUsers, AddressOf VolcanoWebMenusHandler)
        Catch ex As Exception
            m_startErrors.Add(New ClassErrorData(1032, 112, ex.Message, "AddVolcanoWebHandlers", ex.Source, ex.StackTrace))
        End Try
    End Sub

    ''' <summary>
    ''' Only the items listed here get a click handler, and no WCCARI or WCMEST items are included.
    ''' A new cam item needs both a line here and a configuration row before clicking it launches
    ''' anything.
    ''' </summary>
    Private Sub AddVolcanoCamHandlers()
        Try
            AddHandler WCAFRI101.Click, AddressOf VolcanoCamMenusHandler
            AddHandler WCAMER101.Click, AddressOf VolcanoCamMenusHandler
            AddHandler WCAMER102.Click, AddressOf VolcanoCamMenusHandler
            AddHandler WCAMER103.Click, AddressOf VolcanoCamMenusHandler
            AddHandler WCAMER104.Click, AddressOf VolcanoCamMenusHandler
            AddHandler WCAMER105.Click, AddressOf VolcanoCamMenusHandler
            AddHandler WCAMER106.Click, AddressOf VolcanoCamMenusHandler
            AddHandler WCAMER107.Click, AddressOf VolcanoCamMenusHandler

            AddHandler WCASIA101.Click, AddressOf VolcanoCamMenusHandler
            AddHandler WCASIA102.Click, AddressOf VolcanoCamMenusHandler

            AddHandler WCEURO101.Click, AddressOf VolcanoCamMenusHandler
            AddHandler WCEURO102.Click, AddressOf VolcanoCamMenusHandler
            AddHandler WCEURO103.Click, AddressOf VolcanoCamMenusHandler
            AddHandler WCEURO104.Click, AddressOf VolcanoCamMenusHandler
            AddHandler WCEURO105.Click, AddressOf VolcanoCamMenusHandler

            AddHandler WCOCEA101.Click, AddressOf VolcanoCamMenusHandler

            ' The cam tags are applied last. There is no user menu for cams, so LoadUserWebMenu is
            ' not called.
            CheckVCamWebTagsList()
        Catch ex As Exception
            m_startErrors.Add(New ClassErrorData(1058, 112, ex.Message, "AddVolcanoCamHandlers", ex.Source, ex.StackTrace))
        End Try
    End Sub
#End Region

#Region "SolarWeb Menus"
    ''' <summary>
    ''' This is the same Tag-to-launch pattern, used by the SW items and the user solar entries.
    ''' </summary>
    Private Sub SolarWebMenusHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim clickedMnuItem As ToolStripMenuItem = TryCast(sender, ToolStripMenuItem)
        If clickedMnuItem IsNot Nothing Then
            Try
                LaunchUrlOrDocument(clickedMnuItem.Tag.ToString)
            Catch ex As Exception
                Beep()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Applies solar rows with the same hide, Tag, caption and icon rules, with mnuSolarWebs as the
    ''' top level and mnuOtherSWebs as the second level.
    ''' </summary>
    Private Sub CheckSWebTagsList()
        Try
            Dim mnuTags As New List(Of QVSConfiguration.CfgLists.T3B2)
            Dim mnuItem As ToolStripMenuItem
            Dim mnuTop1 As ToolStripMenuItem = Nothing
            Dim mnuOther As ToolStripMenuItem = Nothing

            mnuTop1 = MainMenuStrip.Items("mnuSolarWebs")
            mnuOther = mnuTop1.DropDownItems("mnuOtherSWebs")

            mnuTags = MGeneral.Config().GetSolarWebMenuTags()
            For Each row As CfgLists.T3B2 In mnuTags
                ' Names starting with "SW1" are looked up directly under mnuSolarWebs, and all
                ' others under mnuOtherSWebs.
                If row.FirstText.StartsWith("SW1") Then
                    mnuItem = TryCast(mnuTop1.DropDownItems(row.FirstText), ToolStripMenuItem)
                Else
                    mnuItem = TryCast(mnuOther.DropDownItems(row.FirstText), ToolStripMenuItem)
                End If

                ' If the configured name is not in the chosen submenu, TryCast gives Nothing and
                ' the row is skipped.
                If mnuItem Is Nothing Then
                ElseIf Not row.SecondFlag Then
                    mnuItem.Tag = row.SecondText     'the website 

                    If row.FirstFlag Then
                        mnuItem.Text = row.ThirdText        'the new menu text. If no entry assume no change needed to default text

                        If row.FourthText.Trim > "" Then
                            Try
                                If row.FourthText.Contains(":\") Then
                                    Dim bmpImage As New Bitmap(row.FourthText)
                                    mnuItem.Image = bmpImage
                                Else
                                    mnuItem.Image = My.Resources.ResourceManager.GetObject(row.FourthText)
                                End If
                            Catch ex As Exception
                                'forget it
                            End Try
                        End If
                    Else
                        'no entry in the 3rd/4th blocks so no text change, assume no icon change 
                    End If
                Else
                    ' A hidden solar item keeps its Tag, caption and image.
                    mnuItem.Visible = False
                End If
            Next

        Catch ex As Exception
            ' As in the other lists, the first exception stops the loop, and only the rows before
            ' it stay applied.
            m_startErrors.Add(New ClassErrorData(1128, 112, ex.Message, "CheckSWebTagsList", ex.Source, ex.StackTrace))
        End Try

    End Sub

    ''' <summary>
    ''' Handlers are attached first, then the tags are applied, then user entries are loaded,
    ''' matching the quake and volcano setup.
    ''' </summary>
    Private Sub AddSolarWebHandlers()
        Try

            AddHandler SW101.Click, AddressOf SolarWebMenusHandler
            AddHandler SW102.Click, AddressOf SolarWebMenusHandler
            AddHandler SW103.Click, AddressOf SolarWebMenusHandler
            AddHandler SW104.Click, AddressOf SolarWebMenusHandler
            AddHandler SW105.Click, AddressOf SolarWebMenusHandler
            AddHandler SW106.Click, AddressOf SolarWebMenusHandler
            AddHandler SW107.Click, AddressOf SolarWebMenusHandler
            AddHandler SW108.Click, AddressOf SolarWebMenusHandler
            AddHandler SW109.Click, AddressOf SolarWebMenusHandler

            AddHandler SW201.Click, AddressOf SolarWebMenusHandler
            AddHandler SW202.Click, AddressOf SolarWebMenusHandler
            AddHandler SW203.Click, AddressOf SolarWebMenusHandler
            AddHandler SW204.Click, AddressOf SolarWebMenusHandler

            CheckSWebTagsList()
            LoadUserWebMenu(MGeneral.Config().GetSolarUserMenuTags(), mnuMySolarWebs, sepSUsers, AddressOf SolarWebMenusHandler)
        Catch ex As Exception
            m_startErrors.Add(New ClassErrorData(1149, 112, ex.Message, "AddSolarWebHandlers", ex.Source, ex.StackTrace))
        End Try
    End Sub
#End Region

#Region "ClimateWeb Menus"
    'The ClimateWeb main menu item calls a special page so it is not built from the webs list file
    '
    Private Sub CW101SubMnuItem(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The final address is built from two Tags: CW101's Tag is the base, and the clicked
        ' item's Tag is appended to it verbatim. So a sub-item's Tag must hold only the tail that
        ' completes the base, including any separators.
        Dim clickedMnuItem As ToolStripMenuItem = TryCast(sender, ToolStripMenuItem)
        Dim pWebRoot As String = ""
        If clickedMnuItem IsNot Nothing Then
            Try
                ' If CW101 has no Tag, a fixed base address is used instead, so the sub-items
                ' still work before any base is configured.
                If CW101.Tag IsNot Nothing Then
                    pWebRoot = CW101.Tag.ToString
                Else
                    pWebRoot = "http://earth.nullschool.net/#current/wind/surface/level/orthographic="
                End If
                ' If the clicked item's Tag is Nothing, this line throws and the handler beeps.
                LaunchUrlOrDocument(pWebRoot & clickedMnuItem.Tag.ToString)
            Catch ex As Exception
                Beep()
            End Try
        Else
            ' Unlike the other handlers, a sender that is not a menu item produces a beep here
            ' instead of being ignored.
            Beep()
        End If
    End Sub

    ''' <summary>
    ''' This only shows the under-construction notice and launches nothing.
    ''' </summary>
    Private Sub CW101Help(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCW101Help.Click
        MGeneral.UnderConstruction()
    End Sub

    ''' <summary>
    ''' This is the same Tag-to-launch pattern. No code in this file attaches it to any item.
    ''' </summary>
    Private Sub ClimateWebMenusHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim clickedMnuItem As ToolStripMenuItem = TryCast(sender, ToolStripMenuItem)
        If clickedMnuItem IsNot Nothing Then
            Try
                LaunchUrlOrDocument(clickedMnuItem.Tag.ToString)
            Catch ex As Exception
                Beep()
            End Try
        End If
    End Sub
#End Region

#End Region
End Class
