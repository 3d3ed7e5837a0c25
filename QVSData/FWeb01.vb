Public Class FWeb01
    Public SiteAddress As String = "" : Public SiteName As String = ""
    Private m_strInformation As String = ""
    Public WriteOnly Property InfoMessage() As String
        Set(ByVal value As String)
            m_strInformation = value
        End Set
    End Property
    ''' <summary>
    ''' Activated fires each time the window regains focus (under Mono not for a dialog, so Shown
    ''' starts it too). This flag makes the title, info button and first navigation happen only
    ''' once, so SiteAddress, SiteName and InfoMessage must be set before the form is first shown.
    ''' </summary>
    Dim m_bActivated As Boolean = False
    Private Sub FWeb01_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated, Me.Shown
        If m_bActivated = False Then
            Dim strSiteAddress As String = ""
            strSiteAddress = SiteAddress : Text = SiteName

            ' The info button appears only if the message has non-blank text.
            If m_strInformation.Trim > "" Then tsbtnInfo.Visible = True

            Navigate(strSiteAddress)

            m_bActivated = True
        End If
    End Sub

    Private Sub Navigate(ByVal address As String)
        ' A null or empty address leaves the page blank.
        If String.IsNullOrEmpty(address) Then Exit Sub
        ' A local file is opened as that file.
        If Not address.StartsWith("http://") And Not address.StartsWith("https://") AndAlso Not address.StartsWith("file://") AndAlso Not IO.File.Exists(address) Then address = "http://" + address
        If Type.GetType("Mono.Runtime") IsNot Nothing Then
            ' The WebBrowser control has no engine under Mono: the system browser shows the page.
            Try
                LaunchUrlOrDocument(address)
            Catch ex As Exception
                MessageBox.Show("Unable to navigate to the web page. [" + ex.Message + "]", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            BeginInvoke(New MethodInvoker(AddressOf Close))
            Return
        End If

        Try
            WebBrowser1.Navigate(New Uri(address))
        Catch e As System.UriFormatException
            ' A malformed address shows an error box, and the window stays open.
            MessageBox.Show("Unable to navigate to the web page. [" + e.Message + "]", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
    End Sub

    Private Sub tsbtnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnBack.Click
        Try
            WebBrowser1.GoBack()
        Catch ex As Exception

            ' possible an action is pending
        End Try
    End Sub

    Private Sub tsbtnForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnForward.Click
        Try
            WebBrowser1.GoForward()
        Catch ex As Exception

            ' possible an action is pending
        End Try
    End Sub

    Private Sub webBrowser1_CanGoBackChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebBrowser1.CanGoBackChanged
        tsbtnBack.Enabled = WebBrowser1.CanGoBack
    End Sub

    Private Sub webBrowser1_CanGoForwardChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebBrowser1.CanGoForwardChanged
        tsbtnForward.Enabled = WebBrowser1.CanGoForward
    End Sub

    Private Sub tsbtnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnRefresh.Click
        ' Completely reloads the page without using the cache.
        WebBrowser1.Refresh(WebBrowserRefreshOption.Completely)
    End Sub

    Private Sub WebBrowser1_Navigated(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles WebBrowser1.Navigated
        ' Local file addresses are kept out of the label.
        If Not e.Url.ToString().StartsWith("file://") Then
            tslblUrl.Text = e.Url.ToString()
        Else
            tslblUrl.Text = ""
        End If
    End Sub

    Private Sub tsbtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnClose.Click
        Close()
    End Sub

    Private Sub tsbtnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnInfo.Click
        MessageBox.Show(m_strInformation, SiteName, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ' send url to clipboard
    Private Sub tslblUrl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tslblUrl.MouseDown
        Clipboard.SetText(tslblUrl.Text)
    End Sub
End Class
