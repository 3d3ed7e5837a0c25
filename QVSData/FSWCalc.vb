Imports QVSDataClass
Imports QVSConfiguration
Imports QVSCommonRoutines

Public Class FSWCalc

    '29-03-11 A demonstration utility with some modifications relating to MGeneral.

    Private m_bLoading As Boolean = False

    Private Sub Calculation1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalc1.Click

        '** calculate time tailored to set the number of secs along axis to the expected time in seconds

        Dim bOK As Boolean = True
        Dim decore, decore2, secore As Decimal
        Dim nMin As Integer

        decore = 0
        decore2 = 0
        nMin = 0
        secore = 0

        If Not IsNumeric(txtAxisSecs.Text.Trim) Then
            bOK = False
        End If

        If txtOrigHZ1.Text.Trim > "" Then
            ' Val returns 0 for text that does not start with a number, so that text is rejected
            ' here along with zero and negative rates.
            If Val(txtOrigHZ1.Text.Trim) <= 0 Then
                bOK = False
            End If
        Else
            bOK = False
        End If

        If txtSampleHZ1.Text.Trim > "" Then
            If Val(txtSampleHZ1.Text.Trim) <= 0 Then
                bOK = False
            End If
        Else
            bOK = False
        End If

        If bOK Then
            ' Both rates are known to be above zero here, so the division is safe. The ratio
            ' converts display seconds to wave seconds. For example, 11025 / 100 = 110.25.
            decore = CDec(Val(txtSampleHZ1.Text.Trim)) / CDec(Val(txtOrigHZ1.Text.Trim))
            ' Display seconds shrink by the ratio. For example, 2205 / 110.25 = 20 seconds into
            ' the wave.
            decore2 = CDec(txtAxisSecs.Text.Trim) / decore
            ' Fix truncates, and the fraction becomes seconds. For example, 125.5 s gives 2 min
            ' and 5.50 sec.
            nMin = Fix(decore2 / 60)
            secore = ((decore2 / 60) - nMin) * 60
            txtOutMin1.Text = nMin.ToString
            txtOutSec1.Text = secore.ToString("0.00")
        Else
            MessageBox.Show("One or more parameters were invalid. Please check and try again.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub Calculation2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalc2.Click

        '** get a target time in the wave file given a seismo time and the factor given by sample rate / original sample rate

        Dim dt As Date
        Dim bOK As Boolean = True
        Dim secScale, waveSecs As Decimal
        Dim dbl As Decimal
        Dim nHr As Integer

        secScale = 0   ' times sec scale factor to get number of seconds to  be taken away from wave start 
        waveSecs = 0   ' stores number of seconds in the wave at the requested seismo time
        nHr = 0        ' narrowing conversion issue in .NET2.0
        dbl = 0

        If txtWEMin.Text.Trim = "" Then
            bOK = False
        End If

        If txtWESec.Text.Trim = "" Then
            bOK = False
        End If

        If txtOrigHZ2.Text.Trim > "" Then
            If Val(txtOrigHZ2.Text.Trim) <= 0 Then
                bOK = False
            End If
        Else
            bOK = False
        End If

        If txtSampleHZ2.Text.Trim > "" Then
            If Val(txtSampleHZ2.Text.Trim) <= 0 Then
                bOK = False
            End If
        Else
            bOK = False
        End If

        If txtWStartHr2.Text.Trim = "" Then
            bOK = False
        End If

        If txtWStartMin2.Text.Trim = "" Then
            bOK = False
        End If

        If txtWStartSec2.Text.Trim = "" Then
            bOK = False
        End If

        If bOK Then  ' all that is needed is minutes and secs
            waveSecs = Val(txtWEMin.Text.Trim) * 60.0 + Val(txtWESec.Text.Trim)
            secScale = CDec(Val(txtSampleHZ2.Text.Trim)) / CDec(Val(txtOrigHZ2.Text.Trim))
            ' This is the reverse of Calculation1: wave seconds grow by the ratio. For example, 20
            ' s * 110.25 = 2205 s, which is 36 min 45 s.
            waveSecs = waveSecs * secScale
            ' For example, a start of 10:00:00 plus 2205 s shows as 10:36:45.
            dt = TimeSerial(Val(txtWStartHr2.Text.Trim), Val(txtWStartMin2.Text.Trim), Val(txtWStartSec2.Text.Trim))
            dt = dt.AddSeconds(CDbl(waveSecs))
            ' Only the time of day is shown. A result past midnight shows the wrapped hour, and
            ' the fraction of a second is dropped.
            txtOutHr2.Text = Hour(dt)
            txtOutMin2.Text = Minute(dt)
            txtOutSec2.Text = Second(dt)
        Else
            MessageBox.Show("One or more parameters were invalid. Please check and try again.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub Calculation3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalc3.Click

        '** get a seismo time given a wave file time and starting time

        Dim dtQuake, dtWStart As Date
        Dim bOK As Boolean = True
        Dim secScale As Decimal
        Dim nSecs, quakeDelay As Double
        Dim nHr As Integer

        secScale = 0   ' times sec scale factor to get number of seconds to  be taken away from wave start 
        nHr = 0        ' narrowing conversion issue in .NET2.0
        quakeDelay = 0
        nSecs = 0

        If txtQuakeInHr.Text.Trim = "" Then
            bOK = False
        End If

        If txtQuakeInMin.Text.Trim = "" Then
            bOK = False
        End If

        If txtQuakeInSec.Text.Trim = "" Then
            bOK = False
        End If

        If txtWTravMin.Text.Trim = "" Then
            bOK = False
        End If

        If txtWTravSec.Text.Trim = "" Then
            bOK = False
        End If

        If txtOrigHZ3.Text.Trim > "" Then
            If Val(txtOrigHZ3.Text.Trim) <= 0 Then
                bOK = False
            End If
        Else
            bOK = False
        End If

        If txtSampleHZ3.Text.Trim > "" Then
            If Val(txtSampleHZ3.Text.Trim) <= 0 Then
                bOK = False
            End If
        Else
            bOK = False
        End If

        If txtWStartHr3.Text.Trim = "" Then
            bOK = False
        End If

        If txtWStartMin3.Text.Trim = "" Then
            bOK = False
        End If

        If txtWStartSec3.Text.Trim = "" Then
            bOK = False
        End If

        If bOK Then  ' get the quake time in the wave file
            dtQuake = TimeSerial(Val(txtQuakeInHr.Text.Trim), Val(txtQuakeInMin.Text.Trim), Val(txtQuakeInSec.Text.Trim))
            quakeDelay = Val(txtWTravMin.Text.Trim) * 60.0 + Val(txtWTravSec.Text.Trim)  ' secs from wave to seismo
            ' Adding the travel time gives the moment the wave reaches the seismo.
            dtQuake = dtQuake.AddSeconds(quakeDelay)  ' time of quake in the uncompressed wave time to give to the curr base time


            dtWStart = TimeSerial(Val(txtWStartHr3.Text.Trim), Val(txtWStartMin3.Text.Trim), Val(txtWStartSec3.Text.Trim))
            ' Whole seconds only. The value is negative when the wave start is later than the
            ' arrival.
            nSecs = DateDiff(DateInterval.Second, dtWStart, dtQuake)
            secScale = CDec(Val(txtSampleHZ3.Text.Trim)) / CDec(Val(txtOrigHZ3.Text.Trim))

            '* scale secs according to sample rate/original sample rate
            nSecs = nSecs / secScale
            ' The scaled seconds from the wave start, as whole minutes and seconds.
            txtOutMin3.Text = Fix(nSecs / 60)
            txtOutSec3.Text = Fix(nSecs Mod 60)
        Else
            MessageBox.Show("One or more parameters were invalid. Please check and try again.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub SampleTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSampleHZ1.TextChanged, txtSampleHZ2.TextChanged, txtSampleHZ3.TextChanged

        Dim tbForthcoming As TextBox = Nothing

        ' Writing into the other rate boxes raises their TextChanged events again. m_bLoading
        ' stops those nested events from copying back. When the checkbox is clear, each calculator
        ' keeps its own rates.
        If m_bLoading = True OrElse Me.chkCommonHz.Checked = False Then Exit Sub
        tbForthcoming = TryCast(sender, TextBox)

        If Not tbForthcoming Is Nothing Then
            ' Set before the copies so that the handlers they trigger exit at once. Cleared only
            ' after both boxes are written.
            m_bLoading = True
            If tbForthcoming.Name = "txtSampleHZ1" Then
                txtSampleHZ2.Text = txtSampleHZ1.Text
                txtSampleHZ3.Text = txtSampleHZ1.Text
            ElseIf tbForthcoming.Name = "txtSampleHZ2" Then
                txtSampleHZ1.Text = txtSampleHZ2.Text
                txtSampleHZ3.Text = txtSampleHZ2.Text
            Else
                ' Reached for txtSampleHZ3, the only other box this handler is wired to.
                txtSampleHZ1.Text = txtSampleHZ3.Text
                txtSampleHZ2.Text = txtSampleHZ3.Text
            End If
            m_bLoading = False
        End If

    End Sub

    Private Sub OrigTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOrigHZ1.TextChanged, txtOrigHZ2.TextChanged, txtOrigHZ3.TextChanged

        Dim tbForthcoming As TextBox = Nothing

        If m_bLoading = True OrElse Me.chkCommonHz.Checked = False Then Exit Sub
        tbForthcoming = TryCast(sender, TextBox)

        If Not tbForthcoming Is Nothing Then
            ' Same re-entry guard as in SampleTextChanged.
            m_bLoading = True
            If tbForthcoming.Name = "txtOrigHZ1" Then
                txtOrigHZ2.Text = txtOrigHZ1.Text
                txtOrigHZ3.Text = txtOrigHZ1.Text
            ElseIf tbForthcoming.Name = "txtOrigHZ2" Then
                txtOrigHZ1.Text = txtOrigHZ2.Text
                txtOrigHZ3.Text = txtOrigHZ2.Text
            Else
                txtOrigHZ1.Text = txtOrigHZ3.Text
                txtOrigHZ2.Text = txtOrigHZ3.Text
            End If
            m_bLoading = False
        End If

    End Sub

    Private Sub FSWCalc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim transColor As Color = Me.BackColor
        Dim fgColor As Color = Me.ForeColor

        MGeneral.CreateColourValue(transColor, fgColor)
        Me.ForeColor = fgColor
        Me.BackColor = transColor

    End Sub

End Class
