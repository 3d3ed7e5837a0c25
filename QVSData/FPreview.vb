''' <summary>
''' Shows an image enlarged. With the save menu set, a right click offers to save it: the preview
''' then closes with SaveImage True, and the caller asks where and writes the file.
''' </summary>
Public Class FPreview

    Private m_bSaveImage As Boolean = False

    Friend Property ImageData() As Image
        Get
            Return picPreview.Image
        End Get
        Set(ByVal value As Image)
            picPreview.Image = value
        End Set
    End Property

    Friend Sub SetSaveContextMenu()
        picPreview.ContextMenuStrip = cmsSave
    End Sub

    Friend ReadOnly Property SaveImage() As Boolean
        Get
            Return m_bSaveImage
        End Get
    End Property

    Private Sub SaveImageClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmnuSaveImage.Click
        m_bSaveImage = True
        Me.Close()
    End Sub

    Private Sub FPreview_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

End Class
