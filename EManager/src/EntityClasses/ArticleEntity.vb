' Article is a document subtype that only presets its Discrimator value to 2 when constructed.
Namespace EntityClasses
Public Class ArticleEntity
    Inherits EManager.EntityClasses.DocumentEntity
    Public Sub New()
        Me.Discrimator = 2

    End Sub
End Class
End Namespace
