' Shows five picture boxes, each cycling through its own list of remote image addresses, plus a
' synopsis label and grid filled from a LaymansSunspotReader. Load fills every image list together
' with a caption list in the same order, shows entry zero in each box and puts the matching
' caption in that box's tooltip. A left-button release on a box advances that box's counter and
' wraps to zero; any other button passes the current image and its tooltip text to ViewLarge.
' ViewLarge previews the image and, if asked, saves it under a file name built from that tooltip
' text, a timestamp and the format shown in the status label.
Imports System.Drawing.Imaging

Public Class FSpaceWeather

    ''' <summary>
    ''' Each image list is paired with the caption list of the same panel: entry N of one describes
    ''' entry N of the other, so both must be added to in the same order and kept the same length.
    ''' </summary>
    Private listBottomLeftCaptions As New List(Of String)
    Private listBottomLeftImages As New List(Of String)
    Private listBottomMiddleCaptions As New List(Of String)
    Private listBottomMiddleImages As New List(Of String)
    Private listLaymansCaptions As New List(Of String)
    Private listLaymansImages As New List(Of String)
    Private listTopLeftCaptions As New List(Of String)
    Private listTopLeftImages As New List(Of String)
    Private listTopMiddleCaptions As New List(Of String)
    Private listTopMiddleImages As New List(Of String)
    ''' <summary>
    ''' Per-panel index into both the image and caption lists of that panel; it starts at zero so
    ''' Load shows the first entry, and the MouseUp handlers keep it within 0 to Count - 1.
    ''' </summary>
    Private m_intBLCounter As Integer = 0
    Private m_intBMCounter As Integer = 0
    Private m_intLaymansCounter As Integer = 0
    Private m_intTLCounter As Integer = 0
    Private m_intTMCounter As Integer = 0

    Private Sub FSpaceWeather_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '++
        Dim objLay As New LaymansSunspotReader
        Dim listLast As New List(Of String)
        Dim strLast As String = ""
        Dim strRow As String = ""
        Dim strRowArray() As String = Nothing
        '--

        '++
        MGeneral.CreateColourValue(BackColor, ForeColor)
        '--

        Cursor = Cursors.WaitCursor

        ' Top Left Images
        ' --------------------------
        listTopLeftImages.Add("http://services.swpc.noaa.gov/images/ace-mag-swepam-3-day.gif")
        listTopLeftImages.Add("http://services.swpc.noaa.gov/images/satellite-env.gif")
        listTopLeftImages.Add("http://services.swpc.noaa.gov/images/goes-xray-flux.gif")
        listTopLeftImages.Add("http://services.swpc.noaa.gov/images/goes-proton-flux.gif")
        listTopLeftImages.Add("http://services.swpc.noaa.gov/images/goes-electron-flux.gif")
        listTopLeftCaptions.Add("ACE Real-Time Solar Wind")
        listTopLeftCaptions.Add("Satellite Environment 3 Day")
        listTopLeftCaptions.Add("GOES X-Ray Flux")
        listTopLeftCaptions.Add("GOES Proton Flux")
        listTopLeftCaptions.Add("GOES Electron Flux")
        ' Counters are still zero here, so each box starts on its first image; the tooltip text
        ' set alongside is what ViewLarge later uses as the file-name caption.
        picTopLeft.ImageLocation = listTopLeftImages(m_intTLCounter)
        ToolTip1.SetToolTip(picTopLeft, listTopLeftCaptions(m_intTLCounter))

        '' Top Middle Images
        '' --------------------------
        listTopMiddleImages.Add("http://sohowww.nascom.nasa.gov/data/realtime/c2/1024/latest.jpg")
        listTopMiddleImages.Add("http://sohowww.nascom.nasa.gov/data/realtime/c3/1024/latest.jpg")
        listTopMiddleImages.Add("http://sohowww.nascom.nasa.gov/data/realtime/eit_171/1024/latest.jpg")
        listTopMiddleImages.Add("http://sohowww.nascom.nasa.gov/data/realtime/eit_195/1024/latest.jpg")
        listTopMiddleImages.Add("http://sohowww.nascom.nasa.gov/data/realtime/eit_284/1024/latest.jpg")
        listTopMiddleImages.Add("http://sohowww.nascom.nasa.gov/data/realtime/eit_304/1024/latest.jpg")
        listTopMiddleCaptions.Add("LASCO C2")
        listTopMiddleCaptions.Add("LASCO C3")
        listTopMiddleCaptions.Add("EIT 171")
        listTopMiddleCaptions.Add("EIT 195")
        listTopMiddleCaptions.Add("EIT 284")
        listTopMiddleCaptions.Add("EIT 304")
        picTopMiddle.ImageLocation = listTopMiddleImages(m_intTMCounter)
        ToolTip1.SetToolTip(picTopMiddle, listTopMiddleCaptions(m_intTMCounter))

        '' Bottom Left Images
        '' --------------------------
        listBottomLeftImages.Add("http://services.swpc.noaa.gov/images/animations/ovation-north/latest.png")
        listBottomLeftImages.Add("http://services.swpc.noaa.gov/images/animations/ovation-south/latest.png")
        listBottomLeftCaptions.Add("Northern Auroral Oval")
        listBottomLeftCaptions.Add("Southern Auroral Oval")
        picBottomLeft.ImageLocation = listBottomLeftImages(m_intBLCounter)
        ToolTip1.SetToolTip(picBottomLeft, listBottomLeftCaptions(m_intBLCounter))

        '' Bottom Middle Images
        '' --------------------------
        listBottomMiddleImages.Add("http://services.swpc.noaa.gov/images/solar-cycle-sunspot-number.gif")
        listBottomMiddleImages.Add("http://services.swpc.noaa.gov/images/solar-cycle-10-cm-radio-flux.gif")
        listBottomMiddleImages.Add("http://services.swpc.noaa.gov/images/solar-cycle-planetary-a-index.gif")
        listBottomMiddleImages.Add("http://services.swpc.noaa.gov/images/station-a-index.png")
        listBottomMiddleImages.Add("http://services.swpc.noaa.gov/images/planetary-k-index.gif")
        listBottomMiddleImages.Add("http://services.swpc.noaa.gov/images/station-k-index.png")
        listBottomMiddleImages.Add("http://services.swpc.noaa.gov/images/animations/enlil/latest.jpg")
        listBottomMiddleCaptions.Add("Solar Cycle Sunspot Number")
        listBottomMiddleCaptions.Add("Solar Cycle 10cm Radio Flux")
        listBottomMiddleCaptions.Add("Solar Cycle Planetary A Index")
        listBottomMiddleCaptions.Add("Station A Indices (30 day)")
        listBottomMiddleCaptions.Add("Planetary K-Index (3 Day)")
        listBottomMiddleCaptions.Add("Station K-Indices (7 Day)")
        listBottomMiddleCaptions.Add("CME Prediction")
        picBottomMiddle.ImageLocation = listBottomMiddleImages(m_intBMCounter)
        ToolTip1.SetToolTip(picBottomMiddle, listBottomMiddleCaptions(m_intBMCounter))

        '' Get the Layman's Synopsis & Sunspot count data
        '' --------------------------
        objLay.ReadPage()
        Me.lblLaymansSynopsis.Text = objLay.Synopsis

        listLast = objLay.AveragesRows
        For Each strLast In listLast
            strRow = strLast
            ' Each averages row is a pipe-separated string; it must hold at least four fields or
            ' the indexing below throws, and any extra fields are ignored.
            strRowArray = strRow.Split("|")
            dgvLay.Rows.Add(strRowArray(0), strRowArray(1), strRowArray(2), strRowArray(3))
        Next strLast
        ' A blank row separates the averages block from the flux block in the four-column grid.
        dgvLay.Rows.Add("", "", "", "")

        listLast = objLay.PDFluxRows
        For Each strLast In listLast
            strRow = strLast
            strRowArray = strRow.Split("|")
            ' A case-insensitive test: any row whose first field contains "flux" gets a blank row
            ' above it, so each such row starts a new visual group. These rows need at least three
            ' fields, and the fourth column is left empty.
            If strRowArray(0).ToLower.Contains("flux") Then
                dgvLay.Rows.Add("", "", "", "")
            End If
            dgvLay.Rows.Add(strRowArray(0), strRowArray(1), strRowArray(2), "")
        Next strLast

        '' Bottom Right Image
        '' --------------------------
        listLaymansImages.Add(objLay.LaymansImageURL)
        listLaymansImages.Add("http://sohowww.nascom.nasa.gov/data/synoptic/sunspots_earth/mdi_sunspots_1024.jpg")
        listLaymansImages.Add("http://sohowww.nascom.nasa.gov/data/realtime/hmi_mag/1024/latest.jpg")
        listLaymansCaptions.Add("Laymans Sunspot Count")
        listLaymansCaptions.Add("MDI Sunspots")
        listLaymansCaptions.Add("SDO HMI Magnetogram Image")
        picLaymans.ImageLocation = listLaymansImages(m_intLaymansCounter)
        ToolTip1.SetToolTip(picLaymans, listLaymansCaptions(m_intLaymansCounter))

        Cursor = Cursors.Default

    End Sub


    ''' <summary>
    ''' Handles MouseUp so the button can be checked. With five top-left images, a left release at
    ''' counter 4 gives 5, which exceeds Count - 1 = 4, so it wraps to 0.
    ''' </summary>
    Private Sub picTopLeft_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picTopLeft.MouseUp
        Select Case e.Button
            Case MouseButtons.Left
                m_intTLCounter += 1
                If m_intTLCounter > (listTopLeftImages.Count - 1) Then
                    m_intTLCounter = 0
                End If
                picTopLeft.ImageLocation = listTopLeftImages(m_intTLCounter)
                ToolTip1.SetToolTip(picTopLeft, listTopLeftCaptions(m_intTLCounter))
            Case Else
                ' Any non-left release: the caption comes from the tooltip, which was set together
                ' with the current image, so it names the picture being shown.
                ViewLarge(Me.picTopLeft.Image, ToolTip1.GetToolTip(Me.picTopLeft))
        End Select

    End Sub

    ''' <summary>
    ''' Same cycle as the top-left box but over six images; counter 5 wraps to 0 on the next left
    ''' release.
    ''' </summary>
    Private Sub TopMiddleImage(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picTopMiddle.MouseUp

        Select Case e.Button
            Case MouseButtons.Left
                m_intTMCounter += 1
                If m_intTMCounter > (listTopMiddleImages.Count - 1) Then
                    m_intTMCounter = 0
                End If
                picTopMiddle.ImageLocation = listTopMiddleImages(m_intTMCounter)
                ToolTip1.SetToolTip(picTopMiddle, listTopMiddleCaptions(m_intTMCounter))
            Case Else
                ViewLarge(Me.picTopMiddle.Image, ToolTip1.GetToolTip(Me.picTopMiddle))
        End Select

    End Sub

    ''' <summary>
    ''' Only two images here, so each left release toggles between the northern and southern
    ''' entries.
    ''' </summary>
    Private Sub picBottomLeft_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picBottomLeft.MouseUp

        Select Case e.Button
            Case MouseButtons.Left
                m_intBLCounter += 1
                If m_intBLCounter > (listBottomLeftImages.Count - 1) Then
                    m_intBLCounter = 0
                End If
                picBottomLeft.ImageLocation = listBottomLeftImages(m_intBLCounter)
                ToolTip1.SetToolTip(picBottomLeft, listBottomLeftCaptions(m_intBLCounter))
            Case Else
                ViewLarge(Me.picBottomLeft.Image, ToolTip1.GetToolTip(Me.picBottomLeft))
        End Select

    End Sub

    ''' <summary>
    ''' Seven images; counter 6 wraps back to 0 on the next left release.
    ''' </summary>
    Private Sub BottomMiddleImage(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picBottomMiddle.MouseUp

        Select Case e.Button
            Case MouseButtons.Left
                m_intBMCounter += 1
                If m_intBMCounter > (listBottomMiddleImages.Count - 1) Then
                    m_intBMCounter = 0
                End If
                picBottomMiddle.ImageLocation = listBottomMiddleImages(m_intBMCounter)
                ToolTip1.SetToolTip(picBottomMiddle, listBottomMiddleCaptions(m_intBMCounter))
            Case Else
                ViewLarge(Me.picBottomMiddle.Image, ToolTip1.GetToolTip(Me.picBottomMiddle))
        End Select

    End Sub

    ''' <summary>
    ''' Cycles through three entries, the first of which is the address taken from the reader in
    ''' Load.
    ''' </summary>
    Private Sub LaymansImageClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picLaymans.MouseUp

        Select Case e.Button
            Case MouseButtons.Left
                m_intLaymansCounter += 1
                If m_intLaymansCounter > (listLaymansImages.Count - 1) Then
                    m_intLaymansCounter = 0
                End If
                picLaymans.ImageLocation = listLaymansImages(m_intLaymansCounter)
                ToolTip1.SetToolTip(picLaymans, listLaymansCaptions(m_intLaymansCounter))
            Case Else
                ViewLarge(Me.picLaymans.Image, ToolTip1.GetToolTip(Me.picLaymans))
        End Select

    End Sub

    ''' <summary>
    ''' Shows the image in a maximized modal preview, then, if the preview set SaveImage, asks for a
    ''' folder and writes the image there. SelectedImage is the picture box's current Image, so it
    ''' is whatever was last loaded into that box.
    ''' </summary>
    Private Sub ViewLarge(ByVal SelectedImage As Image, ByVal ImageCaption As String)
        '++
        Dim frmViewLarge As New FPreview
        Dim datatime As DateTime = Nothing
        ' Gif is the fallback format when the status label text is none of GIF, JPG or PNG; the
        ' file extension still uses the label text lowercased.
        Dim imgType As ImageFormat = ImageFormat.Gif
        '--

        '++
        frmViewLarge.ImageData = SelectedImage
        frmViewLarge.SetSaveContextMenu()
        frmViewLarge.WindowState = FormWindowState.Maximized
        ' ShowDialog blocks until the preview closes, so SaveImage is read only after the user has
        ' finished with it. A form shown this way is not disposed on close, hence the Dispose at
        ' the end.
        frmViewLarge.ShowDialog()

        If frmViewLarge.SaveImage Then
            Dim sFileName As New System.Text.StringBuilder(ImageCaption)
            Dim dialog As New FolderBrowserDialog

            With dialog
                .Description = "Select or create the save folder."
                .ShowNewFolderButton = True
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    '++
                    If ImageCaption = "Laymans Sunspot Count" Then
                        datatime = CDate(dgvLay.Rows(dgvLay.Rows.Count - 1).Cells(2).Value.ToString())
                    Else
                        datatime = Now.ToUniversalTime
                    End If
                    ' Hyphens replace spaces in place, e.g. caption "Planetary K-Index (3 Day)"
                    ' becomes "Planetary-K-Index-(3-Day)".
                    sFileName.Replace(" ", "-")
                    Select Case sslblType.Text
                        Case "GIF"
                            imgType = ImageFormat.Gif
                        Case "JPG"
                            imgType = ImageFormat.Jpeg
                        Case "PNG"
                            imgType = ImageFormat.Png
                    End Select

                    ' The name is caption, underscore, timestamp as yyyyMMdd-HHmmss, then the
                    ' lowercased label text as extension, e.g.
                    ' "Planetary-K-Index-(3-Day)_yyyyMMdd-HHmmss.png" when the label reads PNG.
                    SelectedImage.Save(IO.Path.Combine(.SelectedPath, sFileName.ToString & "_" & datatime.ToString("yyyyMMdd-HHmmss") & "." & sslblType.Text.ToLower), imgType)
                End If
            End With
            ' Disposed inside the SaveImage branch because the folder dialog is only created
            ' there.
            dialog.Dispose()

        End If
        frmViewLarge.Dispose()
    End Sub

End Class
