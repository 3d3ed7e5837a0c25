Imports System.Windows.Forms
Imports GarreRix

Public Class ControlBoxTests

    <Fact>
    Public Sub ButtonsRaiseCloseMinimiseAndMaximise()
        Dim raised As New List(Of String)
        Using frm As New Form()
            ' Each handler appends its own tag, so the list records which event each button raised
            ' and in what order.
            Dim box As New BRIRENIXControlBox()
            AddHandler box.CloseForm, Sub() raised.Add("close")
            AddHandler box.MinimiseForm, Sub() raised.Add("min")
            AddHandler box.MaximiseForm, Sub() raised.Add("max")
            frm.Controls.Add(box)
            frm.Show()
            For Each name As String In {"cmdMinimise", "cmdMaximise", "cmdClose"}
                ' The button's own click path, as a mouse click runs it, whatever the focus.
                Dim onClick = GetType(Button).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                ' Find searches the control's children recursively, and the first match is the
                ' named button.
                onClick.Invoke(box.Controls.Find(name, True)(0), {EventArgs.Empty})
            Next
        End Using
        ' The expected order is minimise, maximise, close, as in the loop: each button raised only
        ' its own event, and only once.
        Assert.Equal({"min", "max", "close"}, raised.ToArray())
    End Sub

End Class
