<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FGeophysicalReport
    Inherits System.Windows.Forms.Form

End Class
