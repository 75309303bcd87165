''' <summary>
''' Declares an empty class with no members, so it adds no behavior.
''' </summary>
Public Class Form1

End Class
