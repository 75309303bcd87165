Imports System
Imports System.ComponentModel
Imports System.Collections
Imports System.Collections.Generic
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.FactoryClasses
Imports EManager.HelperClasses
Imports EManager.RelationClasses
Imports EManager.CollectionClasses
Imports EManager.DaoClasses

Namespace EntityClasses
	''' <summary>Entity class which represents the entity 'Contact'.<br/><br/>
	''' <br/>Remark: This class maps to the following table: 'Contact'<br/>
	''' </summary>
	<Serializable()> _
	Public Class ContactEntity
		Inherits CommonEntityBase

		Private WithEvents _contactreminder As EManager.CollectionClasses.ContactreminderCollection
		Private _alwaysFetchContactreminder, _alreadyFetchedContactreminder As Boolean
		Private WithEvents _fileattach As EManager.CollectionClasses.FileattachCollection
		Private _alwaysFetchFileattach, _alreadyFetchedFileattach As Boolean
		Private WithEvents _note As EManager.CollectionClasses.NoteCollection
		Private _alwaysFetchNote, _alreadyFetchedNote As Boolean
		Private WithEvents _projectoutsource As EManager.CollectionClasses.ProjectoutsourceCollection
		Private _alwaysFetchProjectoutsource, _alreadyFetchedProjectoutsource As Boolean
		Private WithEvents _projectsCollectionViaProjectoutsource As EManager.CollectionClasses.ProjectsCollection
		Private _alwaysFetchProjectsCollectionViaProjectoutsource, _alreadyFetchedProjectsCollectionViaProjectoutsource As Boolean
		Private WithEvents _reminderCollectionViaContactreminder As EManager.CollectionClasses.ReminderCollection
		Private _alwaysFetchReminderCollectionViaContactreminder, _alreadyFetchedReminderCollectionViaContactreminder As Boolean

		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))

		''' <summary> Static CTor for setting up custom property hashtables. Is executed before the first instance creation of this entity class or a derived class</summary>
		Shared Sub New()
			' The dictionaries are built once per type, before any instance exists, and are shared
			' by all instances.
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary>CTor</summary>
		Public Sub New()
			MyBase.New()
			Me.InitClassEmpty(Nothing)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="id">PK value for Contact which data should be fetched into this Contact object</param>
		Public Sub New(ByVal id As System.String)
			MyBase.New()
			' If no contact has this id, the entity comes back new rather than throwing.
			Me.InitClassFetch(id, Nothing, Nothing)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="id">PK value for Contact which data should be fetched into this Contact object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use when fetching the entity</param>
		Public Sub New(ByVal id As System.String, prefetchPathToUse As IPrefetchPath)
			MyBase.New()
			Me.InitClassFetch(id, Nothing, prefetchPathToUse)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="id">PK value for Contact which data should be fetched into this Contact object</param>
		''' <param name="validator">The custom validator object for this ContactEntity</param>
		Public Sub New(ByVal id As System.String, validator As IValidator)
			MyBase.New()
			Me.InitClassFetch(id, validator, Nothing)
		End Sub

		''' <summary>Protected CTor for deserialization</summary>
		Protected Sub New(info as SerializationInfo, context as StreamingContext)
			MyBase.new(info, context)

			' These keys and their order mirror GetObjectData. Renaming a key on one side only
			' breaks the round trip.
			Me._contactreminder = CType(info.GetValue("_contactreminder", GetType(EManager.CollectionClasses.ContactreminderCollection)), EManager.CollectionClasses.ContactreminderCollection)
			Me._alwaysFetchContactreminder = info.GetBoolean("_alwaysFetchContactreminder")
			Me._alreadyFetchedContactreminder = info.GetBoolean("_alreadyFetchedContactreminder")
			Me._fileattach = CType(info.GetValue("_fileattach", GetType(EManager.CollectionClasses.FileattachCollection)), EManager.CollectionClasses.FileattachCollection)
			Me._alwaysFetchFileattach = info.GetBoolean("_alwaysFetchFileattach")
			Me._alreadyFetchedFileattach = info.GetBoolean("_alreadyFetchedFileattach")
			Me._note = CType(info.GetValue("_note", GetType(EManager.CollectionClasses.NoteCollection)), EManager.CollectionClasses.NoteCollection)
			Me._alwaysFetchNote = info.GetBoolean("_alwaysFetchNote")
			Me._alreadyFetchedNote = info.GetBoolean("_alreadyFetchedNote")
			Me._projectoutsource = CType(info.GetValue("_projectoutsource", GetType(EManager.CollectionClasses.ProjectoutsourceCollection)), EManager.CollectionClasses.ProjectoutsourceCollection)
			Me._alwaysFetchProjectoutsource = info.GetBoolean("_alwaysFetchProjectoutsource")
			Me._alreadyFetchedProjectoutsource = info.GetBoolean("_alreadyFetchedProjectoutsource")
			Me._projectsCollectionViaProjectoutsource = CType(info.GetValue("_projectsCollectionViaProjectoutsource", GetType(EManager.CollectionClasses.ProjectsCollection)), EManager.CollectionClasses.ProjectsCollection)
			Me._alwaysFetchProjectsCollectionViaProjectoutsource = info.GetBoolean("_alwaysFetchProjectsCollectionViaProjectoutsource")
			Me._alreadyFetchedProjectsCollectionViaProjectoutsource = info.GetBoolean("_alreadyFetchedProjectsCollectionViaProjectoutsource")
			Me._reminderCollectionViaContactreminder = CType(info.GetValue("_reminderCollectionViaContactreminder", GetType(EManager.CollectionClasses.ReminderCollection)), EManager.CollectionClasses.ReminderCollection)
			Me._alwaysFetchReminderCollectionViaContactreminder = info.GetBoolean("_alwaysFetchReminderCollectionViaContactreminder")
			Me._alreadyFetchedReminderCollectionViaContactreminder = info.GetBoolean("_alreadyFetchedReminderCollectionViaContactreminder")

			' This must come after all fields are restored, since the base fixup works on the
			' deserialized entity as a whole.
			MyBase.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
		End Sub

		Protected Overrides sub PerformDesyncSetupFKFieldChange(fieldIndex As Integer)
			Dim typedIndex As ContactFieldIndex = CType(fieldIndex, ContactFieldIndex)

			MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
		End Sub

		''' <summary>Sets some aspects of the entity after the entity was fetched in the entity passed in.<br/>
		''' In specific, it calls some maintenance procedures on collections which have to be tidied up after a fetch.<br/>
		''' </summary>
		Protected Overrides Sub PostReadXmlFixups()
			' After reading XML, a collection counts as fetched only if it has items. Example: if
			' Note read back with 0 items, _alreadyFetchedNote becomes False and the next read of
			' Note queries the database.
			Me._alreadyFetchedContactreminder = (Me._contactreminder.Count > 0)
			Me._alreadyFetchedFileattach = (Me._fileattach.Count > 0)
			Me._alreadyFetchedNote = (Me._note.Count > 0)
			Me._alreadyFetchedProjectoutsource = (Me._projectoutsource.Count > 0)
			Me._alreadyFetchedProjectsCollectionViaProjectoutsource = (Me._projectsCollectionViaProjectoutsource.Count > 0)
			Me._alreadyFetchedReminderCollectionViaContactreminder = (Me._reminderCollectionViaContactreminder.Count > 0)
		End Sub

		''' <summary>ISerializable member. Does custom serialization so event handlers do not get serialized.</summary>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
			Dim toSerialize As IEntity
			Dim toSerializeCollection As IEntityCollection = Nothing
			toSerialize=Nothing
			toSerializeCollection=Nothing

			' A contact marked for deletion is serialized without its collections. The
			' deserializing constructor then reads Nothing into that field.
			If Not MarkedForDeletion Then ' if it is marked for deletion, we do not include it. 
				toSerializeCollection = Me._contactreminder
			end if
			info.AddValue("_contactreminder", toSerializeCollection)
			info.AddValue("_alwaysFetchContactreminder", Me._alwaysFetchContactreminder)
			info.AddValue("_alreadyFetchedContactreminder", Me._alreadyFetchedContactreminder)

			toSerializeCollection=Nothing
			If Not MarkedForDeletion Then ' if it is marked for deletion, we do not include it. 
				toSerializeCollection = Me._fileattach
			end if
			info.AddValue("_fileattach", toSerializeCollection)
			info.AddValue("_alwaysFetchFileattach", Me._alwaysFetchFileattach)
			info.AddValue("_alreadyFetchedFileattach", Me._alreadyFetchedFileattach)

			toSerializeCollection=Nothing
			If Not MarkedForDeletion Then ' if it is marked for deletion, we do not include it. 
				toSerializeCollection = Me._note
			end if
			info.AddValue("_note", toSerializeCollection)
			info.AddValue("_alwaysFetchNote", Me._alwaysFetchNote)
			info.AddValue("_alreadyFetchedNote", Me._alreadyFetchedNote)

			toSerializeCollection=Nothing
			If Not MarkedForDeletion Then ' if it is marked for deletion, we do not include it. 
				toSerializeCollection = Me._projectoutsource
			end if
			info.AddValue("_projectoutsource", toSerializeCollection)
			info.AddValue("_alwaysFetchProjectoutsource", Me._alwaysFetchProjectoutsource)
			info.AddValue("_alreadyFetchedProjectoutsource", Me._alreadyFetchedProjectoutsource)

			toSerializeCollection=Nothing
			If Not MarkedForDeletion Then ' if it is marked for deletion, we do not include it. 
				toSerializeCollection = Me._projectsCollectionViaProjectoutsource
			end if
			info.AddValue("_projectsCollectionViaProjectoutsource", toSerializeCollection)
			info.AddValue("_alwaysFetchProjectsCollectionViaProjectoutsource", Me._alwaysFetchProjectsCollectionViaProjectoutsource)
			info.AddValue("_alreadyFetchedProjectsCollectionViaProjectoutsource", Me._alreadyFetchedProjectsCollectionViaProjectoutsource)

			toSerializeCollection=Nothing
			If Not MarkedForDeletion Then ' if it is marked for deletion, we do not include it. 
				toSerializeCollection = Me._reminderCollectionViaContactreminder
			end if
			info.AddValue("_reminderCollectionViaContactreminder", toSerializeCollection)
			info.AddValue("_alwaysFetchReminderCollectionViaContactreminder", Me._alwaysFetchReminderCollectionViaContactreminder)
			info.AddValue("_alreadyFetchedReminderCollectionViaContactreminder", Me._alreadyFetchedReminderCollectionViaContactreminder)

			' The base class adds its own data after the collections, so the related-data keys
			' above must not collide with the base keys.
			MyBase.GetObjectData(info, context)
		End Sub

		''' <summary>Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.</summary>
		''' <remarks>Used by prefetch path logic</remarks>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, entity As IEntity)
			Select Case propertyName
				' The flag is set even when entity is Nothing, so a prefetch that found no
				' reminders still counts as loaded and a later read does not query again. Each
				' case string must match the name given in the matching PrefetchPath property and
				' in MemberNames.
				Case "Contactreminder"
					Me._alreadyFetchedContactreminder = true
					If entity IsNot Nothing Then
						' The fetched flag is set before this Add on purpose: the property getter
						' calls GetMultiContactreminder(False), and with the flag already True it
						' returns the collection without running a lazy query in the middle of a
						' prefetch.
						Me.Contactreminder.Add(CType(entity, ContactreminderEntity))
					End If
				Case "Fileattach"
					Me._alreadyFetchedFileattach = true
					If entity IsNot Nothing Then
						Me.Fileattach.Add(CType(entity, FileattachEntity))
					End If
				Case "Note"
					Me._alreadyFetchedNote = true
					If entity IsNot Nothing Then
						Me.Note.Add(CType(entity, NoteEntity))
					End If
				Case "Projectoutsource"
					Me._alreadyFetchedProjectoutsource = true
					If entity IsNot Nothing Then
						Me.Projectoutsource.Add(CType(entity, ProjectoutsourceEntity))
					End If
				Case "ProjectsCollectionViaProjectoutsource"
					Me._alreadyFetchedProjectsCollectionViaProjectoutsource = true
					If entity IsNot Nothing Then
						Me.ProjectsCollectionViaProjectoutsource.Add(CType(entity, ProjectsEntity))
					End If
				Case "ReminderCollectionViaContactreminder"
					Me._alreadyFetchedReminderCollectionViaContactreminder = true
					If entity IsNot Nothing Then
						Me.ReminderCollectionViaContactreminder.Add(CType(entity, ReminderEntity))
					End If
			End Select
		End Sub

		''' <summary>Sets the internal parameter related to the fieldname passed to the instance relatedEntity.</summary>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity as IEntity, ByVal fieldName As String)
			' Only the four one-to-many collections are handled here. The m:n names fall through
			' and change nothing.
			Select Case fieldName
				Case "Contactreminder"
					Me._contactreminder.Add(CType(relatedEntity, ContactreminderEntity))
					OnRelatedEntitySet(relatedEntity, fieldName)
				Case "Fileattach"
					Me._fileattach.Add(CType(relatedEntity, FileattachEntity))
					OnRelatedEntitySet(relatedEntity, fieldName)
				Case "Note"
					Me._note.Add(CType(relatedEntity, NoteEntity))
					OnRelatedEntitySet(relatedEntity, fieldName)
				Case "Projectoutsource"
					Me._projectoutsource.Add(CType(relatedEntity, ProjectoutsourceEntity))
					OnRelatedEntitySet(relatedEntity, fieldName)
			End Select
		End Sub

		''' <summary>Unsets the internal parameter related to the fieldname passed to the instance relatedEntity. Reverses the actions taken by SetRelatedEntity()</summary>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			' The cases mirror SetRelatedEntity. A name not listed, including the m:n names,
			' changes nothing.
			Select Case fieldName
				Case "Contactreminder"
					MyBase.PerformRelatedEntityRemoval(Me._contactreminder, relatedEntity, signalRelatedEntityManyToOne)
					OnRelatedEntityUnset(relatedEntity, fieldName)
				Case "Fileattach"
					MyBase.PerformRelatedEntityRemoval(Me._fileattach, relatedEntity, signalRelatedEntityManyToOne)
					OnRelatedEntityUnset(relatedEntity, fieldName)
				Case "Note"
					MyBase.PerformRelatedEntityRemoval(Me._note, relatedEntity, signalRelatedEntityManyToOne)
					OnRelatedEntityUnset(relatedEntity, fieldName)
				Case "Projectoutsource"
					MyBase.PerformRelatedEntityRemoval(Me._projectoutsource, relatedEntity, signalRelatedEntityManyToOne)
					OnRelatedEntityUnset(relatedEntity, fieldName)
			End Select
		End Sub

		''' <summary>Gets a list of all directly depending related entities which are depending on this entity.</summary>
		''' <returns>List of entities which are depending on this entity</returns>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			' This is always empty: this entity holds no single related entity references, only
			' collections.
			Dim toReturn As New List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary>Gets a list of all entities which this entity depends on.</summary>
		''' <returns>List of entities which this entity depends on</returns>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			' This is always empty for the same reason.
			Dim toReturn As New List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary> Gets a list of Collection Object wich holds the entity collections this entity has references to.</summary>
		''' <remarks>This method can be used by tiered scenarios and O/R mapper clients to get a list of 
		''' all related entities of this entity</remarks>
		''' <returns>List of entity collections which are directly related and referenced by this entity</returns>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			' Only the four one-to-many collections are listed. The two m:n collections appear in
			' GetRelatedData but not here.
			Dim toReturn As New List(Of IEntityCollection)
			toReturn.Add(_contactreminder)
			toReturn.Add(_fileattach)
			toReturn.Add(_note)
			toReturn.Add(_projectoutsource)

			Return toReturn
		End Function

		''' <summary>Fetches the entity from the persistent storage, using the specified primary key.</summary>
		''' <param name="id">PK value for Contact which data should be fetched into this Contact object</param>
		''' <returns>True if the fetch succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal id As System.String) As Boolean
			return Me.FetchUsingPK( id, Nothing, Nothing,  Nothing)
		End Function

		''' <summary>Fetches the entity from the persistent storage, using the specified primary key.</summary>
		''' <param name="id">PK value for Contact which data should be fetched into this Contact object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <returns>True if the fetch succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal id As System.String, prefetchPathToUse As IPrefetchPath) As Boolean
			return Me.FetchUsingPK( id, prefetchPathToUse, Nothing,  Nothing)
		End Function

		''' <summary>Fetches the entity from the persistent storage, using the specified primary key.</summary>
		''' <param name="id">PK value for Contact which data should be fetched into this Contact object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <param name="contextToUse">The context instance to use. Might be nothing.</param>
		''' <returns>True if the fetch succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal id As System.String, prefetchPathToUse As IPrefetchPath, contextToUse As Context) As Boolean
			return Fetch( id, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary>Fetches the entity from the persistent storage, using the specified primary key.</summary>
		''' <param name="id">PK value for Contact which data should be fetched into this Contact object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <param name="contextToUse">The context instance to use. Might be nothing.</param>
		''' <param name="excludedIncludedFields">The list of IEntityField objects which has to be excluded or included in the fetch. If null, all fields are fetched, which is the default.</param>
		''' <returns>True if the fetch succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal id As System.String, prefetchPathToUse As IPrefetchPath, contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			return Fetch( id, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary>Refetches this entity from the persistent storage</summary>
		Public Overrides Function Refetch() As Boolean
			' Fetch uses the current Id value. It does not touch the related-collection flags, so
			' loaded collections are not reloaded.
			return Fetch( Me.Id, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Tests one of the original field values for NULL and will return true if the original value is nothing.</summary>
		''' <param name="fieldIndex">Index of the field to test</param>
		''' <returns>true if Original value is NULL, false otherwise.</returns>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As ContactFieldIndex) As Boolean
			return Me.Fields(CInt(fieldIndex)).IsNull
		End Function

		''' <summary>Tests one of the current field values for NULL and will return true if the current value is nothing.</summary>
		''' <param name="fieldIndex">Index of the field to test</param>
		''' <returns>true if the current fields value is NULL, false otherwise.</returns>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As ContactFieldIndex) As Boolean
			return MyBase.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function

		''' <summary>Returns all the relations of the entities in this hierarchy</summary>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			return (New ContactRelations).GetAllRelations()
		End Function

		''' <summary>Retrieves all related entities of type 'ContactreminderEntity' using a relation of type '1:n'.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		Public Function GetMultiContactreminder(forceFetch As Boolean) As EManager.CollectionClasses.ContactreminderCollection
			Return GetMultiContactreminder(forceFetch, _contactreminder.EntityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'ContactreminderEntity' using a relation of type '1:n'.</summary>
		Public Function GetMultiContactreminder(forceFetch As Boolean, entityFactoryToUse As IEntityFactory) As EManager.CollectionClasses.ContactreminderCollection
			Return GetMultiContactreminder(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'ContactreminderEntity' using a relation of type '1:n'.</summary>
		Public Function GetMultiContactreminder(forceFetch As Boolean, Filter As IPredicateExpression) As EManager.CollectionClasses.ContactreminderCollection
			Return GetMultiContactreminder(forceFetch, _contactreminder.EntityFactoryToUse, Filter)
		End Function

		''' <summary>Retrieves all related entities of type 'ContactreminderEntity' using a relation of type '1:n'.</summary>
		Public Overridable Function GetMultiContactreminder(forceFetch As Boolean, entityFactoryToUse As IEntityFactory, Filter As IPredicateExpression) As EManager.CollectionClasses.ContactreminderCollection
			' A query runs when the collection was never loaded, when forceFetch is set, or when
			' AlwaysFetchContactreminder is on. It never runs while serializing, deserializing or
			' in design mode; in those cases the current contents are returned as they are.
			' Example: the first read of Contactreminder queries the database and the second read
			' returns the same cached collection.
			If (Not _alreadyFetchedContactreminder Or forceFetch Or _alwaysFetchContactreminder) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				' The collection joins the entity's transaction once, so its query reads inside
				' the same transaction as the entity. Without this it would see a different view
				' of the data.
				If MyBase.ParticipatesInTransaction AndAlso Not _contactreminder.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_contactreminder)
				End If
				' Without forceFetch the current contents are kept and the fetched rows are merged
				' in. With forceFetch the collection is cleared first, which discards unsaved
				' changes in it.
				_contactreminder.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					' The factory stays on the collection after this call. The one-argument
					' overloads pass the collection's current factory back in, so an override
					' given once stays in effect.
					_contactreminder.EntityFactoryToUse = entityFactoryToUse
				End If
				_contactreminder.GetMultiManyToOne(Me, Nothing, Filter)
				' This is reset so that later GetMulti calls made directly on the collection clear
				' it as usual.
				_contactreminder.SuppressClearInGetMulti = False
				' This is set even when the query returns no rows, so an empty result is not
				' queried again on every read.
				_alreadyFetchedContactreminder = True
			End If
			Return _contactreminder
		End Function

		''' <summary>Sets the collection parameters for the collection for 'Contactreminder'.</summary>
		Public Overridable Sub SetCollectionParametersContactreminder(maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression)
			' These settings are stored on the collection and apply only to its next fetch; they
			' do not refetch by themselves.
			_contactreminder.SortClauses = sortClauses
			_contactreminder.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'FileattachEntity' using a relation of type '1:n'.</summary>
		Public Function GetMultiFileattach(forceFetch As Boolean) As EManager.CollectionClasses.FileattachCollection
			Return GetMultiFileattach(forceFetch, _fileattach.EntityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'FileattachEntity' using a relation of type '1:n'.</summary>
		Public Function GetMultiFileattach(forceFetch As Boolean, entityFactoryToUse As IEntityFactory) As EManager.CollectionClasses.FileattachCollection
			Return GetMultiFileattach(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'FileattachEntity' using a relation of type '1:n'.</summary>
		Public Function GetMultiFileattach(forceFetch As Boolean, Filter As IPredicateExpression) As EManager.CollectionClasses.FileattachCollection
			Return GetMultiFileattach(forceFetch, _fileattach.EntityFactoryToUse, Filter)
		End Function

		''' <summary>Retrieves all related entities of type 'FileattachEntity' using a relation of type '1:n'.</summary>
		Public Overridable Function GetMultiFileattach(forceFetch As Boolean, entityFactoryToUse As IEntityFactory, Filter As IPredicateExpression) As EManager.CollectionClasses.FileattachCollection
			If (Not _alreadyFetchedFileattach Or forceFetch Or _alwaysFetchFileattach) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _fileattach.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_fileattach)
				End If
				_fileattach.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_fileattach.EntityFactoryToUse = entityFactoryToUse
				End If
				_fileattach.GetMultiManyToOne(Me, Filter)
				_fileattach.SuppressClearInGetMulti = False
				_alreadyFetchedFileattach = True
			End If
			Return _fileattach
		End Function

		''' <summary>Sets the collection parameters for the collection for 'Fileattach'.</summary>
		Public Overridable Sub SetCollectionParametersFileattach(maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression)
			_fileattach.SortClauses = sortClauses
			_fileattach.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'NoteEntity' using a relation of type '1:n'.</summary>
		Public Function GetMultiNote(forceFetch As Boolean) As EManager.CollectionClasses.NoteCollection
			Return GetMultiNote(forceFetch, _note.EntityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'NoteEntity' using a relation of type '1:n'.</summary>
		Public Function GetMultiNote(forceFetch As Boolean, entityFactoryToUse As IEntityFactory) As EManager.CollectionClasses.NoteCollection
			Return GetMultiNote(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'NoteEntity' using a relation of type '1:n'.</summary>
		Public Function GetMultiNote(forceFetch As Boolean, Filter As IPredicateExpression) As EManager.CollectionClasses.NoteCollection
			Return GetMultiNote(forceFetch, _note.EntityFactoryToUse, Filter)
		End Function

		''' <summary>Retrieves all related entities of type 'NoteEntity' using a relation of type '1:n'.</summary>
		Public Overridable Function GetMultiNote(forceFetch As Boolean, entityFactoryToUse As IEntityFactory, Filter As IPredicateExpression) As EManager.CollectionClasses.NoteCollection
			If (Not _alreadyFetchedNote Or forceFetch Or _alwaysFetchNote) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _note.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_note)
				End If
				_note.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_note.EntityFactoryToUse = entityFactoryToUse
				End If
				_note.GetMultiManyToOne(Me, Filter)
				_note.SuppressClearInGetMulti = False
				_alreadyFetchedNote = True
			End If
			Return _note
		End Function

		''' <summary>Sets the collection parameters for the collection for 'Note'.</summary>
		Public Overridable Sub SetCollectionParametersNote(maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression)
			_note.SortClauses = sortClauses
			_note.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'ProjectoutsourceEntity' using a relation of type '1:n'.</summary>
		Public Function GetMultiProjectoutsource(forceFetch As Boolean) As EManager.CollectionClasses.ProjectoutsourceCollection
			Return GetMultiProjectoutsource(forceFetch, _projectoutsource.EntityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'ProjectoutsourceEntity' using a relation of type '1:n'.</summary>
		Public Function GetMultiProjectoutsource(forceFetch As Boolean, entityFactoryToUse As IEntityFactory) As EManager.CollectionClasses.ProjectoutsourceCollection
			Return GetMultiProjectoutsource(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'ProjectoutsourceEntity' using a relation of type '1:n'.</summary>
		Public Function GetMultiProjectoutsource(forceFetch As Boolean, Filter As IPredicateExpression) As EManager.CollectionClasses.ProjectoutsourceCollection
			Return GetMultiProjectoutsource(forceFetch, _projectoutsource.EntityFactoryToUse, Filter)
		End Function

		''' <summary>Retrieves all related entities of type 'ProjectoutsourceEntity' using a relation of type '1:n'.</summary>
		Public Overridable Function GetMultiProjectoutsource(forceFetch As Boolean, entityFactoryToUse As IEntityFactory, Filter As IPredicateExpression) As EManager.CollectionClasses.ProjectoutsourceCollection
			If (Not _alreadyFetchedProjectoutsource Or forceFetch Or _alwaysFetchProjectoutsource) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _projectoutsource.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_projectoutsource)
				End If
				_projectoutsource.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_projectoutsource.EntityFactoryToUse = entityFactoryToUse
				End If
				_projectoutsource.GetMultiManyToOne(Me, Nothing, Filter)
				_projectoutsource.SuppressClearInGetMulti = False
				_alreadyFetchedProjectoutsource = True
			End If
			Return _projectoutsource
		End Function

		''' <summary>Sets the collection parameters for the collection for 'Projectoutsource'.</summary>
		Public Overridable Sub SetCollectionParametersProjectoutsource(maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression)
			_projectoutsource.SortClauses = sortClauses
			_projectoutsource.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'ProjectsEntity' using a relation of type 'm:n'.</summary>
		Public Function GetMultiProjectsCollectionViaProjectoutsource(forceFetch As Boolean) As EManager.CollectionClasses.ProjectsCollection
			Return GetMultiProjectsCollectionViaProjectoutsource(forceFetch, _projectsCollectionViaProjectoutsource.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'ProjectsEntity' using a relation of type 'm:n'.</summary>
		Public Overridable Function GetMultiProjectsCollectionViaProjectoutsource(forceFetch As Boolean, entityFactoryToUse As IEntityFactory) As EManager.CollectionClasses.ProjectsCollection
			If (Not _alreadyFetchedProjectsCollectionViaProjectoutsource Or forceFetch Or _alwaysFetchProjectsCollectionViaProjectoutsource) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _projectsCollectionViaProjectoutsource.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_projectsCollectionViaProjectoutsource)
				End If
				Dim filter As IPredicateExpression
				Dim relationsToUse As IRelationCollection = New RelationCollection()
				filter = New PredicateExpression()
				' The two relations join Contact to Projectoutsource and Projectoutsource to
				' Projects. The alias "Projectoutsource_" links the end of the first join to the
				' start of the second.
				relationsToUse.Add(Relations.ProjectoutsourceEntityUsingOutsourceid, "__ContactEntity__", "Projectoutsource_", JoinHint.None)
				relationsToUse.Add(ProjectoutsourceEntity.Relations.ProjectsEntityUsingProjectid, "Projectoutsource_", String.Empty, JoinHint.None)
				' Filtering on this contact's Id keeps only projects linked to it through
				' Projectoutsource. An unsaved contact's Id still has a value, so the query runs;
				' it returns only rows already stored for that Id.
				filter.Add(New FieldCompareValuePredicate(ContactFields.Id, ComparisonOperator.Equal, Me.Id, "__ContactEntity__"))
				_projectsCollectionViaProjectoutsource.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_projectsCollectionViaProjectoutsource.EntityFactoryToUse = entityFactoryToUse
				End If
				_projectsCollectionViaProjectoutsource.GetMulti(filter, relationsToUse)
				_projectsCollectionViaProjectoutsource.SuppressClearInGetMulti = False
				_alreadyFetchedProjectsCollectionViaProjectoutsource = True
			End If
			Return _projectsCollectionViaProjectoutsource
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ProjectsCollectionViaProjectoutsource'.</summary>
		Public Overridable Sub SetCollectionParametersProjectsCollectionViaProjectoutsource(maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression)
			_projectsCollectionViaProjectoutsource.SortClauses = sortClauses
			_projectsCollectionViaProjectoutsource.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'ReminderEntity' using a relation of type 'm:n'.</summary>
		Public Function GetMultiReminderCollectionViaContactreminder(forceFetch As Boolean) As EManager.CollectionClasses.ReminderCollection
			Return GetMultiReminderCollectionViaContactreminder(forceFetch, _reminderCollectionViaContactreminder.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'ReminderEntity' using a relation of type 'm:n'.</summary>
		Public Overridable Function GetMultiReminderCollectionViaContactreminder(forceFetch As Boolean, entityFactoryToUse As IEntityFactory) As EManager.CollectionClasses.ReminderCollection
			If (Not _alreadyFetchedReminderCollectionViaContactreminder Or forceFetch Or _alwaysFetchReminderCollectionViaContactreminder) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _reminderCollectionViaContactreminder.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_reminderCollectionViaContactreminder)
				End If
				Dim filter As IPredicateExpression
				Dim relationsToUse As IRelationCollection = New RelationCollection()
				filter = New PredicateExpression()
				' Contact is joined to Contactreminder and Contactreminder to Reminder. The shared
				' alias "Contactreminder_" ties the two joins together.
				relationsToUse.Add(Relations.ContactreminderEntityUsingContactid, "__ContactEntity__", "Contactreminder_", JoinHint.None)
				relationsToUse.Add(ContactreminderEntity.Relations.ReminderEntityUsingReminderid, "Contactreminder_", String.Empty, JoinHint.None)
				filter.Add(New FieldCompareValuePredicate(ContactFields.Id, ComparisonOperator.Equal, Me.Id, "__ContactEntity__"))
				_reminderCollectionViaContactreminder.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_reminderCollectionViaContactreminder.EntityFactoryToUse = entityFactoryToUse
				End If
				_reminderCollectionViaContactreminder.GetMulti(filter, relationsToUse)
				_reminderCollectionViaContactreminder.SuppressClearInGetMulti = False
				_alreadyFetchedReminderCollectionViaContactreminder = True
			End If
			Return _reminderCollectionViaContactreminder
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ReminderCollectionViaContactreminder'.</summary>
		Public Overridable Sub SetCollectionParametersReminderCollectionViaContactreminder(maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression)
			_reminderCollectionViaContactreminder.SortClauses = sortClauses
			_reminderCollectionViaContactreminder.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Adds all internal entity type references to the active context of this entity.</summary>
		Protected Overrides Sub AddInternalsToContext()
			' All six collections share the entity's context, so the same row fetched through two
			' of them maps to one object.
			Me._contactreminder.ActiveContext = Me.ActiveContext
			Me._fileattach.ActiveContext = Me.ActiveContext
			Me._note.ActiveContext = Me.ActiveContext
			Me._projectoutsource.ActiveContext = Me.ActiveContext
			Me._projectsCollectionViaProjectoutsource.ActiveContext = Me.ActiveContext
			Me._reminderCollectionViaContactreminder.ActiveContext = Me.ActiveContext
		End Sub

		''' <summary>Performs the insert action of a new Entity to the persistent storage.</summary>
		Protected Overrides Function InsertEntity() As Boolean
			Dim toReturn As Boolean
			Dim dao As ContactDAO = DirectCast(CreateDAOInstance(), ContactDAO)
			' The insert runs inside the entity's transaction, if it has one, so it commits or
			' rolls back with it.
			toReturn = dao.AddNew(Me.Fields, Me.Transaction)
			Return toReturn
		End Function

		''' <summary>Performs the update action of an existent Entity to the persistent storage.</summary>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim toReturn As Boolean
			Dim dao As ContactDAO = DirectCast(CreateDAOInstance(), ContactDAO)
			toReturn = dao.UpdateExisting(Me.Fields, Me.Transaction)
			Return toReturn
		End Function

		''' <summary>Performs the save action for an existing entity which uses a custom filter, for concurrency handling.</summary>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim toReturn As Boolean
			Dim dao As ContactDAO = DirectCast(CreateDAOInstance(), ContactDAO)
			' The restriction narrows the update, so when it matches no row the update returns
			' False.
			toReturn = dao.UpdateExisting(Me.Fields, Me.Transaction, updateRestriction)
			Return toReturn
		End Function

		''' <summary>Initializes this Entity instance with empty values.</summary>
		Protected Overridable Sub InitClassEmpty(validatorToUse As IValidator)
			OnInitializing()
			Me.Fields = CreateFields()
			' IsNew is set before the members and the Id exist, so saving a contact built this way
			' inserts it.
			Me.IsNew=True
			Me.Validator = validatorToUse

			InitClassMembers()

			' A new contact gets its key here, as the text form of a new GUID, so every entity
			' built empty already has a distinct Id before it is saved. The fetch path never runs
			' this line; it keeps the id it was given.
			Me.Id = System.Guid.NewGuid().ToString

			OnInitialized()
		End Sub

		''' <summary>Creates a new instance of the EntityFields class for this entity, and returns it. </summary>
		Protected Overridable Function CreateFields() As IEntityFields
			return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ContactEntity)
		End Function

		''' <summary>Creates a new transaction object</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			return New EManager.HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		''' <summary>Creates the ITypeDefaultValue instance used to provide default values for value types</summary>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function

		''' <summary>Gets all related data objects, stored by name.</summary>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			Dim toReturn As New Dictionary(Of String, Object)()
			' The keys match the names in MemberNames and in SetRelatedEntityProperty.
			toReturn.Add("Contactreminder", _contactreminder)
			toReturn.Add("Fileattach", _fileattach)
			toReturn.Add("Note", _note)
			toReturn.Add("Projectoutsource", _projectoutsource)
			toReturn.Add("ProjectsCollectionViaProjectoutsource", _projectsCollectionViaProjectoutsource)
			toReturn.Add("ReminderCollectionViaContactreminder", _reminderCollectionViaContactreminder)
			Return toReturn
		End Function

		''' <summary>Initializes the class with empty data, as if it is a new Entity, and fetches the entity with the PK specified.</summary>
		''' <param name="id">PK value for Contact which data should be fetched into this Contact object</param>
		''' <param name="validator">The validator object for this ContactEntity</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		Protected Overridable Sub InitClassFetch(ByVal id As System.String, validator As IValidator, prefetchPathToUse As IPrefetchPath)
			OnInitializing()
			Me.Validator = validator
			' The collections are created before Fetch because a prefetch path passed in fills
			' them through SetRelatedEntityProperty during the fetch. Without them, that call
			' would find no collection to add to.
			InitClassMembers()
			Me.Fields = CreateFields()
			Dim wasSuccesful As Boolean = Fetch(id, prefetchPathToUse, Nothing, Nothing)
			' IsNew stays True when no row matched the id. Callers can only tell a missing contact
			' from a loaded one by checking IsNew here, because the constructor does not throw.
			Me.IsNew = Not wasSuccesful
			OnInitialized()
		End Sub

		''' <summary>Initializes the class members</summary>
		Private Sub InitClassMembers()
			Me._contactreminder = New EManager.CollectionClasses.ContactreminderCollection(New ContactreminderEntityFactory())
			' This entity is registered as owner of the collection under the name "Contact". The
			' two m:n collections below get no owner.
			Me._contactreminder.SetContainingEntityInfo(Me, "Contact")

			Me._alwaysFetchContactreminder = False
			Me._alreadyFetchedContactreminder = False

			Me._fileattach = New EManager.CollectionClasses.FileattachCollection(New FileattachEntityFactory())
			Me._fileattach.SetContainingEntityInfo(Me, "Contact")

			Me._alwaysFetchFileattach = False
			Me._alreadyFetchedFileattach = False

			Me._note = New EManager.CollectionClasses.NoteCollection(New NoteEntityFactory())
			Me._note.SetContainingEntityInfo(Me, "Contact")

			Me._alwaysFetchNote = False
			Me._alreadyFetchedNote = False

			Me._projectoutsource = New EManager.CollectionClasses.ProjectoutsourceCollection(New ProjectoutsourceEntityFactory())
			Me._projectoutsource.SetContainingEntityInfo(Me, "Contact")

			Me._alwaysFetchProjectoutsource = False
			Me._alreadyFetchedProjectoutsource = False
			Me._projectsCollectionViaProjectoutsource = new EManager.CollectionClasses.ProjectsCollection(New ProjectsEntityFactory())
			Me._alwaysFetchProjectsCollectionViaProjectoutsource = False
			Me._alreadyFetchedProjectsCollectionViaProjectoutsource = False
			Me._reminderCollectionViaContactreminder = new EManager.CollectionClasses.ReminderCollection(New ReminderEntityFactory())
			Me._alwaysFetchReminderCollectionViaContactreminder = False
			Me._alreadyFetchedReminderCollectionViaContactreminder = False

			' This runs only after every collection and flag exists, so injected members can rely
			' on them.
			PerformDependencyInjection()

			OnInitClassMembersComplete()
		End Sub

#Region "Custom Property Hashtable Setup"
		''' <summary> Initializes the hashtables for the entity type and entity field custom properties. </summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			
			' One empty dictionary is added per field, keyed by the field's property name. A new
			' field needs an entry here or FieldsCustomProperties has no key for it.
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Id", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Name", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Address", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("City", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Zip", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("State", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("County", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Phone", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Fax", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Cell", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Workphone", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Email", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Companyname", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Contacttype", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Referral", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Website", fieldHashtable)
		End Sub
#End Region
		
		''' <summary>Fetches the entity from the persistent storage, using the value specified</summary>
		''' <param name="id">PK value for Contact which data should be fetched into this Contact object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <param name="contextToUse">The Context instance to use when fetching the entity, is optional and can be Nothing. In that case it will create a new Context internally.</param>
		''' <param name="excludedIncludedFields">The list of non-pk IEntityField objects which has to be excluded or included in the fetch</param>
		''' <returns>True if the fetch succeeded, false otherwise</returns>
		Private Function Fetch(ByVal id As System.String, prefetchPathToUse As IPrefetchPath, contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Try
				OnFetch()
				Dim toReturn As Boolean
				Dim dao As IDao = CreateDAOInstance()
				' The DAO builds its filter from the primary key field, so the id must be in place
				' before FetchExisting. Only the first key field is written, which is enough
				' because Id is the single key of this entity.
				Me.Fields.PrimaryKeyFields(0).ForcedCurrentValueWrite(id)
				dao.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' A missing row gives False here rather than an exception. Errors from the DAO
				' itself still propagate.
				Return (Me.Fields.State = EntityState.Fetched)
			Finally
				' This runs even when the fetch throws, so every OnFetch is paired with an
				' OnFetchComplete.
				OnFetchComplete()
			End Try
		End Function

		''' <summary>Creates a new instance of the DAO class for this entity</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			return DAOFactory.CreateContactDAO()
		End Function

		''' <summary>Creates a new instance of the factory related to this entity</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			return new ContactEntityFactory()
		End Function

#Region "Class Property Declarations"
		''' <summary>Returns the EManager.RelationClasses.ContactRelations instance which can be used to get entity relation objects related to this entity, to be used to build relations for queries.</summary>
		Public Shared ReadOnly Property Relations() As ContactRelations
			get
				' A new relations object is created on every call.
				return new ContactRelations()
			End get
		End Property

		''' <summary>Returns the static entity level custom property container.</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			get
				return _customProperties
			End get
		End Property

		''' <summary>Returns a new IPrefetchPathElement object which contains in it the information to prefetch the 
		''' Contactreminder collection for this entity. </summary>
		''' <remarks>Use this function to define prefetch paths when you're fetching a set of entities.</remarks>
		Public Shared ReadOnly Property PrefetchPathContactreminder() As IPrefetchPathElement
			Get
				' A new element is built on every read, so paths built from it do not share state.
				' The value 4 is the same entity type value that LLBLGenProEntityTypeValue
				' returns.
				Return New PrefetchPathElement(New EManager.CollectionClasses.ContactreminderCollection(), (new ContactRelations).ContactreminderEntityUsingContactid, 4, 5, 0, Nothing, Nothing, Nothing, "Contactreminder", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary>Returns a new IPrefetchPathElement object which contains in it the information to prefetch the 
		''' Fileattach collection for this entity. </summary>
		''' <remarks>Use this function to define prefetch paths when you're fetching a set of entities.</remarks>
		Public Shared ReadOnly Property PrefetchPathFileattach() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New EManager.CollectionClasses.FileattachCollection(), (new ContactRelations).FileattachEntityUsingContactid, 4, 9, 0, Nothing, Nothing, Nothing, "Fileattach", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary>Returns a new IPrefetchPathElement object which contains in it the information to prefetch the 
		''' Note collection for this entity. </summary>
		''' <remarks>Use this function to define prefetch paths when you're fetching a set of entities.</remarks>
		Public Shared ReadOnly Property PrefetchPathNote() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New EManager.CollectionClasses.NoteCollection(), (new ContactRelations).NoteEntityUsingContactid, 4, 11, 0, Nothing, Nothing, Nothing, "Note", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary>Returns a new IPrefetchPathElement object which contains in it the information to prefetch the 
		''' Projectoutsource collection for this entity. </summary>
		''' <remarks>Use this function to define prefetch paths when you're fetching a set of entities.</remarks>
		Public Shared ReadOnly Property PrefetchPathProjectoutsource() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New EManager.CollectionClasses.ProjectoutsourceCollection(), (new ContactRelations).ProjectoutsourceEntityUsingOutsourceid, 4, 13, 0, Nothing, Nothing, Nothing, "Projectoutsource", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary>Returns a new IPrefetchPathElement object which contains in it the information to prefetch the 
		''' ProjectsCollectionViaProjectoutsource collection. This collection represents the related entities of type ProjectsEntity 
		''' reached through Projectoutsource.</summary>
		''' <remarks>Use this function to define prefetch paths when you're fetching a set of entities.</remarks>
		Public Shared ReadOnly Property PrefetchPathProjectsCollectionViaProjectoutsource() As IPrefetchPathElement
			Get
				Dim intermediateRelations as IRelationCollection = new RelationCollection()
				' The intermediate relations describe the route through Projectoutsource. The
				' relation passed as the second argument below is the same first hop.
				intermediateRelations.Add((new ContactRelations).ProjectoutsourceEntityUsingOutsourceid, "__ContactEntity__", String.Empty, JoinHint.None)
				intermediateRelations.Add(ProjectoutsourceEntity.Relations.ProjectsEntityUsingProjectid)

				return new PrefetchPathElement(New EManager.CollectionClasses.ProjectsCollection(), (new ContactRelations).ProjectoutsourceEntityUsingOutsourceid, 4, 14, 0, Nothing, Nothing, intermediateRelations, "ProjectsCollectionViaProjectoutsource", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns a new IPrefetchPathElement object which contains in it the information to prefetch the 
		''' ReminderCollectionViaContactreminder collection. This collection represents the related entities of type ReminderEntity 
		''' reached through Contactreminder.</summary>
		''' <remarks>Use this function to define prefetch paths when you're fetching a set of entities.</remarks>
		Public Shared ReadOnly Property PrefetchPathReminderCollectionViaContactreminder() As IPrefetchPathElement
			Get
				Dim intermediateRelations as IRelationCollection = new RelationCollection()
				' The route goes through Contactreminder, the same way as the projects path above.
				intermediateRelations.Add((new ContactRelations).ContactreminderEntityUsingContactid, "__ContactEntity__", String.Empty, JoinHint.None)
				intermediateRelations.Add(ContactreminderEntity.Relations.ReminderEntityUsingReminderid)

				return new PrefetchPathElement(New EManager.CollectionClasses.ReminderCollection(), (new ContactRelations).ContactreminderEntityUsingContactid, 4, 15, 0, Nothing, Nothing, intermediateRelations, "ReminderCollectionViaContactreminder", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns the full name for this entity, which is important for the DAO to find back persistence info for this entity.</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				Return "ContactEntity"
			End Get
		End Property

		''' <summary>Returns the entity level custom property container of this type.</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				Return CustomProperties
			End Get
		End Property

		''' <summary>Returns the static field level custom properties container.</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property

		''' <summary>Returns the field level custom properties container of this type.</summary>
		<XmlIgnore(), Browsable(False)> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return FieldsCustomProperties
			End Get
		End Property

		''' <summary>The Id property of the Entity Contact</summary>
		Public Overridable Property Id() As System.String
			Get
				' GetValue and SetValue address fields by position: Id is 0 and Website is 15.
				' This follows the same order in which SetupCustomPropertyHashtables lists the
				' field names.
				Return CStr(GetValue(0, True))
			End Get
			Set(ByVal value As System.String)
				SetValue(0, value, True)
			End Set
		End Property

		''' <summary>The Name property of the Entity Contact</summary>
		Public Overridable Property Name() As System.String
			Get
				Return CStr(GetValue(1, True))
			End Get
			Set(ByVal value As System.String)
				SetValue(1, value, True)
			End Set
		End Property

		''' <summary>The Address property of the Entity Contact</summary>
		Public Overridable Property Address() As System.String
			Get
				Return CStr(GetValue(2, True))
			End Get
			Set(ByVal value As System.String)
				SetValue(2, value, True)
			End Set
		End Property

		''' <summary>The City property of the Entity Contact</summary>
		Public Overridable Property City() As System.String
			Get
				Return CStr(GetValue(3, True))
			End Get
			Set(ByVal value As System.String)
				SetValue(3, value, True)
			End Set
		End Property

		''' <summary>The Zip property of the Entity Contact</summary>
		Public Overridable Property Zip() As System.String
			Get
				Return CStr(GetValue(4, True))
			End Get
			Set(ByVal value As System.String)
				SetValue(4, value, True)
			End Set
		End Property

		''' <summary>The State property of the Entity Contact</summary>
		Public Overridable Property State() As System.String
			Get
				Return CStr(GetValue(5, True))
			End Get
			Set(ByVal value As System.String)
				SetValue(5, value, True)
			End Set
		End Property

		''' <summary>The County property of the Entity Contact</summary>
		Public Overridable Property County() As System.String
			Get
				Return CStr(GetValue(6, True))
			End Get
			Set(ByVal value As System.String)
				SetValue(6, value, True)
			End Set
		End Property

		''' <summary>The Phone property of the Entity Contact</summary>
		Public Overridable Property Phone() As System.String
			Get
				Return CStr(GetValue(7, True))
			End Get
			Set(ByVal value As System.String)
				SetValue(7, value, True)
			End Set
		End Property

		''' <summary>The Fax property of the Entity Contact</summary>
		Public Overridable Property Fax() As System.String
			Get
				Return CStr(GetValue(8, True))
			End Get
			Set(ByVal value As System.String)
				SetValue(8, value, True)
			End Set
		End Property

		''' <summary>The Cell property of the Entity Contact</summary>
		Public Overridable Property Cell() As System.String
			Get
				Return CStr(GetValue(9, True))
			End Get
			Set(ByVal value As System.String)
				SetValue(9, value, True)
			End Set
		End Property

		''' <summary>The Workphone property of the Entity Contact</summary>
		Public Overridable Property Workphone() As System.String
			Get
				Return CStr(GetValue(10, True))
			End Get
			Set(ByVal value As System.String)
				SetValue(10, value, True)
			End Set
		End Property

		''' <summary>The Email property of the Entity Contact</summary>
		Public Overridable Property Email() As System.String
			Get
				Return CStr(GetValue(11, True))
			End Get
			Set(ByVal value As System.String)
				SetValue(11, value, True)
			End Set
		End Property

		''' <summary>The Companyname property of the Entity Contact</summary>
		Public Overridable Property Companyname() As System.String
			Get
				Return CStr(GetValue(12, True))
			End Get
			Set(ByVal value As System.String)
				SetValue(12, value, True)
			End Set
		End Property

		''' <summary>The Contacttype property of the Entity Contact</summary>
		Public Overridable Property Contacttype() As System.String
			Get
				Return CStr(GetValue(13, True))
			End Get
			Set(ByVal value As System.String)
				SetValue(13, value, True)
			End Set
		End Property

		''' <summary>The Referral property of the Entity Contact</summary>
		Public Overridable Property Referral() As System.String
			Get
				Return CStr(GetValue(14, True))
			End Get
			Set(ByVal value As System.String)
				SetValue(14, value, True)
			End Set
		End Property

		''' <summary>The Website property of the Entity Contact</summary>
		Public Overridable Property Website() As System.String
			Get
				Return CStr(GetValue(15, True))
			End Get
			Set(ByVal value As System.String)
				SetValue(15, value, True)
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ContactreminderEntity'.</summary>
		Public Overridable ReadOnly Property Contactreminder() As EManager.CollectionClasses.ContactreminderCollection
			Get
				' The first read loads the reminders lazily. Later reads return the cached
				' collection unless a refetch is forced.
				Return GetMultiContactreminder(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for Contactreminder.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchContactreminder() As Boolean
			Get
				Return _alwaysFetchContactreminder
			End Get
			Set(ByVal value As Boolean)
				' When this is True, every read of Contactreminder queries the database again.
				_alwaysFetchContactreminder = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'FileattachEntity'.</summary>
		Public Overridable ReadOnly Property Fileattach() As EManager.CollectionClasses.FileattachCollection
			Get
				Return GetMultiFileattach(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for Fileattach.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchFileattach() As Boolean
			Get
				Return _alwaysFetchFileattach
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchFileattach = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'NoteEntity'.</summary>
		Public Overridable ReadOnly Property Note() As EManager.CollectionClasses.NoteCollection
			Get
				Return GetMultiNote(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for Note.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchNote() As Boolean
			Get
				Return _alwaysFetchNote
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchNote = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ProjectoutsourceEntity'.</summary>
		Public Overridable ReadOnly Property Projectoutsource() As EManager.CollectionClasses.ProjectoutsourceCollection
			Get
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

		''' <summary>Retrieves all related entities of type 'ProjectsEntity' reached through Projectoutsource.</summary>
		Public Overridable ReadOnly Property ProjectsCollectionViaProjectoutsource() As EManager.CollectionClasses.ProjectsCollection
			Get
				Return GetMultiProjectsCollectionViaProjectoutsource(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for ProjectsCollectionViaProjectoutsource.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchProjectsCollectionViaProjectoutsource() As Boolean
			Get
				Return _alwaysFetchProjectsCollectionViaProjectoutsource
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchProjectsCollectionViaProjectoutsource = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ReminderEntity' reached through Contactreminder.</summary>
		Public Overridable ReadOnly Property ReminderCollectionViaContactreminder() As EManager.CollectionClasses.ReminderCollection
			Get
				Return GetMultiReminderCollectionViaContactreminder(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for ReminderCollectionViaContactreminder.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchReminderCollectionViaContactreminder() As Boolean
			Get
				Return _alwaysFetchReminderCollectionViaContactreminder
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchReminderCollectionViaContactreminder = value
			End Set
		End Property

		''' <summary>Gets the type of the hierarchy this entity is in.</summary>
		<XmlIgnore(), Browsable(False)> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property

		''' <summary>Gets or sets a value indicating whether this entity is a subtype</summary>
		<XmlIgnore(), Browsable(False)> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property

		''' <summary>Returns the EManager.EntityType enum value for this entity.</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				' This value also appears as the first number of every PrefetchPath element above;
				' both must stay equal.
				Return 4
			End Get
		End Property
#End Region

		''' <summary>Contains the names of the related member properties of this entity.</summary>
		Public NotInheritable Class MemberNames
			''' <summary>
			''' These names are the same strings used by SetRelatedEntityProperty, GetRelatedData
			''' and the PrefetchPath elements.
			''' </summary>
			Public Shared ReadOnly Contactreminder As String = "Contactreminder"
			Public Shared ReadOnly Fileattach As String = "Fileattach"
			Public Shared ReadOnly Note As String = "Note"
			Public Shared ReadOnly Projectoutsource As String = "Projectoutsource"
			Public Shared ReadOnly ProjectsCollectionViaProjectoutsource As String = "ProjectsCollectionViaProjectoutsource"
			Public Shared ReadOnly ReminderCollectionViaContactreminder As String = "ReminderCollectionViaContactreminder"

			''' <summary>
			''' The private constructor means MemberNames only serves as a holder for its shared
			''' names.
			''' </summary>
			Private Sub New()
			End Sub
		End Class

	End Class
End Namespace
