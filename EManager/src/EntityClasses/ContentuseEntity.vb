Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.FactoryClasses
Imports EManager.HelperClasses
Imports EManager.RelationClasses
Imports EManager.DaoClasses
Imports EManager.CollectionClasses
Namespace EntityClasses
	''<summary>
	''Entity class which represents the entity 'Contentuse'.<br/><br/></summary>
	<Serializable()> _
	Public Class ContentuseEntity
		Inherits CommonEntityBase

#Region "Class Member Declarations"
        Private WithEvents _documentuse As DocumentuseCollection
        Private _alwaysFetchDocumentuse, _alreadyFetchedDocumentuse As Boolean
        Private WithEvents _documentCollectionViaDocumentuse As DocumentCollection
        Private _alwaysFetchDocumentCollectionViaDocumentuse As Boolean, _alreadyFetchedDocumentCollectionViaDocumentuse As Boolean
        Private Shared _customProperties As Dictionary(Of String, String)
        Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

		''' <summary> Static CTor for setting up custom property hashtables. Is executed before the first instance of this entity class or derived classes is constructed. </summary>
		Shared Sub New()
            ' Runs once, before the first instance is built. The dictionaries it fills are shared
            ' by every instance.
            SetupCustomPropertyHashtables()
		End Sub


        Public Sub New()
            InitClassEmpty(Nothing)
		End Sub
        Public Sub New(ByVal righttype As String)
            InitClassFetch(righttype, Nothing, Nothing)
		End Sub
        Public Sub New(ByVal righttype As String, ByVal prefetchPathToUse As IPrefetchPath)
            InitClassFetch(righttype, Nothing, prefetchPathToUse)
		End Sub
        Public Sub New(ByVal righttype As String, ByVal validator As IValidator)
            InitClassFetch(righttype, validator, Nothing)
		End Sub
		''' <summary> Protected constructor for deserialization.</summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
			' These keys must match the names written in GetObjectData exactly. SerializationInfo
			' throws when a key is not found.
			_documentuse = DirectCast(info.GetValue("_documentuse", GetType(DocumentuseCollection)), DocumentuseCollection)
			_alwaysFetchDocumentuse = info.GetBoolean("_alwaysFetchDocumentuse")
			_alreadyFetchedDocumentuse = info.GetBoolean("_alreadyFetchedDocumentuse")
			_documentCollectionViaDocumentuse = DirectCast(info.GetValue("_documentCollectionViaDocumentuse", GetType(DocumentCollection)), DocumentCollection)
			_alwaysFetchDocumentCollectionViaDocumentuse = info.GetBoolean("_alwaysFetchDocumentCollectionViaDocumentuse")
			_alreadyFetchedDocumentCollectionViaDocumentuse = info.GetBoolean("_alreadyFetchedDocumentCollectionViaDocumentuse")
			' Runs last, after every member of this class has been restored.
			MyBase.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
		End Sub


		''' <summary> Performs the desync setup for the passed fieldIndex, which is supposed to be the fieldindex of a field mapped onto a foreign key</summary>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			Dim fieldIndexAsEnum As ContentuseFieldIndex = CType(fieldIndex, ContentuseFieldIndex)


			MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
		End Sub


		''' <summary>Sets the already-fetched flags of the related collections after the entity has been read from XML.</summary>
		Protected Overrides Sub PostReadXmlFixups()
			' After reading XML, only a non-empty collection counts as fetched. An empty one read
			' from XML is queried again on first access.
			_alreadyFetchedDocumentuse = Me._documentuse.Count > 0

			_alreadyFetchedDocumentCollectionViaDocumentuse = Me._documentCollectionViaDocumentuse.Count > 0


		End Sub


		''' <summary>ISerializable member. Does custom serialization so event handlers do not get serialized.</summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			Dim toAdd As IEntity = Nothing
			Dim collectionToAdd As IEntityCollection = Nothing
			collectionToAdd = Nothing
			' Related collections are left out of the stream for an entity marked for deletion. A
			' deserialized copy of such an entity receives Nothing for them.
			If Not Me.MarkedForDeletion Then
				collectionToAdd = _documentuse
			End If
			info.AddValue("_documentuse", collectionToAdd)
			info.AddValue("_alwaysFetchDocumentuse", _alwaysFetchDocumentuse)
			info.AddValue("_alreadyFetchedDocumentuse", _alreadyFetchedDocumentuse)
			collectionToAdd = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToAdd = _documentCollectionViaDocumentuse
			End If
			info.AddValue("_documentCollectionViaDocumentuse", collectionToAdd)
			info.AddValue("_alwaysFetchDocumentCollectionViaDocumentuse", _alwaysFetchDocumentCollectionViaDocumentuse)
			info.AddValue("_alreadyFetchedDocumentCollectionViaDocumentuse", _alreadyFetchedDocumentCollectionViaDocumentuse)
			MyBase.GetObjectData(info, context)
		End Sub


		''' <summary>Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.</summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			Select Case propertyName
				Case "Documentuse"
					' The flag is set before the Add below because the Add goes through the
					' Documentuse property. With the flag still False, the property getter would
					' query the database first. It is also set when entity is Nothing, so a
					' prefetch that found no rows still counts as fetched.
					_alreadyFetchedDocumentuse = True
					If Not entity Is Nothing Then
						Me.Documentuse.Add(CType(entity, DocumentuseEntity))
					End If
				Case "DocumentCollectionViaDocumentuse"
					' Same order as above: the flag comes first so the
					' DocumentCollectionViaDocumentuse getter does not run its join query during
					' the Add.
					_alreadyFetchedDocumentCollectionViaDocumentuse = True
					If Not entity Is Nothing Then
						Me.DocumentCollectionViaDocumentuse.Add(CType(entity, DocumentEntity))
					End If
			End Select
		End Sub


		''' <summary>Sets the internal parameter related to the fieldname passed to the instance relatedEntity.</summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			Select Case fieldName
				Case "Documentuse"
					' Adds directly to the field rather than through the property, so no lazy
					' fetch is triggered. Field names other than "Documentuse" are ignored.
					_documentuse.Add(CType(relatedEntity, DocumentuseEntity))
					OnRelatedEntitySet(relatedEntity, fieldName)
			End Select
		End Sub


		''' <summary>Unsets the internal parameter related to the fieldname passed to the instance relatedEntity. Reverses the actions taken by SetRelatedEntity()</summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "Documentuse"
					' Only "Documentuse" is handled. Any other field name leaves the entity
					' unchanged and raises no event.
					MyBase.PerformRelatedEntityRemoval(_documentuse, relatedEntity, signalRelatedEntityManyToOne)
					OnRelatedEntityUnset(relatedEntity, fieldName)
			End Select
		End Sub

