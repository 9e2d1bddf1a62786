''' <summary>
''' Declares a class with no members of its own, adding no behavior.
''' </summary>
Public Class Form1

End Class
