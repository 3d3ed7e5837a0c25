''' <summary>
''' Class to handle the selecting of dates, not just location one date
''' </summary>
Public Class FDateSelect
    Inherits System.Windows.Forms.Form

    Private m_dteStart As Date
    Private m_dteEnd As Date
    ''' <summary>
    ''' Matches the spinner's initial value; it is only updated when OK is pressed.
    ''' </summary>
    Private m_ndecMinMag As Decimal = 1
    ''' <summary>
    ''' Boolean
    ''' </summary>
    Private m_bCancelled As Boolean = False
    ''' <summary>
    ''' Return the selected starting date
    ''' </summary>
    Friend ReadOnly Property SelectedStartDate() As Date
        Get
            Return m_dteStart
        End Get
    End Property
    ''' <summary>
    ''' Return the selected ending date
    ''' </summary>
    Friend ReadOnly Property SelectedFinishDate() As Date
        Get
            Return m_dteEnd
        End Get
    End Property
    Friend ReadOnly Property MinimumMagnitude() As Decimal
        Get
            Return m_ndecMinMag
        End Get
    End Property
    ''' <summary>
    ''' Return the true if the user has cancelled the form
    ''' </summary>
    Friend ReadOnly Property UserCancelled() As Boolean
        Get
            Return m_bCancelled
        End Get
    End Property
    ''' <summary>
    ''' Set up the dates to be either the current date (UTC), or thereabouts
    ''' </summary>
    Private Sub FDateSelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Today is the local date, not UTC, as the form's warning label says.
        m_dteEnd = Today
        ' go to two weeks ago
        m_dteStart = Today.AddDays(-14)

        mcalEnd.MaxDate = m_dteEnd
        mcalEnd.SetDate(m_dteEnd)

        ' The start is capped at today but not at the chosen end date.
        mcalStart.MaxDate = m_dteEnd
        mcalStart.SetDate(m_dteStart)

        MGeneral.CreateColourValue(Me.BackColor, Me.ForeColor)

    End Sub

    Private Sub mcalEnd_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mcalEnd.DateSelected
        m_dteEnd = e.Start
    End Sub

    Private Sub mcalStart_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mcalStart.DateSelected
        m_dteStart = e.Start
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        m_bCancelled = True
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Callers read UserCancelled rather than the dialog result.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        m_bCancelled = False

        ' Read the calendars directly, because DateSelected does not fire for keyboard navigation,
        ' so the fields may hold stale dates.
        m_dteEnd = mcalEnd.SelectionStart
        m_dteStart = mcalStart.SelectionStart
        m_ndecMinMag = nudMagMin.Value
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
End Class
