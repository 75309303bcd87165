Namespace EntityClasses
	''' <summary>
	''' Entity class which represents the entity 'Document'.<br/><br/>
	''' 
	''' </summary>
	<Serializable()>  _
	 Public Class DocumentEntity
		Inherits CommonEntityBase

#Region "Class Member Declarations"
		Private WithEvents _documentuse As EManager.CollectionClasses.DocumentuseCollection
		Private _alwaysFetchDocumentuse, _alreadyFetchedDocumentuse As Boolean
		Private WithEvents _contentuseCollectionViaDocumentuse As EManager.CollectionClasses.ContentuseCollection
		Private _alwaysFetchContentuseCollectionViaDocumentuse, _alreadyFetchedContentuseCollectionViaDocumentuse As Boolean
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

		''' <summary>
		''' Shared constructor
		''' </summary>
		Shared Sub New()
			' This runs once, before the first use of DocumentEntity, so the shared dictionaries
			' are never seen unset.
			DocumentEntity.SetupCustomPropertyHashtables()
		End Sub

		''' <summary>
		''' Get all Ebook documents in the database
		''' </summary>
		Public Shared Function GetEbooks() As EManager.CollectionClasses.DocumentCollection
			Return GetDocuments(DocumentTypes.Ebook)
		End Function

		''' <summary>
		''' Get all Article documents in the database
		''' </summary>
		Public Shared Function GetArticles() As EManager.CollectionClasses.DocumentCollection
			Return GetDocuments(DocumentTypes.Article)
		End Function

		''' <summary>
		''' Get all documents of a specific type in the database
		''' </summary>
		''' <param name="Type">Type of document</param>
		Private Shared Function GetDocuments(ByVal Type As DocumentTypes) As EManager.CollectionClasses.DocumentCollection
			Dim filter As New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
			Dim documents As New EManager.CollectionClasses.DocumentCollection()

			' Add type filter to the filter list ...
			filter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(EManager.HelperClasses.DocumentFields.Discrimator, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, Type))
			' Get all documents from the database ...
			If (True = documents.GetMulti(filter)) Then
				Return documents
			Else
				Return New EManager.CollectionClasses.DocumentCollection()
			End If
		End Function
		
#Region "Constructors"

		''' <summary> Initializes a new instance of the <see cref="DocumentEntity"/> class.</summary>
		Public Sub New()
			Me.InitClassEmpty(Nothing)
		End Sub

		''' <summary> Initializes a new instance of the <see cref="DocumentEntity"/> class.</summary>
		''' <param name="id">PK value for Document which data should be fetched into this Document object</param>
		Public Sub New(ByVal id As System.String)
			Me.InitClassFetch(id, Nothing, Nothing)
		End Sub

		''' <summary> Initializes a new instance of the <see cref="DocumentEntity"/> class.</summary>
		''' <param name="id">PK value for Document which data should be fetched into this Document object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		Public Sub New(ByVal id As System.String, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath)
			Me.InitClassFetch(id, Nothing, prefetchPathToUse)
		End Sub

		''' <summary> Initializes a new instance of the <see cref="DocumentEntity"/> class.</summary>
		''' <param name="id">PK value for Document which data should be fetched into this Document object</param>
		''' <param name="validator">The custom validator object for this DocumentEntity</param>
		Public Sub New(ByVal id As System.String, ByVal validator As SD.LLBLGen.Pro.ORMSupportClasses.IValidator)
			Me.InitClassFetch(id, validator, Nothing)
		End Sub

		''' <summary> Protected constructor, for (de)serialization </summary>
		''' <param name="info">The serialization info.</param>
		''' <param name="context">The context.</param>
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)

			' These keys match GetObjectData. A collection written as Nothing for an entity marked
			' for deletion comes back as Nothing.
			Me._documentuse = DirectCast(info.GetValue("_documentuse", GetType(EManager.CollectionClasses.DocumentuseCollection)), EManager.CollectionClasses.DocumentuseCollection)
			Me._alwaysFetchDocumentuse = info.GetBoolean("_alwaysFetchDocumentuse")
			Me._alreadyFetchedDocumentuse = info.GetBoolean("_alreadyFetchedDocumentuse")
			Me._contentuseCollectionViaDocumentuse = DirectCast(info.GetValue("_contentuseCollectionViaDocumentuse", GetType(EManager.CollectionClasses.ContentuseCollection)), EManager.CollectionClasses.ContentuseCollection)
			Me._alwaysFetchContentuseCollectionViaDocumentuse = info.GetBoolean("_alwaysFetchContentuseCollectionViaDocumentuse")
			Me._alreadyFetchedContentuseCollectionViaDocumentuse = info.GetBoolean("_alreadyFetchedContentuseCollectionViaDocumentuse")

			' This runs last, so the fixup works on an entity whose collections and fetch flags
			' are already restored.
			Me.FixupDeserialization(EManager.HelperClasses.FieldInfoProviderSingleton.GetInstance(), EManager.HelperClasses.PersistenceInfoProviderSingleton.GetInstance())
		End Sub

