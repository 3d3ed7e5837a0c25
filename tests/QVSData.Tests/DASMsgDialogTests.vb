Imports System.Windows.Forms
Imports DASMsgDialog

Public Class DASMsgDialogTests

    <Fact>
    Public Sub TwoButtonBoxShowsTextAndReturnsPressedButtonAndCheckBox()
        Dim shownText As String = Nothing
        Dim answer As New Timer With {.Interval = 100}
        ' Runs inside the box's modal loop: reads the message, ticks the box and presses the second button.
        AddHandler answer.Tick,
            Sub()
                Dim frm As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Name = "FDontAsk")
                If frm Is Nothing OrElse Not frm.Visible Then Return
                If shownText IsNot Nothing Then
                    frm.Close() ' the press did not end the box: end it so the test fails rather than hangs
                    Return
                End If
                shownText = frm.Controls.Find("lblFirst", True)(0).Text
                CType(frm.Controls.Find("chkDontAsk", True)(0), CheckBox).Checked = True
                frm.Controls.Cast(Of Control)().OfType(Of Button)().First(Function(b) b.Text = "Abandon!").PerformClick()
            End Sub

        Dim dlg As New DialogBox
        dlg.DialogText("Data service may be running.")
        dlg.ButtonText("Continue", "Abandon!")
        dlg.ButtonReturnValues(DialogResult.OK, DialogResult.Cancel)
        dlg.CheckboxVisible = True
        dlg.CheckboxText = "Please do not tell me this again"
        answer.Start()
        Dim result As DialogResult = dlg.ShowMessageBox()
        answer.Dispose()

        Assert.Equal("Data service may be running.", shownText)
        Assert.Equal(DialogResult.Cancel, result)
        Assert.True(dlg.BoxIsChecked)
    End Sub

End Class
