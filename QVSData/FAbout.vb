''' <summary>
''' The About box: the program's title and version.
''' </summary>
Public Class FAbout

    Private Sub FAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = "About " & MGeneral.AppTitle
        lblTitle.Text = MGeneral.AppTitle
        lblVersion.Text = "Version " & Application.ProductVersion
    End Sub

End Class
