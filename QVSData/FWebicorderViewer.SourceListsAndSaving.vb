' Loads two seismometer station lists, BGS and BBNet (Greek), into their grids on this viewer
' form, and loads the saved special plots into the favourites list. Each station list is read from
' a comma-delimited file in the application data folder; the file is downloaded on first use if
' the user agrees, and the matching tab is removed when it can't be had. The rest saves the plot
' on show at full size, with an optional scaled copy and thumbnail, opens a stored plot, and
' copies or opens the plot's web link. These commands share the form's current plot name, current
' web file and MGeneral.CurrentImage, and each refuses to act while the value it needs is empty.
#Region "References"
Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Imports QVSDataClass
Imports QVSConfiguration

#End Region

Partial Public Class FWebicorderViewer
    Inherits System.Windows.Forms.Form

    '##################################################################################################################

#Region "Private Definitions"

#End Region

    '##################################################################################################################

#Region "Startup"

    ''' <summary>
    ''' haveFile becomes False only when the user declines the download or the download fails, and
    ''' only then is the BGS tab removed. An exception while reading the file shows the error
    ''' message but leaves the tab in place, and any rows already added stay in the grid.
    ''' </summary>
    Private Sub LoadBGS()
        Dim dataFolder As String = MGeneral.Config.ApplicationDataFolder & "\QVS Data Folder\Data Files"
        Dim dataFilename As String = ""
        Dim haveFile As Boolean = True
        Dim firstRead As Boolean = True
        Dim aRecord As String()
        Dim parser As TextFieldParser
        Dim countFailures As Integer = 0

        Try
            If (Not My.Computer.FileSystem.DirectoryExists(dataFolder)) Then My.Computer.FileSystem.CreateDirectory(dataFolder)

            'confirm any data already downloaded
            dataFilename = dataFolder & "\BGS-seismos.txt"
            ' The download happens only when the file is absent, so once a copy is saved, later
            ' sessions read it without going to the web.
            If (Not My.Computer.FileSystem.FileExists(dataFilename)) Then
                If MessageBox.Show("The BGS seismos data file was not found. " & _
                                   "QVSData needs to connect to the web to download the data (5Kb). OK?", _
                                   MGeneral.AppTitle, _
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    If Not MGeneral.DownloadDataFile("https://files.example/QVSDataFiles/BGS-seismos.txt", dataFilename) Then
                        haveFile = False
                        MessageBox.Show("Failed to download the helicorder data. BGS not available for this session.", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Else
                    haveFile = False
                End If
            End If

            If haveFile Then
                ' Fields are split on commas only; quote characters get no special handling and
                ' stay in the field text.
                parser = New TextFieldParser(dataFilename)
                parser.TextFieldType = FieldType.Delimited
                parser.Delimiters = New String() {","}
                parser.HasFieldsEnclosedInQuotes = False

                ' parse header
                ' now parse file
                firstRead = True
                Try
                While Not parser.EndOfData
                    Try
                        aRecord = parser.ReadFields()
                        ' The first record is the header and is skipped.
                        If firstRead Then
                            firstRead = False
                        Else
                            ' Fields 2 and 5 are dropped, and the six kept fields fill the grid's
                            ' columns in order. A record with fewer than eight fields raises an
                            ' index error, which this inner Try doesn't catch, so it ends the
                            ' whole load through the outer handler.
                            dgvBGS.Rows.Add({aRecord(0), aRecord(1), aRecord(3), aRecord(4), aRecord(6), aRecord(7)})
                        End If

                    Catch ex As MalformedLineException
                        ' ReadFields raises MalformedLineException for a line it can't split. That
                        ' line is counted and skipped, and the count is reported once after the
                        ' loop.
                        countFailures += 1

                    End Try
                End While
                Finally
                ' The Finally closes the file even when adding a row throws.
                parser.Close()
                parser.Dispose()
                End Try

                If countFailures > 0 Then MessageBox.Show("FYI: " & countFailures & IIf(countFailures = 1, " bad record was found.", " bad records were found."), MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Any successful load puts the slot choice back on its first entry.
                cboSlot.SelectedIndex = 0
            End If

        Catch ex As Exception
            MessageBox.Show("Failed to load the seismo station data. BGS not available for this session. [" & ex.Message & "]", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Tabs are matched by their Tag text. Exit For is needed because removing a page while For
        ' Each is still walking the collection would break the enumeration. This loop runs outside
        ' the Try, so every page checked before the match must have a Tag.
        If Not haveFile Then
            For Each item As TabPage In tabOther1.TabPages
                If item.Tag.ToString = "BGS" Then
                    tabOther1.TabPages.Remove(item)
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Follows the same steps as LoadBGS, using the Greek file, the BBNet grid and the "BBNet" tab.
    ''' </summary>
    Private Sub LoadBBNet()
        Dim dataFolder As String = MGeneral.Config.ApplicationDataFolder & "\QVS Data Folder\Data Files"
        Dim dataFilename As String = ""
        Dim haveFile As Boolean = True
        Dim firstRead As Boolean = True
        Dim aRecord As String()
        Dim parser As TextFieldParser
        Dim countFailures As Integer = 0

        Try
            If (Not My.Computer.FileSystem.DirectoryExists(dataFolder)) Then My.Computer.FileSystem.CreateDirectory(dataFolder)

            'confirm any data already downloaded
            dataFilename = dataFolder & "\Greek-seismos.txt"
            If (Not My.Computer.FileSystem.FileExists(dataFilename)) Then
                If MessageBox.Show("The BBNet (Greek) seismos data file was not found. " & _
                                   "QVSData needs to connect to the web to download the data (11Kb). OK?", _
                                   MGeneral.AppTitle, _
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    If Not MGeneral.DownloadDataFile("https://files.example/QVSDataFiles/Greek-seismos.txt", dataFilename) Then
                        haveFile = False
                        MessageBox.Show("Failed to download the helicorder data. BBNet not available for this session.", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Else
                    haveFile = False
                End If
            End If

            If haveFile Then
                parser = New TextFieldParser(dataFilename)
                parser.TextFieldType = FieldType.Delimited
                parser.Delimiters = New String() {","}
                parser.HasFieldsEnclosedInQuotes = False

                ' parse header
                ' now parse file
                firstRead = True
                Try
                While Not parser.EndOfData
                    Try
                        aRecord = parser.ReadFields()
                        If firstRead Then
                            firstRead = False
                        Else
                            ' All of the first seven fields are kept in order, so a record needs
                            ' at least seven fields.
                            dgvBBNet.Rows.Add({aRecord(0), aRecord(1), aRecord(2), aRecord(3), aRecord(4), aRecord(5), aRecord(6)})
                        End If

                    Catch ex As MalformedLineException
                        countFailures += 1

                    End Try
                End While
                Finally
                parser.Close()
                parser.Dispose()
                End Try

                If countFailures > 0 Then MessageBox.Show("FYI: " & countFailures & IIf(countFailures = 1, " bad record was found.", " bad records were found."), MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                cboSlot.SelectedIndex = 0
            End If

        Catch ex As Exception
            MessageBox.Show("Failed to load the seismo station data. BBNet not available for this session. [" & ex.Message & "]", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        If Not haveFile Then
            For Each item As TabPage In tabOther1.TabPages
                If item.Tag.ToString = "BBNet" Then
                    tabOther1.TabPages.Remove(item)
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Load Favourites lists on startup.
    ''' Special plots are automatically loaded.
    ''' </summary>
    Private Sub LoadFavourites()
        Dim aCode As String = ""

        ' specials
        m_listSP = MGeneral.Config.GetSpecialPlotList
        ' m_listSP keeps the special plot list for later use; each entry becomes a list item built
        ' from its display text and its bare plot code.
        For Each item As SpecialPlotsClass In m_listSP
            ' The Trim > "" test is true for any details that aren't blank. For example, code
            ' "ABC" with details "daily" displays as "ABC { daily }", and blank details display as
            ' just "ABC".
            If (item.PlotDetails.Trim > "") Then
                aCode = item.PlotCode & " { " & item.PlotDetails & " }"
            Else
                aCode = item.PlotCode
            End If
            lstFavsSpecial.Items.Add(New CfgLists.TT(aCode, item.PlotCode))
        Next

    End Sub

    '**************************************************************************************************************

#End Region

    '##################################################################################################################

    Private Sub tsbtnExitViewer_Click(sender As Object, e As EventArgs) Handles tsbtnExitViewer.Click
        Close()
    End Sub

    ''' <summary>
    ''' Station, network and channel are needed to form a plot code; the location may be blank.
    ''' </summary>
    Private Function CheckMinParameters() As Boolean
        ' Trim makes a field holding only spaces count as blank.
        If txtStation.Text.Trim = "" Or txtNetwork.Text.Trim = "" Or txtChannel.Text.Trim = "" Then
            MessageBox.Show("The Station, Network and Channel are required entries. Location can be blank.", AppTitle,
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Saves the plot on show into the main folder in the chosen type, plus the scaled second
    ''' picture and the thumbnail when their settings ask for them.
    ''' </summary>
    Private Sub SavePlot(ByVal sender As Object, ByVal e As EventArgs) Handles tsbtnSavePlot.Click
        Dim imgPlot As Image = MGeneral.CurrentImage
        ' The thumbnail percent becomes a factor; for example, 25 gives 0.25.
        Dim sngThumb As Single = CSng(nudThumSize.Value / 100)

        ' Saving needs both an image and a plot name, because the name forms every file name.
        If imgPlot Is Nothing OrElse m_strCurrentPlot = "" Then
            MessageBox.Show("There is no plot to save.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Try
            ' The main copy is saved at scale 1, unchanged in size.
            SaveImage(imgPlot, 1, PlotFolder(cmdMainFolder), m_strCurrentPlot, cboMainType.SelectedIndex, chkMainMono.Checked)
            If chkCreatePic2.Checked Then
                ' The scaled copy's name ends in its percent; for example, plot "X" at 50 is saved
                ' as "X_50".
                SaveImage(imgPlot, CSng(nudP2ScalePercent.Value / 100), PlotFolder(cmdP2Folder), m_strCurrentPlot & "_" & nudP2ScalePercent.Value.ToString, cboPic2Type.SelectedIndex, chkScaledMono.Checked)
            End If
            If chkCreateThumb.Checked Then
                ' With chkUseP2 set, the thumbnail is a percent of the scaled picture rather than
                ' of the original: 25 and 50 give 0.25 × 50 / 100 = 0.125.
                If chkUseP2.Checked Then sngThumb = CSng(sngThumb * nudP2ScalePercent.Value / 100)
                SaveImage(imgPlot, sngThumb, PlotFolder(If(chkUseMainFolder.Checked, cmdMainFolder, cmdThumbFolder)), m_strCurrentPlot & "_thumb", cboThumbType.SelectedIndex, chkThumbMono.Checked)
            End If
        Catch ex As Exception
            MessageBox.Show("The plot could not be saved. [" & ex.Message & "]", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' A folder button's Tag holds its folder; blank or "*Default*" means the plots folder.
    ''' </summary>
    Private Function PlotFolder(ByVal FolderButton As Button) As String
        ' The "*Default*" test is on the untrimmed Tag, while the returned path is trimmed.
        If FolderButton.Tag Is Nothing OrElse FolderButton.Tag.ToString.Trim = "" OrElse FolderButton.Tag.ToString = "*Default*" Then
            Return MGeneral.PlotsFolderLocation
        End If
        Return FolderButton.Tag.ToString.Trim
    End Function

    ''' <summary>
    ''' Writes the image at Scale times its size as PNG, GIF or JPG (type 0, 1, 2), in greys when
    ''' Mono is set.
    ''' </summary>
    Private Sub SaveImage(ByVal Picture As Image, ByVal Scale As Single, ByVal Folder As String, ByVal PlotName As String, ByVal OutType As Integer, ByVal Mono As Boolean)
        ' The two arrays are indexed together by the type, so their order must match.
        Dim fmts() As Imaging.ImageFormat = {Imaging.ImageFormat.Png, Imaging.ImageFormat.Gif, Imaging.ImageFormat.Jpeg}
        Dim extns() As String = {".png", ".gif", ".jpg"}
        Dim attr As New Imaging.ImageAttributes
        ' A combo box with nothing selected gives -1, which is raised to 0 (PNG). A type above 2
        ' raises an index error.
        Dim intType As Integer = Math.Max(OutType, 0)

        ' CInt rounds to the nearest whole pixel, and each side is at least 1 pixel, because a
        ' zero-size Bitmap throws. For example, a height of 100 at scale 0.004 gives 0.4, which
        ' rounds to 0 and is then raised to 1.
        Using bmp As New Bitmap(Math.Max(CInt(Picture.Width * Scale), 1), Math.Max(CInt(Picture.Height * Scale), 1))
            If Mono Then
                ' Each output colour channel becomes 0.3 R + 0.59 G + 0.11 B, so all three are
                ' equal and the picture is grey, while alpha passes through. Without Mono the
                ' attributes stay empty and the colours are drawn unchanged.
                attr.SetColorMatrix(New Imaging.ColorMatrix(New Single()() {New Single() {0.3F, 0.3F, 0.3F, 0, 0}, New Single() {0.59F, 0.59F, 0.59F, 0, 0},
                    New Single() {0.11F, 0.11F, 0.11F, 0, 0}, New Single() {0, 0, 0, 1, 0}, New Single() {0, 0, 0, 0, 1}}))
            End If
            Using g As Graphics = Graphics.FromImage(bmp)
                ' The whole source is drawn into the whole destination rectangle, and that is what
                ' applies the scale.
                g.DrawImage(Picture, New Rectangle(0, 0, bmp.Width, bmp.Height), 0, 0, Picture.Width, Picture.Height, GraphicsUnit.Pixel, attr)
            End Using
            ' CreateDirectory does nothing when the folder already exists.
            Directory.CreateDirectory(Folder)
            ' GDI+ opens the path itself, so it gets the platform's separators.
            bmp.Save(Path.Combine(Folder, PlotName & extns(intType)).Replace("\"c, Path.DirectorySeparatorChar), fmts(intType))
        End Using
    End Sub

    ''' <summary>
    ''' Shows a plot saved earlier, chosen from the plots folder.
    ''' </summary>
    Private Sub ViewStoredPlot(ByVal sender As Object, ByVal e As EventArgs) Handles tsbtnViewStored.Click
        Dim openFD As New OpenFileDialog

        openFD.InitialDirectory = MGeneral.PlotsFolderLocation
        ' The PNG filter comes first, so it is the one selected when the dialog opens.
        openFD.Filter = "PNG files (*.png)|*.png|Graphics (jpg,png,bmp,gif)|*.jpg; *.jpeg; *.png; *.bmp; *.gif"
        If openFD.ShowDialog() = DialogResult.OK Then
            ' The old image parts are cleared before the new picture is loaded. The stored width
            ' and height are read after GetPlotPic and scaled by the zoom factor to size the
            ' picture box.
            ZapImageBits()
            picTrace.BackgroundImage = GetPlotPic(openFD.FileName)
            m_intPicHeight = PlotPicHeight
            m_intPicWidth = PlotPicWidth
            picTrace.Size = New Size(CInt(m_intPicWidth * m_nsngZoomFactor), CInt(m_intPicHeight * m_nsngZoomFactor))
            ' The file name without its extension becomes the current plot name, so SavePlot can
            ' save the loaded picture under it. The current web file is left unchanged, so the
            ' link commands still use the last downloaded plot.
            m_strCurrentPlot = Path.GetFileNameWithoutExtension(openFD.FileName)
        End If
    End Sub

    ''' <summary>
    ''' The link of the plot on show, as it is or wrapped for a forum (BB code) or a web page.
    ''' </summary>
    Private Sub CopyLinkOnly(ByVal sender As Object, ByVal e As EventArgs) Handles tsmnuLinkOnly.Click
        ' All five link commands pass their text through CopyPlotLink. For web file W and plot P,
        ' the BB style gives "[url=W]P[/url]" and the image style gives "[img]W[/img]".
        CopyPlotLink(m_strCurrentWebFile)
    End Sub

    Private Sub CopyBBStyle(ByVal sender As Object, ByVal e As EventArgs) Handles tsmnuBBStyle.Click
        CopyPlotLink("[url=" & m_strCurrentWebFile & "]" & m_strCurrentPlot & "[/url]")
    End Sub

    Private Sub CopyWebStyle(ByVal sender As Object, ByVal e As EventArgs) Handles tsmnuWebStyle.Click
        CopyPlotLink("<a href=""" & m_strCurrentWebFile & """>" & m_strCurrentPlot & "</a>")
    End Sub

    Private Sub CopyBBImgStyle(ByVal sender As Object, ByVal e As EventArgs) Handles tsmnuBBImgStyle.Click
        CopyPlotLink("[img]" & m_strCurrentWebFile & "[/img]")
    End Sub

    Private Sub CopyHTMLImgStyle(ByVal sender As Object, ByVal e As EventArgs) Handles tsmnuHTMLImgStyle.Click
        CopyPlotLink("<img src=""" & m_strCurrentWebFile & """ alt=""" & m_strCurrentPlot & """>")
    End Sub

    ''' <summary>
    ''' Puts the plot on show on the clipboard as a picture.
    ''' </summary>
    Private Sub ImageToClipboard(ByVal sender As Object, ByVal e As EventArgs) Handles tsbtnImageToClipboard.Click
        ' The clipboard receives MGeneral.CurrentImage, not the picture box's image.
        If MGeneral.CurrentImage Is Nothing Then
            MessageBox.Show("There is no plot to copy.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Clipboard.SetImage(MGeneral.CurrentImage)
        End If
    End Sub

    Private Sub CopyPlotLink(ByVal LinkText As String)
        ' The guard tests the current web file, not LinkText, because the wrapped forms are never
        ' empty even when the web file is.
        If m_strCurrentWebFile = "" Then
            MessageBox.Show("No plot has been downloaded yet.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Clipboard.SetText(LinkText)
        End If
    End Sub

    ''' <summary>
    ''' Opens the plot on show at its web address in the system browser.
    ''' </summary>
    Private Sub WebLaunch(ByVal sender As Object, ByVal e As EventArgs) Handles tsmnuWebLaunch.Click
        ' Uses the same guard as CopyPlotLink before passing the address on to
        ' LaunchUrlOrDocument.
        If m_strCurrentWebFile = "" Then
            MessageBox.Show("No plot has been downloaded yet.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            LaunchUrlOrDocument(m_strCurrentWebFile)
        End If
    End Sub

End Class
