Imports System.Windows.Forms
Imports DASMsgDialog

Public Class DASMsgDialogTests

    <Fact>
    Public Sub TwoButtonBoxShowsTextAndReturnsPressedButtonAndCheckBox()
        Dim shownText As String = Nothing
        Dim fits As Boolean = False
        Dim text As String = "IMPORTANT: If you are loading current data, and have the Data Service running, you may end up with problems if the data service runs whilst this import is running. If you are loading data outside the 7 day current window this should not be a problem."
        ' A forms Timer ticks on the UI thread's message loop, so it keeps running while
        ' ShowMessageBox blocks in its modal loop; every 100 ms it checks again until the dialog
        ' is visible.
        Dim answer As New Timer With {.Interval = 100}
        ' Runs inside the box's modal loop: reads the message, ticks the box and presses the second button.
        AddHandler answer.Tick,
            Sub()
                ' The dialog is found by its form Name among the open forms.
                Dim frm As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Name = "FDontAsk")
                If frm Is Nothing OrElse Not frm.Visible Then Return
                ' A set shownText means a press already happened on an earlier tick.
                If shownText IsNot Nothing Then
                    frm.Close() ' the press did not end the box: end it so the test fails rather than hangs
                    Return
                End If
                Dim lbl As Control = frm.Controls.Find("lblFirst", True)(0)
                shownText = lbl.Text
                ' The text is measured word-wrapped at the label's width with unlimited height; a
                ' result taller than the label means part of the message is cut off.
                fits = TextRenderer.MeasureText(lbl.Text, lbl.Font, New Drawing.Size(lbl.Width, Integer.MaxValue), TextFormatFlags.WordBreak).Height <= lbl.Height
                CType(frm.Controls.Find("chkDontAsk", True)(0), CheckBox).Checked = True
                ' "Abandon!" is the second button, which ButtonReturnValues maps to Cancel.
                frm.Controls.Cast(Of Control)().OfType(Of Button)().First(Function(b) b.Text = "Abandon!").PerformClick()
            End Sub

        Dim dlg As New DialogBox
        dlg.DialogText(text)
        dlg.MessageFontSize = 16
        dlg.ButtonText("Continue", "Abandon!")
        ' The return values follow the ButtonText order: the first button gives OK and the second
        ' gives Cancel.
        dlg.ButtonReturnValues(DialogResult.OK, DialogResult.Cancel)
        dlg.CheckboxVisible = True
        dlg.CheckboxText = "Please do not tell me this again"
        answer.Start()
        Dim result As DialogResult = dlg.ShowMessageBox()
        ' The timer is disposed once the box returns, so it does not tick against later tests'
        ' forms.
        answer.Dispose()

        Assert.Equal(text, shownText)
        Assert.True(fits, "the whole message fits its label")
        Assert.Equal(DialogResult.Cancel, result)
        ' BoxIsChecked keeps the ticked state after the box closes.
        Assert.True(dlg.BoxIsChecked)
    End Sub

End Class
