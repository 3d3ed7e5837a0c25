' Builds an HTML page of the selected helicorder images and lets the user preview it, save it, and
' optionally put a desktop shortcut to it. On load, a one-shot timer fills the checked list from
' the configuration's LISS list and re-checks the items whose names appear in the last saved page.
' Preview and Save both go through CreateHTMLFile, which writes to the temp folder for a preview
' and to the application data folder for a save. The saved page is what the timer later parses
' back, so the page markup and the parser must change together. The refresh interval comes from
' the minutes shown in the timing label, which TimingClicked sets, and the selected tab chooses
' between a single-column layout and a paired table layout.
Imports System.IO
Imports QVSConfiguration
Imports QVSConfiguration.CfgLists

Public Class FHeliBuilder

#Region " ToolStrip "
    Private Sub CloseBuilder(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnClose.Click
        Me.Close()
    End Sub

    Private Sub ShowHelp(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnHelp.Click

    End Sub

    ''' <summary>
    ''' Checks every entry in the list; when the list is empty the loop body never runs.
    ''' </summary>
    Private Sub SelectAll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnSelect.Click
        Dim i As Integer = 0

        For i = 0 To Me.lstchkHelis.Items.Count - 1
            Me.lstchkHelis.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub DeselectAll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnDeselect.Click
        Dim i As Integer = 0

        For i = 0 To Me.lstchkHelis.Items.Count - 1
            Me.lstchkHelis.SetItemChecked(i, False)
        Next
    End Sub
#End Region

    ''' <summary>
    ''' The colour helper is handed the form's current colours and its results are written back to
    ''' the form. The timer is then started so that the list is filled from its Tick handler after
    ''' loading has finished, rather than inside Load.
    ''' </summary>
    Private Sub FHeliBuilder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mColor As Color = Me.BackColor
        Dim mForeColor As Color = Me.ForeColor

        MGeneral.CreateColourValue(mColor, mForeColor)
        Me.ForeColor = mForeColor
        Me.BackColor = mColor
        Me.tmrLoad.Enabled = True
    End Sub

    Private Sub PreviewPage(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPreview.Click
        If CreateHTMLFile(True) Then
            Dim fw As FWeb01 = New FWeb01

            fw.SiteName = "Helicorder Preview"
            fw.SiteAddress = "file://" & My.Computer.FileSystem.SpecialDirectories.Temp & "\qvswebhelis.html"
            fw.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Writes the page to the application data folder, the same place CreateInternetShortcut and
    ''' the load-time parser look. On success the optional shortcut is made and the form closes; on
    ''' failure the form stays open so the user can try again.
    ''' </summary>
    Private Sub SavePage(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim regKey As Microsoft.Win32.RegistryKey = Nothing
        Dim allItemsTop As Boolean = False
        Dim fileName As String = ""
        Dim strAppDir As String

        strAppDir = MGeneral.Config.ApplicationDataFolder

        If Me.CreateHTMLFile(False) Then
            If Me.chkShortcut.Checked Then
                Me.CreateInternetShortcut()
            End If
            MessageBox.Show("The Helicorder file was successfully created. This form will now close.", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Else
            MessageBox.Show("The Helicorder file was not created due to an error.", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' The shortcut is a small INI-style .url file whose [InternetShortcut] section holds a URL
    ''' key. It points at the saved page in the application data folder, not at the temp preview.
    ''' </summary>
    Public Sub CreateInternetShortcut()
        Dim imageURL As String = "file://" & MGeneral.Config.ApplicationDataFolder & "\qvswebhelis.html"
        ' Any earlier MyHelis.url on the desktop (made if missing) is overwritten.
        Dim fileName As String = IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)).FullName & "\MyHelis.url"

        With New StreamWriter(fileName)
            .WriteLine("[InternetShortcut]")
            .WriteLine("URL=" & imageURL)
            .Close()
        End With
    End Sub

    ''' <summary>
    ''' Works as a radio group over the refresh menu: the clicked item is checked, every other item
    ''' in the drop-down is unchecked, and the label receives the interval in minutes, which
    ''' CreateHTMLFile later multiplies by 60.
    ''' </summary>
    Private Sub TimingClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu05.Click, mnu10.Click, mnu15.Click, mnu20.Click, mnu25.Click, mnu30.Click
        Dim timeSpan As Int16 = 30 * 60
        Dim timeItem As ToolStripMenuItem = Nothing

        timeItem = TryCast(sender, ToolStripMenuItem)
        If Not (timeItem Is Nothing) Then
            For Each ctl As ToolStripMenuItem In Me.tsddbtnWebRefresh.DropDownItems
                If ctl.Name = timeItem.Name Then
                    ctl.Checked = True

                    ' The label text is chosen from the item's name; a name outside these six
                    ' cases leaves the label unchanged.
                    Select Case timeItem.Name
                        Case "mnu05" : Me.tslblTiming.Text = "5"
                        Case "mnu10" : Me.tslblTiming.Text = "10"
                        Case "mnu15" : Me.tslblTiming.Text = "15"
                        Case "mnu20" : Me.tslblTiming.Text = "20"
                        Case "mnu25" : Me.tslblTiming.Text = "25"
                        Case "mnu30" : Me.tslblTiming.Text = "30"
                    End Select
                Else
                    ctl.Checked = False
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the whole page was written. A cancel in the private-item check, or
    ''' any exception while converting the interval or writing the file, returns False, and both
    ''' callers use that result to decide whether to show or report the page.
    ''' </summary>
    Private Function CreateHTMLFile(ByVal Preview As Boolean) As Boolean

        Dim mCreate As Boolean = True
        Dim cnt As Int16 = 1
        Dim timeSpan As Int16 = 30 * 60

        Dim File01 As StreamWriter = Nothing
        Dim LeftItem As TTTI = Nothing
        Dim RightItem As TTTI = Nothing
        Dim helisFolder As String = ""

        If Preview Then
            helisFolder = My.Computer.FileSystem.SpecialDirectories.Temp
        Else
            helisFolder = MGeneral.Config.ApplicationDataFolder
        End If

        ' Items whose caption contains the [~P] marker have no thumbnail, so the paired layout is
        ' refused for them. Choosing OK switches to the first tab, after which later private items
        ' pass this check without asking again.
        For Each heli As TTTI In Me.lstchkHelis.CheckedItems
            If heli.FirstEntry.ToUpper.Contains("[~P]") Then
                If Me.TabControl2.SelectedTab.Name = "tabDouble" Then
                    If MessageBox.Show("Sorry but thumbnails are not available for the private helicorders. Click OK to switch to single mode, or cancel to exit and re-select.", MGeneral.AppTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
                        Me.TabControl2.SelectedTab = Me.TabControl2.TabPages(0)
                    Else
                        Return False
                    End If
                End If
            End If
        Next

        Try
            ' The label holds minutes but the meta refresh needs seconds, so 15 becomes 900. A
            ' label of zero falls back to 1800 seconds, and text that is not a number raises an
            ' error that ends in the Catch.
            timeSpan = CShort(Me.tslblTiming.Text) * 60

            If timeSpan = 0 Then
                timeSpan = 30 * 60
            End If

            ' False opens the file for overwrite, so each build replaces the previous page in that
            ' folder.
            File01 = New StreamWriter(helisFolder & "\qvswebhelis.html", False)

            With File01
                .WriteLine("<!DOCTYPE html PUBLIC ""-//W3C//DTD HTML 4.01//EN"" ""http://www.w3.org/TR/html4/strict.dtd"">")
                .WriteLine("<head>")
                .WriteLine("    <title>QVS LISS Helicorder Selection</title>")

                .WriteLine("<style type=""text/css"">")
                .WriteLine("body {")
                .WriteLine("	font-family: arial, helvetica, sans-serif;")
                .WriteLine("	font-size: 100%;")
                .WriteLine("	color: black;")
                .WriteLine("	background-color: #D7E8FE;")
                .WriteLine("	margin: 15;")
                .WriteLine("	padding: 0;")
                .WriteLine("}")
                .WriteLine(" ")
                .WriteLine("h1 {")
                .WriteLine("	font-family: arial, helvetica, sans-serif;")
                .WriteLine("	font-size: 200%;")
                .WriteLine("	font-weight: bold;")
                .WriteLine("	text-align: center;")
                .WriteLine("}")
                .WriteLine(" ")
                .WriteLine("h2 {")
                .WriteLine("	font-family: arial, helvetica, sans-serif;")
                .WriteLine("	font-size: 150%;")
                .WriteLine("	font-weight: bold;")
                .WriteLine("	font-style: italic;")
                .WriteLine("}")
                .WriteLine("")
                .WriteLine("img {")
                .WriteLine("	border-style:none;")
                .WriteLine("}	")
                .WriteLine(" ")
                .WriteLine(".centred {")
                .WriteLine("	text-align: center;")
                .WriteLine("}")

                ' Only the container rule for the chosen layout is emitted, matching the div id
                ' written in the body below.
                If Me.TabControl2.SelectedTab.Name = "tabSingle" Then
                    .WriteLine("#container_sng {")
                    .WriteLine("	position: relative;")
                    .WriteLine("	width: 990px;")
                    .WriteLine("	border: solid #036;")
                    .WriteLine("	border-width: 0 3px;")
                    .WriteLine("	margin: auto;")
                    .WriteLine("	background-color: #BBD3F9;")
                    .WriteLine("}")
                Else
                    .WriteLine("#container_dbl {")
                    .WriteLine("	position: relative;")
                    .WriteLine("	width: 700px;")
                    .WriteLine("	border: solid #036;")
                    .WriteLine("	border-width: 0 3px;")
                    .WriteLine("	margin: auto;")
                    .WriteLine("	background-color: #BBD3F9;")
                    .WriteLine("}")
                End If
                .WriteLine("</style>")
                .WriteLine("<meta http-equiv=""refresh"" content=""" & timeSpan.ToString & """>")
                .WriteLine("</head>")
                .WriteLine("<body>")

                If Me.TabControl2.SelectedTab.Name = "tabSingle" Then
                    .WriteLine("<div id=""container_sng"">")
                    .WriteLine("<h1>QVS Helicorders</h1>")
                    ' In single mode each item gives a caption paragraph followed by the image at
                    ' SecondEntry, with FirstEntry as its alt text.
                    For Each heliItem As TTTI In Me.lstchkHelis.CheckedItems
                        .WriteLine("<p class=""centred"">" & heliItem.FirstEntry & "</p>")
                        .WriteLine("&nbsp;<img src=""" & heliItem.SecondEntry & """ alt=""" & heliItem.FirstEntry & """  />")
                        .WriteLine("<br />")
                    Next
                Else
                    .WriteLine("<div id=""container_dbl"">")
                    .WriteLine("<h1>QVS Helicorders</h1>")
                    .WriteLine("<table>")
                    ' Items are paired into rows by toggling cnt between 1 and 2. With checked
                    ' items A, B and C: A is held as LeftItem, B completes a caption row and an
                    ' image row for A and B, then C is held and cnt is left at 2.
                    For Each heliItem As TTTI In Me.lstchkHelis.CheckedItems
                        If cnt = 1 Then
                            LeftItem = heliItem
                            cnt += 1
                        Else
                            RightItem = heliItem
                            .WriteLine("<tr>")
                            .WriteLine("<td><p class=""centred"">" & LeftItem.FirstEntry & "</p></td>")
                            .WriteLine("<td><p class=""centred"">" & RightItem.FirstEntry & "</p></td>")
                            .WriteLine("</tr>")
                            .WriteLine("<tr>")
                            ' In this layout SecondEntry becomes the link target and ThirdEntry is
                            ' the image shown inside the link.
                            .WriteLine("<td><a href=""" & LeftItem.SecondEntry & """><img src=""" & LeftItem.ThirdEntry & """ alt=""" & LeftItem.FirstEntry & """  /></a></td>")
                            .WriteLine("<td><a href=""" & RightItem.SecondEntry & """><img src=""" & RightItem.ThirdEntry & """ alt=""" & RightItem.FirstEntry & """ /></a></td>")
                            .WriteLine("</tr>")
                            cnt = 1
                        End If
                    Next

                    ' An odd count leaves one item held; it is written alone with an empty right
                    ' cell so that the table keeps two columns.
                    If cnt = 2 Then
                        .WriteLine("<tr>")
                        .WriteLine("<td><p class=""centred"">" & LeftItem.FirstEntry & "</p></td>")
                        .WriteLine("<td></td>")
                        .WriteLine("</tr>")
                        .WriteLine("<tr>")
                        .WriteLine("<td><a href=""" & LeftItem.SecondEntry & """><img src=""" & LeftItem.ThirdEntry & """ alt=""" & LeftItem.FirstEntry & """  /></a></td>")
                        .WriteLine("<td></td>")
                        .WriteLine("</tr>")
                    End If

                    .WriteLine("</table>")
                End If

                .WriteLine("</div>")
                .WriteLine("</body>")
                .WriteLine("</html>")
            End With

            ' The writer is closed only on the success path, which flushes the page before the
            ' caller opens or reports it.
            File01.Close()

        Catch ex As Exception
            mCreate = False
        End Try

        Return mCreate
    End Function

    Private Sub tmrLoad_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrLoad.Tick
        Dim LineData As String = ""
        Dim LineCheckToken As String = ""
        Dim mFound As Boolean = False
        Dim mOK As Boolean = False
        Dim helis As New List(Of String)
        Dim lHelis As New List(Of TTTI)
        Dim tHeli As New TTTI
        Dim htmlLink As String = ""
        Dim FStream As StreamReader
        Dim sb As System.Text.StringBuilder
        Dim seps() As String

        ' The timer is disabled first so that this handler runs only once per form load.
        Me.tmrLoad.Enabled = False

        'get list of lissFiles that have been transfered
        lHelis = MGeneral.Config.GetLissListWithStamps()

        'create list of checked items
        If My.Computer.FileSystem.FileExists(MGeneral.Config.ApplicationDataFolder & "\qvswebhelis.html") Then
            ' Reading the last saved page recovers which items were chosen before; with no saved
            ' page, every item is added unchecked.
            FStream = New StreamReader(MGeneral.Config.ApplicationDataFolder & "\qvswebhelis.html")

            sb = New Text.StringBuilder("")
            sb.Append(FStream.ReadToEnd)
            FStream.Close()

            ' Replacing the heading close with a separator and taking the second piece drops the
            ' head, the styles and the title, leaving only the body content after the heading.
            sb.Replace("</h1>", "|")

            seps = sb.ToString.Split("|"c)
            sb.Length = 0
            ' The parse depends on the exact markup CreateHTMLFile writes: the text after the
            ' first "</h1>", "</p>" closing each name, table cell tags around each paired cell,
            ' and the two-space "  />" closing each image.
            sb.Append(seps(1))
            ' In a single-layout page, a caption paragraph followed by its image line collapses to
            ' "Name|&nbsp;<img src=... alt=Name|", so splitting yields the name and an image
            ' piece. In the paired layout, the cell tags turn each caption into its own piece
            ' between separators.
            sb.Replace("</p>", "|")
            sb.Replace("<td>", "|")
            sb.Replace("</td>", "|")
            sb.Replace("<p class=""centred"">", "")
            sb.Replace("<br />", "")
            sb.Replace("</div>", "")
            sb.Replace("</body>", "")
            sb.Replace("</html>", "")
            sb.Replace(vbCrLf, "")
            sb.Replace("  />", "|")

            seps = sb.ToString.Split("|"c)
            ' Image pieces from the single layout are skipped. Leftover fragments from the paired
            ' layout, such as row tags or anchors, are kept, but they only matter if one equals an
            ' item name exactly.
            For Each heli As String In seps
                If Not (heli.StartsWith("&nbsp;<img")) Then
                    helis.Add(heli.Trim)
                End If
            Next
        End If

        'populate the check list box with available files and checks if necessary
        For Each tHeli In lHelis
            ' An item is pre-checked when its FirstEntry equals one of the recovered captions
            ' after trimming; each entry is added as a new TTTI built from the same four values.
            If helis.Contains(tHeli.FirstEntry) Then
                Me.lstchkHelis.Items.Add(New TTTI(tHeli.FirstEntry, tHeli.SecondEntry, tHeli.ThirdEntry, tHeli.ItemData), True)
            Else
                Me.lstchkHelis.Items.Add(New TTTI(tHeli.FirstEntry, tHeli.SecondEntry, tHeli.ThirdEntry, tHeli.ItemData), False)
            End If
        Next
    End Sub
End Class
