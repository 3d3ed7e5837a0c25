' A pop-up form shows a prepared DataTable in a grid, places itself at a chosen edge, corner or
' centre of the screen's working area, and closes on its own after a countdown. The caller sets
' MagsTable and DisplayPosition, then shows the form. Load starts tmrClose, and each tick counts
' down m_intCount. The control box's close event and the final tick both stop the timer before
' closing.
Option Explicit On

Public Class MagNotePopup
    ''' <summary>
    ''' Ticks left before auto-close, so the popup's lifetime is 30 tmrClose intervals; it is not
    ''' reset when the form is shown again.
    ''' </summary>
    Private m_intCount As Integer = 30
    Private m_bClosing As Boolean = False
    Private m_intFinalTop As Integer = 0
    Private m_bCurrentTop As Integer = 0
    Private m_intPerHitMove As Integer = 0
    Public WriteOnly Property MagsTable As DataTable
        Set(value As DataTable)
            'Assumes that the data is shaped for output.
            dgvData.DataSource = value
        End Set
    End Property
    Public WriteOnly Property DisplayPosition As QVSConfiguration.EnumSets.puPositions
        Set(value As QVSConfiguration.EnumSets.puPositions)
            Dim ptDisplayPos As Point
            Dim rcWA As New Rectangle
            ' Passing an empty rectangle at the origin returns the working area of the display
            ' containing that point, which excludes the taskbar.
            rcWA = Screen.GetWorkingArea(rcWA)

            Select Case value
                Case Is = QVSConfiguration.EnumSets.puPositions.pupBottomLeft
                    ptDisplayPos.Y = rcWA.Bottom - Me.Height
                    ptDisplayPos.X = rcWA.Left
                Case Is = QVSConfiguration.EnumSets.puPositions.pupBottomRight
                    ptDisplayPos.Y = rcWA.Bottom - Me.Height
                    ptDisplayPos.X = rcWA.Right - Me.Width
                Case Is = QVSConfiguration.EnumSets.puPositions.pupMiddleBottom
                    ptDisplayPos.Y = rcWA.Bottom - Me.Height
                    ' Centre is the half-width of the working area minus half the form width, e.g.
                    ' 1920 wide and a 400-wide form gives X = 960 - 200 = 760.
                    ptDisplayPos.X = (rcWA.Right - rcWA.Left) \ 2 - Me.Width \ 2
                Case Is = QVSConfiguration.EnumSets.puPositions.pupMiddleTop
                    ptDisplayPos.Y = rcWA.Top
                    ptDisplayPos.X = (rcWA.Right - rcWA.Left) \ 2 - Me.Width \ 2
                Case Is = QVSConfiguration.EnumSets.puPositions.pupTopLeft
                    ptDisplayPos.Y = rcWA.Top
                    ptDisplayPos.X = rcWA.Left
                Case Is = QVSConfiguration.EnumSets.puPositions.pupTopRight
                    ptDisplayPos.Y = rcWA.Top
                    ptDisplayPos.X = rcWA.Right - Me.Width
                Case Is = QVSConfiguration.EnumSets.puPositions.CenterScreen
                    ptDisplayPos.Y = (rcWA.Bottom - rcWA.Top) \ 2 - Me.Height \ 2
                    ptDisplayPos.X = (rcWA.Right - rcWA.Left) \ 2 - Me.Width \ 2
            End Select
            ' Any value not matched above leaves the point at its default, so the form goes to
            ' 0,0.
            Me.Location = ptDisplayPos
        End Set
    End Property
    Private Sub ShutForm() Handles BrirenixControlBox1.CloseForm
        ' The timer stops first so a pending tick cannot call Close on a form that is already
        ' closing.
        tmrClose.Enabled = False
        m_bClosing = True
        Me.Close()
    End Sub

    Private Sub FPopup_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        dgvData.Refresh()
        tmrClose.Enabled = True
    End Sub

    Private Sub tmrClose_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrClose.Tick
        m_intCount -= 1
        If m_intCount = 0 Then
            tmrClose.Enabled = False
            m_bClosing = True
            Me.Close()
        End If
    End Sub

End Class
