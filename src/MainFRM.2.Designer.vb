Partial Class MainFRM
    Inherits System.Windows.Forms.Form

End Class
