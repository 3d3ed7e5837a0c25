' A user control that draws a caption label and its own close, maximise and minimise buttons, and
' turns each button click into an event for the host form to handle. It never changes any window
' state itself. Each button has a resting back colour, kept in a private field, and a hover
' colour: MouseEnter applies the hover colour and MouseLeave restores the stored resting colour.
' Visibility and Enabled pass straight through to the child buttons. The constructor applies
' default colours and flags, and the size handler re-anchors the buttons only while in the
' designer.
Imports System.ComponentModel

Public Class BRIRENIXControlBox

#Region "Events"
 
    ''' <summary>
    ''' Raised when the minimise button is clicked; the host must subscribe and minimise the form
    ''' itself.
    ''' </summary>
    Public Shadows Event MinimiseForm()
    Public Shadows Event MaximiseForm()
    Public Shadows Event CloseForm()

#End Region

#Region "Properties"

    <Description("Gets or Sets the Caption of the control"), Category("Appearance")> _
    Public Property Caption() As String
        Get
            ' Caption and CaptionFont store nothing of their own; they read and write the label
            ' directly.
            Return Me.lblControlBoxCaption.Text
        End Get
        Set(ByVal newValue As String)
            Me.lblControlBoxCaption.Text = newValue
        End Set
    End Property

    <Description("Gets or Sets the font of the Caption of the control"), Category("Appearance")> _
	Public Property CaptionFont() As Font
        Get
            Return Me.lblControlBoxCaption.Font
        End Get
        Set(ByVal newValue As Font)
            Me.lblControlBoxCaption.Font = newValue
        End Set
    End Property

    ''' <summary>
    ''' The getter returns the button's current colour, which is the hover colour while the mouse is
    ''' over the button rather than the stored resting colour.
    ''' </summary>
    <Description("Gets or Sets the background colour of the Close box"), Category("Appearance")> _
    Public Property CloseBackColour() As Color
        Get
            Return Me.cmdClose.BackColor
        End Get
        Set(ByVal newValue As Color)
            ' The field must be written as well as the button, because MouseLeave restores from
            ' the field; setting only the button's colour would be undone after the next hover.
            Me.m_CloseBackColour = newValue
            Me.cmdClose.BackColor = newValue
        End Set
    End Property

    ''' <summary>
    ''' Only the close button's Enabled state changes here; the other two buttons are left as they
    ''' are.
    ''' </summary>
    <Description("Gets or Sets the visibility of the Close box. Hides the other boxes as well if Visible is False."), Category("Appearance")> _
    Public Property CloseEnabled() As Boolean
        Get
            Return Me.cmdClose.Enabled
        End Get
        Set(ByVal newValue As Boolean)
            Me.cmdClose.Enabled = newValue
        End Set
    End Property

    <Description("Gets or Sets the background colour of the Close box when the mouse id over it."), Category("Appearance")> _
    Public Property CloseHoverColour() As Color
        Get
            Return Me.m_CloseHoverColour
        End Get
        Set(ByVal newValue As Color)
            ' Read only on the next MouseEnter, so a change made while the pointer is over the
            ' button shows after it leaves and re-enters.
            Me.m_CloseHoverColour = newValue
        End Set
    End Property

    <Description("Gets or Sets the visibility of the Close box. Hides the other boxes as well if Visible is False."), Category("Appearance")> _
    Public Property CloseVisible() As Boolean
        Get
            Return Me.cmdClose.Visible
        End Get
        Set(ByVal newValue As Boolean)
            Me.cmdClose.Visible = newValue

            ' Hiding the close button also hides the other two, but showing it again does not
            ' bring them back; each must be re-shown through MaximiseVisible and MinimiseVisible.
            If newValue = False Then

                Me.cmdMaximise.Visible = False
                Me.cmdMinimise.Visible = False

            End If
        End Set
    End Property

    <Description("Gets or Sets the background colour of the Minimise box"), Category("Appearance")> _
    Public Property MinBackColour() As Color
        Get
            Return Me.cmdMinimise.BackColor
        End Get
        Set(ByVal newValue As Color)
            ' Kept in the field for the same reason as the close colour: MinimiseMouseLeave
            ' restores from it.
            Me.m_MinBackColour = newValue
            Me.cmdMinimise.BackColor = newValue
        End Set
    End Property

    <Description("Gets or Sets the Enabled property of the Minimise box."), Category("Appearance")> _
    Public Property MinimiseEnabled() As Boolean
        Get
            Return Me.cmdMinimise.Enabled
        End Get
        Set(ByVal newValue As Boolean)
            Me.cmdMinimise.Enabled = newValue
        End Set
    End Property

    <Description("Gets or Sets the background colour of the Minimise box when the mouse id over it."), Category("Appearance")> _
    Public Property MinHoverColour() As Color
        Get
            Return Me.m_MinHoverColour
        End Get
        Set(ByVal newValue As Color)
            Me.m_MinHoverColour = newValue
        End Set
    End Property

    <Description("Gets or Sets the visibility of the Minimise box"), Category("Appearance")> _
    Public Property MinimiseVisible() As Boolean
        Get
            Return Me.cmdMinimise.Visible
        End Get
        Set(ByVal newValue As Boolean)
            Me.cmdMinimise.Visible = newValue
        End Set
    End Property

    <Description("Gets or Sets the background colour of the Maximise box"), Category("Appearance")> _
    Public Property MaxBackColour() As Color
        Get
            Return Me.cmdMaximise.BackColor
        End Get
        Set(ByVal newValue As Color)
            ' Kept in the field so that MaximiseMouseLeave can restore it after a hover.
            Me.m_MaxBackColour = newValue
            Me.cmdMaximise.BackColor = newValue
        End Set
    End Property

    <Description("Gets or Sets the Enabled property of the Maximise box."), Category("Appearance")> _
   Public Property MaximiseEnabled() As Boolean
        Get
            Return Me.cmdMaximise.Enabled
        End Get
        Set(ByVal newValue As Boolean)
            Me.cmdMaximise.Enabled = newValue
        End Set
    End Property

    <Description("Gets or Sets the background colour of the Maximise box when the mouse id over it."), Category("Appearance")> _
    Public Property MaxHoverColour() As Color
        Get
            Return Me.m_MaxHoverColour
        End Get
        Set(ByVal newValue As Color)
            Me.m_MaxHoverColour = newValue
        End Set
    End Property

    <Description("Gets or Sets the visibility of the Maximise box"), Category("Appearance")> _
    Public Property MaximiseVisible() As Boolean
        Get
            Return Me.cmdMaximise.Visible
        End Get
        Set(ByVal newValue As Boolean)
            Me.cmdMaximise.Visible = newValue
        End Set
    End Property

