''' <summary>
''' Declares a designer-generated Windows Forms form, hidden from COM, whose body declares no
''' members.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.Runtime.InteropServices.ComVisible(False)> _
    Public Class FDisplayDataLite
    Inherits System.Windows.Forms.Form

End Class
