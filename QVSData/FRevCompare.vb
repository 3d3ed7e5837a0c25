''' <summary>
''' Form whose only shown behaviour is closing when its toolbar Close button is clicked.
''' </summary>
Public Class FRevCompare

    Private Sub tsbtnClose_Click(sender As Object, e As EventArgs) Handles tsbtnClose.Click
        Me.Close()
    End Sub
End Class
