''' <summary>
''' A dialog that collects a temporary-file folder, an output folder and a map/graph image choice,
''' then exposes them through read-only properties after ShowDialog returns. A caller can set
''' UpperOnly before showing it to disable the output and image controls, so only the temporary
''' folder is required. OK validates the text boxes and copies them into the private fields before
''' setting DialogResult.OK, while Cancel clears the fields and sets ImageSelection to -1. Both
''' browse buttons share one handler that starts a folder browser from whichever text box is filled
''' and writes the chosen path back to the matching box.
''' </summary>
Public Class FLocationsInput
    ''' <summary>
    ''' AcceptInput sets 0, 1 or 2 from the option buttons, and CancelInput sets -1, which lies
    ''' outside the commented range, so a caller can tell a cancelled dialog by this value.
    ''' </summary>
    Private m_intImageSelection As Integer = 0 '0= both, 1= map only, 2= graph only
    Private m_strTempFolder As String = ""
    Private m_strOutputFolder As String = ""
    ''' <summary>
    ''' Kept so that AcceptInput can skip the output-folder check and ignore the option buttons when
    ''' the lower controls are disabled.
    ''' </summary>
    Private m_bUpperOnly As Boolean = False
    '==================================================================================================================
    Public ReadOnly Property ImageSelection() As Integer
        Get
            '--------------------------------------------------------------------------------------------------------------
            ' Procedure   : ImageSelection
            ' Description : Returns the selected map/graph combination.
            '--------------------------------------------------------------------------------------------------------------
            Return m_intImageSelection
        End Get
    End Property
    '==================================================================================================================
    Public ReadOnly Property TempFolder() As String
        Get
            '--------------------------------------------------------------------------------------------------------------
            ' Procedure   : TempFolder
            ' Description : Returns the Directory where the temporary (nc and json) files will be stored.
            '--------------------------------------------------------------------------------------------------------------
            Return m_strTempFolder
        End Get
    End Property
    '==================================================================================================================
    Public ReadOnly Property OutputFolder() As String
        Get
            '--------------------------------------------------------------------------------------------------------------
            ' Procedure   : OutputFolder
            ' Description : returns the Directory where the downloaded/exported images will be saved.
            '--------------------------------------------------------------------------------------------------------------
            Return m_strOutputFolder
        End Get
    End Property
    ''' <summary>
    ''' Setting it changes the enabled state of the panel and group box at once, and the stored flag
    ''' also changes how AcceptInput validates.
    ''' </summary>
    Public WriteOnly Property UpperOnly() As Boolean
        '--------------------------------------------------------------------------------------------------------------
        ' Procedure   : UpperOnly
        ' Description : Disables(ghosts) all controls except temp file location if yes
        '--------------------------------------------------------------------------------------------------------------
        Set(ByVal bValue As Boolean)
            m_bUpperOnly = bValue
            ' True disables both containers; Case Else covers False and enables them again.
            Select Case m_bUpperOnly
                Case True
                    pnlLower.Enabled = False
                    gboxImages.Enabled = False

                Case Else
                    pnlLower.Enabled = True
                    gboxImages.Enabled = True
            End Select

        End Set
    End Property
    '==================================================================================================================
    Private Sub CancelInput(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        '--------------------------------------------------------------------------------------------------------------
        ' Procedure   : CancelInput
        '--------------------------------------------------------------------------------------------------------------
        m_intImageSelection = -1
        ' After a cancel the caller reads empty strings, not whatever was typed in the text boxes.
        m_strTempFolder = ""
        m_strOutputFolder = ""
        ' Ending ShowDialog keeps this instance and its values readable after it returns.
        ' The form's CancelButton is cmdCancel, so Escape also comes here.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    '==================================================================================================================
    Private Sub AcceptInput(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        '--------------------------------------------------------------------------------------------------------------
        ' Procedure   : AcceptInput
        '--------------------------------------------------------------------------------------------------------------
        If txtTempLocn.Text.Trim = "" Then
            ' An empty or whitespace-only temp folder beeps and returns without setting
            ' DialogResult, so the dialog stays open.
            Beep()
            Exit Sub
        End If
        If Not m_bUpperOnly Then
            ' The output folder is required only when the lower panel is active.
            If txtDownload.Text.Trim = "" Then
                Beep()
                Exit Sub
            End If
        End If


        If Not m_bUpperOnly Then
            ' The buttons are tested in order, and if neither of the first two is checked the
            ' result falls through to 2, graph only.
            If optMapAndGraph.Checked Then
                m_intImageSelection = 0
            ElseIf optMapOnly.Checked Then
                m_intImageSelection = 1
            Else
                m_intImageSelection = 2
            End If
        Else

            ' With the image controls disabled, the option buttons are ignored and the selection
            ' is 0, both.
            m_intImageSelection = 0
        End If
        ' The untrimmed text is stored even though validation used the trimmed text, so leading or
        ' trailing spaces survive; in UpperOnly mode the download text is still copied and may be
        ' empty.
        m_strTempFolder = txtTempLocn.Text
        m_strOutputFolder = txtDownload.Text
        ' Setting DialogResult closes the modal dialog and makes ShowDialog return OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    '==================================================================================================================
    Private Sub GetFolder(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseOutput.Click, cmdBrowseTemp.Click
        '--------------------------------------------------------------------------------------------------------------
        ' Procedure   : GetFolder
        '--------------------------------------------------------------------------------------------------------------
        Dim oButt As Button = Nothing

        ' TryCast yields Nothing for a sender that is not a Button, and then the handler does
        ' nothing.
        oButt = TryCast(sender, Button)
        If oButt IsNot Nothing Then

            With FolderBrowserDialog1
                ' The clicked button is identified by Name. The temp button starts from the temp
                ' path and falls back to the download path, and the output button does the
                ' reverse. For example, with the temp box empty and the download box holding
                ' C:\Out, browsing for temp opens at C:\Out.
                If oButt.Name = cmdBrowseTemp.Name Then
                    ' The string comparison with "" is true for any non-empty trimmed text.
                    If txtTempLocn.Text.Trim > "" Then
                        .SelectedPath = txtTempLocn.Text.Trim
                    ElseIf txtDownload.Text.Trim > "" Then
                        .SelectedPath = txtDownload.Text.Trim
                    Else
                        .SelectedPath = ""

                    End If
                Else
                    If txtDownload.Text.Trim > "" Then
                        .SelectedPath = txtDownload.Text.Trim
                    ElseIf txtTempLocn.Text.Trim > "" Then
                        .SelectedPath = txtTempLocn.Text.Trim
                    Else
                        .SelectedPath = ""

                    End If

                End If

                .ShowNewFolderButton = True
                If oButt.Name = cmdBrowseTemp.Name Then
                    .Description = "Please select the folder for the temporary file that must be downloaded."

                Else
                    .Description = "Please select the folder for the output file that will be downloaded."

                End If

                ' Only OK writes the path back, so cancelling the browser leaves the text box
                ' unchanged.
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    If oButt.Name = cmdBrowseTemp.Name Then
                        txtTempLocn.Text = .SelectedPath()
                    Else
                        txtDownload.Text = .SelectedPath()
                    End If
                End If
            End With
        End If
    End Sub
    '==================================================================================================================
End Class
