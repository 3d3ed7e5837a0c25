''' <summary>
''' Dialog that collects a description and an image web address for a new entry. Add validates both
''' fields and, when they pass, stores the trimmed text in EntryDescription and WebAddress and
''' closes with OK. Cancel closes with Cancel and leaves those fields at their previous values.
''' </summary>
Public Class FFreeListAdd
    Protected Friend EntryDescription As String = ""
    Protected Friend WebAddress As String = ""

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        Dim bVal As Boolean = True
        If txtDesc.Text.Trim > "" Then
            If txtWeb.Text.Trim > "" Then
                ' The address must end in .png, .jpg or .gif, compared case-insensitively; any
                ' other ending sets bVal to False.
                If Not txtWeb.Text.Trim.ToLower.EndsWith(".png") Then
                    If Not txtWeb.Text.Trim.ToLower.EndsWith(".jpg") Then
                        If Not txtWeb.Text.Trim.ToLower.EndsWith(".gif") Then
                            bVal = False
                        End If
                    End If
                End If
                ' A failed check sets no result, so the dialog stays open and shows no message.
                If bVal Then
                    EntryDescription = txtDesc.Text.Trim
                    WebAddress = txtWeb.Text.Trim
                    ' The dialog result ends the dialog without disposing it, so the caller can still
                    ' read EntryDescription and WebAddress.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        End If
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
