Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' The theme of the list window's dock panel. DockPanelSuite 3 docks content only on a panel
''' whose Theme is set to a theme other than its internal default, and its theme packages cannot
''' be had here. This theme takes the parts (the factories of its extender) of that internal
''' default theme, whose auto-hide strip is empty (no height, no tabs) and whose auto-hide window
''' leaves its pane unsized, and gives them its own: the criteria, providers and edit panels
''' docked at the side open from their tabs.
''' </summary>
Public Class QVSDockPanelTheme
    Inherits ThemeBase

    ''' <param name="PanelSkin">The colours of the panel's tabs and strips (the form's designer skin).</param>
    Public Sub New(ByVal PanelSkin As DockPanelSkin)
        Skin = PanelSkin
        Dim defaultTheme As ThemeBase = CType(Activator.CreateInstance(GetType(ThemeBase).Assembly.GetType("WeifenLuo.WinFormsUI.Docking.DefaultTheme"), True), ThemeBase)

        For Each part As Reflection.PropertyInfo In GetType(DockPanelExtender).GetProperties()
            If part.CanWrite AndAlso part.GetValue(defaultTheme.Extender, Nothing) IsNot Nothing Then
                part.SetValue(Extender, part.GetValue(defaultTheme.Extender, Nothing), Nothing)
            End If
        Next
        Extender.AutoHideStripFactory = New AutoHideStripFactory
        Extender.AutoHideWindowFactory = New AutoHideWindowFactory
    End Sub

    Private Class AutoHideStripFactory
        Implements DockPanelExtender.IAutoHideStripFactory

        Public Function CreateAutoHideStrip(ByVal panel As DockPanel) As AutoHideStripBase Implements DockPanelExtender.IAutoHideStripFactory.CreateAutoHideStrip
            Return New TabStrip(panel)
        End Function
    End Class

    ''' <summary>
    ''' One tab per auto-hidden content along each side, showing its tab text (written downwards on
    ''' the left and right sides). Pointing at or clicking a tab slides its content out.
    ''' </summary>
    Private Class TabStrip
        Inherits AutoHideStripBase

        Private Shared ReadOnly States As DockState() = {DockState.DockLeftAutoHide, DockState.DockRightAutoHide, DockState.DockTopAutoHide, DockState.DockBottomAutoHide}

        Public Sub New(ByVal panel As DockPanel)
            MyBase.New(panel)
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
            BackColor = SystemColors.ControlLight
        End Sub

        Protected Overrides Function MeasureHeight() As Integer
            Return Font.Height + 8
        End Function

        ''' <summary>
        ''' Each side's tabs follow one another from the start of that side's strip.
        ''' </summary>
        Private Function Layout() As List(Of KeyValuePair(Of Tab, Rectangle))
            Dim tabs As New List(Of KeyValuePair(Of Tab, Rectangle))

            For Each state As DockState In States
                Dim strip As Rectangle = GetTabStripRectangle(state)
                Dim vertical As Boolean = (state = DockState.DockLeftAutoHide OrElse state = DockState.DockRightAutoHide)
                Dim pos As Integer = If(vertical, strip.Top, strip.Left)

                For Each pane As Pane In GetPanes(state)
                    For Each tab As Tab In pane.AutoHideTabs
                        Dim length As Integer = TextRenderer.MeasureText(tab.Content.DockHandler.TabText, Font).Width + 16
                        If vertical Then
                            tabs.Add(New KeyValuePair(Of Tab, Rectangle)(tab, New Rectangle(strip.Left, pos, strip.Width, length)))
                        Else
                            tabs.Add(New KeyValuePair(Of Tab, Rectangle)(tab, New Rectangle(pos, strip.Top, length, strip.Height)))
                        End If
                        pos += length + 2
                    Next
                    pos += 6
                Next
            Next
            Return tabs
        End Function

        Protected Overrides Function GetTabBounds(ByVal tab As Tab) As Rectangle
            For Each placed As KeyValuePair(Of Tab, Rectangle) In Layout()
                If placed.Key Is tab Then Return placed.Value
            Next
            Return Rectangle.Empty
        End Function

        Protected Overrides Function HitTest(ByVal point As Point) As IDockContent
            For Each placed As KeyValuePair(Of Tab, Rectangle) In Layout()
                If placed.Value.Contains(point) Then Return placed.Key.Content
            Next
            Return Nothing
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Using sf As New StringFormat
                sf.Alignment = StringAlignment.Center
                sf.LineAlignment = StringAlignment.Center
                For Each placed As KeyValuePair(Of Tab, Rectangle) In Layout()
                    Dim r As Rectangle = placed.Value
                    e.Graphics.FillRectangle(SystemBrushes.Control, r)
                    e.Graphics.DrawRectangle(SystemPens.ControlDark, r.X, r.Y, r.Width - 1, r.Height - 1)
                    If r.Height > r.Width Then
                        ' Side tabs: the text runs downwards, turned a quarter about the tab's centre.
                        Dim state As Drawing2D.GraphicsState = e.Graphics.Save()
                        e.Graphics.TranslateTransform(r.X + r.Width / 2.0F, r.Y + r.Height / 2.0F)
                        e.Graphics.RotateTransform(90)
                        e.Graphics.DrawString(placed.Key.Content.DockHandler.TabText, Font, SystemBrushes.ControlText,
                                              New RectangleF(-r.Height / 2.0F, -r.Width / 2.0F, r.Height, r.Width), sf)
                        e.Graphics.Restore(state)
                    Else
                        e.Graphics.DrawString(placed.Key.Content.DockHandler.TabText, Font, SystemBrushes.ControlText, r, sf)
                    End If
                Next
            End Using
        End Sub
    End Class

    Private Class AutoHideWindowFactory
        Implements DockPanelExtender.IAutoHideWindowFactory

        Public Function CreateAutoHideWindow(ByVal panel As DockPanel) As DockPanel.AutoHideWindowControl Implements DockPanelExtender.IAutoHideWindowFactory.CreateAutoHideWindow
            Return New AutoHideWindow(panel)
        End Function
    End Class

    ''' <summary>
    ''' The window an auto-hidden panel slides out in: the active pane fills it beside the splitter
    ''' on the side facing the document, and the other panes wait out of sight.
    ''' </summary>
    Private Class AutoHideWindow
        Inherits DockPanel.AutoHideWindowControl

        Public Sub New(ByVal panel As DockPanel)
            MyBase.New(panel)
        End Sub

        Protected Overrides Sub OnLayout(ByVal levent As LayoutEventArgs)
            Dim splitterSide As DockStyle = DockStyle.None

            Select Case DockState
                Case DockState.DockLeftAutoHide
                    splitterSide = DockStyle.Right
                Case DockState.DockRightAutoHide
                    splitterSide = DockStyle.Left
                Case DockState.DockTopAutoHide
                    splitterSide = DockStyle.Bottom
                Case DockState.DockBottomAutoHide
                    splitterSide = DockStyle.Top
            End Select
            If m_splitter IsNot Nothing Then m_splitter.Dock = splitterSide

            Dim shown As Rectangle = DisplayingRectangle
            Dim hidden As New Rectangle(-shown.Width, shown.Y, shown.Width, shown.Height)
            For Each child As Control In Controls
                Dim pane As DockPane = TryCast(child, DockPane)
                If pane IsNot Nothing Then pane.Bounds = If(pane Is ActivePane, shown, hidden)
            Next
            MyBase.OnLayout(levent)
        End Sub
    End Class

End Class
