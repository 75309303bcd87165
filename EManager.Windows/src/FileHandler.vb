Imports System.IO
Imports TXTextControl
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports PdfSharp.Pdf

''' <summary>
''' Opens and saves the editor's text as RTF files the user picks, keeps track of unsaved edits,
''' and exports the text as a PDF with the passwords and permissions of dlgPdfOptions.
''' </summary>
Public Class FileHandler
    Private WithEvents tx As TextControl
    Private Dirty As Boolean
    Private FileName As String = ""
    ''' <summary>
    ''' Set by the dlgPdfOptions built for this handler; SavePDF reads its choices.
    ''' </summary>
    Friend PdfOptions As dlgPdfOptions

    Private Const RtfFilter As String = "Rich Text Files (*.rtf)|*.rtf|All Files (*.*)|*.*"

    Public Property TextControl() As TextControl
        Get
            Return tx
        End Get
        Set(ByVal value As TextControl)
            tx = value
        End Set
    End Property

    ''' <summary>
    ''' True once the text has changed since it was last opened or saved through this handler.
    ''' </summary>
    Public ReadOnly Property DocumentDirty() As Boolean
        Get
            Return Dirty
        End Get
    End Property

    ''' <summary>
    ''' The file last opened or saved; empty until then.
    ''' </summary>
    Public ReadOnly Property DocumentFileName() As String
        Get
            Return FileName
        End Get
    End Property

    Private Sub tx_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles tx.Changed
        Dirty = True
    End Sub

    Public Sub FileOpen()
        Using dlg As New OpenFileDialog
            dlg.Filter = RtfFilter
            If dlg.ShowDialog() <> DialogResult.OK Then Return
            tx.Load(dlg.FileName, StreamType.RichTextFormat)
            FileName = dlg.FileName
            Dirty = False
        End Using
    End Sub

    ''' <summary>
    ''' A document without a file yet asks for one first.
    ''' </summary>
    Public Sub FileSave()
        If FileName = "" Then
            FileSaveAs()
            Return
        End If
        tx.Save(FileName, StreamType.RichTextFormat)
        Dirty = False
    End Sub

    ''' <summary>
    ''' Cancelling the file dialog leaves the document and its file name as they were.
    ''' </summary>
    Public Sub FileSaveAs()
        Using dlg As New SaveFileDialog
            dlg.Filter = RtfFilter
            dlg.DefaultExt = "rtf"
            If dlg.ShowDialog() <> DialogResult.OK Then Return
            FileName = dlg.FileName
        End Using
        FileSave()
    End Sub

    ''' <summary>
    ''' The text as the reader sees it, with line feeds between paragraphs.
    ''' </summary>
    Friend Shared Function PlainText(ByVal tx As TextControl) As String
        Return tx.Text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
    End Function

#Region "PDF"
    Private Const Margin As Double = 56
    Private Pdf As PdfDocument
    Private Gfx As XGraphics
    Private Y As Double

    ''' <summary>
    ''' Writes the plain text to the file named in dlgPdfOptions, in word-wrapped lines on A4
    ''' pages; a page break character starts a new page. A document password makes the reader ask
    ''' for it; the permission password guards the printing, change and copy rights.
    ''' </summary>
    Public Sub SavePDF()
        If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New TextFontResolver
        Dim font As New XFont("Arial", 11)
        Pdf = New PdfDocument
        NewPage()
        Dim width As Double = Gfx.PageSize.Width - 2 * Margin
        Dim chunks() As String = PlainText(tx).Split(ControlChars.FormFeed)
        For c As Integer = 0 To chunks.Length - 1
            If c > 0 Then NewPage()
            For Each para As String In chunks(c).Split(ControlChars.Lf)
                Dim line As String = ""
                For Each word As String In para.Split(" "c)
                    If line <> "" AndAlso Gfx.MeasureString(line & " " & word, font).Width > width Then
                        WriteLine(line, font)
                        line = word
                    Else
                        line = If(line = "", word, line & " " & word)
                    End If
                Next
                WriteLine(line, font)
            Next
        Next
        Gfx.Dispose()
        With Pdf.SecuritySettings
            .UserPassword = PdfOptions.DocumentPassword & ""
            .OwnerPassword = PdfOptions.PermissionPassword & ""
            .PermitPrint = PdfOptions.PrintingAllowed <> "None"
            .PermitFullQualityPrint = PdfOptions.PrintingAllowed = "High Resolution"
            .PermitFormsFill = PdfOptions.ChangesAllowed <> "None"
            .PermitAnnotations = PdfOptions.ChangesAllowed = "Comments" OrElse PdfOptions.ChangesAllowed = "Any"
            .PermitModifyDocument = PdfOptions.ChangesAllowed = "Any"
            .PermitAssembleDocument = PdfOptions.ChangesAllowed = "Any"
            ' Screen readers take the text out the same way copying does.
            .PermitExtractContent = PdfOptions.EnableCopy <> 0 OrElse PdfOptions.EnableContents <> 0
        End With
        Pdf.Save(PdfOptions.FileName)
        Pdf = Nothing
    End Sub

    Private Sub NewPage()
        If Gfx IsNot Nothing Then Gfx.Dispose()
        Gfx = XGraphics.FromPdfPage(Pdf.AddPage())
        Y = Margin
    End Sub

    Private Sub WriteLine(ByVal line As String, ByVal font As XFont)
        If Y + font.GetHeight() > Gfx.PageSize.Height - Margin Then NewPage()
        Gfx.DrawString(line, font, XBrushes.Black, Margin, Y, XStringFormats.TopLeft)
        Y += font.GetHeight()
    End Sub

    ''' <summary>
    ''' Gives PDFsharp one TrueType face for every font name: Arial from the system's font folder,
    ''' or DejaVu Sans where there is no Arial.
    ''' </summary>
    Private Class TextFontResolver
        Implements IFontResolver

        Public Function ResolveTypeface(ByVal familyName As String, ByVal bold As Boolean, ByVal italic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
            Return New FontResolverInfo("Text")
        End Function

        Public Function GetFont(ByVal faceName As String) As Byte() Implements IFontResolver.GetFont
            For Each folder As String In {Environment.GetFolderPath(Environment.SpecialFolder.Fonts), "/usr/share/fonts"}
                If folder = "" OrElse Not Directory.Exists(folder) Then Continue For
                For Each name As String In {"arial.ttf", "DejaVuSans.ttf"}
                    Dim found() As String = Directory.GetFiles(folder, name, SearchOption.AllDirectories)
                    If found.Length > 0 Then Return File.ReadAllBytes(found(0))
                Next
            Next
            Throw New FileNotFoundException("No TrueType font for the PDF was found.")
        End Function
    End Class
#End Region

End Class