#Region "Custom Property Hashtable Setup"
        ''' <summary>Initializes the hashtables for the entity type and entity field custom properties. </summary>
        Private Shared Sub SetupCustomPropertyHashtables()
            _customProperties = New Dictionary(Of String, String)()
            _fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()

            Dim fieldCustomProperties As Dictionary(Of String, String) = Nothing

			fieldCustomProperties = New Dictionary(Of String, String)()
			' Righttype gets an entry with an empty dictionary, so looking up "Righttype" succeeds
			' and yields no properties.
			_fieldsCustomProperties.Add("Righttype", fieldCustomProperties)
		End Sub
#End Region

		''' <summary>Will return True if this is a subtype in an inheritance hierarchy, false otherwise.</summary>
		<Browsable(False), XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property


		''' <summary>
		''' This entity holds no single related entity, only collections, so this list is always
		''' empty.
		''' </summary>
		Public Overrides Function GetDependingRelatedEntities() As List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntity)
			Dim toReturn As New List(Of IEntity)()
	
			Return toReturn
		End Function


		''' <summary>
		''' Always empty, for the same reason as GetDependingRelatedEntities.
		''' </summary>
		Public Overrides Function GetDependentRelatedEntities() As List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntity)
			Dim toReturn As New List(Of IEntity)()
	
			Return toReturn
		End Function


        Public Overrides Function GetMemberEntityCollections() As List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection)
            Dim toReturn As New List(Of IEntityCollection)()
            ' Only the Documentuse collection is listed. The document collection reached through
            ' it is not.
            toReturn.Add(Me._documentuse)
	
            Return toReturn
        End Function
#Region "Custom Methods"

        ''' <summary>Retrieves the entity using a constructor parameter list, which are the fields which are mapped onto the primary key, in an ordered form.</summary>
        Public Overloads Function FetchUsingPK(ByVal righttype As String) As Boolean
            Return Me.FetchUsingPK(righttype, Nothing, Nothing, Nothing)
        End Function


        ''' <summary>Retrieves the entity using a constructor parameter list, which are the fields which are mapped onto the primary key, in an ordered form.</summary>
        Public Overloads Function FetchUsingPK(ByVal righttype As String, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            Return Me.FetchUsingPK(righttype, prefetchPathToUse, Nothing, Nothing)
        End Function


        ''' <summary>Retrieves the entity using a constructor parameter list, which are the fields which are mapped onto the primary key, in an ordered form.</summary>
        Public Overloads Function FetchUsingPK(ByVal righttype As String, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
            Return Me.Fetch(righttype, prefetchPathToUse, contextToUse, Nothing)
        End Function

        ''' <summary>Retrieves the entity using a constructor parameter list, which are the fields which are mapped onto the primary key, in an ordered form. Prefetch path will be used for the refetch for prefetching related elements, if any.</summary>
        Public Overloads Function FetchUsingPK(ByVal righttype As String, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
            Return Me.Fetch(righttype, prefetchPathToUse, contextToUse, excludedIncludedFields)
        End Function

		''' <summary> Overriden version of the Refetch of the base class. Refetches the entity. Will use as PK value(s) the 
        ''' value(s) currently set in the fields of the entity. </summary>
        ''' <returns> true if succeeded, false otherwise</returns>
        Public Overrides Function Refetch() As Boolean
            ' Refetches the row for the key currently in the fields, without any prefetch path. If
            ' Righttype was changed in memory, this loads the row for the new value.
            Return Me.Fetch(Me.Righttype, Nothing, Nothing, Nothing)
		End Function


        ''' <summary>Tests whether the original field value is null</summary>
        ''' <returns>true if the field original value for field fieldIndex is null, false otherwise</returns>
        Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As ContentuseFieldIndex) As Boolean
            Return Me.Fields(fieldIndex).IsNull
        End Function


        ''' <summary>Tests whether the current field value is null</summary>
        ''' <returns>true if the field current value for field fieldIndex is null, false otherwise</returns>
        Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As ContentuseFieldIndex) As Boolean
            Return MyBase.CheckIfCurrentFieldValueIsNull(fieldIndex)
        End Function


        ''' <summary>Gets a list of all the EntityRelation objects the type of this instance has.</summary>
        ''' <returns>A list of all the EntityRelation objects the type of this instance has</returns>
        Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
            Return New ContentuseRelations().GetAllRelations()
        End Function


		''' <summary>Gets related entity of type 'DocumentuseCollection' to this entity. If it wasn't fetched yet and forceFetch is true (or AlwaysFetchDocumentuse is true) or it was marked out of sync, it will fetch/refetch this data from the persistent storage before returning. </summary>
        ''' <param name="forceFetch">if set to true, it will execute a refetch of the data from persistent storage, regardless whether or not it was already retrieved.</param>
        ''' <returns>Filled collection of type DocumentuseCollection</returns>
        Public Function GetMultiDocumentuse(ByVal forceFetch As Boolean) As DocumentuseCollection
            ' Falls back to the factory currently set on the collection, which may be one stored
            ' by an earlier call.
            Return GetMultiDocumentuse(forceFetch, _documentuse.EntityFactoryToUse, Nothing)
		End Function

        ''' <summary>Gets related entity of type 'DocumentuseCollection' to this entity. If it wasn't fetched yet and forceFetch is true (or AlwaysFetchDocumentuse is true) or it was marked out of sync, it will fetch/refetch this data from the persistent storage before returning.</summary>
        ''' <param name="forceFetch">if set to true, it will execute a refetch of the data from persistent storage, regardless whether or not it was already retrieved.</param>
        ''' <param name="entityFactoryToUse">The entity factory to use for the fetched entities</param>
        ''' <returns>Filled collection of type DocumentuseCollection</returns>
        Public Function GetMultiDocumentuse(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As DocumentuseCollection
            Return GetMultiDocumentuse(forceFetch, entityFactoryToUse, Nothing)
		End Function

        ''' <summary> Gets related entity of type 'DocumentuseCollection' to this entity. If it wasn't fetched yet and forceFetch is true (or AlwaysFetchDocumentuse is true) or it was marked out of sync, it will fetch/refetch this data from the persistent storage before returning. 
        ''' </summary>
        ''' <param name="forceFetch">if set to true, it will execute a refetch of the data from persistent storage, regardless whether or not it was already retrieved.</param>
        ''' <param name="Filter">Extra filter to limit the DocumentuseEntity objects to return</param>
        ''' <returns>Filled collection of type DocumentuseCollection</returns>
        Public Function GetMultiDocumentuse(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As DocumentuseCollection
            Return GetMultiDocumentuse(forceFetch, _documentuse.EntityFactoryToUse, Filter)
		End Function

        ''' <summary> 
        ''' Gets related entity of type 'DocumentuseCollection' to this entity. If it wasn't fetched yet and forceFetch is true (or AlwaysFetchDocumentuse is true) or it was marked out of sync, it will fetch/refetch this data from the persistent storage before returning. 
        ''' </summary>
        ''' <param name="forceFetch">if set to true, it will execute a refetch of the data from persistent storage, regardless whether or not it was already retrieved.</param>
        ''' <param name="Filter">Extra filter to limit the DocumentuseEntity objects to return</param>
        ''' <returns>Filled collection of type DocumentuseCollection</returns>
        Public Overridable Function GetMultiDocumentuse(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As DocumentuseCollection
            ' The database is only queried when the collection was never fetched, a refetch is
            ' forced, or AlwaysFetchDocumentuse is set. While serializing, deserializing or in
            ' design mode, the collection is returned as it is in memory.
            If (Not _alreadyFetchedDocumentuse Or forceFetch Or _alwaysFetchDocumentuse) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
                ' Enlists the collection so its fetch runs inside the same transaction as this
                ' entity.
                If Me.ParticipatesInTransaction AndAlso Not Me._documentuse.ParticipatesInTransaction Then
                    Me.Transaction.Add(_documentuse)
                End If

                ' When not forcing, rows already in the collection are kept and the fetched rows
                ' are added to them. A forced fetch clears the collection first.
                Me._documentuse.SuppressClearInGetMulti=Not forceFetch
                If entityFactoryToUse IsNot Nothing Then
                    ' A factory passed here is stored on the collection, and it stays in effect
                    ' for later calls that fall back to EntityFactoryToUse.
                    Me._documentuse.EntityFactoryToUse = entityFactoryToUse
                End If

                Me._documentuse.GetMultiManyToOne(Me, Nothing, Filter)
                ' Reset so that later GetMulti calls made directly on the collection clear it as
                ' usual.
                Me._documentuse.SuppressClearInGetMulti=False

                ' Set even when no rows came back. Later reads then return the empty collection
                ' without querying again until a refetch is forced.
                _alreadyFetchedDocumentuse = True
            End If
            Return Me._documentuse
        End Function

        ''' <summary>Sets the collection parameters for the collection for 'Documentuse'. These settings will be taken into account when the property Documentuse is requested or GetMultiDocumentuse is called.</summary>
        Public Overridable Sub SetCollectionParametersDocumentuse(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
            ' These settings are only stored on the collection. They take effect on the next fetch
            ' through the Documentuse property or GetMultiDocumentuse and trigger no query
            ' themselves.
            Me._documentuse.SortClauses=sortClauses
            Me._documentuse.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
        End Sub


        ''' <summary>Gets related entity of type 'DocumentCollection' to this entity. If it wasn't fetched yet and forceFetch is true (or AlwaysFetchDocumentCollectionViaDocumentuse is true) or it was marked out of sync, it will fetch/refetch this data from the persistent storage before returning. </summary>
        ''' <param name="forceFetch">if set to true, it will execute a refetch of the data from persistent storage, regardless whether or not it was already retrieved.</param>
        ''' <returns>Filled collection of type DocumentCollection</returns>
        Public Function GetMultiDocumentCollectionViaDocumentuse(ByVal forceFetch As Boolean) As DocumentCollection
            Return GetMultiDocumentCollectionViaDocumentuse(forceFetch, _documentCollectionViaDocumentuse.EntityFactoryToUse)
		End Function

		''' <summary>Gets related entity of type 'DocumentCollection' to this entity. If it wasn't fetched yet and forceFetch is true (or AlwaysFetchDocumentCollectionViaDocumentuse is true) or it was marked out of sync, it will fetch/refetch this data from the persistent storage before returning.</summary>
		''' <param name="forceFetch">if set to true, it will execute a refetch of the data from persistent storage, regardless whether or not it was already retrieved.</param>
		''' <returns>Filled collection of type DocumentEntity</returns>
		''' <remarks>This function will execute a query on the persistent storage to refetch the elements.</remarks>
		Public Overridable Function GetMultiDocumentCollectionViaDocumentuse(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As DocumentCollection
			' Same guard as GetMultiDocumentuse. While serializing, deserializing or in design
			' mode, the collection is returned as it is in memory.
			If (Not _alreadyFetchedDocumentCollectionViaDocumentuse Or forceFetch Or _alwaysFetchDocumentCollectionViaDocumentuse) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not Me._documentCollectionViaDocumentuse.ParticipatesInTransaction Then
					Me.Transaction.Add(_documentCollectionViaDocumentuse)
				End If

				' The relations and the filter are built fresh on each call, so nothing carries
				' over from an earlier fetch.
				Dim relationsToUse as IRelationCollection = New RelationCollection()
				Dim filterToUse as IPredicateExpression = new PredicateExpression()

				' The Contentuse side is aliased "__ContentuseEntity__". The intermediate
				' Documentuse rows are aliased "Documentuse_" in both relations, so the two joins
				' chain through the same rows.
				relationsToUse.Add(Relations.DocumentuseEntityUsingDocumentright, "__ContentuseEntity__", "Documentuse_", JoinHint.None)
				relationsToUse.Add(DocumentuseEntity.Relations.DocumentEntityUsingContentid, "Documentuse_", String.Empty, JoinHint.None)

				' Limits the join to the Documentuse rows of this entity's key. The key is read at
				' call time, so a changed Righttype fetches the documents of the new key.
				filterToUse.Add(New FieldCompareValuePredicate(ContentuseFields.Righttype, ComparisonOperator.Equal, Me.Righttype, "__ContentuseEntity__"))

				' When not forcing, documents already in the collection are kept and new results
				' are added. A forced fetch clears it first.
				Me._documentCollectionViaDocumentuse.SuppressClearInGetMulti=Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					Me._documentCollectionViaDocumentuse.EntityFactoryToUse = entityFactoryToUse
				End If
				' One query over the three joined tables fills the collection with the documents
				' reached through this entity's Documentuse rows.
				Me._documentCollectionViaDocumentuse.GetMulti(filterToUse, relationsToUse)
				Me._documentCollectionViaDocumentuse.SuppressClearInGetMulti=False

				_alreadyFetchedDocumentCollectionViaDocumentuse = True
			End If
			Return Me._documentCollectionViaDocumentuse
		End Function

		''' <summary>Sets the collection parameters for the collection for 'DocumentCollectionViaDocumentuse'. These settings will be taken into account when the property DocumentCollectionViaDocumentuse is requested or GetMultiDocumentCollectionViaDocumentuse is called.</summary>
		Public Overridable Sub SetCollectionParametersDocumentCollectionViaDocumentuse(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' Takes effect on the next fetch of the document collection. It triggers no query
			' itself.
			Me._documentCollectionViaDocumentuse.SortClauses=sortClauses
			Me._documentCollectionViaDocumentuse.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub

#End Region

		''' <summary>Adds the internals of this object to the active context for gathering the context's internal state.</summary>
		Protected Overrides Sub AddInternalsToContext()
			' Entities fetched into either collection afterwards use the same context as this
			' entity.
			Me._documentuse.ActiveContext = MyBase.ActiveContext
            Me._documentCollectionViaDocumentuse.ActiveContext = MyBase.ActiveContext
        End Sub

		''' <summary>Performs the insert action of a new entity into the persistent storage.</summary>
		''' <returns>True if succeeded, false otherwise.</returns>
		Protected Overrides Function InsertEntity() As Boolean
			Dim dao As ContentuseDAO = CType(CreateDAOInstance(),ContentuseDAO)
			Return dao.AddNew(Me.Fields, Me.Transaction)
		End Function


		''' <summary>Performs the update action of an existing entity in the persistent storage.</summary>
		''' <returns>True if succeeded, false otherwise.</returns>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As ContentuseDAO = CType(CreateDAOInstance(),ContentuseDAO)
			Return dao.UpdateExisting(Me.Fields, Me.Transaction)
		End Function


		''' <summary>Performs the update action of an existing entity in the persistent storage.</summary>
		''' <param name="updateRestriction">Predicate expression used in the filter of the update query which updates the
		''' entity in the persistent storage.  This is an additional filter so the PK filter is already in place.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim dao As ContentuseDAO = CType(CreateDAOInstance(),ContentuseDAO)
			Return dao.UpdateExisting(Me.Fields, Me.Transaction, updateRestriction)
		End Function


		''' <summary>Initializes the class members (others than the fields, which are already initialized).</summary>
		''' <param name="validatorToUse">The validator to use when validating this Contentuse</param>
		''' <remarks>Should only be called when the entity is new, not fetched.</remarks>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
            OnInitializing()
            Fields = CreateFields()
            ' Marks the entity new, so a save goes through InsertEntity rather than UpdateEntity.
            IsNew = True
            
            Validator = validatorToUse
			InitClassMembers()

			OnInitialized()
		End Sub


		''' <summary>Creates the fields collection for this entity.</summary>
		''' <returns>A ready to use IEntityFields instance.</returns>
		Protected Overridable Function CreateFields() As IEntityFields
			return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ContentuseEntity)
		End Function

		''' <summary>Creates a new transaction object.</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		''' <returns>A new ITransaction instance.</returns>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			Return New Transaction(levelOfIsolation, name)
		End Function

		''' <summary> Creates the typed default value provider to use in this Entity instance.</summary>
		''' <returns>Ready to use typed default value provider.</returns>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function


		''' <summary> Creates a new Dictionary instance for use as the RelatedData member, which is used to store related data 
		''' fetched with this entity.</summary>
		''' <value> a new Dictionary(Of String, Object) instance</value>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			Dim toReturn As Dictionary(Of String, Object) = new Dictionary(Of String, Object)()
			toReturn.Add("Documentuse", Me._documentuse)
			toReturn.Add("DocumentCollectionViaDocumentuse", Me._documentCollectionViaDocumentuse)		
			Return toReturn
		End Function

		''' <summary>Initializes the class with the passed in PK values.</summary>
		Protected Overridable Sub InitClassFetch(ByVal righttype As String, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			' OnInitializing fires before the fields exist. OnInitialized fires after the fetch,
			' so it sees the fetched state.
			OnInitializing()
			Me.Validator = validator
			' Members are created before the fetch because a prefetch path fills the related
			' collections while the entity is being fetched.
			Me.InitClassMembers()
			' Fields are created after the members here, but before them in InitClassEmpty. Both
			' orders work because neither step reads the other.
			Me.Fields = CreateFields()
            Dim success As Boolean = Me.Fetch(righttype, prefetchPathToUse, Nothing, Nothing)
            
			' A key that matches no row leaves the entity new, and a later save inserts it with
			' that key instead of updating.
			IsNew = Not success

			OnInitialized()
		End Sub

		''' <summary> Initializes the class members of the entity.</summary>
		Private Sub InitClassMembers()
			_documentuse = New DocumentuseCollection(New DocumentuseEntityFactory())
			' Only the Documentuse collection is tied to this entity. The m:n document collection
			' is not.
			_documentuse.SetContainingEntityInfo(Me, "Contentuse")
			_alwaysFetchDocumentuse = False
			_alreadyFetchedDocumentuse = False
			_documentCollectionViaDocumentuse = New DocumentCollection(New DocumentEntityFactory())
			_alwaysFetchDocumentCollectionViaDocumentuse = False
			_alreadyFetchedDocumentCollectionViaDocumentuse = False
            
			' Runs after all members exist, so anything injected can rely on the collections being
			' in place.
			PerformDependencyInjection()

			OnInitClassMembersComplete()

		End Sub


        ''' <summary>Fetches the requested entity from the storage using the values set in the fields of this entity.</summary>
        Private Function Fetch(ByVal righttype As String, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
            ' The Finally makes OnFetchComplete run even when FetchExisting throws. The exception
            ' still reaches the caller.
            Try
                OnFetch()
                Dim dao As IDao = CreateDAOInstance()
                ' The key is written straight into the first field before the fetch, so the fetch
                ' filters on it. It stays there even when no row matches, so a new entity built
                ' this way already carries the requested key.
                Me.Fields(0).ForcedCurrentValueWrite(righttype)
                
                dao.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
                ' A missing row does not throw. It shows up as a field state other than Fetched,
                ' so callers get False.
                Return (Me.Fields.State = EntityState.Fetched)
            Finally
                OnFetchComplete()
            End Try
        End Function


		''' <summary>Creates a new DAO instance so code which is in the base class can still use the proper DAO object.</summary>
		''' <returns>A new instance of the proper DAO for this entity.</returns>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateContentuseDAO()
		End Function

		''' <summary>Creates a new instance of the factory related to this entity.</summary>
		''' <returns>factory to use</returns>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New ContentuseEntityFactory()
		End Function


#Region "Property Accessors"
		''' <summary>Returns the relations object which enables access to this element's related entities and their fields. This property is only intended to be used for filtering! </summary>
		Public Shared ReadOnly Property Relations() As ContentuseRelations
			Get
				' Returns a new instance on every call.
				Return New ContentuseRelations()
			End Get
		End Property

		''' <summary> Returns a custom properties hashtable, which contains custom properties set during the mapping. Is empty if no custom properties were set for this entity.</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property

 

		''' <summary> Gets a prefetchPathItem which path contains a prefetch action for 'Documentuse'.</summary>
        Public Shared ReadOnly Property PrefetchPathDocumentuse() As IPrefetchPathElement
            Get
                Return New PrefetchPathElement(New DocumentuseCollection(), Relations.DocumentuseEntityUsingDocumentright, CInt(EManager.EntityType.ContentuseEntity), CInt(EManager.EntityType.DocumentuseEntity), 0, Nothing, Nothing, Nothing, "Documentuse", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)

            End Get
        End Property

		''' <summary> Gets a prefetchPathElement specifying a path to this element via the specified relation </summary>
		Public Shared ReadOnly Property PrefetchPathDocumentCollectionViaDocumentuse() As IPrefetchPathElement
			Get
				Dim relationsToUse as IRelationCollection = New RelationCollection()
				' Uses the same "__ContentuseEntity__" alias for the Contentuse side as
				' GetMultiDocumentCollectionViaDocumentuse.
				relationsToUse.Add(Relations.DocumentuseEntityUsingDocumentright, "__ContentuseEntity__", String.Empty, JoinHint.None)
				relationsToUse.Add(DocumentuseEntity.Relations.DocumentEntityUsingContentid)

				return new PrefetchPathElement(New DocumentCollection(), Relations.DocumentuseEntityUsingDocumentright, CInt(EManager.EntityType.ContentuseEntity), CInt(EManager.EntityType.DocumentEntity), 0, Nothing, Nothing, relationsToUse, "DocumentCollectionViaDocumentuse", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property


		''' <summary> The name of the entity mapped in the ORM model, as defined in the LLBLGen Pro designer.</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				Return "ContentuseEntity"
			End Get
		End Property

		''' <summary> Returns a hashtable with all custom properties of this entity type, which are defined in the .config file. Is empty
		''' if no custom properties were defined for this entity type.</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
            Get
                Return ContentuseEntity.CustomProperties
            End Get
		End Property

		''' <summary> Returns a field hashtable which contains custom properties set during the mapping, per field defined in the mapping.</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property

		''' <summary> Returns a field hashtable for this entity, which contains custom properties set in the .config file per field.</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
            Get
                Return ContentuseEntity.FieldsCustomProperties
            End Get
		End Property

		''' <summary> The Righttype property of the Entity Contentuse<br/><br/></summary>
		Public Overridable Property Righttype() As String
			Get
				Return CType(GetValue(ContentuseFieldIndex.Righttype, true), String)
			End Get
			Set
				SetValue(ContentuseFieldIndex.Righttype, value, true)
			End Set
		End Property

		''' <summary>Gets the collection of related entities of type 'DocumentuseEntity' of this ContentuseEntity, fetched through GetMultiDocumentuse.</summary>
		Public Overridable ReadOnly Property Documentuse() As DocumentuseCollection
			Get
				' The first read may run a database query. Later reads return the cached
				' collection unless AlwaysFetchDocumentuse is set.
				Return GetMultiDocumentuse(False)
			End Get
		End Property

		''' <summary>Gets / sets a boolean indicating whether the property 'Documentuse' should always be refetched, also if it was already fetched. Is available for developers to set this boolean to true, to always refetch the content from the persistent storage if it was already fetched.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchDocumentuse() as Boolean
			Get
				Return _alwaysFetchDocumentuse
			End Get
			Set
				_alwaysFetchDocumentuse = value
			End Set
		End property
		''' <summary>Gets the the hierarchy type of this entity. Is any value of the InheritanceHierarchyType enum.</summary>
		<XmlIgnore()> _
		<Browsable(False)> _
		Protected Overrides Readonly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				return InheritanceHierarchyType.None
			End Get
		End Property

		''' <summary>Gets a collection of related entities of type 'DocumentEntity' which are related to this entity via a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property DocumentCollectionViaDocumentuse() As DocumentCollection
			Get
				' The first read runs the three-table join query. Later reads return the cached
				' collection unless AlwaysFetchDocumentCollectionViaDocumentuse is set.
				Return GetMultiDocumentCollectionViaDocumentuse(false)
			End Get
		End Property

		''' <summary>Gets / sets a boolean indicating whether the property 'DocumentCollectionViaDocumentuse' should always be refetched, also if it was already fetched. Is available for developers to set this boolean to true, to always refetch the content from the persistent storage if it was already fetched.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchDocumentCollectionViaDocumentuse() as Boolean
			Get
				Return _alwaysFetchDocumentCollectionViaDocumentuse
			End Get
			Set
				_alwaysFetchDocumentCollectionViaDocumentuse = value
			End Set
		End property

		''' <summary> Gets the type of the Entity enumeration value for this type of entity .</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return CType(EManager.EntityType.ContentuseEntity, Integer)
			End Get
		End Property


#End Region

		''' <summary>Names of the members which hold related entities.</summary>
		Public NotInheritable Class MemberNames
			Private Sub New()
			End Sub
			''' <summary>Member name Documentuse</summary>
			Public Shared ReadOnly Documentuse As String = "Documentuse"
			''' <summary>Member name DocumentCollectionViaDocumentuse</summary>
			Public Shared ReadOnly DocumentCollectionViaDocumentuse As String = "DocumentCollectionViaDocumentuse"
		End Class

	End Class
End Namespace
