''' <summary>
''' Turns the difference d between two magnitudes into the ratios 10^d and 10^(1.5d), rounds them to
''' a chosen number of decimal places, and keeps that place count across sessions by loading it on
''' Load and saving it on FormClosing.
''' </summary>
Public Class FMMSCompare

    Private Sub cmdCalc_Click(sender As Object, e As System.EventArgs) Handles cmdCalc.Click
        Dim dblXasBig As Decimal = 0
        Dim dblXasStrong As Decimal = 0
        Dim iInt As Integer

        iInt = Convert.ToInt32(nudDecimal.Value)

        dblXasBig = Math.Pow(10, (nud2.Value - nud1.Value))
        ' With nud2 = 6 and nud1 = 4, d is 2, so the first ratio is 100 and this one is 1000.
        dblXasStrong = Math.Pow(10, (1.5 * (nud2.Value - nud1.Value)))

        ' A midpoint goes to the even digit, so 2.5 at zero places gives 2.
        lblBigResult.Text = Math.Round(dblXasBig, iInt, MidpointRounding.ToEven).ToString
        lblStrongResult.Text = Math.Round(dblXasStrong, iInt, MidpointRounding.ToEven).ToString
    End Sub

    Private Sub FMMSCompare_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        MGeneral.Config.SetParameterForID(QVSConfiguration.EnumSets.PValues.numsLastCalcDP, Convert.ToInt32(nudDecimal.Value).ToString)
    End Sub

    Private Sub FMMSCompare_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        MGeneral.CreateColourValue(Me.BackColor, Me.ForeColor)
        nudDecimal.Value = Val(MGeneral.Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.numsLastCalcDP))
    End Sub
End Class
