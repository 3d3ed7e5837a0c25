''' <summary>
''' Dialog with up to three buttons and a Don't Ask checkbox; any button stores its DialogResult and
''' the checkbox state, then hides the form instead of closing it. With AutoTimeOut set, the first
''' activation starts tmrAbort, whose tick presses the accept or cancel button, so a timeout follows
''' the same click path.
''' </summary>
Friend Class FDontAsk
    Friend CheckboxIsChecked As Boolean    'Prop needed to know what is the value
    'of the Dont Ask checkbox, not just the dialogresult
    Friend AutoTimeOut As Boolean = False
    Friend TimeoutValue As Integer = 30
    Friend TimeoutToAccept As Boolean = False
    Private m_bActivated As Boolean = False

    Private Sub ButtonClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click, Button2.Click, Button1.Click
        If tmrAbort.Enabled = True Then
            tmrAbort.Enabled = False
        End If
        Me.DialogResult = sender.dialogresult
        Me.CheckboxIsChecked = Me.chkDontAsk.Checked
        ' Clearing the flag lets the next activation restart the timeout when the hidden form is
        ' shown again.
        Me.m_bActivated = False
        Me.Hide()
    End Sub

    Private Sub FDontAsk_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If Me.m_bActivated = False Then
            Me.m_bActivated = True
            If Me.AutoTimeOut Then
                ' Seconds to milliseconds, so the default 30 gives 30000.
                Me.tmrAbort.Interval = Me.TimeoutValue * 1000
                Me.tmrAbort.Enabled = True
            End If
        End If
    End Sub

    Private Sub FDontAsk_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ResizeEnd
        Me.lblFirst.Height = Me.Height - 115
    End Sub

    Private Sub tmrAbort_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAbort.Tick
        Me.tmrAbort.Enabled = False
        If Me.TimeoutToAccept Then
            Me.AcceptButton.PerformClick()
        Else
            Me.CancelButton.PerformClick()
        End If
    End Sub

End Class
