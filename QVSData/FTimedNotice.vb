''' <summary>
''' A notice that closes itself after 15 seconds unless OK is clicked first.
''' </summary>
Public Class FTimedNotice

    Friend WriteOnly Property DisplayMessage() As String
        Set(ByVal value As String)
            lblMessage.Text = value
        End Set
    End Property

    Private Sub FTimedNotice_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = MGeneral.AppTitle
        tmrClose.Enabled = True
    End Sub

    Private Sub tmrClose_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrClose.Tick
        tmrClose.Enabled = False
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
