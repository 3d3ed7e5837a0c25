''' <summary>
''' Tells the user that a menu item's feature is not available yet.
''' </summary>
Public Class FUnderConstruction

    Private Sub FUnderConstruction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = MGeneral.AppTitle
    End Sub

End Class
