''' <summary>
''' Dialog for a slide timer setting. A caller may preset TimerValue in milliseconds, which the load
''' handler shows in seconds, and reads UserCancelled and TimerValue once the dialog closes.
''' </summary>
Public Class FSlideOptions
    Public UserCancelled As Boolean = False
    Public TimerValue As Int32 = 0
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        UserCancelled = True
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        UserCancelled = False
        ' Converts the spinner's seconds to milliseconds, so 5 gives 5000.
        TimerValue = Me.NumericUpDown1.Value * 1000
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub FSlideOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mcolours As System.Drawing.Color
        mcolours = Me.BackColor
        Dim mfontcolour As System.Drawing.Color
        mfontcolour = Me.ForeColor
        CreateColourValue(mcolours, mfontcolour)
        Me.ForeColor = mfontcolour
        Me.BackColor = mcolours

        If TimerValue > 0 Then
            ' Converts milliseconds back to seconds, so 5000 shows as 5. A value of zero or less
            ' keeps the spinner's default.
            Me.NumericUpDown1.Value = TimerValue / 1000
        End If
    End Sub
End Class
