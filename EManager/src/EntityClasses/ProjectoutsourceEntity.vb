Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.DaoClasses
Imports EManager.FactoryClasses
Imports EManager.HelperClasses
Imports EManager.RelationClasses

Namespace EntityClasses
	''' <summary> Entity class which represents the entity 'Projectoutsource'.<br/><br/></summary>
	<Serializable()> _
	Public Class ProjectoutsourceEntity
		Inherits CommonEntityBase

		''' <summary>
		''' For each relation, the flags record whether it was loaded, whether it must be reloaded
		''' on every access, and, for the single entities, whether a miss yields an empty instance.
		''' </summary>
		Private WithEvents _calllog As EManager.CollectionClasses.CalllogCollection
		Private _alwaysFetchCalllog, _alreadyFetchedCalllog As Boolean
		Private WithEvents _contact As ContactEntity
		Private _alwaysFetchContact, _alreadyFetchedContact, _contactReturnsNewIfNotFound As Boolean
		Private WithEvents _projects As ProjectsEntity
		Private _alwaysFetchProjects, _alreadyFetchedProjects, _projectsReturnsNewIfNotFound As Boolean

		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))

		Shared Sub New()
			' The shared custom property maps are filled once, before any instance or shared
			' member of the class is used.
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary> CTor</summary>
		Public Sub New()
			InitClassEmpty(Nothing)
		End Sub

		''' <summary> CTor</summary>
		Public Sub New(ByVal id As System.String)
			InitClassFetch(id, Nothing, Nothing)
		End Sub

		''' <summary> CTor</summary>
		Public Sub New(ByVal id As System.String, ByVal prefetchPathToUse As IPrefetchPath)
			InitClassFetch(id, Nothing, prefetchPathToUse)
		End Sub

		''' <summary> CTor</summary>
		Public Sub New(ByVal id As System.String, ByVal validator As Global.SD.LLBLGen.Pro.ORMSupportClasses.IValidator)
			InitClassFetch(id, validator, Nothing)
		End Sub

		''' <summary>Protected CTor for deserialization</summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' Each key read here must match a name written in GetObjectData, because
			' SerializationInfo throws SerializationException for a missing key. The flags are
			' restored as saved, so a member marked as fetched is not reloaded after
			' deserialization.
			MyBase.New(info, context)
			Me._calllog = DirectCast(info.GetValue("_calllog", GetType(EManager.CollectionClasses.CalllogCollection)), EManager.CollectionClasses.CalllogCollection)
			Me._alwaysFetchCalllog = info.GetBoolean("_alwaysFetchCalllog")
			Me._alreadyFetchedCalllog = info.GetBoolean("_alreadyFetchedCalllog")
			Me._contact = DirectCast(info.GetValue("_contact", GetType(ContactEntity)), ContactEntity)
			If (Not (Me._contact) Is Nothing) Then
				' This hooks OnEntityAfterSave to the AfterSave event of the restored contact. It
				' is only done when a contact was serialized.
				AddHandler Me._contact.AfterSave, New EventHandler(AddressOf OnEntityAfterSave)
			End If
			Me._contactReturnsNewIfNotFound = info.GetBoolean("_contactReturnsNewIfNotFound")
			Me._alwaysFetchContact = info.GetBoolean("_alwaysFetchContact")
			Me._alreadyFetchedContact = info.GetBoolean("_alreadyFetchedContact")
			Me._projects = DirectCast(info.GetValue("_projects", GetType(ProjectsEntity)), ProjectsEntity)
			If (Not (Me._projects) Is Nothing) Then
				AddHandler Me._projects.AfterSave, New EventHandler(AddressOf OnEntityAfterSave)
			End If
			Me._projectsReturnsNewIfNotFound = info.GetBoolean("_projectsReturnsNewIfNotFound")
			Me._alwaysFetchProjects = info.GetBoolean("_alwaysFetchProjects")
			Me._alreadyFetchedProjects = info.GetBoolean("_alreadyFetchedProjects")

			' This runs after every member is restored, using the same shared field and
			' persistence info providers as a newly created entity.
			Me.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())

		End Sub

		''' <summary>Performs the desync setup of a FK field change. The entity referenced by the field will be dereferenced, which causes synchronisation and the entity will be unset. This method is called when a field which is mapped onto a relation is changed with a new value.</summary>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			' A change to an FK field drops the cached related entity and clears its fetched flag,
			' so the next Contact or Projects access loads the row for the new id. resetFKFields
			' is False because the field already holds the new value.
			Select Case CType(fieldIndex, ProjectoutsourceFieldIndex)
				Case ProjectoutsourceFieldIndex.Projectid
					DesetupSyncProjects(True, False)
					Me._alreadyFetchedProjects = False
				Case ProjectoutsourceFieldIndex.Outsourceid
					DesetupSyncContact(True, False)
					Me._alreadyFetchedContact = False
				Case Else
					MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
			End Select
		End Sub


		''' <summary>Performs any required post-XML deserialization fixups. For example, distinguishing whether a many-to-one relation was not fetch-attempted or has no related entity.</summary>
		Protected Overrides Sub PostReadXmlFixups()
			' After an XML read, an empty Calllog counts as not fetched, so the next Calllog
			' access queries the database. A Nothing Contact or Projects is likewise loaded lazily
			' on next access instead of being taken as having no related row.
			Me._alreadyFetchedCalllog = (Me._calllog.Count > 0)
			Me._alreadyFetchedContact = (Not (Me._contact) Is Nothing)
			Me._alreadyFetchedProjects = (Not (Me._projects) Is Nothing)
		End Sub

		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)

			Dim toFetch As IEntity
			Dim toReturn As IEntityCollection = Nothing

			toFetch = Nothing
			toReturn = Nothing
			' An entity marked for deletion writes Nothing for each related member. The fetch
			' flags below it are still written as they stand.
			If Not MarkedForDeletion Then
				toReturn = Me._calllog
			End If
			info.AddValue("_calllog", toReturn)
			info.AddValue("_alwaysFetchCalllog", Me._alwaysFetchCalllog)
			info.AddValue("_alreadyFetchedCalllog", Me._alreadyFetchedCalllog)

			toFetch = Nothing
			If Not MarkedForDeletion Then
				toFetch = Me._contact
			End If
			info.AddValue("_contact", toFetch)
			info.AddValue("_contactReturnsNewIfNotFound", Me._contactReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchContact", Me._alwaysFetchContact)
			info.AddValue("_alreadyFetchedContact", Me._alreadyFetchedContact)

			toFetch = Nothing
			If Not MarkedForDeletion Then
				toFetch = Me._projects
			End If
			info.AddValue("_projects", toFetch)
			info.AddValue("_projectsReturnsNewIfNotFound", Me._projectsReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchProjects", Me._alwaysFetchProjects)
			info.AddValue("_alreadyFetchedProjects", Me._alreadyFetchedProjects)


			MyBase.GetObjectData(info, context)

		End Sub


		''' <summary>Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.</summary>
		''' <remarks>Used by prefetch path logic.</remarks>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			Select Case propertyName
				Case "Contact"
					' The flag is set before the assignment so that any sync setup reached through
					' the setter already sees the contact as fetched. SetupSyncContact passes
					' _alreadyFetchedContact on to PerformSetupSyncRelatedEntity.
					_alreadyFetchedContact = True
					Me.Contact = CType(entity, ContactEntity)
				Case "Projects"
					_alreadyFetchedProjects = True
					Me.Projects = CType(entity, ProjectsEntity)
				Case "Calllog"
					' This must come before Me.Calllog is read. That getter calls
					' GetMultiCalllog(False), which would query the database while the flag is
					' still False. A Nothing entity only marks the collection as fetched and
					' leaves it empty.
					_alreadyFetchedCalllog = True
					If Not entity Is Nothing Then
						Me.Calllog.Add(CType(entity, CalllogEntity))
					End If
			End Select
		End Sub

		''' <summary>Sets the related entity property to the entity specified. It will unset the fieldName field and replace it with the PK value of the related entity specified.</summary>
		''' <remarks>Used in syncing.</remarks>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			Select Case fieldName
				Case "Contact"
					SetupSyncContact(relatedEntity)
					OnRelatedEntitySet(relatedEntity, fieldName)
				Case "Projects"
					SetupSyncProjects(relatedEntity)
					OnRelatedEntitySet(relatedEntity, fieldName)
				Case "Calllog"
					' The entity is added to the field directly, not through the Calllog property,
					' so no lazy fetch starts.
					Me._calllog.Add(CType(relatedEntity, CalllogEntity))
					OnRelatedEntitySet(relatedEntity, fieldName)
			End Select
		End Sub


		''' <summary>Unsets a related entity to this entity. It will unset the fieldName field and set it to null.</summary>
		''' <remarks>Used in syncing.</remarks>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				' signalRelatedEntity is False because the call comes from the related side, so
				' that side is not signalled again.
				Case "Contact"
					DesetupSyncContact(False, True) ' with fk fields reset because it concerns a 1:1 relation 
					OnRelatedEntityUnset(relatedEntity, fieldName)
				Case "Projects"
					DesetupSyncProjects(False, True) ' with fk fields reset because it concerns a 1:1 relation 
					OnRelatedEntityUnset(relatedEntity, fieldName)
				Case "Calllog"
					MyBase.PerformRelatedEntityRemoval(Me._calllog, relatedEntity, signalRelatedEntityManyToOne)
					OnRelatedEntityUnset(relatedEntity, fieldName)
			End Select
		End Sub

		''' <summary> Collects all related entities of this entity which depend on this entity, meaning entities whose FK(s) pointing to this entity are in an entity field of that entity which isn't the PK </summary>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			' The list is always empty. The call log rows that reference this entity are reported
			' through GetMemberEntityCollections instead.
			Dim toReturn As New List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary> Collects all related entities of this entity which this entity depends on, meaning this entity's FK(s) pointing to another entity are in this entity's entity fields which aren't the PK fields </summary>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			Dim toReturn As New List(Of IEntity)()
			' Contact and Projects hold the PKs that Outsourceid and Projectid point at. Each is
			' listed only when it is set.
			If Not _contact Is Nothing Then
				toReturn.Add(Me._contact)
			End If
			If Not _projects Is Nothing Then
				toReturn.Add(Me._projects)
			End If
			Return toReturn
		End Function

		''' <summary>Collects all related entities of this entity which are represented as a collection in this entity. </summary>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			Dim toReturn As New List(Of IEntityCollection)()
			' _calllog is never Nothing after InitClassMembers, so it is always listed.
			toReturn.Add(Me._calllog)
			Return toReturn
		End Function

		''' <summary>Updates the objects by refetching the values from the persistent storage (database), using its PK value.<br/><br/>
		''' all entity fields other than the pk field(s) are reset to their original value as read from the persistent storage. Any non-refreshed related entities are set to be refetched on 
		''' next retrieval</summary>
		Public Function FetchUsingPK(ByVal id As System.String) As Boolean
			Return FetchUsingPK(id, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Updates the objects by refetching the values from the persistent storage (database), using its PK value.<br/><br/>
		''' all entity fields other than the pk field(s) are reset to their original value as read from the persistent storage. Any non-refreshed related entities are set to be refetched on 
		''' next retrieval</summary>
		Public Function FetchUsingPK(ByVal id As System.String, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return FetchUsingPK(id, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary>Updates the objects by refetching the values from the persistent storage (database), using its PK value.<br/><br/>
		''' all entity fields other than the pk field(s) are reset to their original value as read from the persistent storage. Any non-refreshed related entities are set to be refetched on 
		''' next retrieval</summary>
		Public Function FetchUsingPK(ByVal id As System.String, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			Return Fetch(id, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary>Updates the objects by refetching the values from the persistent storage (database), using its PK value.<br/><br/>
		''' all entity fields other than the pk field(s) are reset to their original value as read from the persistent storage. Any non-refreshed related entities are set to be refetched on 
		''' next retrieval</summary>
		Public Function FetchUsingPK(ByVal id As System.String, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(id, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary>Refetches the Entity using the already stored information.<br/><br/>
		''' There are two states when you call Refetch(): 
		'''  - the entity is new: in this case the refetch will do nothing and entity fields are left to their current value.
		'''  - the entity is not new: in this case all entity fields other than the pk field(s) are reset to their original value as read from the persistent storage.
		''' For both states apply: Any non-refreshed related entities are set to be refetched on next retrieval</summary>
		Public Overrides Function Refetch() As Boolean
			' The Id currently held is used, including an Id that was changed after the last
			' fetch.
			Return Fetch(Me.Id, Nothing, Nothing, Nothing)
		End Function

		' __LLBLGENPRO_USER_CODE_REGION_START AdditionalEntityMethods
		' __LLBLGENPRO_USER_CODE_REGION_END


		''' <summary>
		''' For this entity, check if the field value specified was NULL in the database when the entity was fetched (so when it got read from the database the first time and now its value is changed).
		''' </summary>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As ProjectoutsourceFieldIndex) As Boolean
			' This reads the IsNull flag of the field object itself. TestCurrentFieldValueForNull
			' instead goes through the base check on the current value.
			Return DirectCast(Me.Fields(CType(fieldIndex, Integer)), IEntityFieldCore).IsNull
		End Function

		''' <summary>
		''' For this entity, check if the field value is NULL
		''' </summary>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As ProjectoutsourceFieldIndex) As Boolean
			Return MyBase.CheckIfCurrentFieldValueIsNull(CType(fieldIndex, Integer))
		End Function

		''' <summary>
		''' Retrieves from this entity the Relations it has, thus to other entities
		''' </summary>
		Public Overrides Function GetAllRelations() As List(Of Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)
			Return New EManager.RelationClasses.ProjectoutsourceRelations().GetAllRelations()
		End Function


		''' <summary>Retrieves all related entities of type 'CalllogEntity' using a relation of type '1:n'. The current instance is Calllog.Projectoutsource.</summary>
		''' <param name="forceFetch">true to force the retrieval of the entity collection by issuing a database request, false to return the cached collection, retrieved earlier. It also controls whether an already fetched cached version is refetched. If this is set to false, it will only update the cache if the cache is empty. If it's set to true, it will refetch the entity and update the cache if it is available.</param>
		''' <returns>Collection with the related entities</returns>
		Public Function GetMultiCalllog(ByVal forceFetch As Boolean) As EManager.CollectionClasses.CalllogCollection
			Return GetMultiCalllog(forceFetch, Me._calllog.EntityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'CalllogEntity' using a relation of type '1:n'. The current instance is Calllog.Projectoutsource.</summary>
		''' <param name="forceFetch">true to force the retrieval of the entity collection by issuing a database request, false to return the cached collection, retrieved earlier. It also controls whether an already fetched cached version is refetched. If this is set to false, it will only update the cache if the cache is empty. If it's set to true, it will refetch the entity and update the cache if it is available.</param>
		''' <param name="entityFactoryToUse">EntityFactory to use for materializing the entities in the collection.</param>
		''' <returns>Collection with the related entities</returns>
		Public Function GetMultiCalllog(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As EManager.CollectionClasses.CalllogCollection
			Return GetMultiCalllog(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'CalllogEntity' using a relation of type '1:n'. The current instance is Calllog.Projectoutsource.</summary>
		''' <param name="forceFetch">true to force the retrieval of the entity collection by issuing a database request, false to return the cached collection, retrieved earlier. It also controls whether an already fetched cached version is refetched. If this is set to false, it will only update the cache if the cache is empty. If it's set to true, it will refetch the entity and update the cache if it is available.</param>
		''' <param name="filter">Extra filter to limit the resultset further down to only those entities matching the filter</param>
		''' <returns>Collection with the related entities</returns>
		Public Function GetMultiCalllog(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As EManager.CollectionClasses.CalllogCollection
			Return GetMultiCalllog(forceFetch, Me._calllog.EntityFactoryToUse, Filter)
		End Function

		''' <summary>Retrieves all related entities of type 'CalllogEntity' using a relation of type '1:n'. The current instance is Calllog.Projectoutsource.</summary>
		''' <param name="forceFetch">true to force the retrieval of the entity collection by issuing a database request, false to return the cached collection, retrieved earlier. It also controls whether an already fetched cached version is refetched. If this is set to false, it will only update the cache if the cache is empty. If it's set to true, it will refetch the entity and update the cache if it is available.</param>
		''' <param name="filter">Extra filter to limit the resultset further down to only those entities matching the filter</param>
		''' <returns>Collection with the related entities</returns>
		Public Overridable Function GetMultiCalllog(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal filter As IPredicateExpression) As EManager.CollectionClasses.CalllogCollection
			' __LLBLGENPRO_USER_CODE_REGION_START GetMultiCalllog
			' __LLBLGENPRO_USER_CODE_REGION_END
			If ((Not _alreadyFetchedCalllog) Or forceFetch Or _alwaysFetchCalllog) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not MyBase.InDesignMode Then
				' This puts the collection in this entity's transaction so the read uses the same
				' transaction.
				If ParticipatesInTransaction AndAlso (Not Me._calllog.ParticipatesInTransaction) Then
					Transaction.Add(Me._calllog)
				End If
				' Without forceFetch the collection is not cleared, and fetched rows are merged
				' into what it already holds. With forceFetch it is cleared first. The switch is
				' set back to False right after the fetch.
				Me._calllog.SuppressClearInGetMulti = Not forceFetch
				If (Not entityFactoryToUse Is Nothing) Then
					Me._calllog.EntityFactoryToUse = entityFactoryToUse
				End If
				Me._calllog.GetMultiManyToOne(Me, filter)
				Me._calllog.SuppressClearInGetMulti = False
				Me._alreadyFetchedCalllog = True
			End If
			Return Me._calllog
		End Function

		''' <summary>Sets the collection parameters for the collection for 'Calllog'. These settings will be taken into account
		''' when the property Calllog is requested or GetMultiCalllog is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">desired number of items to return or 0 for any</param>
		''' <param name="sortClauses">criteria to sort by or Nothing when not applicable</param>
		Public Overridable Sub SetCollectionParametersCalllog(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' set the collection parameters on the collection property
			Me._calllog.SortClauses = sortClauses
			Me._calllog.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves the related entity of type 'ContactEntity', using a relation of type '1:1'</summary>
		''' <returns>A fetched entity of type 'ContactEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleContact() As ContactEntity
			Return GetSingleContact(False)
		End Function

		''' <summary>Retrieves the related entity of type 'ContactEntity', using a relation of type '1:1'</summary>
		''' <param name="forceFetch">true to force the retrieval of the related entity by issuing one or more database requests, false to return the cached related entity, retrieved earlier. It also controls whether an already fetched cached version is refetched. If this is set to false, it will only update the cache if the cache is empty. If it's set to true, it will refetch the entity and update the cache if it is available. </param>
		''' <returns>A fetched entity of type 'ContactEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleContact(ByVal forceFetch As Boolean) As ContactEntity
			' A fetch happens when the contact was not yet fetched, when forceFetch is True or
			' when AlwaysFetchContact is set. It never happens while serializing, deserializing or
			' in design mode; then the cached _contact, which may be Nothing, is returned.
			If (Not _alreadyFetchedContact Or forceFetch Or _alwaysFetchContact) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not MyBase.InDesignMode Then
				Dim shouldPerformRelatedFetch As Boolean = CheckIfLazyLoadingShouldOccur(Relations.ContactEntityUsingOutsourceid)
				Dim newEntity As New ContactEntity()
				Dim fetchSucceeded As Boolean
				If ParticipatesInTransaction Then
					' The placeholder joins the transaction before the fetch so the read runs
					' inside it. It is removed again below when nothing was found.
					Transaction.Add(newEntity)
				End If
				fetchSucceeded = False
				If shouldPerformRelatedFetch Then
					fetchSucceeded = newEntity.FetchUsingPK(Me.Outsourceid)
				End If
				If fetchSucceeded Then
					If Not ActiveContext Is Nothing Then
						' Within an active context, the instance already held there for this row
						' replaces the fresh one, so the context keeps one object per row.
						newEntity = CType(ActiveContext.Get(newEntity), ContactEntity)
					End If
					Me.Contact = newEntity
				ElseIf _contactReturnsNewIfNotFound Then
					' When lazy loading was skipped, a contact that is already set is kept. An
					' empty new contact is only set when none is held.
					If shouldPerformRelatedFetch OrElse (Not shouldPerformRelatedFetch AndAlso Me._contact Is Nothing) Then
						Me.Contact = newEntity
					End If
				Else
					Me.Contact = Nothing
				End If
				' The flag stays False after a failed fetch, so every later access tries the
				' database again.
				_alreadyFetchedContact = fetchSucceeded
				If ParticipatesInTransaction AndAlso Not fetchSucceeded Then
					Transaction.Remove(newEntity)
				End If
			End If
			Return _contact
		End Function

		''' <summary>Retrieves the related entity of type 'ProjectsEntity', using a relation of type '1:1'</summary>
		''' <returns>A fetched entity of type 'ProjectsEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleProjects() As ProjectsEntity
			Return GetSingleProjects(False)
		End Function

		''' <summary>Retrieves the related entity of type 'ProjectsEntity', using a relation of type '1:1'</summary>
		''' <param name="forceFetch">true to force the retrieval of the related entity by issuing one or more database requests, false to return the cached related entity, retrieved earlier. It also controls whether an already fetched cached version is refetched. If this is set to false, it will only update the cache if the cache is empty. If it's set to true, it will refetch the entity and update the cache if it is available. </param>
		''' <returns>A fetched entity of type 'ProjectsEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleProjects(ByVal forceFetch As Boolean) As ProjectsEntity
			' The rules match GetSingleContact, applied to the project row that Projectid points
			' at.
			If (Not _alreadyFetchedProjects Or forceFetch Or _alwaysFetchProjects) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not MyBase.InDesignMode Then
				Dim shouldPerformRelatedFetch As Boolean = CheckIfLazyLoadingShouldOccur(Relations.ProjectsEntityUsingProjectid)
				Dim newEntity As New ProjectsEntity()
				Dim fetchSucceeded As Boolean
				If ParticipatesInTransaction Then
					Transaction.Add(newEntity)
				End If
				fetchSucceeded = False
				If shouldPerformRelatedFetch Then
					fetchSucceeded = newEntity.FetchUsingPK(Me.Projectid)
				End If
				If fetchSucceeded Then
					If Not ActiveContext Is Nothing Then
						newEntity = CType(ActiveContext.Get(newEntity), ProjectsEntity)
					End If
					Me.Projects = newEntity
				ElseIf _projectsReturnsNewIfNotFound Then
					If shouldPerformRelatedFetch OrElse (Not shouldPerformRelatedFetch AndAlso Me._projects Is Nothing) Then
						Me.Projects = newEntity
					End If
				Else
					Me.Projects = Nothing
				End If
				' A failed project fetch leaves the flag False, so later accesses query again.
				_alreadyFetchedProjects = fetchSucceeded
				If ParticipatesInTransaction AndAlso Not fetchSucceeded Then
					Transaction.Remove(newEntity)
				End If
			End If
			Return _projects
		End Function


		''' <summary>Adds the Internals of this entity, of the type Entity or EntityCollection, to the passed in Context. This is a recursive
		''' routine which calls itself in all Related (Entities) of this Entity.</summary>
		Protected Overrides Sub AddInternalsToContext()
			' _calllog is always set. Contact and project are only given the context when they are
			' loaded.
			_calllog.ActiveContext = Me.ActiveContext
			If Not _contact Is Nothing Then
				_contact.ActiveContext = Me.ActiveContext
			End If
			If Not _projects Is Nothing Then
				_projects.ActiveContext = Me.ActiveContext
			End If
		End Sub

		' __LLBLGENPRO_USER_CODE_REGION_START CustomEntityMethods
		' __LLBLGENPRO_USER_CODE_REGION_END

		''' <summary>Inserts this entity into the persistent storage using its DAO.</summary>
		Protected Overrides Function InsertEntity() As Boolean
			' A new DAO is created for each call. The current Transaction is passed so the insert
			' runs in it when one is set.
			Dim dao As ProjectoutsourceDAO = DirectCast(Me.CreateDAOInstance(), ProjectoutsourceDAO)
			Return dao.AddNew(Fields, Transaction)
		End Function

		''' <summary>Updates this entity in the persistent storage using its DAO.</summary>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As ProjectoutsourceDAO = DirectCast(Me.CreateDAOInstance(), ProjectoutsourceDAO)
			Return dao.UpdateExisting(Fields, Transaction)
		End Function

		''' <summary>Updates this entity in the persistent storage using its DAO and the restriction specified.</summary>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim dao As ProjectoutsourceDAO = DirectCast(Me.CreateDAOInstance(), ProjectoutsourceDAO)
			Return dao.UpdateExisting(Fields, Transaction, updateRestriction)
		End Function

		''' <summary>Initializes the class as a new, empty entity.</summary>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			Me.OnInitializing()
			Me.Fields = Me.CreateFields()
			Me.IsNew = True

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassEmpty
			' __LLBLGENPRO_USER_CODE_REGION_END

			Me.Validator = validatorToUse

			InitClassMembers()

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassEmpty2
			' __LLBLGENPRO_USER_CODE_REGION_END

			Me.Id = System.Guid.NewGuid().ToString()
			' Startdate and Enddate come from two separate DateTime.Now calls, and Enddate is five
			' days on. For example, a Startdate of 09:00 on the 1st gives an Enddate of 09:00 on
			' the 6th, plus the few ticks between the calls. These defaults and the Id overwrite
			' anything set in the InitClassEmpty2 region above.
			Me.Startdate = DateTime.Now
			Me.Enddate = DateTime.Now + New System.TimeSpan(5, 0, 0, 0)

			Me.OnInitialized()

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassEmpty3
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub

		''' <summary>Creates the fields collection.</summary>
		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(Global.EManager.EntityType.ProjectoutsourceEntity)
		End Function

		''' <summary>
		''' Creates a new instance of the tranaction object to use for this entity type.
		''' </summary>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			Return New EManager.HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		''' <summary>
		''' Creates a new instance of the type default value provider to use for this entity type.
		''' </summary>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New EManager.HelperClasses.TypeDefaultValue()
		End Function

		''' <summary>Gets the related entities for which this entity holds the PK</summary>
		''' <returns>A generic dictionary which holds the related data, or an empty dictionary.</returns>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			Dim toReturn As New Dictionary(Of String, Object)()
			' Contact and Projects are Nothing when they have not been loaded or set, but all
			' three keys are present either way.
			toReturn.Add("Contact", _contact)
			toReturn.Add("Projects", _projects)
			toReturn.Add("Calllog", _calllog)

			Return toReturn
		End Function

		''' <summary>Initializes the class by fetching the entity with the id specified.</summary>
		Protected Overridable Sub InitClassFetch(ByVal id As System.String, ByVal validator As Global.SD.LLBLGen.Pro.ORMSupportClasses.IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			Me.OnInitializing()
			Me.Validator = validator
			Me.InitClassMembers()

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassFetch

			' __LLBLGENPRO_USER_CODE_REGION_END
			Me.Fields = CreateFields()

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassFetch2

			' __LLBLGENPRO_USER_CODE_REGION_END

			Dim isEntityFound As Boolean = Fetch(id, prefetchPathToUse, Nothing, Nothing)
			' When no row matches id, the entity stays marked as new, so a later save takes the
			' insert path instead of the update path.
			Me.IsNew = Not isEntityFound
			Me.OnInitialized()

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassFetch3
			' __LLBLGENPRO_USER_CODE_REGION_END

		End Sub

		''' <summary>Initializes the member collections and related entities of the class.</summary>
		Private Sub InitClassMembers()
			' The collection is created up front and tied back to this entity under
			' "Projectoutsource", so _calllog is never Nothing.
			Me._calllog = New EManager.CollectionClasses.CalllogCollection(New EManager.FactoryClasses.CalllogEntityFactory())
			Me._calllog.SetContainingEntityInfo(Me, "Projectoutsource")
			Me._alwaysFetchCalllog = False
			Me._alreadyFetchedCalllog = False
			Me._contact = Nothing
			' By default, a contact or project that is not found yields an empty new instance
			' instead of Nothing.
			Me._contactReturnsNewIfNotFound = True
			Me._alwaysFetchContact = False
			Me._alreadyFetchedContact = False
			Me._projects = Nothing
			Me._projectsReturnsNewIfNotFound = True
			Me._alwaysFetchProjects = False
			Me._alreadyFetchedProjects = False

			' This runs after every member has its default, so values injected here are not
			' overwritten by those defaults.
			PerformDependencyInjection()

			OnInitClassMembersComplete()
		End Sub

		''' <summary> currently setup custom properties. </summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			' Every field gets an empty property map, and the entity-level map stays empty. Each
			' key must be a field name and must be unique, because Dictionary.Add throws on a
			' duplicate key.
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()

			' container for custom properties
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing

			' id property
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Id", fieldHashtable)

			' enddate property
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Enddate", fieldHashtable)

			' description property
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Description", fieldHashtable)

			' status property
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Status", fieldHashtable)

			' startdate property
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Startdate", fieldHashtable)

			' cost property
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Cost", fieldHashtable)

			' projectid property
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Projectid", fieldHashtable)

			' outsourceid property
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Outsourceid", fieldHashtable)

			' task property
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Task", fieldHashtable)

		End Sub

		''' <summary>Removes the sync logic for member _contact</summary>
		''' <param name="signalRelatedEntity">if set to true it will call UnsetRelatedEntity on the referenced entity, otherwise it will not.</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity.</param>
		Private Sub DesetupSyncContact(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			Me.PerformDesetupSyncRelatedEntity(_contact, New PropertyChangedEventHandler(AddressOf OnContactPropertyChanged), "Contact", Relations.ContactEntityUsingOutsourceid, True, signalRelatedEntity, "Projectoutsource", resetFKFields, New Integer() {CInt(ProjectoutsourceFieldIndex.Outsourceid)})
			Me._contact = Nothing
		End Sub

		''' <summary>setups the sync logic for member _contact</summary>
		''' <param name="relatedEntity"> IEntity to set as the related entity of this entity</param>
		Private Sub SetupSyncContact(ByVal relatedEntity As IEntity)
			' Any previous contact is detached first, which resets Outsourceid, before the new one
			' is attached. "Companyname" is passed so that changes to that property are forwarded
			' by OnContactPropertyChanged.
			If Not Me._contact Is relatedEntity Then
				DesetupSyncContact(True, True)
				Me._contact = CType(relatedEntity, ContactEntity)
				Me.PerformSetupSyncRelatedEntity(_contact, New PropertyChangedEventHandler(AddressOf OnContactPropertyChanged), "Contact", Relations.ContactEntityUsingOutsourceid, True, _alreadyFetchedContact, New String() {"Companyname"})
			End If
		End Sub

		''' <summary>Handles property changed events of related entity and cascades the events to this entities listeners.</summary>
		Private Sub OnContactPropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)
			' Only Companyname is forwarded, which matches the name list given to
			' PerformSetupSyncRelatedEntity in SetupSyncContact.
			Select Case e.PropertyName
				Case "Companyname"
					OnPropertyChanged("Companyname")
			End Select
		End Sub

		''' <summary>Removes the sync logic for member _projects</summary>
		''' <param name="signalRelatedEntity">if set to true it will call UnsetRelatedEntity on the referenced entity, otherwise it will not.</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity.</param>
		Private Sub DesetupSyncProjects(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			Me.PerformDesetupSyncRelatedEntity(_projects, New PropertyChangedEventHandler(AddressOf OnProjectsPropertyChanged), "Projects", Relations.ProjectsEntityUsingProjectid, True, signalRelatedEntity, "Projectoutsource", resetFKFields, New Integer() {CInt(ProjectoutsourceFieldIndex.Projectid)})
			Me._projects = Nothing
		End Sub

		''' <summary>setups the sync logic for member _projects</summary>
		''' <param name="relatedEntity"> IEntity to set as the related entity of this entity</param>
		Private Sub SetupSyncProjects(ByVal relatedEntity As IEntity)
			' This follows the same order as SetupSyncContact: detach the old project and reset
			' Projectid, then attach the new one and forward "Projectname" changes.
			If Not Me._projects Is relatedEntity Then
				DesetupSyncProjects(True, True)
				Me._projects = CType(relatedEntity, ProjectsEntity)
				Me.PerformSetupSyncRelatedEntity(_projects, New PropertyChangedEventHandler(AddressOf OnProjectsPropertyChanged), "Projects", Relations.ProjectsEntityUsingProjectid, True, _alreadyFetchedProjects, New String() {"Projectname"})
			End If
		End Sub

		''' <summary>Handles property changed events of related entity and cascades the events to this entities listeners.</summary>
		Private Sub OnProjectsPropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)
			Select Case e.PropertyName
				Case "Projectname"
					OnPropertyChanged("Projectname")
			End Select
		End Sub


		Private Function Fetch(ByVal id As System.String, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean

			Dim wasSuccesful As Boolean
			Try
				OnFetch()

				Dim dao As IDao = Me.CreateDAOInstance()

				' The PK is written into the fields first because the DAO fetches using the values
				' held there.
				Me.Fields(CInt(ProjectoutsourceFieldIndex.Id)).ForcedCurrentValueWrite(id)

				' Success is judged afterwards from the field state being Fetched, not from a
				' return value of this call.
				dao.FetchExisting(Me, Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)

				' __LLBLGENPRO_USER_CODE_REGION_START AfterFetch

				' __LLBLGENPRO_USER_CODE_REGION_END

				wasSuccesful = (Me.Fields.State = EntityState.Fetched)

			Finally
				' This runs even when the fetch throws. The exception still propagates and no
				' value is returned.
				OnFetchComplete()
			End Try
			Return wasSuccesful
		End Function

		''' <summary>Creates the DAO instance used for data access.</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateProjectoutsourceDAO()
		End Function

		''' <summary>Creates a new instance of the factory related to this entity</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New ProjectoutsourceEntityFactory()
		End Function

#Region "Class Constants"
		Public Shared ReadOnly Property Relations() As EManager.RelationClasses.ProjectoutsourceRelations
			Get
				' A new relations object is built on every access.
				Return New EManager.RelationClasses.ProjectoutsourceRelations()
			End Get
		End Property

		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathCalllog() As IPrefetchPathElement
			Get
				' A new prefetch element is built on every access. The name "Calllog" must match
				' the case handled in SetRelatedEntityProperty.
				Return New PrefetchPathElement(New EManager.CollectionClasses.CalllogCollection(), Relations.CalllogEntityUsingProjectoutsourceid, CInt(EManager.EntityType.ProjectoutsourceEntity), CInt(EManager.EntityType.CalllogEntity), 0, Nothing, Nothing, Nothing, "Calllog", RelationType.OneToMany)
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathContact() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New EManager.CollectionClasses.ContactCollection(), Relations.ContactEntityUsingOutsourceid, CInt(EManager.EntityType.ProjectoutsourceEntity), CInt(EManager.EntityType.ContactEntity), 0, Nothing, Nothing, Nothing, "Contact", RelationType.OneToOne)
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathProjects() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New EManager.CollectionClasses.ProjectsCollection(), Relations.ProjectsEntityUsingProjectid, CInt(EManager.EntityType.ProjectoutsourceEntity), CInt(EManager.EntityType.ProjectsEntity), 0, Nothing, Nothing, Nothing, "Projects", RelationType.OneToOne)
			End Get
		End Property
#End Region

#Region "Class Property Declarations"

		<XmlIgnoreAttribute()> _
		<Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				Return "ProjectoutsourceEntity"
			End Get
		End Property

		<XmlIgnoreAttribute()> _
		<Browsable(False)> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				Return CustomProperties
			End Get
		End Property

		''' <summary>Contains custom properties for the entity fields. the hashtable has as key the fieldname, and as value a hashtable which is a name, value collection of custom properties</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property

		<XmlIgnoreAttribute()> _
		<Browsable(False)> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return FieldsCustomProperties
			End Get
		End Property


		''' <summary>The Id property of the Entity Projectoutsource<br/><br/></summary>
		Public Overridable Property Id() As System.String
			Get
				Return CType(GetValue(ProjectoutsourceFieldIndex.Id, True), System.String)
			End Get
			Set(ByVal value As System.String)
				SetValue(ProjectoutsourceFieldIndex.Id, value, True)
			End Set
		End Property

		''' <summary>The Enddate property of the Entity Projectoutsource<br/><br/></summary>
		Public Overridable Property Enddate() As System.DateTime
			Get
				Return CType(GetValue(ProjectoutsourceFieldIndex.Enddate, True), System.DateTime)
			End Get
			Set(ByVal value As System.DateTime)
				SetValue(ProjectoutsourceFieldIndex.Enddate, value, True)
			End Set
		End Property

		''' <summary>The Description property of the Entity Projectoutsource<br/><br/></summary>
		Public Overridable Property Description() As System.String
			Get
				Return CType(GetValue(ProjectoutsourceFieldIndex.Description, True), System.String)
			End Get
			Set(ByVal value As System.String)
				SetValue(ProjectoutsourceFieldIndex.Description, value, True)
			End Set
		End Property

		''' <summary>The Status property of the Entity Projectoutsource<br/><br/></summary>
		Public Overridable Property Status() As System.String
			Get
				Return CType(GetValue(ProjectoutsourceFieldIndex.Status, True), System.String)
			End Get
			Set(ByVal value As System.String)
				SetValue(ProjectoutsourceFieldIndex.Status, value, True)
			End Set
		End Property

		''' <summary>The Startdate property of the Entity Projectoutsource<br/><br/></summary>
		Public Overridable Property Startdate() As System.DateTime
			Get
				Return CType(GetValue(ProjectoutsourceFieldIndex.Startdate, True), System.DateTime)
			End Get
			Set(ByVal value As System.DateTime)
				SetValue(ProjectoutsourceFieldIndex.Startdate, value, True)
			End Set
		End Property

		''' <summary>The Cost property of the Entity Projectoutsource<br/><br/></summary>
		Public Overridable Property Cost() As System.Decimal
			Get
				Return CType(GetValue(ProjectoutsourceFieldIndex.Cost, True), System.Decimal)
			End Get
			Set(ByVal value As System.Decimal)
				SetValue(ProjectoutsourceFieldIndex.Cost, value, True)
			End Set
		End Property

		''' <summary>The Projectid property of the Entity Projectoutsource<br/><br/></summary>
		Public Overridable Property Projectid() As System.String
			Get
				Return CType(GetValue(ProjectoutsourceFieldIndex.Projectid, True), System.String)
			End Get
			Set(ByVal value As System.String)
				SetValue(ProjectoutsourceFieldIndex.Projectid, value, True)
			End Set
		End Property

		''' <summary>The Outsourceid property of the Entity Projectoutsource<br/><br/></summary>
		Public Overridable Property Outsourceid() As System.String
			Get
				Return CType(GetValue(ProjectoutsourceFieldIndex.Outsourceid, True), System.String)
			End Get
			Set(ByVal value As System.String)
				SetValue(ProjectoutsourceFieldIndex.Outsourceid, value, True)
			End Set
		End Property

		''' <summary>The Task property of the Entity Projectoutsource<br/><br/></summary>
		Public Overridable Property Task() As System.String
			Get
				Return CType(GetValue(ProjectoutsourceFieldIndex.Task, True), System.String)
			End Get
			Set(ByVal value As System.String)
				SetValue(ProjectoutsourceFieldIndex.Task, value, True)
			End Set
		End Property

		''' <summary>Represents the navigator to the related entity of type 'Calllog'</summary>
		Public Overridable ReadOnly Property Calllog() As EManager.CollectionClasses.CalllogCollection
			Get
				Return GetMultiCalllog(False)
			End Get
		End Property

		''' <summary>Property which directs that GetMultiCalllog() should always fetch the entities, also when they were fetched before.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchCalllog() As Boolean
			Get
				Return _alwaysFetchCalllog
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchCalllog = value
			End Set
		End Property

		''' <summary>Represents the navigator to the related entity of type 'Contact'</summary>
		<Browsable(False)> _
		Public Overridable Property Contact() As ContactEntity
			Get
				Return GetSingleContact(False)
			End Get
			Set(ByVal value As ContactEntity)
				' During deserialization the sync is set up directly. Otherwise the assignment is
				' routed through the related entity's SetRelatedEntity or UnsetRelatedEntity.
				' Assigning Nothing while no contact is held does nothing.
				If IsDeserializing Then
					SetupSyncContact(value)
				Else
					If value Is Nothing Then
						If Not Me._contact Is Nothing Then
							Me._contact.UnsetRelatedEntity(Me, "Projectoutsource")
						End If
					Else
						value.SetRelatedEntity(Me, "Projectoutsource")
					End If
				End If
			End Set
		End Property

		''' <summary>Property which directs that GetSingleContact() should always fetch the entity, also when it was fetched before.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchContact() As Boolean
			Get
				Return _alwaysFetchContact
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchContact = value
			End Set
		End Property

		''' <summary>Property which directs that GetSingleContact() should return an empty instance, not Nothing, if no related entity was found.</summary>
		<Browsable(False)> _
		Public Property ContactReturnsNewIfNotFound() As Boolean
			Get
				Return _contactReturnsNewIfNotFound
			End Get
			Set(ByVal value As Boolean)
				_contactReturnsNewIfNotFound = value
			End Set
		End Property

		''' <summary>Represents the navigator to the related entity of type 'Projects'</summary>
		<Browsable(False)> _
		Public Overridable Property Projects() As ProjectsEntity
			Get
				Return GetSingleProjects(False)
			End Get
			Set(ByVal value As ProjectsEntity)
				If IsDeserializing Then
					SetupSyncProjects(value)
				Else
					If value Is Nothing Then
						If Not Me._projects Is Nothing Then
							Me._projects.UnsetRelatedEntity(Me, "Projectoutsource")
						End If
					Else
						value.SetRelatedEntity(Me, "Projectoutsource")
					End If
				End If
			End Set
		End Property

		''' <summary>Property which directs that GetSingleProjects() should always fetch the entity, also when it was fetched before.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchProjects() As Boolean
			Get
				Return _alwaysFetchProjects
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchProjects = value
			End Set
		End Property

		''' <summary>Property which directs that GetSingleProjects() should return an empty instance, not Nothing, if no related entity was found.</summary>
		<Browsable(False)> _
		Public Property ProjectsReturnsNewIfNotFound() As Boolean
			Get
				Return _projectsReturnsNewIfNotFound
			End Get
			Set(ByVal value As Boolean)
				_projectsReturnsNewIfNotFound = value
			End Set
		End Property


		''' <summary> Property for the Related field 'Projectname' of related entity 'Projects', which is directly mapped onto a field in the related entity</summary>
		Public Overridable Property Projectname() As System.String
			Get
				' Reading Projectname can start a lazy fetch of the project. While
				' ProjectsReturnsNewIfNotFound is True, a missing project yields an empty new
				' entity, and the value comes from that entity instead of from the type default
				' below.
				Dim relatedEntity As ProjectsEntity = Me.Projects
				If Not relatedEntity Is Nothing Then
					Return relatedEntity.Projectname
				Else
					Return CType(TypeDefaultValue.GetDefaultValue(GetType(System.String)), System.String)
				End If
			End Get
			Set(ByVal value As System.String)
				Dim relatedEntity As ProjectsEntity = Me.Projects
				' With no project the value is dropped without an error. With an empty placeholder
				' project, the value is written to that unsaved entity.
				If Not relatedEntity Is Nothing Then
					relatedEntity.Projectname = value
				End If
			End Set
		End Property

		''' <summary> Property for the Related field 'Companyname' of related entity 'Contact', which is directly mapped onto a field in the related entity</summary>
		Public Overridable Property Companyname() As System.String
			Get
				' The rules match Projectname, applied to the contact and its Companyname.
				Dim relatedEntity As ContactEntity = Me.Contact
				If Not relatedEntity Is Nothing Then
					Return relatedEntity.Companyname
				Else
					Return CType(TypeDefaultValue.GetDefaultValue(GetType(System.String)), System.String)
				End If
			End Get
			Set(ByVal value As System.String)
				Dim relatedEntity As ContactEntity = Me.Contact
				If Not relatedEntity Is Nothing Then
					relatedEntity.Companyname = value
				End If
			End Set
		End Property


		''' <summary>Returns type information about the place of the entity in a possible inheritance hierarchy.</summary>
		<XmlIgnoreAttribute()> _
		<Browsable(False)> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property

		''' <summary>Returns true if this entity is a subtype of another entity. </summary>
		<Browsable(False)> _
		<XmlIgnoreAttribute()> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property

		<XmlIgnoreAttribute()> _
		<Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return CInt(EManager.EntityType.ProjectoutsourceEntity)
			End Get
		End Property

#End Region

		''' <summary>Names of the related members of this entity.</summary>
		Public NotInheritable Class MemberNames
			''' <summary>
			''' These names must match the cases in SetRelatedEntityProperty, SetRelatedEntity and
			''' UnsetRelatedEntity.
			''' </summary>
			Public Shared ReadOnly Contact As String = "Contact"
			Public Shared ReadOnly Projects As String = "Projects"
			Public Shared ReadOnly Calllog As String = "Calllog"

			Private Sub New()
			End Sub
		End Class

	End Class
End Namespace
