' Handles two parts of the URL builder form: flagging coordinate bounds that sit on the map
' limits, and letting the user point the builder at a browser executable. RaiseDimsWarning parses
' the four bound text boxes and compares them with fixed limits of ±180 longitude and ±88.92
' latitude. cmdFindBrowser_Click asks for confirmation, opens a file dialog seeded for the chosen
' browser, and stores the picked path in the configuration under that browser's ID before saving
' settings.
Imports QVSConfiguration.EnumSets

Partial Public Class IEBUrlBuilder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows a label for each axis whose entered bounds sit exactly on a limit, and hides it when
    ''' they don't. The general warning hides only when no bound does.
    ''' </summary>
    Private Sub RaiseDimsWarning(ByVal tabNumber As Integer)

        ' Val turns non-numeric or empty text into 0, so such text never matches a limit; the Or
        ' operators evaluate every comparison.
        If Val(Me.txtLonMin.Text) = -180.0 Or Val(Me.txtLonMax.Text) = 180.0 Or _
                Val(Me.txtLatMin.Text) = -88.92 Or Val(Me.txtLatMax.Text) = 88.92 Then
            ' The general warning is only shown on tab 1 but hidden on any tab, so on other tabs
            ' it keeps its previous state while a bound is on a limit.
            If tabNumber = 1 Then
                Me.lblDimsWarning.Visible = True
            End If
            ' Example: longitude -180 to 100 with latitude 10 to 20 shows lblLonLimit and hides
            ' lblLatLimit.
            Me.lblLonLimit.Visible = (Val(Me.txtLonMin.Text) = -180.0 Or Val(Me.txtLonMax.Text) = 180.0)
            Me.lblLatLimit.Visible = (Val(Me.txtLatMin.Text) = -88.92 Or Val(Me.txtLatMax.Text) = 88.92)
        Else
            Me.lblDimsWarning.Visible = False
            Me.lblLatLimit.Visible = False
            Me.lblLonLimit.Visible = False
        End If

    End Sub

    Private Sub cmdFindBrowser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFindBrowser.Click

        Dim location As String = ""
        Dim dlgFile As New OpenFileDialog
        Dim code As Boolean = False

        ' With "<Default Browser>" selected nothing happens, since there is no executable to
        ' locate.
        If Not Me.cboBrowser.SelectedItem.ToString = "<Default Browser>" Then
            ' The default button is No, so pressing Enter cancels.
            If MessageBox.Show("This is only needed if you have the named browser installed but the Builder is failing to launch it. Yuo mat need administrator access for this." & vbCrLf & vbCrLf & _
                    "This can occur if the browser was not installed with the standard registry entries." & vbCrLf & vbCrLf & _
                    "Do you wish to proceed?", AppTitle, _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

                ' A browser name not listed here leaves the dialog's file name and start folder
                ' unset.
                Select Case Me.cboBrowser.SelectedItem.ToString

                    Case "Chrome"
                        dlgFile.FileName = "chrome.exe"
                        dlgFile.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & _
                                    "\Google\Chrome\Application"

                    Case "Firefox"
                        dlgFile.FileName = "firefox.exe"
                        dlgFile.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.ProgramFiles & _
                                    "\Mozilla Firefox"

                    Case "Internet Explorer"
                        dlgFile.FileName = "iexplore.exe"
                        dlgFile.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.ProgramFiles & _
                                    "\Internet Explorer"

                    Case "Opera"
                        dlgFile.FileName = "opera.exe"
                        dlgFile.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.ProgramFiles & _
                                    "\Opera"

                End Select

                ' Cancelling the dialog leaves the configuration untouched.
                If dlgFile.ShowDialog = Windows.Forms.DialogResult.OK Then

                    Select Case Me.cboBrowser.SelectedItem.ToString

                        Case "Chrome"
                            code = MGeneral.Config.SetParameterForID(PValues.brwsr01, dlgFile.FileName, "Chrome")

                        Case "Firefox"
                            code = MGeneral.Config.SetParameterForID(PValues.brwsr02, dlgFile.FileName, "FireFox")

                        Case "Internet Explorer"
                            code = MGeneral.Config.SetParameterForID(PValues.brwsr03, dlgFile.FileName, "Internet Explorer")

                        Case "Opera"
                            code = MGeneral.Config.SetParameterForID(PValues.brwsr04, dlgFile.FileName, "Opera")
                    End Select

                    ' Settings are saved after any OK, including when the browser name matched no
                    ' case.
                    My.Settings.Save()

                End If

            End If

        End If

    End Sub

End Class
