Partial Public Class fYamb2

#Region "Deklaracije"
    Inherits System.Windows.Forms.Form

#End Region

End Class
