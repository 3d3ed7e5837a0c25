Public Class FIconEdit


  ''' <summary>
  ''' Ending ShowDialog keeps the form, so the entered values stay readable after it returns OK.
  ''' </summary>
  Private Sub cmdAccept_Click(sender As System.Object, e As System.EventArgs) Handles cmdAccept.Click
    Me.DialogResult = Windows.Forms.DialogResult.OK

  End Sub

  ''' <summary>
  ''' Escape also ends here, since this button is the form's CancelButton.
  ''' </summary>
  Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
    Me.DialogResult = Windows.Forms.DialogResult.Cancel

  End Sub

  Private Sub FIconEdit_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

  End Sub

End Class
