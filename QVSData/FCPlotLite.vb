''' <summary>
''' Declares a designer-generated Windows Forms form type whose body declares no members.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class FCPlotLite
    Inherits System.Windows.Forms.Form

End Class
