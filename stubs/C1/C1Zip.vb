' Stand-in for the ComponentOne C1.C1Zip archive classes, written from the project's callers
' (003 Database.vb backup and restore). Each call opens the archive through
' System.IO.Compression, does its work and closes it again, so no handle is left open.
Imports System.IO
Imports System.IO.Compression

Namespace C1.C1Zip

    Public Class C1ZipFile
        Private fEntries As C1ZipEntryCollection

        ''' <summary>Makes a new, empty archive at Path (an existing file is replaced).</summary>
        Public Sub Create(ByVal Path As String)
            If File.Exists(Path) Then File.Delete(Path)
            ZipFile.Open(Path, ZipArchiveMode.Create).Dispose()
            Open(Path)
        End Sub

        Public Sub Open(ByVal Path As String)
            fEntries = New C1ZipEntryCollection(Path)
        End Sub

        Public ReadOnly Property Entries() As C1ZipEntryCollection
            Get
                Return fEntries
            End Get
        End Property

        Public Shared Function IsZipFile(ByVal Path As String) As Boolean
            Try
                ZipFile.OpenRead(Path).Dispose()
                Return True
            Catch
                Return False
            End Try
        End Function
    End Class

    Public Class C1ZipEntry
        Private fName As String
        Friend Sub New(ByVal Name As String)
            fName = Name
        End Sub
        Public ReadOnly Property FileName() As String
            Get
                Return fName
            End Get
        End Property
    End Class

    Public Class C1ZipEntryCollection
        Implements IEnumerable(Of C1ZipEntry)
        Private ReadOnly fPath As String

        Friend Sub New(ByVal Path As String)
            fPath = Path
        End Sub

        ''' <summary>Adds the file under its own name; an entry of that name is replaced.</summary>
        Public Sub Add(ByVal FileName As String)
            Using z As ZipArchive = ZipFile.Open(fPath, ZipArchiveMode.Update)
                Dim name As String = Path.GetFileName(FileName)
                Dim old As ZipArchiveEntry = z.GetEntry(name)
                If old IsNot Nothing Then old.Delete()
                ' Shared read, so a file another process holds open (the database) can still be copied.
                Using src As New FileStream(FileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite), dst As Stream = z.CreateEntry(name).Open()
                    src.CopyTo(dst)
                End Using
            End Using
        End Sub

        Public Sub Extract(ByVal EntryName As String, ByVal Destination As String)
            Using z As ZipArchive = ZipFile.OpenRead(fPath)
                Dim e As ZipArchiveEntry = z.GetEntry(EntryName)
                If e Is Nothing Then Throw New FileNotFoundException("No entry " & EntryName & " in " & fPath)
                e.ExtractToFile(Destination, True)
            End Using
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of C1ZipEntry) Implements IEnumerable(Of C1ZipEntry).GetEnumerator
            Using z As ZipArchive = ZipFile.OpenRead(fPath)
                Return z.Entries.Select(Function(e) New C1ZipEntry(e.FullName)).ToList().GetEnumerator()
            End Using
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

End Namespace
