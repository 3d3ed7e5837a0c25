''' <summary>
''' The public face of the message box: the caller sets the text, buttons, check box, fonts and
''' colours (kept in My.Settings, which start from their defaults for each new box while
''' DoNotPersist is set), then ShowMessageBox shows them on FDontAsk and returns the result of the
''' button pressed. BoxIsChecked then tells whether the check box was ticked.
''' </summary>
Public Class DialogBox

    Private m_iHeightIncrement As Integer = 0
    Private m_bHeightAsPercent As Boolean = False
    Private m_bBoxIsChecked As Boolean = False

    Public Sub New()
        If My.Settings.DoNotPersist Then My.Settings.Reload()
    End Sub

    ''' <summary>The message shown in the box.</summary>
    Public Sub DialogText(ByVal Text As String)
        My.Settings.DialogText = Text
    End Sub

    ''' <summary>Texts of up to three buttons; a button without text is not shown.</summary>
    Public Sub ButtonText(ByVal ParamArray Texts() As String)
        My.Settings.Button1Text = If(Texts.Length > 0, Texts(0), "")
        My.Settings.Button2Text = If(Texts.Length > 1, Texts(1), "")
        My.Settings.Button3Text = If(Texts.Length > 2, Texts(2), "")
    End Sub

    ''' <summary>What ShowMessageBox returns for each button, in the order of ButtonText.</summary>
    Public Sub ButtonReturnValues(ByVal ParamArray Results() As DialogResult)
        My.Settings.Button1Result = If(Results.Length > 0, Results(0), DialogResult.None)
        My.Settings.Button2Result = If(Results.Length > 1, Results(1), DialogResult.None)
        My.Settings.Button3Result = If(Results.Length > 2, Results(2), DialogResult.None)
    End Sub

    ''' <summary>Makes the box taller by Increment pixels, or by Increment percent of its height.</summary>
    Public Sub MessageBoxHeightIncrement(ByVal Increment As Integer, ByVal AsPercent As Boolean)
        m_iHeightIncrement = Increment
        m_bHeightAsPercent = AsPercent
    End Sub

    Public Property Caption As String = ""

    ''' <summary>The picture at the top left; without one the box keeps its blank one.</summary>
    Public Property IconImage As Image

    Public Property CheckboxVisible() As Boolean
        Get
            Return My.Settings.ShowCheckbox
        End Get
        Set(ByVal value As Boolean)
            My.Settings.ShowCheckbox = value
        End Set
    End Property

    Public Property CheckboxText() As String
        Get
            Return My.Settings.CheckboxText
        End Get
        Set(ByVal value As String)
            My.Settings.CheckboxText = value
        End Set
    End Property

    Public Property MessageFontSize() As Integer
        Get
            Return My.Settings.MessageFontSize
        End Get
        Set(ByVal value As Integer)
            My.Settings.MessageFontSize = value
        End Set
    End Property

    Public Property ButtonFontSize() As Integer
        Get
            Return My.Settings.ButtonFontSize
        End Get
        Set(ByVal value As Integer)
            My.Settings.ButtonFontSize = value
        End Set
    End Property

    Public Property DialogBackColor() As Color
        Get
            Return My.Settings.DialogBackColor
        End Get
        Set(ByVal value As Color)
            My.Settings.DialogBackColor = value
        End Set
    End Property

    Public Property TextForeColor() As Color
        Get
            Return My.Settings.TextForeColor
        End Get
        Set(ByVal value As Color)
            My.Settings.TextForeColor = value
        End Set
    End Property

    ''' <summary>True: the message has the dialog's background; False: it has TextBackColor.</summary>
    Public Property TextBackgroundAsDialog() As Boolean
        Get
            Return My.Settings.TextBackgroundTransparent
        End Get
        Set(ByVal value As Boolean)
            My.Settings.TextBackgroundTransparent = value
        End Set
    End Property

    ''' <summary>Whether the check box was ticked when the box was answered.</summary>
    Public ReadOnly Property BoxIsChecked() As Boolean
        Get
            Return m_bBoxIsChecked
        End Get
    End Property

    ''' <summary>Shows the box modally and returns the result given to the button pressed.</summary>
    Public Function ShowMessageBox() As DialogResult
        Dim s As My.MySettings = My.Settings
        Using frm As New FDontAsk
            frm.Text = Caption
            frm.BackColor = s.DialogBackColor
            If IconImage IsNot Nothing Then frm.picIcon.BackgroundImage = IconImage
            frm.lblFirst.Text = s.DialogText
            frm.lblFirst.ForeColor = s.TextForeColor
            frm.lblFirst.BackColor = If(s.TextBackgroundTransparent, Color.Transparent, s.TextBackColor)
            frm.lblFirst.Font = New Font(s.MessageFontName, s.MessageFontSize, s.MessageFontStyle)
            Dim buttons() As Button = {frm.Button1, frm.Button2, frm.Button3}
            Dim texts() As String = {s.Button1Text, s.Button2Text, s.Button3Text}
            Dim results() As DialogResult = {s.Button1Result, s.Button2Result, s.Button3Result}
            For i As Integer = 0 To 2
                buttons(i).Text = texts(i)
                buttons(i).DialogResult = results(i)
                buttons(i).Visible = texts(i) <> ""
                buttons(i).Font = New Font(s.ButtonFontName, s.ButtonFontSize, s.ButtonFontStyle)
            Next
            frm.chkDontAsk.Text = s.CheckboxText
            frm.chkDontAsk.Visible = s.ShowCheckbox
            Dim increment As Integer = If(m_bHeightAsPercent, frm.Height * m_iHeightIncrement \ 100, m_iHeightIncrement)
            ' The box also grows by whatever the wrapped message needs beyond the label's height.
            increment += Math.Max(0, TextRenderer.MeasureText(s.DialogText, frm.lblFirst.Font, New Size(frm.lblFirst.Width, Integer.MaxValue), TextFormatFlags.WordBreak).Height - frm.lblFirst.Height - increment)
            frm.Height += increment
            frm.lblFirst.Height += increment
            frm.ShowDialog()
            m_bBoxIsChecked = frm.CheckboxIsChecked
            Return frm.DialogResult
        End Using
    End Function

End Class