#End Region
		
		''' <summary> Performs any required setup on a related entity property to keep data in sync </summary>
		''' <param name="fieldIndex">Index of the field to setup the related entity property for</param>
		''' <remarks>Usually doesn't have to be overwritten in derived classes.</remarks>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			Dim fieldIndexEnum As DocumentFieldIndex = CType(fieldIndex, DocumentFieldIndex)
			MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
		End Sub

		''' <summary> Called at the end of the XML readin procedure. In here one can perform final 'fixups' on the entities in the graph.</summary>
		Protected Overrides Sub PostReadXmlFixups()
			' After an XML read, an empty collection counts as not fetched and is queried on the
			' next property access. A non-empty one is taken as loaded.
			Me._alreadyFetchedDocumentuse = (Me._documentuse.Count > 0)
			Me._alreadyFetchedContentuseCollectionViaDocumentuse = (Me._contentuseCollectionViaDocumentuse.Count > 0)
		End Sub

		''' <summary> Returns an <see cref="IInheritanceInfo"/> instance if this type is in an inheritance hierarchy, otherwise Nothing.</summary>
		<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
		Public Overrides Function GetInheritanceInfo() As SD.LLBLGen.Pro.ORMSupportClasses.IInheritanceInfo
			' The name "DocumentEntity" must match LLBLGenProEntityName, or the inheritance lookup
			' finds nothing.
			Return EManager.HelperClasses.InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("DocumentEntity", False)
		End Function

		''' <summary> Returns An IPredicateExpression which allows to include the right entity type filter (if applicable).</summary>
		''' <returns>If the targeted entity doesn't actually have sub types in its inheritance hierarchy, an empty filter expression is returned.</returns>
		Public Shared Function GetEntityTypeFilter() As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression
			Return EManager.HelperClasses.InheritanceInfoProviderSingleton.GetInstance().GetEntityTypeFilter("DocumentEntity", False)
		End Function

		''' <summary> Returns An IPredicateExpression which allows to include the right entity type filter (if applicable).</summary>
		''' <param name="negate">Flag to indicate that the outcome of the filter result should be negated, e.g. NOT('selected type'). </param>
		''' <returns>If the targeted entity doesn't actually have sub types in its inheritance hierarchy, an empty filter expression is returned.</returns>
		Public Shared Function GetEntityTypeFilter(ByVal negate As Boolean) As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression
			Return EManager.HelperClasses.InheritanceInfoProviderSingleton.GetInstance().GetEntityTypeFilter("DocumentEntity", negate)
		End Function

		''' <summary> Writes the member collections and their fetch flags to the serialization info.</summary>
		<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
		Public Overrides Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			Dim entityToSerialize As SD.LLBLGen.Pro.ORMSupportClasses.IEntity = Nothing
			Dim collectionToSerialize As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection = Nothing
			collectionToSerialize = Nothing
			' An entity marked for deletion is serialized without its related collections; Nothing
			' is written under those keys.
			If Not Me.MarkedForDeletion Then
				collectionToSerialize = Me._documentuse
			End If
			' These key names must match the ones read in the deserialization constructor.
			' Renaming a key on one side only breaks reading of existing serialized data.
			info.AddValue("_documentuse", collectionToSerialize)
			info.AddValue("_alwaysFetchDocumentuse", Me._alwaysFetchDocumentuse)
			info.AddValue("_alreadyFetchedDocumentuse", Me._alreadyFetchedDocumentuse)
			collectionToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToSerialize = Me._contentuseCollectionViaDocumentuse
			End If
			info.AddValue("_contentuseCollectionViaDocumentuse", collectionToSerialize)
			info.AddValue("_alwaysFetchContentuseCollectionViaDocumentuse", Me._alwaysFetchContentuseCollectionViaDocumentuse)
			info.AddValue("_alreadyFetchedContentuseCollectionViaDocumentuse", Me._alreadyFetchedContentuseCollectionViaDocumentuse)

			MyBase.GetObjectData(info, context)

		End Sub

		''' <summary>Sets the related entity property to the entity specified. <br/>
		''' </summary>
		''' <param name="propertyName">Name of the related entity property to set</param>
		''' <param name="entity">Entity to set as an related entity</param>
		''' <remarks>Don't use this method directly, but use the actual property instead. </remarks>
		<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As SD.LLBLGen.Pro.ORMSupportClasses.IEntity)
			Select Case propertyName		
				Case "Documentuse"
					' The flag is set before the add because Me.Documentuse goes through
					' GetMultiDocumentuse(False). With the flag still False, that call would query
					' the database and mix the fetched rows with the ones being handed in. A
					' Nothing entity still marks the collection as loaded, so an empty related set
					' is not fetched again on the next access.
					Me._alreadyFetchedDocumentuse = True
					If Not (entity Is Nothing) Then
						Me.Documentuse.Add(CType(entity, DocumentuseEntity))
					End If
				Case "ContentuseCollectionViaDocumentuse"
					' Same order as for Documentuse: the m:n collection is marked loaded first, so
					' the property getter does not run the join query while rows are being
					' supplied.
					Me._alreadyFetchedContentuseCollectionViaDocumentuse = True
					If Not (entity Is Nothing) Then
						Me.ContentuseCollectionViaDocumentuse.Add(CType(entity, ContentuseEntity))
					End If
			End Select

		End Sub

		''' <summary>Sets the related entity property to the entity specified. <br/>
		''' </summary>
		''' <param name="fieldName">Name of the field which property (related entity property) to set</param>
		''' <param name="relatedEntity">Entity to set as an related entity</param>
		<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal fieldName As String)
			Select Case fieldName 
				Case "Documentuse"
					' This uses the field, not the Documentuse property, so linking an entity
					' never triggers a lazy fetch. Only "Documentuse" is handled here; any other
					' field name is ignored without error.
					Me._documentuse.Add(CType(relatedEntity, DocumentuseEntity))
					Me.OnRelatedEntitySet(relatedEntity, fieldName)
			End Select
		End Sub

		''' <summary>Unsets the related entity property to the entity specified. <br/></summary>
		''' <param name="relatedEntity">Entity to unset</param>
		''' <param name="fieldName">Name of the field which property (related entity property) to unset</param>
		''' <param name="signalRelatedEntityManyToOne">if set to true it will notify the manytoone side, if applicable.</param>
		<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "Documentuse"
					Me.PerformRelatedEntityRemoval(Me._documentuse, relatedEntity, signalRelatedEntityManyToOne)
					Me.OnRelatedEntityUnset(relatedEntity, fieldName)
			End Select
		End Sub

		''' <summary>Gets a list of all entities this Document instance depends on:<br/>
		''' There are no entities this entity depends on, the list will always be empty
		'''</summary>
		''' <returns>List with dependent entities, as IEntity references</returns>
		Public Overrides Function GetDependingRelatedEntities() As List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntity)
			Dim toReturn As New List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntity)()
			Return toReturn
		End Function

		''' <summary>Gets a list of all entities depending on this Document instance.</summary>
		''' <returns>List with dependent entities, as IEntity references</returns>
		Public Overrides Function GetDependentRelatedEntities() As List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntity)
			Dim toReturn As New List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntity)()
			Return toReturn
		End Function

		''' <summary>Gets a list of all entity collections stored as member variables in this Document instance.</summary>
		''' <returns>List with collections stored in member variables the current entity instance has, as IEntityCollection references</returns>
		Public Overrides Function GetMemberEntityCollections() As List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection)
			Dim toReturn As New List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection)()
			' Only the 1:n Documentuse collection is listed here; the m:n collection is not
			' returned.
			toReturn.Add(Me._documentuse)
			Return toReturn
		End Function

		Public Shared Function FetchPolymorphic(ByVal transactionToUse As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal id As System.String, ByVal contextToUse As SD.LLBLGen.Pro.ORMSupportClasses.Context) As DocumentEntity
			Return FetchPolymorphic(transactionToUse, id, contextToUse, Nothing)
		End Function

		Public Shared Function FetchPolymorphic(ByVal transactionToUse As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal id As System.String, ByVal contextToUse As SD.LLBLGen.Pro.ORMSupportClasses.Context, ByVal excludedIncludedFields As SD.LLBLGen.Pro.ORMSupportClasses.ExcludeIncludeFieldsList) As DocumentEntity
			Dim dao As New EManager.DaoClasses.DocumentDAO()
			Dim entityFields As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields = EManager.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(EntityType.DocumentEntity)
			entityFields(0).ForcedCurrentValueWrite(id)
			' entityFields carries only the key in field 0; the DAO reads the row and builds the
			' entity that is cast to DocumentEntity here.
			return DirectCast(dao.FetchExistingPolymorphic(transactionToUse, entityFields, contextToUse, excludedIncludedFields), DocumentEntity)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="id">PK value of Document which data should be fetched into this Document object</param>
		''' <returns>True if Succesful, false otherwise</returns>
		Public Function FetchUsingPK(ByVal id As System.String) As Boolean
			Return FetchUsingPK(id, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="id">PK value of Document which data should be fetched into this Document object</param>
		''' <param name="prefetchPathToUse">The prefetchPathToUse object to use, if any. Specify Nothing to use no prefetch.</param>
		''' <returns>True if Succesful, false otherwise</returns>
		Public Function FetchUsingPK(ByVal id As System.String, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			Return FetchUsingPK(id, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary> Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="id">PK value of Document which data should be fetched into this Document object</param>
		''' <param name="prefetchPathToUse">The prefetchPathToUse object to use, if any. Specify Nothing to use no prefetch.</param>
		''' <param name="contextToUse">Context to use for retrieval, can be Nothing.</param>
		''' <returns>True if Succesful, false otherwise</returns>
		Public Function FetchUsingPK(ByVal id As System.String, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath, ByVal contextToUse As SD.LLBLGen.Pro.ORMSupportClasses.Context) As Boolean
			Return Fetch(id, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="id">PK value of Document which data should be fetched into this Document object</param>
		''' <param name="prefetchPathToUse">The prefetchPathToUse object to use, if any. Specify Nothing to use no prefetch.</param>
		''' <param name="contextToUse">Context to use for retrieval, can be Nothing.</param>
		''' <param name="excludedIncludedFields">Optional list of fields that have to be excluded or included from the fetch operation. If not specified,
		''' the total set of fields for this entity are fetched. Specifying a list of fields to fetch per entity can be used for performance reasons. However
		''' please see the remarks section for important notifications w.r.t. usage.</param>
		''' <remarks>If excludedIncludedFields is nothing, the total set of fields of this entity is fetched from the database. If excludedIncludedFields is
		''' not nothing, the filter specified in excludedIncludedFields is applied to the total set of fields of this entity.
		''' <br/><br/> For all subtypes of this type in the inheritance hierarchy, *all* fields are retrieved by this fetch, not just the fields of this type. <br/>
		''' <br/><i>Be aware that for PK / unique constraint fields which are excluded from fetching, this can lead to unwanted effects.
		'''		So for example, if you exclude a PK field and this entity re-used an already present object with the same PK, the object fetched will be
		'''		put inside the already present object. As the set of PK values the two objects have are equal, the graph will look like the object is 'in sync'
		'''		with what's in the database, but it isn't. As the graph is now in an unknown state, it will be tried to be saved which can and will lead to
		'''		unwanted behavior and even data loss.</i></remarks>
		Public Function FetchUsingPK(ByVal id As System.String, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath, ByVal contextToUse As SD.LLBLGen.Pro.ORMSupportClasses.Context, ByVal excludedIncludedFields As SD.LLBLGen.Pro.ORMSupportClasses.ExcludeIncludeFieldsList) As Boolean
			Return Fetch(id, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary>Refetches this entity from the persistent storage</summary>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Overrides Function Refetch() As Boolean
			' Refetch uses the current Id, so if Id has been changed in memory it loads that row
			' instead.
			Return Fetch(Me.Id, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Determines whether or not the field with field index passed in holds a NULL value as its original value</summary>
		''' <param name="fieldIndex">Index of the field to test</param>
		''' <returns>true if field holds a NULL value, false otherwise</returns>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As DocumentFieldIndex) As Boolean
			' This looks at the field's IsNull flag, not at the current value;
			' TestCurrentFieldValueForNull checks the current value.
			Return (Me.Fields(fieldIndex).IsNull)
		End Function

		''' <summary>Determines whether or not the field with field index passed in holds a NULL value as its current value</summary>
		''' <param name="fieldIndex">Index of the field to test</param>
		''' <returns>true if field holds a NULL value, false otherwise</returns>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As DocumentFieldIndex) As Boolean
			Return Me.CheckIfCurrentFieldValueIsNull(fieldIndex)
		End Function

		''' <summary>
		''' Checks if this entity is a subtype or the entity passed in the parameter is a subtype of this entity in a subtype hierarchy
		''' </summary>
		''' <param name="typeOfEntity">EntityType value of entity to check</param>
		''' <returns>True if succeeded, false otherwise</returns>
		<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
		Public Overrides Function CheckIfIsSubTypeOf(ByVal typeOfEntity As Integer) As Boolean
			' The integer is turned into its EntityType name. A value not defined in EntityType
			' becomes its digit string and matches no type.
			Return EManager.HelperClasses.InheritanceInfoProviderSingleton.GetInstance().CheckIfIsSubTypeOf("DocumentEntity", CType(typeOfEntity, EntityType).ToString())
		End Function

		''' <summary> Gets all relations of this entity.</summary>
		''' <returns>a list of all the relations this entity has.</returns>
		Public Overrides Function GetAllRelations() As List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)
			Return (New EManager.RelationClasses.DocumentRelations()).GetAllRelations()
		End Function

		''' <summary>
		''' Retrieves in this instance all related entities of type 'DocumentuseEntity' using a relation of type '1:n'
		''' </summary>
		''' <param name="forceFetch">if set to true, it will discard any changes currently in the currently loaded related entities and will refetch from the persistent storage</param>
		''' <returns>Collection with related entities of type 'DocumentuseEntity'</returns>
		Public Function GetMultiDocumentuse(ByVal forceFetch As Boolean) As EManager.CollectionClasses.DocumentuseCollection
			Return GetMultiDocumentuse(forceFetch, Me._documentuse.EntityFactoryToUse, Nothing)
		End Function

		''' <summary>
		''' Retrieves in this instance all related entities of type 'DocumentuseEntity' using a relation of type '1:n'
		''' </summary>
		''' <param name="forceFetch">if set to true, it will discard any changes currently in the currently loaded related entities and will refetch from the persistent storage</param>
		''' <param name="entityFactoryToUse">The entity factory to use for the fetch</param>
		''' <returns>Collection with related entities of type 'DocumentuseEntity'</returns>
		Public Function GetMultiDocumentuse(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As EManager.CollectionClasses.DocumentuseCollection
			Return GetMultiDocumentuse(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary>
		''' Retrieves in this instance all related entities of type 'DocumentuseEntity' using a relation of type '1:n'
		''' </summary>
		''' <param name="forceFetch">if set to true, it will discard any changes currently in the currently loaded related entities and will refetch from the persistent storage</param>
		''' <param name="Filter">Extra filter to limit the number of entities returned.</param>
		''' <returns>Collection with related entities of type 'DocumentuseEntity'</returns>
		Public Function GetMultiDocumentuse(ByVal forceFetch As Boolean, ByVal Filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression) As EManager.CollectionClasses.DocumentuseCollection
			Return GetMultiDocumentuse(forceFetch, Me._documentuse.EntityFactoryToUse, Filter)
		End Function

		''' <summary>
		''' Retrieves in this instance all related entities of type 'DocumentuseEntity' using a relation of type '1:n'
		''' </summary>
		''' <param name="forceFetch">if set to true, it will discard any changes currently in the currently loaded related entities and will refetch from the persistent storage</param>
		''' <param name="entityFactoryToUse">The entity factory to use for the fetch</param>
		''' <param name="Filter">Extra filter to limit the number of entities returned.</param>
		''' <returns>Collection with related entities of type 'DocumentuseEntity'</returns>
		Public Overridable Function GetMultiDocumentuse(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal Filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression) As EManager.CollectionClasses.DocumentuseCollection
			' A fetch runs only when the collection is not loaded yet, when forceFetch is True, or
			' when AlwaysFetchDocumentuse is set. During serialization, deserialization or design
			' mode no query runs, and the in-memory contents are returned as they are.
			If ( Not Me._alreadyFetchedDocumentuse Or forceFetch Or Me._alwaysFetchDocumentuse) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' Only go hit the database if we aren't in the designer, or serializing or the like
				If Me.ParticipatesInTransaction AndAlso Not Me._documentuse.ParticipatesInTransaction Then
					Me.Transaction.Add(Me._documentuse)
				End If
				' Without forceFetch the collection is not cleared first, so fetched rows are
				' merged into what is already in memory and unsaved changes are kept. With
				' forceFetch it is cleared and those changes are lost.
				Me._documentuse.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					' The replaced factory stays on the collection, so later calls that pass
					' Nothing keep using it.
					Me._documentuse.EntityFactoryToUse = entityFactoryToUse
				End If
				' Passing Me as the related entity limits the rows to those whose foreign key
				' points at this document. Filter, when given, narrows them further.
				Me._documentuse.GetMultiManyToOne(Nothing, Me, Filter)
				' The suppress setting is reset so later GetMulti calls made directly on the
				' collection clear it as usual.
				Me._documentuse.SuppressClearInGetMulti=False
				' This is set even when no rows came back, so an empty result is not queried again
				' on property access unless forceFetch or AlwaysFetchDocumentuse asks for it.
				Me._alreadyFetchedDocumentuse = True
			End If
			Return Me._documentuse
		End Function

		''' <summary>
		''' Sets the collection parameters for the collection for 'Documentuse'. These settings will be taken into account
		''' when the property Documentuse is requested or GetMultiDocumentuse is called.
		''' </summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specifies the order in which the items are returned from the persistent storage.</param>
		Public Overridable Sub SetCollectionParametersDocumentuse(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
			' set the sort clauses
			Me._documentuse.SortClauses = sortClauses
			' The values are stored on the collection and used on its next fetch; this call does
			' not refetch. The property getter does not refetch after the first load, so new
			' parameters take effect only through forceFetch or AlwaysFetchDocumentuse.
			Me._documentuse.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>
		''' Retrieves in this instance all related entities of type 'ContentuseEntity' using a relation of type 'm:n'
		''' </summary>
		''' <param name="forceFetch">if set to true, it will discard any changes currently in the currently loaded related entities and will refetch from the persistent storage</param>
		''' <returns>Collection with related entities of type 'ContentuseEntity'</returns>
		Public Function GetMultiContentuseCollectionViaDocumentuse(ByVal forceFetch As Boolean) As EManager.CollectionClasses.ContentuseCollection
			Return GetMultiContentuseCollectionViaDocumentuse(forceFetch, Me._contentuseCollectionViaDocumentuse.EntityFactoryToUse)
		End Function

		''' <summary>
		''' Retrieves in this instance all related entities of type 'ContentuseEntity' using a relation of type 'm:n'
		''' </summary>
		''' <param name="forceFetch">if set to true, it will discard any changes currently in the currently loaded related entities and will refetch from the persistent storage</param>
		''' <param name="entityFactoryToUse">The entity factory to use for the fetch</param>
		''' <returns>Collection with related entities of type 'ContentuseEntity'</returns>
		Public Overridable Function GetMultiContentuseCollectionViaDocumentuse(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As EManager.CollectionClasses.ContentuseCollection
			' Same fetch rule as GetMultiDocumentuse: not yet loaded, forced, or always-fetch, and
			' never while serializing, deserializing or in design mode.
			If ( Not Me._alreadyFetchedContentuseCollectionViaDocumentuse Or forceFetch Or Me._alwaysFetchContentuseCollectionViaDocumentuse) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' Only go hit the database if we aren't in the designer, or serializing or the like
				If Me.ParticipatesInTransaction AndAlso Not Me._contentuseCollectionViaDocumentuse.ParticipatesInTransaction Then
					Me.Transaction.Add(Me._contentuseCollectionViaDocumentuse)
				End If

				Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression
				Dim relationsToUse As SD.LLBLGen.Pro.ORMSupportClasses.IRelationCollection = New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection()
				filter = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
				' The joins run from Document (alias "__DocumentEntity__") to Documentuse (alias
				' "Documentuse_") and then to Contentuse. The second relation's start alias must
				' equal the first one's end alias, or the two joins do not chain.
				relationsToUse.Add(Relations.DocumentuseEntityUsingContentid, "__DocumentEntity__", "Documentuse_", SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
				relationsToUse.Add(DocumentuseEntity.Relations.ContentuseEntityUsingDocumentright, "Documentuse_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
				' Rows are chosen by this entity's current in-memory Id. If Id has been changed
				' and not saved, the query matches the new value.
				filter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(EManager.HelperClasses.DocumentFields.Id, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, Me.Id, "__DocumentEntity__"))
				' Without forceFetch, fetched rows are merged into the current contents instead of
				' replacing them.
				Me._contentuseCollectionViaDocumentuse.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					Me._contentuseCollectionViaDocumentuse.EntityFactoryToUse = entityFactoryToUse
				End If
				Me._contentuseCollectionViaDocumentuse.GetMulti(filter, relationsToUse)
				' The suppress setting is reset so direct GetMulti calls on the collection clear
				' it as usual.
				Me._contentuseCollectionViaDocumentuse.SuppressClearInGetMulti=False
				' This is set whatever the query returned, so only forceFetch or
				' AlwaysFetchContentuseCollectionViaDocumentuse causes another query.
				Me._alreadyFetchedContentuseCollectionViaDocumentuse = True
			End If
			Return Me._contentuseCollectionViaDocumentuse
		End Function

		''' <summary>
		''' Sets the collection parameters for the collection for 'ContentuseCollectionViaDocumentuse'. These settings will be taken into account
		''' when the property ContentuseCollectionViaDocumentuse is requested or GetMultiContentuseCollectionViaDocumentuse is called.
		''' </summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specifies the order in which the items are returned from the persistent storage.</param>
		Public Overridable Sub SetCollectionParametersContentuseCollectionViaDocumentuse(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
			' set the sort clauses
			Me._contentuseCollectionViaDocumentuse.SortClauses = sortClauses
			' The values are stored for the next fetch only; once the collection is loaded, they
			' apply only through forceFetch or the always-fetch flag.
			Me._contentuseCollectionViaDocumentuse.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Adds the internal sub-graphs to the context.</summary>
		Protected Overrides Sub AddInternalsToContext()
			' Both collections use the entity's active context, so related entities they load are
			' tracked in the same context.
			Me._documentuse.ActiveContext = Me.ActiveContext
			Me._contentuseCollectionViaDocumentuse.ActiveContext = Me.ActiveContext
		End Sub

		''' <summary> Performs the insert action of a new Entity in the persistent storage. For the concrete Entity type, it selects the right insert query.</summary>
		''' <returns>True if succeeded, false otherwise</returns>
		Protected Overrides Function InsertEntity() As Boolean
			Dim dao As EManager.DaoClasses.DocumentDAO = CType(Me.CreateDAOInstance(), EManager.DaoClasses.DocumentDAO)
			' CreateDAOInstance always returns a DocumentDAO, so this cast holds unless that
			' factory call changes.
			return dao.AddNew(Me.Fields, Me.Transaction)
		End Function

		''' <summary> Performs the update action of an existing Entity in the persistent storage. For the concrete Entity type, it selects the right update query.</summary>
		''' <returns>True if succeeded, false otherwise</returns>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As EManager.DaoClasses.DocumentDAO = CType(Me.CreateDAOInstance(), EManager.DaoClasses.DocumentDAO)
			Return dao.UpdateExisting(Me.Fields, Me.Transaction)
		End Function

		''' <summary> Updates an existing entity in the persistent storage. Any entity which is related to this entity through a relation
		''' that has cascade update set (so the foreign key(s) on related entity(ies) will be updated by a cascade action in the database)
		''' will be updated in the persistent storage as well. This function is mainly used by UpdateEntitiesDirectly() of generated
		''' TypedListDAO child classes, and isn't intended for daily usage in code. </summary>
		''' <returns>True if succeeded, false otherwise</returns>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As SD.LLBLGen.Pro.ORMSupportClasses.IPredicate) As Boolean
			Dim dao As EManager.DaoClasses.DocumentDAO = CType(Me.CreateDAOInstance(), EManager.DaoClasses.DocumentDAO)
			' The update affects the row only where updateRestriction also holds.
			Return dao.UpdateExisting(Me.Fields, Me.Transaction, updateRestriction)
		End Function

		''' <summary>Initializes an empty entity with a new Id and the current date as creation date.</summary>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As SD.LLBLGen.Pro.ORMSupportClasses.IValidator)
			Me.OnInitializing()
			' Fields are created before Id and Createddate are assigned, because those property
			' setters write into this collection.
			Me.Fields = Me.CreateFields()
			Me.IsNew = True
			Me.Validator = validatorToUse

			Me.InitClassMembers()

			' A Guid string in the default format is 36 characters (32 hex digits plus 4 hyphens),
			' exactly the VarChar length of Document.Id.
			Me.Id = System.Guid.NewGuid().ToString()
			' This is local time from DateTime.Now, not UTC. The column is nullable, but a new
			' entity always starts with a value.
			Me.Createddate = DateTime.Now
			' DISCRIMATOR is NOT NULL: a plain document is of type Document; subtypes set their own.
			Me.Discrimator = DocumentTypes.Document
			Me.OnInitialized()
		End Sub

		''' <summary>Initializes the empty entity, creating the Fields collection.</summary>
		Protected Overridable Function CreateFields() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields
			Return EManager.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(EntityType.DocumentEntity)
		End Function

		''' <summary>Factory method creating a new Transaction object for this Entity type, used when the entity participates in a preset Transaction</summary>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel,ByVal name As String) As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction
			Return New EManager.HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		''' <summary>Factory method creating a new TypeDefaultValue object for this Entity</summary>
		Protected Overrides Function CreateTypeDefaultValueProvider() As SD.LLBLGen.Pro.ORMSupportClasses.ITypeDefaultValue
			Return New EManager.HelperClasses.TypeDefaultValue()
		End Function

		''' <summary> Populates the datasource with the underlying data of the current entity and its related entities.</summary>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			Dim toReturn As New Dictionary(Of String, Object)()
			' The keys here are the same member names as in MemberNames.
			toReturn.Add("Documentuse", Me._documentuse)
			toReturn.Add("ContentuseCollectionViaDocumentuse", Me._contentuseCollectionViaDocumentuse)

			Return toReturn
		End Function

		''' <summary>Initializes the class by loading the object with the specified primary key.</summary>
		''' <param name="id">PK value for Document which data should be fetched into this Document object</param>
		''' <param name="validator">The validator object for this DocumentEntity</param>
		''' <param name="prefetchPathToUse">The prefetchPath to use for this fetch</param>
		Protected Overridable Sub InitClassFetch(ByVal id As System.String, ByVal validator As SD.LLBLGen.Pro.ORMSupportClasses.IValidator, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath)
			Me.OnInitializing()
			Me.Validator = validator
			' The member collections are created before Fetch, so a prefetch path run inside the
			' fetch has collections to fill through SetRelatedEntityProperty.
			Me.InitClassMembers()

			Me.Fields = Me.CreateFields()
			Dim fetchResult As Boolean = Fetch(id, prefetchPathToUse, Nothing, Nothing)
			' If no row matches, the entity stays new, and Fetch has already written id into field
			' 0. Only IsNew tells a missing row from a loaded one after construction.
			Me.IsNew = Not fetchResult

			Me.OnInitialized()
		End Sub

		''' <summary>Initializes the class members</summary>
		Private Sub InitClassMembers()
			Me._documentuse = New EManager.CollectionClasses.DocumentuseCollection(New EManager.FactoryClasses.DocumentuseEntityFactory())
			Me._documentuse.SetContainingEntityInfo(Me, "Document")
			Me._alwaysFetchDocumentuse = false
			Me._alreadyFetchedDocumentuse = false
			Me._contentuseCollectionViaDocumentuse = New EManager.CollectionClasses.ContentuseCollection(New EManager.FactoryClasses.ContentuseEntityFactory())
			Me._alwaysFetchContentuseCollectionViaDocumentuse = false
			Me._alreadyFetchedContentuseCollectionViaDocumentuse = false
			Me.PerformDependencyInjection()
			Me.OnInitClassMembersComplete()
		End Sub

		''' <summary>Sets up the custom property hashtables.</summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
				fieldHashtable = New Dictionary(Of String, String)()
				' Each field gets its own empty dictionary, keyed by field name. Keys must be
				' unique: a duplicate Add throws, and inside the shared constructor that leaves
				' the type unusable.
				_fieldsCustomProperties.Add("Id", fieldHashtable)
				fieldHashtable = New Dictionary(Of String, String)()
				_fieldsCustomProperties.Add("Name", fieldHashtable)
				fieldHashtable = New Dictionary(Of String, String)()
				_fieldsCustomProperties.Add("Description", fieldHashtable)
				fieldHashtable = New Dictionary(Of String, String)()
				_fieldsCustomProperties.Add("Category", fieldHashtable)
				fieldHashtable = New Dictionary(Of String, String)()
				_fieldsCustomProperties.Add("Discrimator", fieldHashtable)
				fieldHashtable = New Dictionary(Of String, String)()
				_fieldsCustomProperties.Add("Createddate", fieldHashtable)
				fieldHashtable = New Dictionary(Of String, String)()
				_fieldsCustomProperties.Add("Niche", fieldHashtable)
				fieldHashtable = New Dictionary(Of String, String)()
				_fieldsCustomProperties.Add("Documentpassword", fieldHashtable)
				fieldHashtable = New Dictionary(Of String, String)()
				_fieldsCustomProperties.Add("Permissionpassword", fieldHashtable)
				fieldHashtable = New Dictionary(Of String, String)()
				_fieldsCustomProperties.Add("Printingallowed", fieldHashtable)
				fieldHashtable = New Dictionary(Of String, String)()
				_fieldsCustomProperties.Add("Changesallowed", fieldHashtable)
				fieldHashtable = New Dictionary(Of String, String)()
				_fieldsCustomProperties.Add("Enablecontents", fieldHashtable)
				fieldHashtable = New Dictionary(Of String, String)()
				_fieldsCustomProperties.Add("Enablecopy", fieldHashtable)
		End Sub

		''' <summary>Fetches the entity from the persistent storage.</summary>
		''' <param name="id">PK value of Document which data should be fetched into this Document object</param>
		''' <param name="prefetchPathToUse">The prefetchPathToUse object to use, if any. Specify Nothing to use no prefetch.</param>
		''' <param name="contextToUse">Context to use for retrieval, can be Nothing.</param>
		''' <returns>True if the Fetch succeeded.</returns>
		''' <param name="excludedIncludedFields">Filter on which fields of the entity to fetch.
		''' Specify Nothing if you want to retrieve the total set of fields for this entity.</param>
		Private Function Fetch(ByVal id As System.String, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath, ByVal contextToUse As SD.LLBLGen.Pro.ORMSupportClasses.Context, ByVal excludedIncludedFields As SD.LLBLGen.Pro.ORMSupportClasses.ExcludeIncludeFieldsList) As Boolean
			Dim retval as Boolean
			Try
				Me.OnFetch()
				Dim dao As SD.LLBLGen.Pro.ORMSupportClasses.IDao= Me.CreateDAOInstance()
				' Field 0 is the Id primary key. Writing it here gives the DAO the key to look up
				' and replaces any previous Id.
				Me.Fields(0).ForcedCurrentValueWrite(id)
				dao.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' Success is judged by the fields' state after the DAO call: only a row actually
				' read leaves them Fetched, so a missing row gives False.
				retval = Me.Fields.State = SD.LLBLGen.Pro.ORMSupportClasses.EntityState.Fetched
			Finally
				' This runs even when the DAO throws, so every OnFetch is paired with
				' OnFetchComplete; the exception still propagates.
				Me.OnFetchComplete()
			End Try
			Return retval
		End Function

		''' <summary>Creates a new instance of the DAO class for this entity</summary>
		Protected Overrides Function CreateDAOInstance() As SD.LLBLGen.Pro.ORMSupportClasses.IDao
			Return EManager.FactoryClasses.DAOFactory.CreateDocumentDAO()
		End Function

		''' <summary>Creates a new instance of the factory related to this entity</summary>
		Protected Overrides Function CreateEntityFactory() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory
			Return New EManager.FactoryClasses.DocumentEntityFactory()
		End Function

		''' <summary> Creates a new instance of the relations class related to this entity</summary>
		Public Shared ReadOnly Property Relations() As EManager.RelationClasses.DocumentRelations
			Get
				' A new relations object is created on every access.
				Return New EManager.RelationClasses.DocumentRelations()
			End Get
		End Property

		''' <summary> The customproperties defined on this entity type</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property

		''' <summary>Returns a PrefetchPathElement instance which can be used to specify that the related entity 'Documentuse' should be prefetched using a plain regular path approach. </summary>
		Public Shared ReadOnly Property PrefetchPathDocumentuse() As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPathElement
			Get
				' The first 7 is this entity's type value and must stay equal to
				' LLBLGenProEntityTypeValue.
				Return New SD.LLBLGen.Pro.ORMSupportClasses.PrefetchPathElement(New EManager.CollectionClasses.DocumentuseCollection(), _
					Relations.DocumentuseEntityUsingContentid, _
					7, 8, 0, Nothing, Nothing, Nothing, "Documentuse", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary>Returns a PrefetchPathElement instance which can be used to specify that the related entity 'Contentuse' should be prefetched using a plain regular path approach. </summary>
		Public Shared ReadOnly Property PrefetchPathContentuseCollectionViaDocumentuse() As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPathElement
			Get
				Dim intermediateRelations As SD.LLBLGen.Pro.ORMSupportClasses.IRelationCollection = New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection()
				' The m:n prefetch goes through Documentuse as the intermediate table, using the
				' same relations as GetMultiContentuseCollectionViaDocumentuse.
				intermediateRelations.Add(Relations.DocumentuseEntityUsingContentid, "__DocumentEntity__", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
				intermediateRelations.Add(DocumentuseEntity.Relations.ContentuseEntityUsingDocumentright)

				' The first 7 again must match LLBLGenProEntityTypeValue.
				Return New SD.LLBLGen.Pro.ORMSupportClasses.PrefetchPathElement(New EManager.CollectionClasses.ContentuseCollection(), _
					Relations.DocumentuseEntityUsingContentid, _
					7, 6, 0, Nothing, Nothing, intermediateRelations, "ContentuseCollectionViaDocumentuse", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary> The name of the enum belonging to this entity. </summary>
		<System.ComponentModel.Browsable(False), System.Xml.Serialization.XmlIgnore()> _
		public Overrides ReadOnly Property LLBLGenProEntityName() as String
			Get
				return "DocumentEntity"
			End Get
		End Property
		''' <summary>All custom properties</summary>
		<System.ComponentModel.Browsable(False), System.Xml.Serialization.XmlIgnore()> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As System.Collections.Generic.Dictionary(Of String, String)
			Get
				Return DocumentEntity.CustomProperties
			End Get
		End Property
		''' <summary>All field custom properties</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				return _fieldsCustomProperties
			End Get
		End Property
		''' <summary>All field custom properties</summary>
		<System.ComponentModel.Browsable(False), System.Xml.Serialization.XmlIgnore()> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				return DocumentEntity.FieldsCustomProperties
			End Get
		End Property

#Region "Custom Entity Attributes"
		''' <summary>Gets or sets the Id field.<br/></summary>
		''' <remarks>Mapped on database field: Document.Id<br/>Table field characteristics (type, precision, scale, length): VarChar, 0, 0, 36<br/>Table field behavior (is nullable, is PK, is identity): false, true, false</remarks>
		Public Overridable Property Id() as System.String
			Get
				Return CType(GetValue(DocumentFieldIndex.Id, True), System.String)
			End Get
			Set
				SetValue(DocumentFieldIndex.Id, Value, True)
			End Set
		End Property
		
		''' <summary>Gets or sets the Name field.<br/></summary>
		''' <remarks>Mapped on database field: Document.Name<br/>Table field characteristics (type, precision, scale, length): VarChar, 0, 0, 255<br/>Table field behavior (is nullable, is PK, is identity): false, false, false</remarks>
		Public Overridable Property Name() as System.String
			Get
				Return CType(GetValue(DocumentFieldIndex.Name, True), System.String)
			End Get
			Set
				SetValue(DocumentFieldIndex.Name, Value, True)
			End Set
		End Property
		
		''' <summary>Gets or sets the Description field.<br/></summary>
		''' <remarks>Mapped on database field: Document.Description<br/>Table field characteristics (type, precision, scale, length): VarChar, 0, 0, 255<br/>Table field behavior (is nullable, is PK, is identity): false, false, false</remarks>
		Public Overridable Property Description() as System.String
			Get
				Return CType(GetValue(DocumentFieldIndex.Description, True), System.String)
			End Get
			Set
				SetValue(DocumentFieldIndex.Description, Value, True)
			End Set
		End Property
		
		''' <summary>Gets or sets the Category field.<br/></summary>
		''' <remarks>Mapped on database field: Document.Category<br/>Table field characteristics (type, precision, scale, length): VarChar, 0, 0, 255<br/>Table field behavior (is nullable, is PK, is identity): false, false, false</remarks>
		Public Overridable Property Category() as System.String
			Get
				Return CType(GetValue(DocumentFieldIndex.Category, True), System.String)
			End Get
			Set
				SetValue(DocumentFieldIndex.Category, Value, True)
			End Set
		End Property
		
		''' <summary>Gets or sets the Discrimator field.<br/></summary>
		''' <remarks>Mapped on database field: Document.Type<br/>Table field characteristics (type, precision, scale, length): Integer, 10, 0, 0<br/>Table field behavior (is nullable, is PK, is identity): false, false, false</remarks>
		Public Overridable Property Discrimator() as System.Int32
			Get
				Return CType(GetValue(DocumentFieldIndex.Discrimator, True), System.Int32)
			End Get
			Set
				SetValue(DocumentFieldIndex.Discrimator, Value, True)
			End Set
		End Property
		
		''' <summary>Gets or sets the Createddate field.<br/></summary>
		''' <remarks>Mapped on database field: Document.Createddate<br/>Table field characteristics (type, precision, scale, length): Timestamp, 0, 0, 16<br/>Table field behavior (is nullable, is PK, is identity): true, false, false</remarks>
		Public Overridable Property Createddate() as System.Nullable(Of System.DateTime)
			Get
				' Unlike the other getters, this passes False, so a NULL column comes back as a
				' Nullable with no value instead of a default date.
				Return CType(GetValue(DocumentFieldIndex.Createddate, False), System.Nullable(Of System.DateTime))
			End Get
			Set
				SetValue(DocumentFieldIndex.Createddate, Value, True)
			End Set
		End Property
		
		''' <summary>Gets or sets the Niche field.<br/></summary>
		''' <remarks>Mapped on database field: Document.Niche<br/>Table field characteristics (type, precision, scale, length): VarChar, 0, 0, 255<br/>Table field behavior (is nullable, is PK, is identity): false, false, false</remarks>
		Public Overridable Property Niche() as System.String
			Get
				Return CType(GetValue(DocumentFieldIndex.Niche, True), System.String)
			End Get
			Set
				SetValue(DocumentFieldIndex.Niche, Value, True)
			End Set
		End Property
		
		''' <summary>Gets or sets the Documentpassword field.<br/></summary>
		''' <remarks>Mapped on database field: Document.Documentpassword<br/>Table field characteristics (type, precision, scale, length): VarChar, 0, 0, 255<br/>Table field behavior (is nullable, is PK, is identity): false, false, false</remarks>
		Public Overridable Property Documentpassword() as System.String
			Get
				Return CType(GetValue(DocumentFieldIndex.Documentpassword, True), System.String)
			End Get
			Set
				SetValue(DocumentFieldIndex.Documentpassword, Value, True)
			End Set
		End Property
		
		''' <summary>Gets or sets the Permissionpassword field.<br/></summary>
		''' <remarks>Mapped on database field: Document.Permissionpassword<br/>Table field characteristics (type, precision, scale, length): VarChar, 0, 0, 255<br/>Table field behavior (is nullable, is PK, is identity): false, false, false</remarks>
		Public Overridable Property Permissionpassword() as System.String
			Get
				Return CType(GetValue(DocumentFieldIndex.Permissionpassword, True), System.String)
			End Get
			Set
				SetValue(DocumentFieldIndex.Permissionpassword, Value, True)
			End Set
		End Property
		
		''' <summary>Gets or sets the Printingallowed field.<br/></summary>
		''' <remarks>Mapped on database field: Document.Printingallowed<br/>Table field characteristics (type, precision, scale, length): VarChar, 0, 0, 255<br/>Table field behavior (is nullable, is PK, is identity): false, false, false</remarks>
		Public Overridable Property Printingallowed() as System.String
			Get
				Return CType(GetValue(DocumentFieldIndex.Printingallowed, True), System.String)
			End Get
			Set
				SetValue(DocumentFieldIndex.Printingallowed, Value, True)
			End Set
		End Property
		
		''' <summary>Gets or sets the Changesallowed field.<br/></summary>
		''' <remarks>Mapped on database field: Document.Changesallowed<br/>Table field characteristics (type, precision, scale, length): VarChar, 0, 0, 255<br/>Table field behavior (is nullable, is PK, is identity): false, false, false</remarks>
		Public Overridable Property Changesallowed() as System.String
			Get
				Return CType(GetValue(DocumentFieldIndex.Changesallowed, True), System.String)
			End Get
			Set
				SetValue(DocumentFieldIndex.Changesallowed, Value, True)
			End Set
		End Property
		
		''' <summary>Gets or sets the Enablecontents field.<br/></summary>
		''' <remarks>Mapped on database field: Document.Enablecontents<br/>Table field characteristics (type, precision, scale, length): Integer, 10, 0, 0<br/>Table field behavior (is nullable, is PK, is identity): true, false, false</remarks>
		Public Overridable Property Enablecontents() as System.Int32
			Get
				' The column is nullable, but the property is Int32 and the getter passes True, so
				' NULL reads back as a type default. Use TestCurrentFieldValueForNull to tell it
				' from a stored value.
				Return CType(GetValue(DocumentFieldIndex.Enablecontents, True), System.Int32)
			End Get
			Set
				SetValue(DocumentFieldIndex.Enablecontents, Value, True)
			End Set
		End Property
		
		''' <summary>Gets or sets the Enablecopy field.<br/></summary>
		''' <remarks>Mapped on database field: Document.Enablecopy<br/>Table field characteristics (type, precision, scale, length): Integer, 10, 0, 0<br/>Table field behavior (is nullable, is PK, is identity): true, false, false</remarks>
		Public Overridable Property Enablecopy() as System.Int32
			Get
				' As with Enablecontents, a NULL reads back as a type default; use
				' TestCurrentFieldValueForNull to detect it.
				Return CType(GetValue(DocumentFieldIndex.Enablecopy, True), System.Int32)
			End Get
			Set
				SetValue(DocumentFieldIndex.Enablecopy, Value, True)
			End Set
		End Property
		
		''' <summary>Gets the EManager.CollectionClasses.DocumentuseCollection collection the current entity instance is related to using member variable _documentuse. If _documentuse is not marked as loaded in this instance, a new fetch will be done to retrieve the related entities. If they have been fetched by using this accessor already, they won't be refetched, instead the already available collection is returned.<br/></summary>
		Public Overridable ReadOnly Property Documentuse() As EManager.CollectionClasses.DocumentuseCollection
			Get
				Return GetMultiDocumentuse(False)
			End Get
		End Property

		''' <summary>Gets or sets the lazy loading flag for the 1:n related entities of type 'Documentuse'.<br/></summary>
		<System.ComponentModel.Browsable(false)>  _
		Public Property AlwaysFetchDocumentuse() As Boolean
			Get
				Return _alwaysFetchDocumentuse
			End Get
			Set
				_alwaysFetchDocumentuse = Value
			End Set
		End Property

		''' <summary>Gets an ContentuseCollection which is related to this entity through the relation(s): DocumentuseEntity.ContentuseEntityUsingDocumentright. If the collection is not yet fetched, it will go to the database to fetch it</summary>
		Public Overridable ReadOnly Property ContentuseCollectionViaDocumentuse() As EManager.CollectionClasses.ContentuseCollection
			Get
				Return GetMultiContentuseCollectionViaDocumentuse(False)
			End Get
		End Property

		''' <summary>Gets or sets the lazy loading flag for the m:n related entities of type 'ContentuseCollectionViaDocumentuse'.</summary>
		<System.ComponentModel.Browsable(false)>  _
		Public Property AlwaysFetchContentuseCollectionViaDocumentuse() As Boolean
			Get
				Return _alwaysFetchContentuseCollectionViaDocumentuse
			End Get
			Set
				_alwaysFetchContentuseCollectionViaDocumentuse = Value
			End Set
		End Property

		<System.ComponentModel.Browsable(false), System.Xml.Serialization.XmlIgnore()>  _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType
			Get
				' Together with LLBLGenProIsSubType returning False, this marks DocumentEntity as
				' the root of a target-per-entity hierarchy.
				Return SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType.TargetPerEntityHierarchy
			End Get
		End Property

		<System.ComponentModel.Browsable(false), System.Xml.Serialization.XmlIgnore()>  _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property

		<System.ComponentModel.Browsable(false), System.Xml.Serialization.XmlIgnore()>  _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				' This must match the 7 passed in both prefetch path elements.
				Return 7
			End Get
		End Property

#End Region

		''' <summary>Names of the related member properties of this entity.</summary>
		Public NotInheritable Class MemberNames
			''' <summary>
			''' These strings must match the names used in SetRelatedEntityProperty,
			''' SetRelatedEntity and GetRelatedData.
			''' </summary>
			Public Shared ReadOnly Documentuse As String = "Documentuse"
			Public Shared ReadOnly ContentuseCollectionViaDocumentuse As String = "ContentuseCollectionViaDocumentuse"

			''' <summary>
			''' The private constructor means MemberNames is used only for its shared fields.
			''' </summary>
			Private Sub New()
			End Sub
		End Class

	End Class
End Namespace
