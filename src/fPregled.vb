''' <summary>
''' Declares the public class fPregled, whose body here adds no members.
''' </summary>
Public Class fPregled

End Class
