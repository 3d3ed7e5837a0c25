''' <summary>
''' Turns an interval given in hours and minutes into seconds, for the lapse time of an image job.
''' </summary>
Public Class Ftcalc

    Private m_bUserCancelled As Boolean = True

    Friend ReadOnly Property UserCancelled() As Boolean
        Get
            Return m_bUserCancelled
        End Get
    End Property

    Friend ReadOnly Property SecondsValue() As String
        Get
            Return (CInt(nudHrs.Value) * 3600 + CInt(nudMinutes.Value) * 60).ToString
        End Get
    End Property

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        m_bUserCancelled = False
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