#End Region

#Region "Declarations"

    ''' <summary>
    ''' Resting colours, restored on MouseLeave; the hover colours below are applied on MouseEnter.
    ''' </summary>
    Private m_CloseBackColour As Color
    Private m_CloseHoverColour As Color

    Private m_MinBackColour As Color
    Private m_MinHoverColour As Color

    Private m_MaxBackColour As Color
    Private m_MaxHoverColour As Color

    ''' <summary>
    ''' Default flags read once by the constructor; the property setters never update them
    ''' afterwards.
    ''' </summary>
    Private m_bCloseEnabled As Boolean = True
    Private m_bMinEnabled As Boolean = True
    Private m_bMaxEnabled As Boolean = True

    Private m_bCloseVisible As Boolean = True
    Private m_bMinVisible As Boolean = True
    Private m_bMaxVisible As Boolean = True

#End Region

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' A transparent resting colour lets the control's background show through until the
        ' pointer hovers over a button.
        Me.m_CloseBackColour = Color.Transparent
        Me.m_MinBackColour = Color.Transparent
        Me.m_MaxBackColour = Color.Transparent

        Me.m_CloseHoverColour = Color.Red
        Me.m_MinHoverColour = Color.SteelBlue
        Me.m_MaxHoverColour = Color.SteelBlue

        ' Add any initialization after the InitializeComponent() call.
        Me.CloseEnabled = Me.m_bCloseEnabled
        Me.MaximiseEnabled = Me.m_bMaxEnabled
        Me.MinimiseEnabled = Me.m_bMinEnabled

        ' CloseVisible is applied before the other two visibility flags, because setting it to
        ' False hides them; applying it last would override their own flags.
        Me.CloseVisible = Me.m_bCloseVisible
        Me.MaximiseVisible = Me.m_bMaxVisible

        ' With maximise hidden, minimise moves into its slot 25 pixels left of close; for example,
        ' close at Left 100 puts minimise at 75.
        If (Me.cmdClose.Visible = True And Me.cmdMaximise.Visible = False) Then
            Me.cmdMinimise.Left = Me.cmdClose.Left - 25
        End If

        Me.MinimiseVisible = Me.m_bMinVisible

    End Sub

    ''' <summary>
    ''' Runs on every resize, but only repositions buttons in the designer; at run time the buttons
    ''' keep their layout positions.
    ''' </summary>
    Private Sub ChangedSize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        If (Me.DesignMode) Then
            ' Pins close to the right edge: a width of 200 with a 25-wide close button gives Left
            ' 175.
            Me.cmdClose.Left = Me.Width - Me.cmdClose.Width
            If Me.cmdClose.Visible And Not Me.cmdMaximise.Visible Then
                Me.cmdMinimise.Left = Me.cmdClose.Left - 25
            Else
                ' Otherwise minimise sits 25 pixels left of maximise, whose own position this
                ' handler never changes.
                Me.cmdMinimise.Left = Me.cmdMaximise.Left - 25
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hover highlight; the matching MouseLeave handler puts the resting colour back.
    ''' </summary>
    Private Sub cmdClose_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.MouseEnter
        Me.cmdClose.BackColor = Me.m_CloseHoverColour
    End Sub

    Private Sub cmdClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.MouseLeave
        Me.cmdClose.BackColor = Me.m_CloseBackColour
    End Sub

    Private Sub CloseClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Only raises the event; closing the form is left to the host's handler.
        RaiseEvent CloseForm()
    End Sub


    Private Sub MaximiseMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMaximise.MouseEnter
        Me.cmdMaximise.BackColor = Me.m_MaxHoverColour
    End Sub

    Private Sub MaximiseMouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMaximise.MouseLeave
        Me.cmdMaximise.BackColor = Me.m_MaxBackColour
    End Sub

    Private Sub MaximiseClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMaximise.Click
        ' The host decides what maximising means, such as toggling between normal and maximised.
        RaiseEvent MaximiseForm()
    End Sub

    Private Sub MinimiseMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMinimise.MouseEnter
        Me.cmdMinimise.BackColor = Me.m_MinHoverColour
    End Sub

    Private Sub MinimiseMouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMinimise.MouseLeave
        Me.cmdMinimise.BackColor = Me.m_MinBackColour
    End Sub

    Private Sub MinimiseClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMinimise.Click
        ' As with the other buttons, the host form performs the minimise.
        RaiseEvent MinimiseForm()
    End Sub

End Class
