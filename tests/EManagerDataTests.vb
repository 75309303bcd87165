Imports System.IO
Imports FirebirdSql.Data.FirebirdClient
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager
Imports EManager.EntityClasses
Imports EManager.CollectionClasses
Imports EManager.HelperClasses
Imports Xunit

''' <summary>
''' 002's data layer on a fresh embedded database made from 003's CreateDatabase.sql, connected the
''' way 003 connects (DbUtils.ActualConnectionString). The tests share the database: each makes its
''' own rows and checks only those.
''' </summary>
Public Class EManagerDataTests
    Private Shared ConnectionString As String
    ''' <summary>
    ''' VB runs shared field initializers once per type, so one database serves every test in the
    ''' class. If MakeDatabase throws, each test fails at type initialization.
    ''' </summary>
    Private Shared ReadOnly Ready As Boolean = MakeDatabase()

    Private Shared Function MakeDatabase() As Boolean
        ' The "N" format gives 32 hex digits, so each run gets its own file in the temp folder.
        Dim file = Path.Combine(Path.GetTempPath(), "emanager-" & Guid.NewGuid().ToString("N") & ".fdb")
        ' ServerType=1 makes FirebirdClient use the embedded server, with no separate server
        ' process.
        Dim cs = "User=SYSDBA;Password=masterkey;Database=" & file & ";ServerType=1;Charset=UTF8"
        FbConnection.CreateDatabase(cs)
        Dim script = IO.File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CreateDatabase.sql"))
        Using conn As New FbConnection(cs)
            conn.Open()
            ' The script is cut at every semicolon and each piece runs as its own statement, so
            ' the script must have no semicolon inside a statement. Empty pieces, such as after a
            ' final semicolon, are skipped.
            For Each statement In script.Split(";"c).Select(Function(s) s.Trim()).Where(Function(s) s <> "")
                Using cmd As New FbCommand(statement, conn)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
        ' The connection string is set only after the whole script has run.
        ConnectionString = cs
        Return True
    End Function

    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test checks that the database is ready
    ''' and points DbUtils at it first.
    ''' </summary>
    Public Sub New()
        Assert.True(Ready)
        DbUtils.ActualConnectionString = ConnectionString
    End Sub

    ''' <summary>
    ''' This gives 12 hex digits, enough to keep one test's rows apart from the others in the shared
    ''' database.
    ''' </summary>
    Private Shared Function Tag() As String
        Return Guid.NewGuid().ToString("N").Substring(0, 12)
    End Function

    <Fact>
    Public Sub ContactIsSavedFetchedChangedAndDeleted()
        Dim contact As New ContactEntity()
        contact.Name = "Ann"
        Assert.True(contact.Save())
        Assert.False(contact.IsNew)
        Dim fetched As New ContactEntity(contact.Id)
        Assert.False(fetched.IsNew)
        ' 36 characters is the length of a hyphenated GUID string.
        Assert.Equal(36, fetched.Id.Length)
        Assert.Equal(contact.Id, fetched.Id)
        Assert.Equal("Ann", fetched.Name)
        fetched.City = "Oslo"
        Assert.True(fetched.Save())
        Assert.Equal("Oslo", New ContactEntity(contact.Id).City)
        Assert.True(fetched.Delete())
        Assert.True(New ContactEntity(contact.Id).IsNew)
    End Sub

    <Fact>
    Public Sub MissingRowsLeaveEntitiesNewAndWritesFail()
        ' A fresh random GUID matches no row, so the fetch leaves the entity new.
        Dim missing As New ContactEntity(Guid.NewGuid().ToString())
        Assert.True(missing.IsNew)
        Assert.False(New NoteEntity().FetchUsingPK(Guid.NewGuid().ToString()))
        Assert.False(missing.Delete())
        ' A row deleted behind an entity's back: its update finds nothing to change.
        Dim contact As New ContactEntity()
        contact.Name = "Gone"
        contact.Save()
        ' The stale copy was read before the row was deleted, so its later Save finds no row to
        ' update and returns False.
        Dim stale As New ContactEntity(contact.Id)
        contact.Delete()
        stale.Name = "Back"
        Assert.False(stale.Save())
    End Sub

    <Fact>
    Public Sub TransactionCommitsOrRollsBack()
        Dim kept As New ContactEntity(), dropped As New ContactEntity()
        Dim tx As New HelperClasses.Transaction(IsolationLevel.ReadCommitted, "kept")
        ' The entity is added to the transaction before Save, so the save runs inside it and
        ' follows its commit or rollback.
        tx.Add(kept)
        kept.Save()
        tx.Commit()
        tx = New HelperClasses.Transaction(IsolationLevel.ReadCommitted, "dropped")
        tx.Add(dropped)
        dropped.Save()
        tx.Rollback()
        Assert.False(New ContactEntity(kept.Id).IsNew)
        Assert.True(New ContactEntity(dropped.Id).IsNew)
    End Sub

    <Fact>
    Public Sub EbooksAndArticlesComeBackByKind()
        Dim ebook As New EbookEntity(), article As New ArticleEntity()
        ebook.Name = "E " & Tag()
        article.Name = "A " & Tag()
        Assert.True(ebook.Save())
        Assert.True(article.Save())
        Dim ebooks = DocumentEntity.GetEbooks(), articles = DocumentEntity.GetArticles()
        ' CInt is needed because Discrimator holds the enum's integer value.
        Assert.All(ebooks, Sub(d) Assert.Equal(CInt(DocumentTypes.Ebook), d.Discrimator))
        Assert.All(articles, Sub(d) Assert.Equal(CInt(DocumentTypes.Article), d.Discrimator))
        Assert.Contains(ebooks, Function(d) d.Id = ebook.Id AndAlso d.Name = ebook.Name)
        Assert.Contains(articles, Function(d) d.Id = article.Id)
        Assert.DoesNotContain(ebooks, Function(d) d.Id = article.Id)
    End Sub

    <Fact>
    Public Sub CollectionFiltersSortsAndLimits()
        Dim company = Tag()
        For Each n In {"b", "c", "a"}
            Dim c As New ContactEntity()
            ' a and b live in Oslo, and c in Rome.
            c.Name = n : c.Companyname = company : c.City = If(n = "c", "Rome", "Oslo")
            c.Save()
        Next
        Dim byName As New SortExpression(New SortClause(ContactFields.Name, SortOperator.Descending))
        Dim filter As New PredicateExpression(ContactFields.Companyname = company)
        ' The filter is the tag AND (Oslo OR name like c%). a and b match by city and c by name,
        ' and the descending sort gives c, b, a.
        filter.AddWithAnd(New PredicateExpression(ContactFields.City = "Oslo").AddWithOr(New FieldLikePredicate(ContactFields.Name, "c%")))
        Dim contacts As New ContactCollection()
        contacts.GetMulti(filter, 0, byName, Nothing)
        Assert.Equal({"c", "b", "a"}, contacts.Select(Function(c) c.Name))
        ' A limit of 2 is applied after sorting, so it keeps c and b.
        contacts.GetMulti(filter, 2, byName, Nothing)
        Assert.Equal({"c", "b"}, contacts.Select(Function(c) c.Name))
        ' The tag AND not Oslo leaves only c.
        contacts.GetMulti(New PredicateExpression(ContactFields.Companyname = company).AddWithAnd(ContactFields.City <> "Oslo"))
        Assert.Equal("c", contacts.Single().Name)
    End Sub

    <Fact>
    Public Sub ResoldContentIsFilteredThroughItsRightsAndFoundByLocation()
        Dim niche = Tag()
        Dim right As New ContentuseEntity()
        right.Righttype = "Resell " & niche
        Assert.True(right.Save())
        Dim content As New ResellercontentEntity()
        content.Name = "Pack" : content.Filetype = "pdf" : content.Niche = niche : content.Filelocation = "/data/" & niche & ".pdf"
        Assert.True(content.Save())
        Dim use As New DocumentuseEntity()
        ' The use row joins content to right through the right's type text, which the Documentuse
        ' and ContentuseCollectionViaDocumentuse reads below follow.
        use.Documentright = right.Righttype : use.Contentid = content.Id
        Assert.True(use.Save())
        Dim fetched As New ResellercontentEntity(content.Id)
        Assert.False(fetched.IsNew)
        Assert.Equal(content.Id, fetched.Contentid)
        Assert.Equal(content.Filelocation, fetched.Filelocation)
        Assert.Equal(right.Righttype, fetched.Documentuse.Single().Documentright)
        Assert.Equal(right.Righttype, fetched.ContentuseCollectionViaDocumentuse.Single().Righttype)
        ' The arguments run file type, right type, niche and a last field left empty. A matching
        ' pdf is found.
        Assert.Contains(ResellercontentEntity.FilterContent("pdf", right.Righttype, niche, ""), Function(c) c.Id = content.Id)
        Assert.Empty(ResellercontentEntity.FilterContent("", right.Righttype & "x", niche, ""))
        Assert.Empty(ResellercontentEntity.FilterContent("doc", "", niche, ""))
        ' With every argument empty, the result is Nothing rather than an empty collection.
        Assert.Null(ResellercontentEntity.FilterContent("", "", "", ""))
        Assert.True(ResellercontentEntity.CheckFileLocation(content.Filelocation))
        Assert.False(ResellercontentEntity.CheckFileLocation("/data/none.pdf"))
    End Sub

    <Fact>
    Public Sub NotesAreSavedWithTheirContactAndReadThroughIt()
        Dim contact As New ContactEntity()
        contact.Name = "With notes"
        Dim first As New NoteEntity(), second As New NoteEntity()
        first.Note = "first" : second.Note = "second"
        ' One note is linked through its Contact and the other through the contact's Note
        ' collection. Save(True) saves related entities too, so both are stored.
        first.Contact = contact
        contact.Note.Add(second)
        Assert.True(contact.Save(True))
        Dim back As New ContactEntity(contact.Id)
        ' Note order is not asserted, hence the sort.
        Assert.Equal({"first", "second"}, back.Note.Select(Function(n) n.Note).OrderBy(Function(s) s))
        Assert.All(back.Note, Sub(n) Assert.Equal(contact.Id, n.Contactid))
        Assert.Equal("With notes", back.Note(0).Contact.Name)
    End Sub

    <Fact>
    Public Sub VersionIsNewOnAnEmptyDatabaseAndReadOnceStamped()
        ' With no Version row, GetVersion returns a new entity already keyed "Version", ready to
        ' be filled and saved.
        Dim version = AppinfoEntity.GetVersion()
        Assert.True(version.IsNew)
        Assert.Equal("Version", version.PropertyField)
        version.Propertyvalue = "2.1"
        Assert.True(version.Save())
        Dim stamped = AppinfoEntity.GetVersion()
        Assert.False(stamped.IsNew)
        Assert.Equal("2.1", stamped.Propertyvalue)
    End Sub
End Class
