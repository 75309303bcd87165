''' <summary>
''' The content manager's home page: the program's name and what each page of the ribbon holds.
''' </summary>
Public Class uiHomePage

End Class
