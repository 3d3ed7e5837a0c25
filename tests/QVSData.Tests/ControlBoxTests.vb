Imports System.Windows.Forms
Imports GarreRix

Public Class ControlBoxTests

    <Fact>
    Public Sub ButtonsRaiseCloseMinimiseAndMaximise()
        Dim raised As New List(Of String)
        Using frm As New Form()
            Dim box As New BRIRENIXControlBox()
            AddHandler box.CloseForm, Sub() raised.Add("close")
            AddHandler box.MinimiseForm, Sub() raised.Add("min")
            AddHandler box.MaximiseForm, Sub() raised.Add("max")
            frm.Controls.Add(box)
            frm.Show()
            CType(box.Controls.Find("cmdMinimise", True)(0), Button).PerformClick()
            CType(box.Controls.Find("cmdMaximise", True)(0), Button).PerformClick()
            CType(box.Controls.Find("cmdClose", True)(0), Button).PerformClick()
        End Using
        Assert.Equal({"min", "max", "close"}, raised.ToArray())
    End Sub

End Class
