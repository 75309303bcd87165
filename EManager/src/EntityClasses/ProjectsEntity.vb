Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.HelperClasses
Imports EManager.FactoryClasses
Imports EManager.RelationClasses
Imports System.ComponentModel

Namespace EntityClasses

    ''' <Summary>
    ''' Entity class which represents the entity 'Projects'.
    ''' </Summary>
    <Serializable()> _
    Public Class ProjectsEntity
        Inherits CommonEntityBase

#Region "Class Member Declarations"
        Private WithEvents _projectoutsource As EManager.CollectionClasses.ProjectoutsourceCollection
        Private _alwaysFetchProjectoutsource, _alreadyFetchedProjectoutsource As Boolean
        Private WithEvents _contactCollectionViaProjectoutsource As EManager.CollectionClasses.ContactCollection
        Private _alwaysFetchContactCollectionViaProjectoutsource, _alreadyFetchedContactCollectionViaProjectoutsource As Boolean

        Private Shared _customProperties As Dictionary(Of String, String)
        Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))

#End Region

        ''' <summary>
        ''' Static CTor for setting up custom property hashtables. Is executed before the first instance of this entity class or derived classes is constructed.
        ''' </summary>
        Shared Sub New()
            ' The shared tables are built once, before the first instance or derived instance is
            ' created.
            SetupCustomPropertyHashtables()
        End Sub

        ''' <summary> CTor</summary>
        ''' <remarks>When using this constructor, the entity is marked as new.</remarks>
        Public Sub New()

            ' A new entity gets no validator, and InitClassEmpty gives it a fresh GUID Id.
            Me.InitClassEmpty(Nothing)

        End Sub

        ''' <summary> CTor</summary>
        Public Sub New(ByVal id As System.String)

            ' This constructor queries the database at once, and a missing row leaves the entity
            ' marked as new.
            Me.InitClassFetch(id, Nothing, Nothing)

        End Sub

        ''' <summary> CTor</summary>
        Public Sub New(ByVal id As System.String, ByVal prefetchPathToUse As IPrefetchPath)

            Me.InitClassFetch(id, Nothing, prefetchPathToUse)

        End Sub

        ''' <summary> CTor</summary>
        Public Sub New(ByVal id As System.String, ByVal validator As IValidator)

            Me.InitClassFetch(id, validator, Nothing)

        End Sub

        ''' <summary>Protected constructor for deserialization.</summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            ' These key names must match the names written in GetObjectData.
            _projectoutsource = DirectCast(info.GetValue("_projectoutsource", GetType(EManager.CollectionClasses.ProjectoutsourceCollection)), EManager.CollectionClasses.ProjectoutsourceCollection)
            _alwaysFetchProjectoutsource = info.GetBoolean("_alwaysFetchProjectoutsource")
            _alreadyFetchedProjectoutsource = info.GetBoolean("_alreadyFetchedProjectoutsource")
            _contactCollectionViaProjectoutsource = DirectCast(info.GetValue("_contactCollectionViaProjectoutsource", GetType(EManager.CollectionClasses.ContactCollection)), EManager.CollectionClasses.ContactCollection)
            _alwaysFetchContactCollectionViaProjectoutsource = info.GetBoolean("_alwaysFetchContactCollectionViaProjectoutsource")
            _alreadyFetchedContactCollectionViaProjectoutsource = info.GetBoolean("_alreadyFetchedContactCollectionViaProjectoutsource")
            ' This runs after the member collections are restored, so the base class fixups see
            ' them.
            MyBase.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())

            ' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor
            ' __LLBLGENPRO_USER_CODE_REGION_END
        End Sub

        ''' <summary>Sets the related entity property to the entity specified.</summary>
        ''' <param name="propertyName">Name of the property.</param>
        ''' <param name="entity">The entity.</param>
        <EditorBrowsable(EditorBrowsableState.Never)> _
        Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
            Select Case propertyName
                Case "Projectoutsource"
                    ' The flag is set before the Add because the Projectoutsource property calls
                    ' GetMultiProjectoutsource(False), and a cleared flag would query the database
                    ' in the middle of this assignment. A Nothing entity still marks the
                    ' collection as fetched, leaving it empty.
                    _alreadyFetchedProjectoutsource = True
                    If entity IsNot Nothing Then
                        Me.Projectoutsource.Add(DirectCast(entity, ProjectoutsourceEntity))
                    End If
                Case "ContactCollectionViaProjectoutsource"
                    ' The flag is set before the Add so that reading
                    ' ContactCollectionViaProjectoutsource doesn't start a lazy fetch while the
                    ' prefetched contacts are being attached.
                    _alreadyFetchedContactCollectionViaProjectoutsource = True
                    If entity IsNot Nothing Then
                        Me.ContactCollectionViaProjectoutsource.Add(DirectCast(entity, ContactEntity))
                    End If
            End Select
        End Sub

        ''' <summary>Sets the related entity property to the entity specified.</summary>
        ''' <param name="relatedEntity">The related Entity.</param>
        ''' <param name="fieldName">Name of the field that holds the relation.</param>
        <EditorBrowsable(EditorBrowsableState.Never)> _
        Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
            ' Only the Projectoutsource relation is handled, and any other field name is ignored.
            Select Case fieldName
                Case "Projectoutsource"
                    _projectoutsource.Add(DirectCast(relatedEntity, ProjectoutsourceEntity))
                    OnRelatedEntitySet(relatedEntity, fieldName)
            End Select
        End Sub

        ''' <summary>Unsets the related entity property/entity collection .</summary>
        ''' <param name="relatedEntity">The related entity.</param>
        ''' <param name="fieldName">Name of the field that holds the relation.</param>
        ''' <param name="signalRelatedEntityManyToOne">The signal related entity many to one.</param>
        <EditorBrowsable(EditorBrowsableState.Never)> _
        Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
            Select Case fieldName
                Case "Projectoutsource"
                    ' signalRelatedEntityManyToOne is passed on so the base class decides whether
                    ' the removed entity is also told about the removal.
                    MyBase.PerformRelatedEntityRemoval(_projectoutsource, relatedEntity, signalRelatedEntityManyToOne)
                    OnRelatedEntityUnset(relatedEntity, fieldName)
            End Select
        End Sub

        ''' <summary>Gets the depending related entities for this entity. </summary>
        ''' <returns>List of IEntity instances</returns>
        Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
            ' This entity has no single related entities on either side of a relation, so both
            ' lists are always empty.
            Dim toReturn As New List(Of IEntity)()
            Return toReturn
        End Function

        ''' <summary>Gets the dependent related entities for this entity. </summary>
        ''' <returns>List of IEntity instances</returns>
        Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
            Dim toReturn As New List(Of IEntity)()
            Return toReturn
        End Function

        ''' <summary>Gets all related entity collections. </summary>
        ''' <returns>List of IEntityCollection instances</returns>
        Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
            Dim toReturn As New List(Of IEntityCollection)()
            ' Only the direct Projectoutsource collection is listed here, and the contact
            ' collection reached through it isn't.
            toReturn.Add(DirectCast(_projectoutsource, IEntityCollection))
            Return toReturn
        End Function

        ''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
        ''' <returns>True if succeeded, false otherwise.</returns>
        Public Function FetchUsingPK(ByVal id As System.String) As Boolean
            Return FetchUsingPK(id, Nothing, Nothing, Nothing)
        End Function

        Public Function FetchUsingPK(ByVal id As System.String, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            Return FetchUsingPK(id, prefetchPathToUse, Nothing, Nothing)
        End Function

        Public Function FetchUsingPK(ByVal id As System.String, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
            Return Fetch(id, prefetchPathToUse, contextToUse, Nothing)
        End Function

        Public Function FetchUsingPK(ByVal id As System.String, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
            Return Fetch(id, prefetchPathToUse, contextToUse, excludedIncludedFields)
        End Function

        ''' <summary>Refetches the contents of this entity from the persistent storage.</summary>
        ''' <returns>True if succeeded, false otherwise.</returns>
        Public Overrides Function Refetch() As Boolean
            ' This refetches using the current Id value, so changing Id first loads a different
            ' row.
            Return Fetch(Me.Id, Nothing, Nothing, Nothing)
        End Function

        ''' <summary>Retrieves the related Projectoutsource entities.</summary>
        Public Function GetMultiProjectoutsource(ByVal forceFetch As Boolean) As EManager.CollectionClasses.ProjectoutsourceCollection
            ' Passing the collection's own factory keeps whatever factory is already in use.
            Return GetMultiProjectoutsource(forceFetch, _projectoutsource.EntityFactoryToUse, Nothing)
        End Function

        Public Function GetMultiProjectoutsource(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As EManager.CollectionClasses.ProjectoutsourceCollection
            Return GetMultiProjectoutsource(forceFetch, entityFactoryToUse, Nothing)
        End Function

        Public Function GetMultiProjectoutsource(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As EManager.CollectionClasses.ProjectoutsourceCollection
            Return GetMultiProjectoutsource(forceFetch, _projectoutsource.EntityFactoryToUse, Filter)
        End Function

        Public Overridable Function GetMultiProjectoutsource(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As EManager.CollectionClasses.ProjectoutsourceCollection
            ' The collection is fetched when it hasn't been fetched yet, when forceFetch is True,
            ' or when AlwaysFetchProjectoutsource is set. Fetching is skipped during
            ' serialization, deserialization and design mode, so those never query the database
            ' and just return the collection as it is.
            If (Not _alreadyFetchedProjectoutsource Or forceFetch Or _alwaysFetchProjectoutsource) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
                ' The collection joins this entity's transaction so that its query sees the same
                ' uncommitted data.
                If MyBase.ParticipatesInTransaction AndAlso Not _projectoutsource.ParticipatesInTransaction Then
                    MyBase.Transaction.Add(_projectoutsource)
                End If
                ' A lazy fetch leaves the current contents in place, including entities added in
                ' memory, while forceFetch clears the collection first. The flag is reset right
                ' after the fetch so that later GetMulti calls clear as usual.
                _projectoutsource.SuppressClearInGetMulti = Not forceFetch
                If entityFactoryToUse IsNot Nothing Then
                    _projectoutsource.EntityFactoryToUse = entityFactoryToUse
                End If
                ' This loads the Projectoutsource rows whose project reference points to this
                ' entity, narrowed by Filter when one is given.
                _projectoutsource.GetMultiManyToOne(Nothing, Me, Filter)
                _projectoutsource.SuppressClearInGetMulti = False
                _alreadyFetchedProjectoutsource = True
            End If
            Return _projectoutsource
        End Function

        ''' <summary>
        ''' These settings apply to the next fetch and don't reload the collection.
        ''' </summary>
        Public Overridable Sub SetCollectionParametersProjectoutsource(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
            _projectoutsource.SortClauses = sortClauses
            _projectoutsource.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
        End Sub

        ''' <summary>Retrieves the related Contact entities via the Projectoutsource entities.</summary>
        Public Function GetMultiContactCollectionViaProjectoutsource(ByVal forceFetch As Boolean) As EManager.CollectionClasses.ContactCollection
            Return GetMultiContactCollectionViaProjectoutsource(forceFetch, _contactCollectionViaProjectoutsource.EntityFactoryToUse)
        End Function

        Public Overridable Function GetMultiContactCollectionViaProjectoutsource(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As EManager.CollectionClasses.ContactCollection
            ' This uses the same lazy-load rule as GetMultiProjectoutsource: fetch when not yet
            ' fetched, when forced, or when always-fetch is on, and never while serializing,
            ' deserializing or in design mode.
            If (Not _alreadyFetchedContactCollectionViaProjectoutsource Or forceFetch Or _alwaysFetchContactCollectionViaProjectoutsource) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
                If MyBase.ParticipatesInTransaction AndAlso Not _contactCollectionViaProjectoutsource.ParticipatesInTransaction Then
                    MyBase.Transaction.Add(_contactCollectionViaProjectoutsource)
                End If
                Dim relationsToUse As IRelationCollection = New RelationCollection()
                Dim selectFilter As IPredicateExpression = New PredicateExpression()
                ' The contacts are reached through two joins, Projects to Projectoutsource and
                ' then Projectoutsource to Contact. The aliases "__ProjectsEntity__" and
                ' "Projectoutsource_" must match between the two Add calls.
                relationsToUse.Add(Relations.ProjectoutsourceEntityUsingProjectid, "__ProjectsEntity__", "Projectoutsource_", JoinHint.None)
                relationsToUse.Add(ProjectoutsourceEntity.Relations.ContactEntityUsingOutsourceid, "Projectoutsource_", String.Empty, JoinHint.None)
                ' This restricts the join to this project's Id, so only contacts linked through
                ' this project's Projectoutsource rows are returned.
                selectFilter.Add(New FieldCompareValuePredicate(ProjectsFields.Id, ComparisonOperator.Equal, Me.Id, "__ProjectsEntity__"))
                ' Without forceFetch the existing contents are kept, and the flag is reset after
                ' GetMulti.
                _contactCollectionViaProjectoutsource.SuppressClearInGetMulti = Not forceFetch
                If entityFactoryToUse IsNot Nothing Then
                    _contactCollectionViaProjectoutsource.EntityFactoryToUse = entityFactoryToUse
                End If
                _contactCollectionViaProjectoutsource.GetMulti(selectFilter, relationsToUse)
                _contactCollectionViaProjectoutsource.SuppressClearInGetMulti = False
                _alreadyFetchedContactCollectionViaProjectoutsource = True
            End If
            Return _contactCollectionViaProjectoutsource
        End Function

        Public Overridable Sub SetCollectionParametersContactCollectionViaProjectoutsource(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
            _contactCollectionViaProjectoutsource.SortClauses = sortClauses
            _contactCollectionViaProjectoutsource.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
        End Sub

        ''' <summary>Adds the internals to the active context.</summary>
        Protected Overrides Sub AddInternalsToContext()
            ' Both related collections follow this entity into its active context, so entities
            ' fetched through them are tracked there too.
            _projectoutsource.ActiveContext = MyBase.ActiveContext
            _contactCollectionViaProjectoutsource.ActiveContext = MyBase.ActiveContext
        End Sub

        ''' <summary>Performs the insert action of a new Entity to the persistent storage.</summary>
        Protected Overrides Function InsertEntity() As Boolean
            ' The cast holds because CreateDAOInstance always returns the ProjectsDAO from
            ' DAOFactory.CreateProjectsDAO.
            Dim dao As EManager.DaoClasses.ProjectsDAO = DirectCast(CreateDAOInstance(), EManager.DaoClasses.ProjectsDAO)
            Return dao.AddNew(MyBase.Fields, MyBase.Transaction)
        End Function

        ''' <summary>Performs the update action of an existing Entity to the persistent storage.</summary>
        Protected Overrides Function UpdateEntity() As Boolean
            Dim dao As EManager.DaoClasses.ProjectsDAO = DirectCast(CreateDAOInstance(), EManager.DaoClasses.ProjectsDAO)
            Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction)
        End Function

        ''' <summary>Performs the update action of an existing Entity to the persistent storage, using a restriction.</summary>
        Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
            Dim dao As EManager.DaoClasses.ProjectsDAO = DirectCast(CreateDAOInstance(), EManager.DaoClasses.ProjectsDAO)
            ' The update applies only when updateRestriction also matches the row.
            Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction, updateRestriction)
        End Function

        ''' <summary>Initializes the class with empty data, as if it is a new Entity.</summary>
        Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
            OnInitializing()
            MyBase.Fields = CreateFields()
            MyBase.IsNew = True
            MyBase.Validator = validatorToUse
            InitClassMembers()
            ' Every new entity gets a fresh GUID string as its Id, set before OnInitialized, so a
            ' handler can already read it.
            Me.Id = System.Guid.NewGuid().ToString()
            OnInitialized()
        End Sub

        ''' <summary>Creates the entity fields object for this entity instance.</summary>
        Protected Overridable Function CreateFields() As IEntityFields
            Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ProjectsEntity)
        End Function

        ''' <summary>Creates a new transaction object</summary>
        Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
            Return New EManager.HelperClasses.Transaction(levelOfIsolation, name)
        End Function

        ''' <summary>Creates the ITypeDefaultValue instance used to provide default values for value types.</summary>
        Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
            Return New TypeDefaultValue()
        End Function

        ''' <summary>Gets all related data objects, stored by name.</summary>
        Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
            Dim toReturn As New Dictionary(Of String, Object)()
            toReturn.Add("Projectoutsource", _projectoutsource)
            toReturn.Add("ContactCollectionViaProjectoutsource", _contactCollectionViaProjectoutsource)
            Return toReturn
        End Function

        ''' <summary>Initializes the class and fetches the entity with the primary key specified.</summary>
        Protected Overridable Sub InitClassFetch(ByVal id As System.String, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
            ' The order differs from InitClassEmpty here, because the members are created before
            ' the fields. Both must exist before Fetch runs.
            OnInitializing()
            MyBase.Validator = validator
            InitClassMembers()
            MyBase.Fields = CreateFields()
            Dim wasSuccesful As Boolean = Fetch(id, prefetchPathToUse, Nothing, Nothing)
            ' A primary key that matches no row leaves the entity marked as new instead of raising
            ' an error.
            MyBase.IsNew = Not wasSuccesful
            OnInitialized()
        End Sub

        ''' <summary>Initializes the class members</summary>
        Private Sub InitClassMembers()
            _projectoutsource = New EManager.CollectionClasses.ProjectoutsourceCollection(New ProjectoutsourceEntityFactory())
            ' The collection is registered with this entity as its container under the name
            ' "Projects". The contact collection gets no such registration.
            _projectoutsource.SetContainingEntityInfo(Me, "Projects")
            _alwaysFetchProjectoutsource = False
            _alreadyFetchedProjectoutsource = False
            _contactCollectionViaProjectoutsource = New EManager.CollectionClasses.ContactCollection(New ContactEntityFactory())
            _alwaysFetchContactCollectionViaProjectoutsource = False
            _alreadyFetchedContactCollectionViaProjectoutsource = False
            ' Dependency injection runs only after all member collections exist.
            PerformDependencyInjection()
            OnInitClassMembersComplete()
        End Sub

#Region "Custom Property Hashtable Setup"
        ''' <summary>Fills the custom properties of a certain type that are available for the fields. </summary>
        Private Shared Sub SetupCustomPropertyHashtables()
            ' Each field name gets its own empty dictionary. The keys must match the field names
            ' Id, Description and Projectname.
            _customProperties = New Dictionary(Of String, String)()
            _fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
            Dim fieldHashtable As Dictionary(Of String, String) = Nothing

            fieldHashtable = New Dictionary(Of String, String)()

            _fieldsCustomProperties.Add("Id", fieldHashtable)

            fieldHashtable = New Dictionary(Of String, String)()

            _fieldsCustomProperties.Add("Description", fieldHashtable)

            fieldHashtable = New Dictionary(Of String, String)()

            _fieldsCustomProperties.Add("Projectname", fieldHashtable)
        End Sub
#End Region

        ''' <summary>Fetches the entity from the persistent storage.</summary>
        ''' <returns>True if succeeded, false otherwise.</returns>
        Private Function Fetch(ByVal id As System.String, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
            Try
                OnFetch()
                Dim dao As IDao = Me.CreateDAOInstance()
                ' Field 0 is Id, the same index the Id property uses. The key is written straight
                ' into the field so the DAO can build its lookup from it.
                MyBase.Fields(0).ForcedCurrentValueWrite(id)
                dao.FetchExisting(Me, MyBase.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
                ' Only the Fetched state counts as success, so a missing row returns False.
                Return (MyBase.Fields.State = EntityState.Fetched)
            Finally
                ' OnFetchComplete runs even when the DAO throws.
                OnFetchComplete()
            End Try
        End Function

        ''' <summary>Creates the DAO instance for this type</summary>
        Protected Overrides Function CreateDAOInstance() As IDao
            Return DAOFactory.CreateProjectsDAO()
        End Function

        ''' <summary>Creates the entity factory for this type.</summary>
        Protected Overrides Function CreateEntityFactory() As IEntityFactory
            Return New ProjectsEntityFactory()
        End Function

#Region "Overrides of PostReadXmlFixups"
        ''' <summary> Does fixups after the readxml() was done.</summary>
        Protected Overrides Sub PostReadXmlFixups()
            ' After ReadXml a collection counts as fetched only if the XML supplied items, so an
            ' empty one is loaded from the database on first access.
            _alreadyFetchedProjectoutsource = (_projectoutsource.Count > 0)
            _alreadyFetchedContactCollectionViaProjectoutsource = (_contactCollectionViaProjectoutsource.Count > 0)
        End Sub
#End Region

        <EditorBrowsable(EditorBrowsableState.Never)> _
        Public Overrides Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            Dim collectionToSerialize As IEntityCollection = Nothing
            Dim entityToSerialize As IEntity = Nothing
            collectionToSerialize = Nothing
            ' An entity marked for deletion writes Nothing for its related collections, while the
            ' two flags are written either way.
            If Not Me.MarkedForDeletion Then
                collectionToSerialize = _projectoutsource
            End If
            info.AddValue("_projectoutsource", collectionToSerialize)
            info.AddValue("_alwaysFetchProjectoutsource", _alwaysFetchProjectoutsource)
            info.AddValue("_alreadyFetchedProjectoutsource", _alreadyFetchedProjectoutsource)
            collectionToSerialize = Nothing
            If Not Me.MarkedForDeletion Then
                collectionToSerialize = _contactCollectionViaProjectoutsource
            End If
            info.AddValue("_contactCollectionViaProjectoutsource", collectionToSerialize)
            info.AddValue("_alwaysFetchContactCollectionViaProjectoutsource", _alwaysFetchContactCollectionViaProjectoutsource)
            info.AddValue("_alreadyFetchedContactCollectionViaProjectoutsource", _alreadyFetchedContactCollectionViaProjectoutsource)
            MyBase.GetObjectData(info, context)
        End Sub

#Region "Custom Methods"

        Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
            ' __LLBLGENPRO_USER_CODE_REGION_START PerformDesyncSetupFKFieldChange
            ' __LLBLGENPRO_USER_CODE_REGION_END
            MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
        End Sub

        Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As ProjectsFieldIndex) As Boolean
            ' This reads the field's IsNull flag, while TestCurrentFieldValueForNull checks the
            ' current value through the base class.
            Return MyBase.Fields(CInt(fieldIndex)).IsNull
        End Function

        Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As ProjectsFieldIndex) As Boolean
            Return MyBase.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
        End Function

        ''' <summary>Retrieves all the relations of the entity</summary>
        Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
            Return (New ProjectsRelations).GetAllRelations()
        End Function

#End Region

#Region "Class Property Declarations"

        ''' <summary>The relations object holding all relations of this entity with other entity classes.</summary>
        Public Shared ReadOnly Property Relations() As ProjectsRelations
            Get
                ' Every access returns a new ProjectsRelations object.
                Return New ProjectsRelations()
            End Get
        End Property

        ''' <summary>The custom properties for this entity type.</summary>
        Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
            Get
                Return _customProperties
            End Get
        End Property

        ''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Projectoutsource'.</summary>
        Public Shared ReadOnly Property PrefetchPathProjectoutsource() As IPrefetchPathElement
            Get
                ' 14 is this entity's type value, the same number LLBLGenProEntityTypeValue
                ' returns.
                Return New PrefetchPathElement(New EManager.CollectionClasses.ProjectoutsourceCollection(), Relations.ProjectoutsourceEntityUsingProjectid, 14, 13, 0, Nothing, Nothing, Nothing, "Projectoutsource", RelationType.OneToMany)
            End Get
        End Property

        ''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Contact' via the Projectoutsource entities.</summary>
        Public Shared ReadOnly Property PrefetchPathContactCollectionViaProjectoutsource() As IPrefetchPathElement
            Get
                Dim intermediateRelation As IRelationCollection = New RelationCollection()
                ' The alias "__ProjectsEntity__" matches the one used in
                ' GetMultiContactCollectionViaProjectoutsource.
                intermediateRelation.Add(Relations.ProjectoutsourceEntityUsingProjectid, "__ProjectsEntity__", String.Empty, JoinHint.None)
                intermediateRelation.Add(ProjectoutsourceEntity.Relations.ContactEntityUsingOutsourceid)
                ' This is a many-to-many path, resolved through the intermediate Projectoutsource
                ' relation built above.
                Return New PrefetchPathElement(New EManager.CollectionClasses.ContactCollection(), Relations.ProjectoutsourceEntityUsingProjectid, 14, 4, 0, Nothing, Nothing, intermediateRelation, "ContactCollectionViaProjectoutsource", RelationType.ManyToMany)
            End Get
        End Property

        ''' <summary>Returns the full name for this entity.</summary>
        <XmlIgnore()> _
        <Browsable(False)> _
        Public Overrides ReadOnly Property LLBLGenProEntityName() As String
            Get
                Return "ProjectsEntity"
            End Get
        End Property

        ''' <summary>The custom properties for the type of this entity instance.</summary>
        <XmlIgnore()> _
        <Browsable(False)> _
        Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
            Get
                ' This returns the shared dictionary, so a change made through one instance shows
                ' in all of them.
                Return CustomProperties
            End Get
        End Property

        ''' <summary>The custom properties for the fields of this entity type.</summary>
        Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
            Get
                Return _fieldsCustomProperties
            End Get
        End Property

        ''' <summary>The custom properties for the fields of the type of this entity instance.</summary>
        <XmlIgnore()> _
        <Browsable(False)> _
        Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
            Get
                ' This is the shared per-type dictionary, not a copy for this instance.
                Return FieldsCustomProperties
            End Get
        End Property

        ''' <summary>The Id property of the Entity Projects</summary>
        Public Overridable Property Id() As System.String
            Get
                ' Indices 0, 1 and 2 stand for Id, Description and Projectname, in the order
                ' CreateFields builds them.
                Return CStr(GetValue(0, True))
            End Get
            Set(ByVal value As System.String)
                SetValue(0, value, True)
            End Set
        End Property

        ''' <summary>The Description property of the Entity Projects</summary>
        Public Overridable Property Description() As System.String
            Get
                Return CStr(GetValue(1, True))
            End Get
            Set(ByVal value As System.String)
                SetValue(1, value, True)
            End Set
        End Property

        ''' <summary>The Projectname property of the Entity Projects</summary>
        Public Overridable Property Projectname() As System.String
            Get
                Return CStr(GetValue(2, True))
            End Get
            Set(ByVal value As System.String)
                SetValue(2, value, True)
            End Set
        End Property

        ''' <summary>Retrieves all related entities of type 'ProjectoutsourceEntity'.</summary>
        Public Overridable ReadOnly Property Projectoutsource() As EManager.CollectionClasses.ProjectoutsourceCollection
            Get
                ' Reading this property can query the database the first time it is read, or every
                ' time when AlwaysFetchProjectoutsource is set.
                Return GetMultiProjectoutsource(False)
            End Get
        End Property

        ''' <summary>Gets / sets the lazy loading flag for Projectoutsource.</summary>
        <Browsable(False)> _
        Public Property AlwaysFetchProjectoutsource() As Boolean
            Get
                Return _alwaysFetchProjectoutsource
            End Get
            Set(ByVal value As Boolean)
                _alwaysFetchProjectoutsource = value
            End Set
        End Property

        ''' <summary>Retrieves all related entities of type 'ContactEntity' via the Projectoutsource entities.</summary>
        Public Overridable ReadOnly Property ContactCollectionViaProjectoutsource() As EManager.CollectionClasses.ContactCollection
            Get
                ' Reading this property can run the two-join contact query, as described in
                ' GetMultiContactCollectionViaProjectoutsource.
                Return GetMultiContactCollectionViaProjectoutsource(False)
            End Get
        End Property

        ''' <summary>Gets / sets the lazy loading flag for ContactCollectionViaProjectoutsource.</summary>
        <Browsable(False)> _
        Public Property AlwaysFetchContactCollectionViaProjectoutsource() As Boolean
            Get
                Return _alwaysFetchContactCollectionViaProjectoutsource
            End Get
            Set(ByVal value As Boolean)
                _alwaysFetchContactCollectionViaProjectoutsource = value
            End Set
        End Property

        ''' <summary>Gets the type of the hierarchy this entity is in.</summary>
        <XmlIgnore()> _
        <Browsable(False)> _
        Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
            Get
                Return InheritanceHierarchyType.None
            End Get
        End Property

        ''' <summary>Gets whether this entity is a subtype.</summary>
        <XmlIgnore()> _
        <Browsable(False)> _
        Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>Returns the EntityType value for this entity.</summary>
        <XmlIgnore()> _
        <Browsable(False)> _
        Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
            Get
                Return 14
            End Get
        End Property

#End Region

        ''' <summary>Statically used names of the related members of this entity.</summary>
        Public NotInheritable Class MemberNames
            ''' <summary>
            ''' The private constructor means MemberNames is used only through its shared fields.
            ''' </summary>
            Private Sub New()
            End Sub

            ''' <summary>
            ''' These strings must match the names handled in SetRelatedEntityProperty and used as
            ''' keys in GetRelatedData.
            ''' </summary>
            Public Shared ReadOnly Projectoutsource As String = "Projectoutsource"
            Public Shared ReadOnly ContactCollectionViaProjectoutsource As String = "ContactCollectionViaProjectoutsource"
        End Class
    End Class
End Namespace
