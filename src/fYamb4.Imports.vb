Imports System.Runtime.Serialization.Formatters.Binary
Imports AxWMPLib
Imports System.Drawing.Drawing2D
Imports System.Media
Imports System.Threading


Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

End Class
