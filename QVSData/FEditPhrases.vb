''' <summary>
''' Lets the user maintain a list of phrases that arrives and leaves as one semicolon-separated
''' string in Phrases, along with a saved on/off setting for multi-part filters. The list box holds
''' the working copy: it is filled from the string the first time the hidden txtFirst box gets
''' focus, and it is joined back into the string only when Finished is pressed. Add, Delete and list
''' clicks set an edit status that cmdSavePhrase_Click acts on and then resets to browsing, so each
''' change passes through that one handler. The text box's Tag carries the original text of the
''' entry being changed.
''' </summary>
Public Class FEditPhrases
    Private m_strPhrases As String = ""
    Private m_astrList() As String
    ''' <summary>
    ''' Tests such as "&gt; BROWSING" rely on EDITING, ADDING and DELETING all being above zero.
    ''' </summary>
    Private m_intEditStatus As Integer = BROWSING
    Private m_bLoading As Boolean = False
    Private m_bSaveMultiFilters As Boolean = False

    Private Const BROWSING As Integer = 0
    Private Const EDITING As Integer = 1
    Private Const ADDING As Integer = 2
    Private Const DELETING As Integer = 3

    Public Property Phrases() As String
        Get
            Phrases = m_strPhrases
        End Get
        Set(ByVal Value As String)
            m_strPhrases = Value
        End Set
    End Property

    Public Property MultiFilter() As Boolean
        Get
            MultiFilter = m_bSaveMultiFilters
        End Get
        Set(ByVal value As Boolean)
            m_bSaveMultiFilters = value
        End Set
    End Property

    Private Sub LoadPhrases()
        Dim strPhrase As String
        lstPhrases.Items.Clear()
        ' A blank or whitespace-only string gives an empty list; otherwise "a;;b" yields three
        ' items, the middle one empty.
        If m_strPhrases.Trim > "" Then
            m_astrList = m_strPhrases.Split(";"c)
            For Each strPhrase In m_astrList
                lstPhrases.Items.Add(strPhrase)
            Next
        End If
    End Sub

    Private Sub txtFirst_GotFocus(sender As Object, e As System.EventArgs) Handles txtFirst.GotFocus
        Try
            ' If the configuration lookup throws, the setting falls back to False rather than
            ' stopping the form.
            m_bSaveMultiFilters = MGeneral.Config.GetParameterForID(QVSConfiguration.EnumSets.PValues.genSaveMultiFilters)
        Catch ex As Exception
            m_bSaveMultiFilters = False
        End Try
        ' Hiding the box means it cannot take focus again, so the list is loaded only once.
        txtFirst.Visible = False

        LoadPhrases()
        chkSaveMultiPart.Checked = m_bSaveMultiFilters
    End Sub

    Private Sub lstPhrases_Click(sender As Object, e As System.EventArgs) Handles lstPhrases.Click
        If lstPhrases.Items.Count > 0 Then
            ' Any pending add, edit or delete is offered for saving before the selection replaces
            ' the text box contents.
            If m_intEditStatus > BROWSING Then
                If MessageBox.Show("You have made changes to the current phrase. Do you wish to save these changes?", MGeneral.AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    cmdSavePhrase.PerformClick()
                End If
            End If
            m_intEditStatus = BROWSING
            m_bLoading = True
            txtPhrase.Text = lstPhrases.SelectedItem
            txtPhrase.Tag = txtPhrase.Text
            m_bLoading = False
        End If
    End Sub

    Private Sub txtPhrase_Enter(sender As Object, e As System.EventArgs) Handles txtPhrase.Enter
        ' Tag keeps the text as it was on entry or as chosen in the list; Leave compares against
        ' it, and Save and Delete use it to find the original list entry.
        txtPhrase.Tag = txtPhrase.Text
    End Sub

    Private Sub txtPhrase_Leave(sender As Object, e As System.EventArgs) Handles txtPhrase.Leave
        ' Only a browsing entry becomes an edit; while adding, the status stays ADDING.
        If m_intEditStatus = BROWSING Then
            If txtPhrase.Tag.ToString <> txtPhrase.Text Then
                m_intEditStatus = EDITING
            End If
        End If
    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As System.EventArgs) Handles cmdAdd.Click

        If m_intEditStatus = EDITING Then
            'changes made to current phrase
            If MessageBox.Show("You have made changes to the current phrase. Do you wish to save these changes?", MGeneral.AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                cmdSavePhrase.PerformClick()
            End If
        ElseIf m_intEditStatus = ADDING Then
            'already adding
            Exit Sub
        End If
        m_bLoading = True
        txtPhrase.Text = ""
        m_bLoading = False
        m_intEditStatus = ADDING
    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As System.EventArgs) Handles cmdDelete.Click

        If m_intEditStatus = EDITING Then
            'changes made to current phrase
            If MessageBox.Show("You have made changes to the current phrase. Are you sure you wish to delete it?", MGeneral.AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        m_intEditStatus = DELETING
        ' Deletion is carried out by the save handler, which also clears the text box and returns
        ' to browsing.
        cmdSavePhrase.PerformClick()
    End Sub


    Private Sub cmdSavePhrase_Click(sender As Object, e As System.EventArgs) Handles cmdSavePhrase.Click
        Dim intIndex As Integer = 0
        Dim strText As String = ""

        Select Case m_intEditStatus
            Case EDITING
                ' The old entry is found by its original text in Tag, and the new text is appended
                ' at the end, so editing b in [a, b, c] gives [a, c, x].
                intIndex = lstPhrases.FindStringExact(txtPhrase.Tag)
                If intIndex <> -1 Then
                    lstPhrases.Items.RemoveAt(intIndex)
                    lstPhrases.Items.Add(txtPhrase.Text)
                End If
            Case ADDING
                ' ListBox.FindStringExact ignores case, so "Red" is refused as a duplicate when
                ' "red" is listed.
                intIndex = lstPhrases.FindStringExact(txtPhrase.Text)
                If intIndex = -1 Then
                    'add
                    lstPhrases.Items.Add(txtPhrase.Text)
                Else
                    MessageBox.Show("The item already exists in the list!", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Case DELETING
                'delete
                If Not txtPhrase.Tag Is Nothing Then
                    strText = txtPhrase.Tag
                Else
                    strText = txtPhrase.Text
                End If
                intIndex = lstPhrases.FindStringExact(strText)
                If intIndex <> -1 Then lstPhrases.Items.RemoveAt(intIndex)
        End Select

        ' Clearing the selection and the text box leaves nothing chosen, so the next click or Add
        ' starts fresh.
        If lstPhrases.Items.Count > 0 Then
            lstPhrases.SelectedItems.Clear()
        End If

        m_bLoading = True
        txtPhrase.Text = ""
        m_bLoading = False

        m_intEditStatus = BROWSING
    End Sub

    Private Sub cmdFinished_Click(sender As Object, e As System.EventArgs) Handles cmdFinished.Click
        Dim strPhrase As String

        If m_intEditStatus > BROWSING Then
            If MessageBox.Show("You have made changes to the current phrase. Do you wish to save these changes?", MGeneral.AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                cmdSavePhrase.PerformClick()
            End If
        End If

        m_strPhrases = ""
        ' Each item is followed by ";", and the trailing separator is removed below: [a, b]
        ' becomes "a;b;" and then "a;b", while an empty list gives "".
        For Each strPhrase In lstPhrases.Items
            m_strPhrases &= strPhrase & ";"
        Next
        If m_strPhrases.Length > 0 Then
            m_strPhrases = m_strPhrases.Substring(0, m_strPhrases.Length - 1)
        End If

        If chkSaveMultiPart.Checked = True Then
            m_bSaveMultiFilters = True
        Else
            m_bSaveMultiFilters = False
        End If
        ' The checkbox state is stored in the configuration as "1" or "0".
        MGeneral.Config.SetParameterForID(QVSConfiguration.EnumSets.PValues.genSaveMultiFilters, IIf(m_bSaveMultiFilters, "1", "0"))
        ' Closing asks nothing once the result is OK (Mono reports this end as UserClosing), so the
        ' joined phrases stay readable through Phrases.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub FEditPhrases_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a close started by the user without an OK result asks for confirmation; other close
        ' reasons pass straight through.
        If e.CloseReason = CloseReason.UserClosing AndAlso Me.DialogResult <> Windows.Forms.DialogResult.OK Then
            If MessageBox.Show("Closing using the X will abandon ANY changes you have made. Do you wish to do this?" & vbCrLf & vbCrLf & "Use the finished button to exit and save changes.", MGeneral.AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Abandoning leaves Phrases empty for the caller, and answering No cancels the
                ' close.
                m_strPhrases = ""
            Else
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub FEditPhrases_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Dim newForeColour As Color = Me.ForeColor
        Dim newBackColour As Color = Me.BackColor
        ' The form's current colours are passed to CreateColourValue, and the two variables are
        ' applied to the form afterwards.
        CreateColourValue(newBackColour, newForeColour)
        Me.ForeColor = newForeColour
        Me.BackColor = newBackColour
    End Sub

End Class
