Namespace EntityClasses
Public Class EbookEntity
    Inherits EManager.EntityClasses.DocumentEntity
    Public Sub New()
        ' Discrimator value 1 marks this document record as an ebook.
        Me.Discrimator = DocumentTypes.Ebook

    End Sub
End Class
End Namespace
