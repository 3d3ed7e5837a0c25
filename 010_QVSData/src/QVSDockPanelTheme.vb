Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' The theme of the list window's dock panel. DockPanelSuite 3 docks content only on a panel
''' whose Theme is set to a theme other than its internal default, and its theme packages cannot
''' be had here; this theme takes the parts (the factories of its extender) of that internal
''' default theme.
''' </summary>
Public Class QVSDockPanelTheme
    Inherits ThemeBase

    Public Sub New()
        Dim defaultTheme As ThemeBase = CType(Activator.CreateInstance(GetType(ThemeBase).Assembly.GetType("WeifenLuo.WinFormsUI.Docking.DefaultTheme"), True), ThemeBase)

        For Each part As Reflection.PropertyInfo In GetType(DockPanelExtender).GetProperties()
            If part.CanWrite AndAlso part.GetValue(defaultTheme.Extender, Nothing) IsNot Nothing Then
                part.SetValue(Extender, part.GetValue(defaultTheme.Extender, Nothing), Nothing)
            End If
        Next
    End Sub

End Class
