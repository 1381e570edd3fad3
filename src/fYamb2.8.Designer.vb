Partial Class fYamb2
    Inherits System.Windows.Forms.Form

End Class
