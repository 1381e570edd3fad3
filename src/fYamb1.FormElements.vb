Imports AxWMPLib
Imports System.Data.OleDb

Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

#Region " Form elements"

#End Region

End Class
