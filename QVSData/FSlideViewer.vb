''' <summary>
''' Shows a sorted list of image files one at a time in a picture box, either stepped by hand or
''' advanced by a timer as a slide show. Image paths come from a caller through SetImages, from a
''' file dialog, or from a job folder picked in a dropdown that is built at load. Each of these
''' routes sorts the list and ends in LoadDisplayImages, which shows the first image.
''' m_intCurrentImage is the shared position that the start, stop, tick, back and forward handlers
''' move and wrap, and each image swap disposes the image it replaces. Timer and show options are
''' read from the configuration in the constructor and written back when the options dialog is
''' accepted or the timer is reset to one second.
''' </summary>
Public Class FSlideViewer
    ''' <summary>
    ''' Full paths of the images in display order; m_intCurrentImage indexes into it.
    ''' </summary>
    Dim listImages As New List(Of String)
    ''' <summary>
    ''' Maps each generated job menu name to a folder; JobMenuHandler looks the folder up by the
    ''' clicked item's Name.
    ''' </summary>
    Private cMnu As New CViewerMenus
    Private m_intCurrentImage As Integer = 0
    ''' <summary>
    ''' Chooses which of the two saved last-folder settings is read and written.
    ''' </summary>
    Private m_bWebPlotMode As Boolean = False
    Private m_bShowRunning As Boolean = False
    ''' <summary>
    ''' Set only by SetImages; txtFirst_GotFocus uses it to load the given images at once instead of
    ''' offering the browse button.
    ''' </summary>
    Private m_bFromLauncher As Boolean = False
    ''' <summary>
    ''' Milliseconds; the configuration stores seconds, so a saved 2.5 becomes 2500 here.
    ''' </summary>
    Private m_intTimerInterval As Integer = 1000
    Private m_bResize As Boolean = False
    ''' <summary>
    ''' Whether stopping, by button or at the end of a non-looping show, returns to the first image.
    ''' </summary>
    Private m_bResetToZero As Boolean = True
    ''' <summary>
    ''' Whether a tick past the last image wraps to the first instead of ending the show.
    ''' </summary>
    Private m_bLoopShows As Boolean = False

    Private Const FORM_TITLE As String = "Image Viewer/Slide Show"

    Public WriteOnly Property SetImages As List(Of String)
        Set(value As List(Of String))
            ' The old list is cleared and then the reference is replaced, so the form holds the
            ' caller's own list and the sort below reorders it for the caller too.
            listImages.Clear()
            listImages = value
            listImages.Sort()
            m_bFromLauncher = True
        End Set
    End Property

    Public WriteOnly Property WebPlotMode As Boolean
        Set(value As Boolean)
            m_bWebPlotMode = value
        End Set
    End Property

    ''' <summary>
    ''' Loads the interval, converting configured seconds to milliseconds with Val, and the three
    ''' show flags before any handler uses them.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_intTimerInterval = Val(MGeneral.Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.slideTimerInterval)) * 1000
        ' These flags are saved as "1" or "0" by tsbtnViewerOptions_Click and convert to Boolean here.
        m_bResize = MGeneral.Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.slideResizeToPic)
        m_bResetToZero = MGeneral.Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.slideResetToZero)
        m_bLoopShows = MGeneral.Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.slideLoopShows)
    End Sub

    Private Sub ExitViewer(sender As Object, e As EventArgs) Handles tsbtnExitViewer.Click
        Me.Close()
    End Sub

    Private Sub BrowseForPics(sender As Object, e As EventArgs) Handles tsbtnBrowsePics.Click
        Dim floatLastScale As Single = 0
        Dim intImageCounter As Integer
        Dim sglDispWidth As Single
        Dim sglDispHeight As Single = 0
        Dim sglNewWidth As Single = 0
        Dim sglNewHeight As Single = 0
        Dim strToolTip As String = ""
        Dim strImageName As String
        Dim intTimerCount As Integer = 0
        Dim strMsg As String = ""
        Dim strPath As String = ""
        Dim lngImageCount As Integer = 0
        Dim strImageFolder As String = ""

        ' Web-plot mode and job mode each remember their own last folder.
        If m_bWebPlotMode Then
            strImageFolder = MGeneral.Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.filesLastViewerFolder)
        Else
            strImageFolder = MGeneral.Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.filesLastViewerFolderJobs)
        End If

        Try

            ' A box still in Center layout is switched to Zoom and its background cleared, so the
            ' images loaded next are scaled to fit.
            If Me.picSlides.BackgroundImageLayout = ImageLayout.Center Then
                Me.picSlides.BackgroundImageLayout = ImageLayout.Zoom
                Me.picSlides.BackgroundImage = Nothing
            End If

            ' A running show is stopped first so the timer cannot tick while the list is being
            ' replaced.
            If m_bShowRunning = True Then
                Me.tsbtnStopShow.PerformClick()
            End If
            With OpenFileDialog1
                ' An empty saved folder falls back to the user's Pictures folder.
                If strImageFolder.Trim = "" Then
                    .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyPictures
                Else
                    .InitialDirectory = strImageFolder
                End If
                .Title = "Select images"
                .Multiselect = True
                .FileName = ""

                .Filter = "All permitted formats|*.jpg;*.bmp;*.png;*.gif|JPEG Images (*.jpg)|*.jpg|Bitmaps (*.bmp)|*.bmp|Portable Network Graphics (*.png)|*.png|GIF Images (*.gif)|*.gif"

                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    listImages.Clear()
                    For Each filename As String In .FileNames
                        listImages.Add(filename)
                    Next

                    ' Text order, not numeric: "img10.png" sorts before "img2.png".
                    listImages.Sort()

                    LoadDisplayImages()
                End If
            End With

        Catch ex As Exception

            ' Any failure while choosing or loading is copied to the clipboard and reported rather
            ' than passed on.
            Clipboard.SetText(ex.Message)
            MessageBox.Show("Oops! A problem. This has been added to your clipboard. Please pass this gobbledygook back to the developer - " & ex.Message, FORM_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

    End Sub

    ''' <summary>
    ''' Callers must fill listImages first; this shows its first image, resets the position to 0,
    ''' enables navigation and saves the folder. An empty list raises an index error that the Catch
    ''' reports.
    ''' </summary>
    Private Sub LoadDisplayImages()
        Dim floatLastScale As Single = 0
        Dim intImageCounter As Integer
        Dim picThis As Bitmap
        Dim sglDispWidth As Single
        Dim sglDispHeight As Single = 0
        Dim sglNewWidth As Single = 0
        Dim sglNewHeight As Single = 0
        Dim strToolTip As String = ""
        Dim strImageName As String
        Dim intTimerCount As Integer = 0
        Dim strMsg As String = ""
        Dim strPath As String = ""
        Dim lngImageCount As Integer = 0
        Dim strImageFolder As String = ""

        Try

            ' intTimerCount is still 0, so only the first image is probed; its width decides
            ' whether to warn about fast shows.
            picThis = MGeneral.GetPlotPic(listImages(intTimerCount))
            ' Example: a 3000-pixel-wide first image with a 500 ms interval asks whether to switch
            ' to 1000 ms; accepting saves 1 second and updates the timer and its label.
            If picThis.Size.Width > 2500 And m_intTimerInterval < 1000 Then
                strMsg = "Large pictures may cause problems with moving in and out of memory when run in the slide show at fast speeds of less than 1 second (You can step through them using the buttons.) " & vbCrLf & vbCrLf & "Do you wish to re-set the timer to a 1 second interval?"
                If MessageBox.Show(strMsg, FORM_TITLE, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    m_intTimerInterval = 1000
                    MGeneral.Config.SetParameterForID(QVSConfiguration.EnumSets.PValues.slideTimerInterval, m_intTimerInterval / 1000)
                    tmrSlide.Interval = m_intTimerInterval
                    ShowTimerInterval()
                End If
            End If
            ' The probe bitmap is released and the same file is loaded again below for display.
            picThis.Dispose()
            m_intCurrentImage = 0


            ' ReplaceBackgroundImage disposes whatever was shown before, including an image left
            ' from an earlier list.
            ReplaceBackgroundImage(MGeneral.GetPlotPic(listImages(m_intCurrentImage)))
            Me.tsbtnStartShow.Enabled = True
            cmdBack.Enabled = True
            cmdForward.Enabled = True

            'save the folder path
            ' The folder without its trailing separator: "C:\plots\a.png" gives "C:\plots". Only the
            ' first file's folder is remembered.
            strPath = MGeneral.NameFromPathAndFilename(listImages(0), True)
            If m_bWebPlotMode Then
                MGeneral.Config.SetParameterForID(QVSConfiguration.EnumSets.PValues.filesLastViewerFolder, strPath)
            Else
                MGeneral.Config.SetParameterForID(QVSConfiguration.EnumSets.PValues.filesLastViewerFolderJobs, strPath)
            End If
            Me.sslblStatus.Text = "Displaying Image " & m_intCurrentImage + 1 & " of " & listImages.Count
            sslblImage.Text = MGeneral.NameFromPathAndFilename(listImages(m_intCurrentImage), False)

        Catch ex As Exception
            Clipboard.SetText(ex.Message)
            MessageBox.Show("Oops! A problem. This has been added to your clipboard. Please pass this gobbledygook back to the developer - " & ex.Message, FORM_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try
    End Sub

    Private Sub tsbtnStartShow_Click(sender As Object, e As EventArgs) Handles tsbtnStartShow.Click
        'Show loaded images
        If listImages.Count > 0 Then
            tmrSlide.Interval = m_intTimerInterval
            tsbtnStartShow.Enabled = False
            tsbtnStopShow.Enabled = True
            ' The show starts after the current image, but landing on or past the last index
            ' restarts at 0: with five images, index 2 starts at 3, while index 3 or 4 starts at
            ' 0.
            If m_intCurrentImage >= listImages.Count - 1 Then
                m_intCurrentImage = 0
            Else
                m_intCurrentImage += 1
                If m_intCurrentImage >= listImages.Count - 1 Then
                    m_intCurrentImage = 0
                End If
            End If
            m_bShowRunning = True
            ' The current image is disposed before the new one is assigned, so this relies on an
            ' image being shown; LoadDisplayImages shows one before enabling this button.
            Me.picSlides.BackgroundImage.Dispose()
            Me.picSlides.BackgroundImage = MGeneral.GetPlotPic(listImages(m_intCurrentImage))
            Me.sslblStatus.Text = "Displaying Image " & m_intCurrentImage + 1 & " of " & listImages.Count
            sslblImage.Text = MGeneral.NameFromPathAndFilename(listImages(m_intCurrentImage), False)
            ' Lets the form repaint with the first slide before the timer begins.
            Application.DoEvents()
            tmrSlide.Enabled = True

        End If
    End Sub

    Private Sub tmrSlide_Tick(sender As Object, e As EventArgs) Handles tmrSlide.Tick

        'timer event will handle the showing of the pics on screen
        'the order of sender image order is determined when the 
        'images were chosen/added to the collection, then sorted

        Try
            ' The shown image is disposed first, so every path through the tick, including the one
            ' that ends the show, must load an image below.
            Me.picSlides.BackgroundImage.Dispose()
            m_intCurrentImage += 1
            ' Past the end, looping wraps to 0; otherwise the show ends as the stop button would,
            ' staying on the last image when reset is off.
            If m_intCurrentImage > listImages.Count - 1 Then
                If m_bLoopShows Then
                    m_intCurrentImage = 0
                Else
                    tmrSlide.Enabled = False
                    m_bShowRunning = False
                    tsbtnStartShow.Enabled = True
                    tsbtnStopShow.Enabled = False
                    If m_bResetToZero Then
                        m_intCurrentImage = 0
                    Else
                        m_intCurrentImage = listImages.Count - 1
                    End If
                End If
            End If
            Me.picSlides.BackgroundImage = MGeneral.GetPlotPic(listImages(m_intCurrentImage))
            Me.sslblStatus.Text = "Displaying Image " & m_intCurrentImage + 1 & " of " & listImages.Count
            sslblImage.Text = MGeneral.NameFromPathAndFilename(listImages(m_intCurrentImage), False)
            Application.DoEvents()

        Catch ex As Exception
            ' The timer is stopped before the message box, whose message loop would otherwise let
            ' further ticks run; the stop handler then restores the buttons.
            tmrSlide.Enabled = False
            MessageBox.Show("Oops! A problem. Please pass this gobbledygook back to the developer - " & ex.Message, FORM_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.tsbtnStopShow.PerformClick()
        End Try

    End Sub

    ''' <summary>
    ''' Stops the show and restores the buttons; with reset on it returns to the first image,
    ''' otherwise the image on screen stays.
    ''' </summary>
    Private Sub tsbtnStopShow_Click(sender As Object, e As EventArgs) Handles tsbtnStopShow.Click
        tmrSlide.Enabled = False
        m_bShowRunning = False
        tsbtnStartShow.Enabled = True
        tsbtnStopShow.Enabled = False
        ' The buttons are reset even with no images; the index work below needs at least one.
        If listImages.Count = 0 Then Exit Sub
        If m_bResetToZero Then
            m_intCurrentImage = 0
            ReplaceBackgroundImage(MGeneral.GetPlotPic(listImages(m_intCurrentImage)))
        End If
        Me.sslblStatus.Text = "Displaying Image " & m_intCurrentImage + 1 & " of " & listImages.Count
        sslblImage.Text = MGeneral.NameFromPathAndFilename(listImages(m_intCurrentImage), False)
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' A running show is stopped first, so with reset on the index is already 0 when decremented:
    ''' running at image 4 of 6, Back shows image 6.
    ''' </summary>
    Private Sub cmdBack_Click(sender As Object, e As EventArgs) Handles cmdBack.Click

        If m_bShowRunning = True Then
            Me.tsbtnStopShow.PerformClick()
        End If
        m_intCurrentImage -= 1
        ' Wraps from the first image to the last.
        If m_intCurrentImage < 0 Then
            m_intCurrentImage = listImages.Count - 1
        End If
        ReplaceBackgroundImage(MGeneral.GetPlotPic(listImages(m_intCurrentImage)))
        Me.sslblStatus.Text = "Displaying Image " & m_intCurrentImage + 1 & " of " & listImages.Count
        sslblImage.Text = MGeneral.NameFromPathAndFilename(listImages(m_intCurrentImage), False)
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' With reset on, Forward from a running show lands on the second image, because stopping
    ''' returns the index to 0 first.
    ''' </summary>
    Private Sub cmdForward_Click(sender As Object, e As EventArgs) Handles cmdForward.Click
        If m_bShowRunning = True Then
            Me.tsbtnStopShow.PerformClick()
        End If

        m_intCurrentImage += 1
        ' Wraps from the last image to the first.
        If m_intCurrentImage > listImages.Count - 1 Then
            m_intCurrentImage = 0
        End If
        ReplaceBackgroundImage(MGeneral.GetPlotPic(listImages(m_intCurrentImage)))
        Me.sslblStatus.Text = "Displaying Image " & m_intCurrentImage + 1 & " of " & listImages.Count
        sslblImage.Text = MGeneral.NameFromPathAndFilename(listImages(m_intCurrentImage), False)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Seeds the dialog with the current settings and applies and saves them only if it was not
    ''' cancelled.
    ''' </summary>
    Private Sub tsbtnViewerOptions_Click(sender As Object, e As EventArgs) Handles tsbtnViewerOptions.Click
        Dim frm As New FSlideOptions

        frm.TimerValue = m_intTimerInterval
        frm.chkLoop.Checked = m_bLoopShows
        frm.chkResetToZero.Checked = m_bResetToZero
        frm.chkResize.Checked = m_bResize
        frm.ShowDialog()

        If frm.UserCancelled = False Then
            m_bLoopShows = frm.chkLoop.Checked
            ' Flags are stored as "1" or "0" strings.
            MGeneral.Config.SetParameterForID(QVSConfiguration.EnumSets.PValues.slideLoopShows, IIf(m_bLoopShows, "1", "0"))
            m_bResetToZero = frm.chkResetToZero.Checked
            MGeneral.Config.SetParameterForID(QVSConfiguration.EnumSets.PValues.slideResetToZero, IIf(m_bResetToZero, "1", "0"))
            m_bResize = frm.chkResize.Checked
            MGeneral.Config.SetParameterForID(QVSConfiguration.EnumSets.PValues.slideResizeToPic, IIf(m_bResize, "1", "0"))

            m_intTimerInterval = frm.TimerValue
            ' Saved in seconds: 1500 ms from the dialog is stored as 1.5.
            MGeneral.Config.SetParameterForID(QVSConfiguration.EnumSets.PValues.slideTimerInterval, m_intTimerInterval / 1000)
            ' Applied to the timer at once, so a running show changes speed from its next
            ' interval.
            tmrSlide.Interval = m_intTimerInterval
            ShowTimerInterval()
        End If
        ' A form shown with ShowDialog is not disposed when closed, so it is disposed here.
        frm.Dispose()

    End Sub

    ''' <summary>
    ''' Builds the Jobs dropdown with one or two items for each non-suspended image job, each tied
    ''' in cMnu to a folder.
    ''' </summary>
    Private Sub FSlideViewer_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim intMenuCount As Integer = 0
        Dim strCurrentMenu As String = ""
        Dim strKey As String

        Dim colJobs As List(Of String)
        Dim strDeviceSite As String = ""
        Dim strFolder As String = ""

        colJobs = New List(Of String)

        If MGeneral.Config.ImageJobCount > 0 Then
            colJobs = MGeneral.Config.GetImageJobsList
            For Each strKey In colJobs
                If MGeneral.Config.ImageSuspended(strKey) = False Then
                    ' A non-empty scrape type; jobs without one get a single item for their output
                    ' folder.
                    If MGeneral.Config.ImageScrapeType(strKey) > "" Then
                        If MGeneral.Config.ImageScrapeType(strKey) = "vedurmap" Then
                            ' A "vedurmap" job with two scrape images gets Map and Graph items for
                            ' those subfolders; with any other count, the first seek string
                            ' decides: containing "_rit" gives Graph only, otherwise Map only.
                            If MGeneral.Config.ImageNumScrapeImages(strKey) = 2 Then
                                ' AddItemToMenu returns the generated name through strCurrentMenu,
                                ' which becomes the cMnu key, so the item's Name and the lookup
                                ' key match.
                                AddItemToMenu(strCurrentMenu, intMenuCount, strKey & "_Map")
                                cMnu.Add(strCurrentMenu, strKey & "_Map", MGeneral.Config.ImageOutputFolder(strKey) & "\Map")
                                AddItemToMenu(strCurrentMenu, intMenuCount, strKey & "_Graph")
                                cMnu.Add(strCurrentMenu, strKey & "_Graph", MGeneral.Config.ImageOutputFolder(strKey) & "\Graph")
                            Else
                                If MGeneral.Config.ImageScrapeSeek(1, strKey).Contains("_rit") Then
                                    AddItemToMenu(strCurrentMenu, intMenuCount, strKey & "_Graph")
                                    cMnu.Add(strCurrentMenu, strKey & "_Graph", MGeneral.Config.ImageOutputFolder(strKey) & "\Graph")
                                Else
                                    AddItemToMenu(strCurrentMenu, intMenuCount, strKey & "_Map")
                                    cMnu.Add(strCurrentMenu, strKey & "_Map", MGeneral.Config.ImageOutputFolder(strKey) & "\Map")
                                End If
                            End If
                        Else
                            AddItemToMenu(strCurrentMenu, intMenuCount, strKey)
                            cMnu.Add(strCurrentMenu, strKey, MGeneral.Config.ImageOutputFolder(strKey))
                        End If
                    Else
                        AddItemToMenu(strCurrentMenu, intMenuCount, strKey)
                        cMnu.Add(strCurrentMenu, strKey, MGeneral.Config.ImageOutputFolder(strKey))
                    End If
                End If
            Next
        End If

        ' The dropdown is shown only when at least one item was added.
        If intMenuCount > 0 Then tsddbtnJobs.Visible = True

        ShowTimerInterval()


    End Sub
    ''' <summary>
    ''' Both ByRef arguments carry state: the counter keeps numbering across calls and the new
    ''' item's name is handed back to the caller.
    ''' </summary>
    Private Sub AddItemToMenu(ByRef MenuNameReturned As String, ByRef MenuCounter As Integer, ByVal JobKey As String)

        Dim strMenuName As String = ""
        Dim MnuTS As ToolStripMenuItem

        MenuCounter += 1
        ' Format "00" pads to two digits: "mnuJ01", "mnuJ02"; the hundredth item is "mnuJ100".
        strMenuName = "mnuJ" & Format(MenuCounter, "00")
        MnuTS = New ToolStripMenuItem(JobKey, Nothing, AddressOf JobMenuHandler, strMenuName)

        tsddbtnJobs.DropDownItems.Add(MnuTS)
        MenuNameReturned = strMenuName
    End Sub

    Private Sub ShowTimerInterval()
        Dim dblTime As Double = 0

        ' Example: 1500 ms displays as "1.5 seconds".
        dblTime = m_intTimerInterval / 1000
        sslblTime.Text = dblTime.ToString("0.0") & " seconds"

    End Sub

    ''' <summary>
    ''' Takes ownership of imgNew; the new image is assigned before the old one is disposed, so the
    ''' box never holds a disposed image, and an empty box is allowed.
    ''' </summary>
    Private Sub ReplaceBackgroundImage(ByVal imgNew As Image)
        Dim imgOld As Image = Me.picSlides.BackgroundImage
        Me.picSlides.BackgroundImage = imgNew
        If imgOld IsNot Nothing Then imgOld.Dispose()
    End Sub

    Private Sub ViewerHelp(sender As Object, e As EventArgs) Handles tsbtnViewerHelp.Click

    End Sub

    Private Sub txtFirst_GotFocus(sender As Object, e As EventArgs) Handles txtFirst.GotFocus
        Dim floatLastScale As Single = 0
        Dim intImageCounter As Integer
        Dim sglDispWidth As Single
        Dim sglDispHeight As Single = 0
        Dim sglNewWidth As Single = 0
        Dim sglNewHeight As Single = 0
        Dim strToolTip As String = ""
        Dim strImageName As String
        Dim intTimerCount As Integer = 0
        Dim strMsg As String = ""
        Dim strPath As String = ""
        Dim lngImageCount As Integer = 0

        ' Once hidden the box cannot take focus again, so later focus changes do not repeat this
        ' setup.
        txtFirst.Visible = False

        ' Images given through SetImages are displayed at once and browsing is hidden; otherwise
        ' the user starts from the browse button.
        If m_bFromLauncher Then
            tsbtnBrowsePics.Visible = False
            If Me.picSlides.BackgroundImageLayout = ImageLayout.Center Then
                Me.picSlides.BackgroundImageLayout = ImageLayout.Zoom
                Me.picSlides.BackgroundImage = Nothing
            End If
            LoadDisplayImages()
        Else
            tsbtnBrowsePics.Visible = True
            Me.Text = "Image Viewer"
        End If

    End Sub

    ''' <summary>
    ''' Opens a file dialog at the clicked job's folder and loads the chosen images the same way
    ''' BrowseForPics does.
    ''' </summary>
    Private Sub JobMenuHandler(sender As Object, e As EventArgs)
        Dim ts As ToolStripMenuItem
        Dim strImageName As String = ""

        ts = TryCast(sender, ToolStripMenuItem)
        If ts IsNot Nothing Then

            With OpenFileDialog1
                ' ts.Name is the "mnuJnn" name from AddItemToMenu, the key cMnu was filled with at
                ' load.
                .InitialDirectory = cMnu(ts.Name).DownloadFolder
                .CheckFileExists = True
                .CheckPathExists = True
                .FileName = ""
                .Multiselect = True
                ' This filter also admits .jpeg and .tif files, which the browse dialog's filter
                ' does not.
                .Filter = "Permitted Graphics Files (*.jpg, *.jpeg, *.png, *.tif, *.bmp, *.gif)|*.jpg;*.jpeg;*.png;*.tif;*.bmp;*.gif"
                If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then

                    ' The selection replaces the list and is sorted before display, as in
                    ' BrowseForPics.
                    listImages.Clear()
                    For Each strImageName In .FileNames
                        listImages.Add(strImageName)
                    Next
                    listImages.Sort()
                    LoadDisplayImages()

                End If
            End With

        End If

    End Sub
End Class
