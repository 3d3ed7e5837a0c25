' Shows a dialog where the user picks one entry from a combo box, and maps the entry's position to
' a fixed count through SelectedValue. On load the first entry is preselected. Accept and Cancel
' only set DialogResult, so the caller should check that result before reading SelectedValue.
Option Explicit On
Public Class FFromTaskSelector
    Private intSelectedindex As Integer = 0

    Public ReadOnly Property SelectedValue() As Integer
        Get
            ' this returns the size of the slide set to show, counted back from the
            ' most recent slide
            Dim varSelectedItem As Integer = 0
            ' SelectedIndex is -1 when nothing is chosen, which gives -1. Any index above 15
            ' matches no branch and leaves 0.
            Dim intCboItemId As Integer = cboSelections.SelectedIndex
            If intCboItemId < 0 Then
                varSelectedItem = -1
            Else
                ' determine the value for the selected set
                If intCboItemId = 0 Then
                    ' The value depends only on the entry's position, so reordering the combo
                    ' items changes what each one returns; for example, index 1 gives 20.
                    varSelectedItem = 10
                ElseIf intCboItemId = 1 Then
                    varSelectedItem = 20
                ElseIf intCboItemId = 2 Then
                    varSelectedItem = 2400
                ElseIf intCboItemId = 3 Then
                    varSelectedItem = 4800
                ElseIf intCboItemId = 4 Then
                    varSelectedItem = 7200
                ElseIf intCboItemId = 5 Then
                    varSelectedItem = 9600
                ElseIf intCboItemId = 6 Then
                    varSelectedItem = 12000
                ElseIf intCboItemId = 7 Then
                    varSelectedItem = 16800
                ElseIf intCboItemId = 8 Then
                    varSelectedItem = 33600
                ElseIf intCboItemId = 9 Then
                    varSelectedItem = 50400
                ElseIf intCboItemId = 10 Then
                    varSelectedItem = 67200
                ElseIf intCboItemId = 11 Then
                    varSelectedItem = 201600
                ElseIf intCboItemId = 12 Then
                    varSelectedItem = 403200
                ElseIf intCboItemId = 13 Then
                    varSelectedItem = 604800
                ElseIf intCboItemId = 14 Then
                    varSelectedItem = 876000
                ElseIf intCboItemId = 15 Then
                    varSelectedItem = 1000000
                End If
            End If
            SelectedValue = varSelectedItem
        End Get
    End Property

    Private Sub cmdAccept_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAccept.Click
        ' This stored index is never read by SelectedValue, which always reads the combo box
        ' directly.
        intSelectedindex = cboSelections.SelectedIndex
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Cancel does not clear the combo selection, so SelectedValue still returns a mapped count
        ' after cancelling.
        intSelectedindex = -1
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub FFromTaskSelector_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateColourValue(Me.BackColor, Me.ForeColor)
        ' With this preselection, accepting without changing anything yields 10.
        cboSelections.SelectedIndex = 0
    End Sub
End Class
