Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form
#Region "Declarations"
#Region "Labels"

#End Region

#End Region

End Class
