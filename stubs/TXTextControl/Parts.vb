' Stand-in for the TX Text Control document parts (images, text frames, hypertext links and their
' collections), written from the project's callers. Each part is held as an object with its
' place in the text; what plain RTF can carry is written into the text (a link's text, an
' image as a picture or, where the box takes no pictures, as a placeholder).
Imports System.ComponentModel
Imports System.IO

Namespace TXTextControl

    Public Enum ImageSaveMode
        InlinedStream
    End Enum

    Public Enum ImageInsertionMode
        AsCharacter
    End Enum

    Public Enum TextFrameInsertionMode
        AsCharacter
    End Enum

    ''' <summary>The parts of one kind in a document, in text order; GetItem is the one at the input position.</summary>
    Public Class PartCollection(Of T As Class)
        Implements IEnumerable(Of T)
        Friend ReadOnly Owner As TextControl

        Friend Sub New(ByVal owner As TextControl)
            Me.Owner = owner
        End Sub

        Public Function GetItem() As T
            Return Owner.CurrentOf(Of T)()
        End Function

        ''' <summary>Takes the part out of the document together with its text.</summary>
        Public Function Remove(ByVal item As T) As Boolean
            If Owner.SpanOf(item) Is Nothing Then Return False
            Owner.Remove(item)
            Return True
        End Function

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return Owner.PartsOf(Of T)().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class Image
        Public Property FileName As String = ""
        Public Property SaveMode As ImageSaveMode
        <[ReadOnly](True)> Public Property Size As Size
    End Class

    Public Class ImageCollection
        Inherits PartCollection(Of Image)
        Friend Sub New(ByVal owner As TextControl)
            MyBase.New(owner)
        End Sub

        ''' <summary>
        ''' Inserts the image at position (-1: the input position). An image without a file name
        ''' asks for one; False when none is chosen. The picture goes into the RTF as PNG data.
        ''' </summary>
        Public Function Add(ByVal image As Image, ByVal alignment As HorizontalAlignment, ByVal position As Integer, ByVal mode As ImageInsertionMode) As Boolean
            If image.FileName = "" Then
                Using dlg As New OpenFileDialog With {.Title = "Insert Image", .Filter = "Images|*.png;*.jpg;*.jpeg;*.gif;*.bmp|All files|*.*"}
                    If dlg.ShowDialog(Owner.FindForm()) <> DialogResult.OK Then Return False
                    image.FileName = dlg.FileName
                End Using
            End If
            Dim rtf As String
            Using bmp As New Bitmap(image.FileName), ms As New MemoryStream()
                image.Size = bmp.Size
                bmp.Save(ms, Imaging.ImageFormat.Png)
                rtf = String.Format("{{\rtf1{{\pict\pngblip\picw{0}\pich{1}\picwgoal{2}\pichgoal{3} {4}}}}}", bmp.Width, bmp.Height,
                                    CInt(bmp.Width * 1440 / bmp.HorizontalResolution), CInt(bmp.Height * 1440 / bmp.VerticalResolution), BitConverter.ToString(ms.ToArray()).Replace("-", ""))
            End Using
            Owner.Insert(image, position, "[Image: " & Path.GetFileName(image.FileName) & "]", rtf)
            Return True
        End Function
    End Class

    Public Class TextFrame
        Public Sub New(ByVal size As Size)
            Me.Size = size
        End Sub
        ''' <summary>Size in twips.</summary>
        Public Property Size As Size
        ''' <summary>The frame's own text.</summary>
        Public Property Text As String = ""
    End Class

    Public Class TextFrameCollection
        Inherits PartCollection(Of TextFrame)
        Friend Sub New(ByVal owner As TextControl)
            MyBase.New(owner)
        End Sub

        ''' <summary>Anchors the frame at position (-1: the input position); it takes no characters of the text.</summary>
        Public Function Add(ByVal frame As TextFrame, ByVal alignment As HorizontalAlignment, ByVal position As Integer, ByVal mode As TextFrameInsertionMode) As Boolean
            Owner.Insert(frame, position, "")
            Return True
        End Function
    End Class

    Public Class HypertextLink
        Private fText As String
        Friend Doc As TextControl

        Public Sub New(ByVal text As String, ByVal target As String)
            fText = text
            Me.Target = target
        End Sub

        Public Property Target As String

        Private ReadOnly Property Place As TextControl.Span
            Get
                Return If(Doc Is Nothing, Nothing, Doc.SpanOf(Me))
            End Get
        End Property

        ''' <summary>The link's text as it now stands in the document.</summary>
        Public ReadOnly Property Text As String
            Get
                Dim sp = Place
                Return If(sp Is Nothing, fText, Doc.Text.Substring(sp.Pos, sp.Len))
            End Get
        End Property

        ''' <summary>First character, counted from 1; 0 when not in a document.</summary>
        Public ReadOnly Property Start As Integer
            Get
                Dim sp = Place
                Return If(sp Is Nothing, 0, sp.Pos + 1)
            End Get
        End Property

        Public ReadOnly Property Length As Integer
            Get
                Dim sp = Place
                Return If(sp Is Nothing, 0, sp.Len)
            End Get
        End Property
    End Class

    Public Class HypertextLinkCollection
        Inherits PartCollection(Of HypertextLink)
        Friend Sub New(ByVal owner As TextControl)
            MyBase.New(owner)
        End Sub

        ''' <summary>Writes the link's text at the input position.</summary>
        Public Function Add(ByVal link As HypertextLink) As Boolean
            link.Doc = Owner
            Owner.Insert(link, -1, link.Text)
            Return True
        End Function
    End Class

End Namespace
