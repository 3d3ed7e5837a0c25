Partial Class FGMapper
    Inherits System.Windows.Forms.Form

End Class
