''' <summary>
''' Maintenance form that, on load, passes its background and text colours through
''' CreateColourValue, applies the results back to the form, and then calls LoadMenus. Its
''' add-project toolbar button asks for a project name, which is also the menu name. Only when the
''' trimmed name is not blank does it show a Yes/No dialog asking the user to confirm that name.
''' </summary>
Public Class FSIAMaint

    Private Sub LoadMenus()
    End Sub

    Private Sub AddNewProject(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnAddProject.Click


        Dim strUserInput As String = ""
        strUserInput = InputBox("Enter the name for the Project (This is the menu name as well)", "New Project Name")
        ' Whitespace-only input, or cancelling the prompt, skips the confirmation.
        If Not strUserInput.Trim = "" Then
            If MessageBox.Show("Please confirm: You wish to create a Project called '" & strUserInput & "'?" & vbCrLf & vbCrLf & "Click 'Yes' to continue or 'No' to abandon the project creation.", _
                               AppTitle, _
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            End If
        End If

    End Sub

    Private Sub FSIAMaint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mcolours As System.Drawing.Color
        mcolours = Me.BackColor
        Dim mfontcolour As System.Drawing.Color
        mfontcolour = Me.ForeColor
        CreateColourValue(mcolours, mfontcolour)
        Me.ForeColor = mfontcolour
        Me.BackColor = mcolours

        LoadMenus()
    End Sub
End Class
