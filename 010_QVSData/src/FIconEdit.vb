Imports System.Windows.Forms

Public Class FIconEdit


  ''' <summary>
  ''' Hiding instead of closing keeps the entered values readable after the dialog returns OK.
  ''' </summary>
  Private Sub cmdAccept_Click(sender As System.Object, e As System.EventArgs) Handles cmdAccept.Click
    Me.DialogResult = Windows.Forms.DialogResult.OK
    Me.Hide()

  End Sub

  ''' <summary>
  ''' Escape also ends here, since this button is the form's CancelButton.
  ''' </summary>
  Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
    Me.DialogResult = Windows.Forms.DialogResult.Cancel
    Me.Hide()

  End Sub

  Private Sub FIconEdit_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

  End Sub

End Class
