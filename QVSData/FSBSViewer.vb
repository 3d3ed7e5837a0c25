''' <summary>
''' Shows image thumbnails, one picture box for each file path supplied through SetImages. Loading
''' is deferred: the Load handler starts a timer, and its first tick calls LoadPlotThumbs.
''' LoadPlotThumbs clears the old boxes and then calls CreateNewPlot for each path. Background
''' images are disposed when boxes are removed and when the form closes, except the object that
''' CurrentImage returns.
''' </summary>
Public Class FSBSViewer

    Private listImages As New List(Of String)
    Private m_bFromLauncher As Boolean = False

    Public WriteOnly Property SetImages() As List(Of String)
        Set(ByVal fa As List(Of String))
            listImages.Clear()
            ' The caller's list itself is kept, not copied, so the Sort below also reorders the
            ' caller's list.
            listImages = fa
            listImages.Sort()
            m_bFromLauncher = True
        End Set
    End Property

    Private Sub LoadPlotThumbs()
        ' ---------------------------------------------------
        ' Name		    : 	LoadPlotThumbs
        ' Input		    : 	nil
        ' Returns	    :   nil
        ' Globals       : 	nil
        ' Description	: 	load the earthquake plot thumbs
        ' Usage		    : 	LoadPlotThumbs
        ' Ref Docs	    : 	nil
        ' ---------------------------------------------------
        Dim bEmergencyExit As Boolean
        Dim dtCurrentEQP As DataTable
        Dim dtList As DataTable
        Dim stPlot As String = ""
        Dim y As Integer = 0
        Dim x As Integer = 1

        dtCurrentEQP = New DataTable
        dtList = New DataTable

        bEmergencyExit = False

        ' remove any existing stuff
        If Me.flpPlotSpace.Controls.Count > 0 Then
            y = Me.flpPlotSpace.Controls.Count
            ' Walks from the last control down to the first, so each RemoveAt index stays valid as
            ' the collection shrinks.
            Do While y >= 1
                Dim oldPlot As Control = Me.flpPlotSpace.Controls(y - 1)
                Me.flpPlotSpace.Controls.RemoveAt(y - 1)
                ' The image returned by CurrentImage is skipped so that it is not disposed.
                If oldPlot.BackgroundImage IsNot Nothing AndAlso oldPlot.BackgroundImage IsNot CurrentImage() Then oldPlot.BackgroundImage.Dispose()
                oldPlot.Dispose()
                y -= 1
            Loop
        End If
        ' load the plot pics if there are any
        If listImages.Count > 0 Then
            Try
                ' An exception ends this loop, so no file after the failing one is loaded.
                For Each sPic As String In listImages
                    CreateNewPlot(sPic)
                Next
                ' Lets pending messages run so the new thumbnails are painted.
                Application.DoEvents()

            Catch Ex As OutOfMemoryException
                MessageBox.Show("Out of memory. Try loading fewer files. This form must now close. Sorry.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()

            Catch Ex As Exception
                MessageBox.Show("An error has occurred. QVS Data will attempt to display what it has already loaded.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End If
    End Sub

    Private Sub CreateNewPlot(imagefilename As String)
        Dim intCount As Integer = 0
        Dim Outersize As Size
        Dim intX As Integer = 0
        Dim intY As Integer = 0
        Dim NewPlot As PictureBox

        If flpPlotSpace.Controls.Count > 0 Then intCount = flpPlotSpace.Controls.Count - 1

        ' find my gap
        If intCount = 0 Then
            intX = 3
            intY = 18
        Else
            intX = 3
            intY = flpPlotSpace.Controls.Item(intCount).Location.Y + (Me.Controls.Item("flpPlotSpace").Controls.Item(intCount).Height) + 15
        End If
        NewPlot = New PictureBox
        Outersize.Width = 300
        Outersize.Height = 384

        ' Zoom scales the image to fit the 300 by 384 box while keeping its aspect ratio.
        NewPlot.BackgroundImageLayout = ImageLayout.Zoom
        NewPlot.BackgroundImage = GetPlotPic(imagefilename)

        ToolTip1.SetToolTip(NewPlot, NameFromPathAndFilename(imagefilename, False))

        NewPlot.Size = Outersize

        flpPlotSpace.Controls.Add(NewPlot)
    End Sub

    Private Sub InitialiseForm(sender As Object, e As EventArgs) Handles Me.Load
        ' Loading waits for the timer tick, which arrives after Load returns, so the form can
        ' appear before the thumbnails are built.
        tmrFirst.Enabled = True
    End Sub

    Private Sub tmrFirst_Tick(sender As Object, e As EventArgs) Handles tmrFirst.Tick
        ' Disabled first so the load runs only once.
        tmrFirst.Enabled = False

        LoadPlotThumbs()

    End Sub

    Private Sub FSBSViewer_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        For Each ctl As Control In flpPlotSpace.Controls
            Dim img As Image = ctl.BackgroundImage
            ' The image is detached before it is disposed, so the control never holds a disposed
            ' image.
            ctl.BackgroundImage = Nothing
            If img IsNot Nothing AndAlso img IsNot CurrentImage() Then img.Dispose()
        Next
    End Sub
End Class
