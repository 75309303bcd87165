Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Xml.Serialization
Imports System.Runtime.Serialization
Imports System.Runtime.CompilerServices
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.HelperClasses
Imports EManager.FactoryClasses
Imports EManager.RelationClasses
Imports EManager.DaoClasses
Imports EManager.CollectionClasses

Namespace EntityClasses
	''' <summary>
	''' Link row between one contact and one reminder, with a many-to-one relation on each side.
	''' Each relation keeps three flags: always fetch, already fetched, and return a new entity when
	''' not found.
	''' </summary>
	<Serializable()> _
	Public Class ContactreminderEntity 
		Inherits CommonEntityBase
	
#Region "Class Member Declarations"
		Private WithEvents _contact As ContactEntity
		Private _alwaysFetchContact, _alreadyFetchedContact, _contactReturnsNewIfNotFound As Boolean
		Private WithEvents _reminder As ReminderEntity
		Private _alwaysFetchReminder, _alreadyFetchedReminder, _reminderReturnsNewIfNotFound As Boolean
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))

#End Region

		''' <summary>All names of fields mapped onto a relation. Usable for in-memory filtering</summary>
		Public NotInheritable Class MemberNames
			Public Shared ReadOnly Contact As String = "Contact"
			Public Shared ReadOnly Reminder As String = "Reminder"

			Private Sub New()
			End Sub
		End Class

		''' <summary> Static CTor for setting up custom property hashtables. Is executed before the first instance of this entity class OR the first static field is accessed.</summary>
		Shared Sub New()
			ContactreminderEntity.SetupCustomPropertyHashtables()
		End Sub
		
		''' <summary> CTor</summary>
		Public Sub New() 
			MyBase.New()
			InitClassEmpty(Nothing)
		End Sub

		''' <summary> CTor</summary>
		''' <param name="contactreminderid">PK value for Contactreminder which data should be fetched into this Contactreminder object</param>
		Public Sub New(contactreminderid As System.String) 
			MyBase.New()
			InitClassFetch(contactreminderid, Nothing, Nothing)
		End Sub
		
		''' <summary> CTor</summary>
 		''' <param name="contactreminderid">PK value for Contactreminder which data should be fetched into this Contactreminder object</param>
 		''' <param name="prefetchPathToUse">The prefetch path to default to follow</param>
 		Public Sub New(contactreminderid As System.String, prefetchPathToUse As IPrefetchPath)
			MyBase.New()
			InitClassFetch(contactreminderid, Nothing, prefetchPathToUse)
		End Sub		

		''' <summary> CTor</summary>
		''' <param name="contactreminderid">PK value for Contactreminder which data should be fetched into this Contactreminder object</param>
		''' <param name="validator">The custom validator object for this ContactreminderEntity</param>
		Public Sub New(contactreminderid As System.String, validator As IValidator)
			MyBase.New()
			InitClassFetch(contactreminderid, validator, Nothing)
		End Sub
    
		''' <summary> Protected CTor for deserialization</summary>
		Protected Sub New(info As SerializationInfo, context As StreamingContext) 
			MyBase.New(info, context)

			' The base AfterSave handler is attached again to the restored contact. Nothing is
			' attached when no contact was serialized, as happens when this entity was marked for
			' deletion.
			_contact = CType(info.GetValue("_contact", GetType(ContactEntity)), ContactEntity)
			If Not _contact Is Nothing Then
				AddHandler _contact.AfterSave, AddressOf OnEntityAfterSave
			End If
			' These keys must match the names written in GetObjectData, or deserialization fails.
			_contactReturnsNewIfNotFound = info.GetBoolean("_contactReturnsNewIfNotFound")
			_alwaysFetchContact = info.GetBoolean("_alwaysFetchContact")
			_alreadyFetchedContact = info.GetBoolean("_alreadyFetchedContact")

			_reminder = CType(info.GetValue("_reminder", GetType(ReminderEntity)), ReminderEntity)
			If Not _reminder Is Nothing Then
				AddHandler _reminder.AfterSave, AddressOf OnEntityAfterSave
			End If
			_reminderReturnsNewIfNotFound = info.GetBoolean("_reminderReturnsNewIfNotFound")
			_alwaysFetchReminder = info.GetBoolean("_alwaysFetchReminder")
			_alreadyFetchedReminder = info.GetBoolean("_alreadyFetchedReminder")

			
			' *** Obsolete - kept for backward compatibility *** 
			FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
			' *** END Obsolete - kept for backward compatibility ***
		End Sub
	
		''' <summary>Performs the desync setup when a FK field has been changed. The related entity (if any) referenced through the FK field will be dropped, which causes e.g. data binding to update.</summary>
		''' <param name="fieldIndex">Index of the field for which the desync setup has to be done</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(fieldIndex As System.Int32) 
			' Field indexes follow the field order Contactreminderid (0), Reminderid (1),
			' Contactid (2), matching the arrays passed in DesetupSyncContact and
			' DesetupSyncReminder. Changing a foreign key drops the cached related entity without
			' clearing the new key value (resetFKFields False). The fetched flag is cleared so the
			' next getter call loads the entity for the new id.
			Select Case fieldIndex
				Case 1
					DesetupSyncReminder(True, False)
					_alreadyFetchedReminder = False
					Exit Select
				Case 2
					DesetupSyncContact(True, False)
					_alreadyFetchedContact = False
					Exit Select
				Case Else
					MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
					Exit Select
			End Select
		End Sub
		
		''' <summary> Marks the related entities read from XML as already fetched </summary>
		Protected Overrides Sub PostReadXmlFixups()
			' Related objects that came in from XML count as fetched, so the getters return them
			' instead of lazy-loading over them.
			_alreadyFetchedContact = (Not _contact Is Nothing)
			_alreadyFetchedReminder = (Not _reminder Is Nothing)
		End Sub		
		
		''' <summary>Required by ISerializable. This function is called when this object has to be serialized.</summary>
		''' <param name="info">SerializationInfo object to add the serialized members to</param>
		''' <param name="context">Context information.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(info As SerializationInfo, context As StreamingContext) 
			Dim entity As IEntity = Nothing
			Dim entityCollection As IEntityCollection = Nothing

			entity = Nothing
			' An entity marked for deletion is serialized without its related objects. The three
			' flags for each relation are still written either way.
			If Not MarkedForDeletion Then
				entity = _contact
			End If

			info.AddValue("_contact", entity)
			info.AddValue("_contactReturnsNewIfNotFound", _contactReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchContact", _alwaysFetchContact)
			info.AddValue("_alreadyFetchedContact", _alreadyFetchedContact)
			entity = Nothing
			If Not MarkedForDeletion Then
				entity = _reminder
			End If

			info.AddValue("_reminder", entity)
			info.AddValue("_reminderReturnsNewIfNotFound", _reminderReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchReminder", _alwaysFetchReminder)
			info.AddValue("_alreadyFetchedReminder", _alreadyFetchedReminder)


			MyBase.GetObjectData(info, context)
		End Sub
    
		''' <summary> Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.</summary>
		''' <param name="propertyName">Name of the property.</param>
		''' <param name="entity">Entity to set as an related entity</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(propertyName As System.String, entity As IEntity) 
			' Unknown property names are ignored.
			Select Case propertyName
				Case "Contact"
					' The flag is set before assignment so the sync setup receives True. A later
					' getter call then returns this entity instead of lazy-loading over it.
					_alreadyFetchedContact = True
					Me.Contact = DirectCast(entity, ContactEntity)
				Case "Reminder"
					_alreadyFetchedReminder = True
					Me.Reminder = DirectCast(entity, ReminderEntity)
				Case Else
					Exit Select
			End Select
		End Sub


		''' <summary> Sets the internal parameter related to the fieldname passed to the instance relatedEntity. </summary> 
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		''' <param name="fieldName">Name of field mapped onto the relation which resolves in the instance relatedEntity</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(relatedEntity As IEntity, fieldName As System.String)  
			' Unknown field names are ignored. Names must match those in MemberNames.
			Select Case fieldName
				Case "Contact"
					SetupSyncContact(relatedEntity)
					OnRelatedEntitySet(relatedEntity, fieldName)
				Case "Reminder"
					SetupSyncReminder(relatedEntity)
					OnRelatedEntitySet(relatedEntity, fieldName)
				Case Else
					Exit Select
			End Select
		End Sub

		''' <summary> Unsets a related Entity, by breaking the reference in the member field holding that entity and if possible the reverse reference from the Entity specified (if any) for the field/relation specified.</summary>
		''' <param name="relatedEntity">Entity to unset.</param>
		''' <param name="fieldName">Name of the field/relation to unset.</param>
		''' <param name="signalRelatedEntityManyToOne">When set, if the 'other side' is ManyToOne / OneToOne-> SingleEntity of this entity is set to NULL, otherwise it will be marked for delete.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(relatedEntity As IEntity, fieldName As System.String, signalRelatedEntityManyToOne As Boolean)  
			' Unknown field names are ignored.
			Select Case fieldName
				Case "Contact"
					' Unsetting clears the Contactid field (resetFKFields True) and does not
					' signal the contact back (signalRelatedEntity False).
					DesetupSyncContact(False, True)
					OnRelatedEntityUnset(relatedEntity, fieldName)
				Case "Reminder"
					DesetupSyncReminder(False, True)
					OnRelatedEntityUnset(relatedEntity, fieldName)
				Case Else
					Exit Select
			End Select
		End Sub
		
		''' <summary> Gets a List of all entities currently referenced by this entity through relations of which the foreign key is defined on the referenced entity. These entities should be checked for changes before this entity is saved</summary>
		''' <returns>List of IEntity instances</returns>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			' Always empty, because no relation here has its foreign key on the related side.
			Dim toReturn As List(Of IEntity) = New List(Of IEntity)()
			Return toReturn
	   	End Function

		''' <summary> Gets a List of all entities currently referenced by this entity through relations of which the foreign key is defined on this entity. These entities should be checked for changes before this entity is saved</summary>
		''' <returns>List of IEntity instances</returns>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			' Both foreign keys live on this entity, so the contact and reminder are returned as
			' entities to save before this one.
			Dim toReturn As List(Of IEntity) = New List(Of IEntity)()
			If Not _contact Is Nothing Then
				toReturn.Add(_contact)
			End If
			If Not _reminder Is Nothing Then
				toReturn.Add(_reminder)
			End If

			Return toReturn
	   	End Function

		''' <summary> Gets a List of all the EntityCollections that are referenced by this Entity.</summary>
		''' <returns>An empty list, as this entity references no collections</returns>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			Dim toReturn As List(Of IEntityCollection) = New List(Of IEntityCollection)()

			Return toReturn
		End Function


		''' <summary> Fetches the contents of this entity from the persistent storage using primary key.</summary>
		''' <param name="contactreminderid">PK value for Contactreminder which data should be fetched into this Contactreminder object</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(contactreminderid As System.String) As Boolean
			Return FetchUsingPK(contactreminderid, Nothing, Nothing, Nothing)
		End Function

		''' <summary> Fetches the contents of this entity from the persistent storage using primary key.</summary>
		''' <param name="contactreminderid">PK value for Contactreminder which data should be fetched into this Contactreminder object</param>
		''' <param name="prefetchPathToUse">The prefetch path to default to follow</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(contactreminderid As System.String, prefetchPathToUse As IPrefetchPath) as Boolean
			Return FetchUsingPK(contactreminderid, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary> Fetches the contents of this entity from the persistent storage using primary key.</summary>
		''' <param name="contactreminderid">PK value for Contactreminder which data should be fetched into this Contactreminder object</param>
		''' <param name="prefetchPathToUse">The prefetch path to default to follow</param>
		''' <param name="contextToUse">Context to use for fetch</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(contactreminderid As System.String, prefetchPathToUse As IPrefetchPath, contextToUse As Context) as Boolean
			return Fetch(contactreminderid, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary> Fetches the contents of this entity from the persistent storage using primary key.</summary>
		''' <param name="contactreminderid">PK value for Contactreminder which data should be fetched into this Contactreminder object</param>
		''' <param name="prefetchPathToUse">The prefetch path to default to follow</param>
		''' <param name="contextToUse">Context to use for fetch</param>
		''' <param name="excludedIncludedFields">The excluded included fields, can be nothing</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(contactreminderid As System.String, prefetchPathToUse As IPrefetchPath , contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList) as Boolean
			return Fetch(contactreminderid, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

	
		''' <summary> Refetches this entity from the persistent storage</summary>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Overrides Function Refetch() As Boolean
			' Refetch uses whatever key value the entity currently holds.
			Return Fetch(Contactreminderid, Nothing, Nothing, Nothing)
		End Function


		''' <summary> Determines whether the field represented by the field index value specified contains null or not</summary>
		''' <param name="fieldIndex">Index of the field to test if that field is containing null/nothing</param>
		''' <returns>true if the field is containing null/nothing, false otherwise</returns>
		Public Function TestOriginalFieldValueForNull(fieldIndex As ContactreminderFieldIndex) as Boolean
			return Fields(CInt(fieldIndex)).IsNull
		End Function


		''' <summary> Determines whether the field represented by the field index value specified contains null or not. Current value is leading.</summary>
		''' <param name="fieldIndex">Index of the field to test if that field is containing null/nothing</param>
		''' <returns>true if the field is containing null/nothing, false otherwise</returns>
		Public Function TestCurrentFieldValueForNull(fieldIndex As ContactreminderFieldIndex) as Boolean
			Return CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function


		''' <summary>Retrieves all related entities having a relation to this entity.</summary>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			Return (New ContactreminderRelations()).GetAllRelations()
		End Function

		''' <summary> Retrieves the related entity of type 'ContactEntity' using a relation of type 'n:1' and returns it</summary>
		''' <returns>Fetched entity of type 'ContactEntity'</returns>
		Public Overridable Function GetSingleContact() As ContactEntity
			Return GetSingleContact(false)
		End Function

		''' <summary> Retrieves the related entity of type 'ContactEntity' using a relation of type 'n:1' and returns it</summary>
		''' <returns>Fetched entity of type 'ContactEntity'</returns>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entity and will refetch the entity from the persistent storage</param>
		Public Overridable Function GetSingleContact(forceFetch As Boolean) As ContactEntity
			' All three operands are plain Booleans, so the non-short-circuit Or is harmless. Lazy
			' loading never runs while serializing, deserializing or in design mode, so those
			' paths never reach the database.
			If ( (Not _alreadyFetchedContact) Or forceFetch Or _alwaysFetchContact) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not InDesignMode Then
				' When this is False, no query runs, fetchResult stays False, and only the
				' returns-new rule below decides what _contact becomes.
				Dim mustFallBackToPKLookup As Boolean = CheckIfLazyLoadingShouldOccur(Relations.ContactEntityUsingContactid)
				Dim entity As New ContactEntity()
				' The blank entity is enlisted so that its fetch runs inside this entity's
				' transaction. It is removed again further down when nothing was fetched.
				If Me.ParticipatesInTransaction Then
					Me.Transaction.Add(entity)
				End If
				Dim fetchResult As Boolean = False
				If mustFallBackToPKLookup Then
					fetchResult = entity.FetchUsingPK(Me.Contactid)
				end if
				If fetchResult Then
					' Get swaps in the instance the context already holds for this row, if any, so
					' callers share one object per row within that context.
					If Me.ActiveContext IsNot Nothing Then
						entity = DirectCast(Me.ActiveContext.[Get](entity), ContactEntity)
					End If
					Me.Contact = entity
				Else
					If _contactReturnsNewIfNotFound Then
						' The condition reduces to "a lookup ran, or nothing is cached". When no
						' lookup ran, an entity already set in memory is kept. Only an empty slot
						' is filled with the blank new ContactEntity.
						If mustFallBackToPKLookup OrElse (Not mustFallBackToPKLookup AndAlso Me._contact Is Nothing) Then
							Me.Contact = entity
						End If
					Else
						Me.Contact = Nothing
					End If
				End If
				' The flag is True only after a successful fetch. A miss, or a skipped lookup,
				' leaves the getter free to try again on the next access.
				_alreadyFetchedContact = fetchResult
				If Me.ParticipatesInTransaction AndAlso (Not fetchResult) Then
					Me.Transaction.Remove(entity)
				End If
			End If
			Return _contact
		End Function

		''' <summary> Retrieves the related entity of type 'ReminderEntity' using a relation of type 'n:1' and returns it</summary>
		''' <returns>Fetched entity of type 'ReminderEntity'</returns>
		Public Overridable Function GetSingleReminder() As ReminderEntity
			Return GetSingleReminder(false)
		End Function

		''' <summary> Retrieves the related entity of type 'ReminderEntity' using a relation of type 'n:1' and returns it</summary>
		''' <returns>Fetched entity of type 'ReminderEntity'</returns>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entity and will refetch the entity from the persistent storage</param>
		Public Overridable Function GetSingleReminder(forceFetch As Boolean) As ReminderEntity
			If ( (Not _alreadyFetchedReminder) Or forceFetch Or _alwaysFetchReminder) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not InDesignMode Then
				Dim mustFallBackToPKLookup As Boolean = CheckIfLazyLoadingShouldOccur(Relations.ReminderEntityUsingReminderid)
				Dim entity As New ReminderEntity()
				If Me.ParticipatesInTransaction Then
					Me.Transaction.Add(entity)
				End If
				Dim fetchResult As Boolean = False
				If mustFallBackToPKLookup Then
					fetchResult = entity.FetchUsingPK(Me.Reminderid)
				end if
				If fetchResult Then
					If Me.ActiveContext IsNot Nothing Then
						entity = DirectCast(Me.ActiveContext.[Get](entity), ReminderEntity)
					End If
					Me.Reminder = entity
				Else
					If _reminderReturnsNewIfNotFound Then
						If mustFallBackToPKLookup OrElse (Not mustFallBackToPKLookup AndAlso Me._reminder Is Nothing) Then
							Me.Reminder = entity
						End If
					Else
						Me.Reminder = Nothing
					End If
				End If
				_alreadyFetchedReminder = fetchResult
				If Me.ParticipatesInTransaction AndAlso (Not fetchResult) Then
					Me.Transaction.Remove(entity)
				End If
			End If
			Return _reminder
		End Function

		''' <summary>Called when the ActiveContext property is set (i.e. a new context is set)</summary>
		Protected Overrides Sub AddInternalsToContext()
			' A new context is pushed down to the related entities that are already loaded.
			If Not _contact Is Nothing Then
				_contact.ActiveContext = MyBase.ActiveContext
			End If
			If Not _reminder Is Nothing Then
				_reminder.ActiveContext = MyBase.ActiveContext
			End If
		End Sub

		''' <summary>Performs the insert action of a new Entity to the persistent storage.</summary>
		''' <returns>true if succeeded</returns>
		Protected Overrides Function InsertEntity() As Boolean
			Dim dao As ContactreminderDAO = DirectCast(CreateDAOInstance(), ContactreminderDAO)
			Return dao.AddNew(MyBase.Fields, MyBase.Transaction)
		End Function

		''' <summary>Performs the update action of an existent Entity to the persistent storage.</summary>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As ContactreminderDAO = DirectCast(CreateDAOInstance(), ContactreminderDAO)
			Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction)
		End Function

		''' <summary> Performs the update action of an existent Entity to the persistent storage based on the updateRestriction predicate</summary>
		Protected Overrides Function UpdateEntity(updateRestriction As IPredicate) As Boolean
			Dim dao As ContactreminderDAO = DirectCast(CreateDAOInstance(), ContactreminderDAO)
			Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction, updateRestriction)
		End Function

		Protected Overridable Sub InitClassEmpty(validatorToUse As IValidator)
			OnInitializing()
			MyBase.Fields = CreateFields()
			MyBase.IsNew = True

			MyBase.Validator = validatorToUse

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassEmpty
			' __LLBLGENPRO_USER_CODE_REGION_END
				InitClassMembers()

				' __LLBLGENPRO_USER_CODE_REGION_START InitClassEmpty2
				' __LLBLGENPRO_USER_CODE_REGION_END
			Contactreminderid = System.Guid.NewGuid().ToString()
			OnInitialized()
		End Sub

		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ContactreminderEntity)
		End Function
		
		''' <summary>Creates the transaction object to use for this entity class</summary>
		Protected Overrides Function CreateTransaction(levelOfIsolation As IsolationLevel, name As String) As ITransaction
			return new HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		''' <summary> Creates the ITypeDefaultValue object to use for this entity.</summary>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function

		''' <summary> Returns the relatedata as name-value pairs in a dictionary. Each entry's key is the name of the field in the Entity and the value is a reference to a related entity or collection which matches the field name. </summary>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			Dim toReturn As New Dictionary(Of String, Object)()
			toReturn.Add("Contact", _contact)
			toReturn.Add("Reminder", _reminder)

			return toReturn
		End Function
		
		''' <summary> Initializes the class and fetches the entity with the primary key specified.</summary>
		''' <param name="contactreminderid">PK value for Contactreminder which data should be fetched into this Contactreminder object</param>
		''' <param name="validator">The validator object for this ContactreminderEntity</param>
		Protected Overridable Sub InitClassFetch(contactreminderid As System.String, validator As IValidator, prefetchPathToUse As IPrefetchPath )
			OnInitializing()
			MyBase.Validator = validator
			InitClassMembers()

			MyBase.Fields = CreateFields()
			' __LLBLGENPRO_USER_CODE_REGION_START InitClassFetch
			' __LLBLGENPRO_USER_CODE_REGION_END
			Dim wasSuccessful as Boolean = Fetch(contactreminderid, prefetchPathToUse, Nothing, Nothing)
			' A missing row leaves the entity new, with the requested key already in field 0 (see
			' Fetch). Saving it then inserts a row with that key instead of updating.
			MyBase.IsNew = (wasSuccessful=False)

			OnInitialized()
		End Sub


		''' <summary>Initializes the member collections and helper objects.</summary>
		Private Sub InitClassMembers()
			' __LLBLGENPRO_USER_CODE_REGION_START InitClassMembers
			' __LLBLGENPRO_USER_CODE_REGION_END

			_contact = Nothing
			' With this default True, a lookup that finds no row returns a blank ContactEntity
			' instead of Nothing.
			_contactReturnsNewIfNotFound = True
			_alwaysFetchContact = False
			_alreadyFetchedContact = False
			_reminder = Nothing
			' With this default True, a lookup that finds no row returns a blank ReminderEntity
			' instead of Nothing.
			_reminderReturnsNewIfNotFound = True
			_alwaysFetchReminder = False
			_alreadyFetchedReminder = False


			PerformDependencyInjection()

			OnInitClassMembersComplete()

		End Sub


		''' <summary>Sets up the custom property hashtables.</summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			' Built once by the shared constructor. Each field name maps to an empty dictionary of
			' its own.
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()

			' __LLBLGENPRO_USER_CODE_REGION_START SetupCustomPropertyHashtables
			' __LLBLGENPRO_USER_CODE_REGION_END

			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Contactreminderid", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Reminderid", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Contactid", fieldHashtable)
		End Sub
		
		''' <summary> Removes the sync logic for member _contact</summary>
		Private Sub DesetupSyncContact(signalRelatedEntity As Boolean, resetFKFields As Boolean)
			' The array holds the index of Contactid, the foreign key field that is reset when
			' resetFKFields is True. _contact is cleared afterwards in all cases.
			PerformDesetupSyncRelatedEntity(_contact, New PropertyChangedEventHandler(AddressOf OnContactPropertyChanged), "Contact", Relations.ContactEntityUsingContactid, True, signalRelatedEntity, "Contactreminder", resetFKFields, New Integer() { 2 } )
			_contact = Nothing
		End Sub

		''' <summary> Sets the sync logic for member _contact</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncContact(relatedEntity As IEntity)
			' The previous contact is unhooked and its foreign key reset before the new reference
			' is stored. Handlers therefore never stay on two contacts at once.
			If Not _contact Is relatedEntity Then
				DesetupSyncContact(True, True)
				_contact = DirectCast(relatedEntity, ContactEntity)
				PerformSetupSyncRelatedEntity( _contact, New PropertyChangedEventHandler(AddressOf OnContactPropertyChanged), "Contact", Relations.ContactEntityUsingContactid, True, _alreadyFetchedContact, New String() { } )
			End If
		End Sub

		
		''' <summary>
		''' Has no cases. It exists only to be registered and removed by the sync setup calls.
		''' </summary>
		Private Sub OnContactPropertyChanged(sender As Object, e As PropertyChangedEventArgs)
			Select Case e.PropertyName
				Case Else
					Exit Select
			End Select
		End Sub
		
		''' <summary> Removes the sync logic for member _reminder</summary>
		Private Sub DesetupSyncReminder(signalRelatedEntity As Boolean, resetFKFields As Boolean)
			' The array holds the index of Reminderid, the foreign key field that is reset when
			' resetFKFields is True.
			PerformDesetupSyncRelatedEntity(_reminder, New PropertyChangedEventHandler(AddressOf OnReminderPropertyChanged), "Reminder", Relations.ReminderEntityUsingReminderid, True, signalRelatedEntity, "Contactreminder", resetFKFields, New Integer() { 1 } )
			_reminder = Nothing
		End Sub

		''' <summary> Sets the sync logic for member _reminder</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncReminder(relatedEntity As IEntity)
			' The previous reminder is unhooked and its foreign key reset before the new reference
			' is stored.
			If Not _reminder Is relatedEntity Then
				DesetupSyncReminder(True, True)
				_reminder = DirectCast(relatedEntity, ReminderEntity)
				PerformSetupSyncRelatedEntity( _reminder, New PropertyChangedEventHandler(AddressOf OnReminderPropertyChanged), "Reminder", Relations.ReminderEntityUsingReminderid, True, _alreadyFetchedReminder, New String() { } )
			End If
		End Sub

		
		Private Sub OnReminderPropertyChanged(sender As Object, e As PropertyChangedEventArgs)
			Select Case e.PropertyName
				Case Else
					Exit Select
			End Select
		End Sub

		''' <summary> Fetches the contents of this entity from the persistent storage</summary>
		''' <param name="contactreminderid">PK value for Contactreminder which data should be fetched into this Contactreminder object</param>
		''' <param name="prefetchPathToUse">The prefetch path to default to follow</param>
		''' <param name="contextToUse">The context instance. If not specified, the current threadscope context instance will be used.</param>
		''' <param name="excludedIncludedFields">The excluded included fields, can be nothing</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Private Function Fetch(contactreminderid As System.String, prefetchPathToUse As IPrefetchPath, contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList ) As Boolean
			Try
				OnFetch()
				dim dao As IDao = CreateDAOInstance()

				' Fields(0) is Contactreminderid. Writing the key this way sets it without
				' ordinary change handling, so the DAO can fetch by that key. Because the key
				' stays in the field when no row exists, a later save of a new entity inserts with
				' this same key.
				Fields(0).ForcedCurrentValueWrite(contactreminderid)
				dao.FetchExisting(Me, MyBase.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' Success is judged by the field state, not by the DAO call. A key with no
				' matching row returns False and does not raise an error.
				Return (MyBase.Fields.State = EntityState.Fetched)
			Finally
				' OnFetchComplete runs even when the DAO throws.
				OnFetchComplete()
			End Try
		End Function


		''' <summary>Creates a new instance of the DAO class for this entity class</summary>
		''' <returns>Fully configured DAO instance</returns>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateContactreminderDAO()
		End Function

		''' <summary>Creates a new instance of the factory related to this entity</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New ContactreminderEntityFactory()
		End Function


#Region "Class Property Declarations"
		''' <summary>Returns a new ContactreminderRelations object which holds the relations of this entity.</summary>
		Public Shared ReadOnly Property Relations As ContactreminderRelations
			Get
				' Each access builds a new Relations object.
				return new ContactreminderRelations()
			End Get
		End Property

		''' <summary> Static property for retrieving the custom properties as key value pairs at runtime. Properties are used by the designer. </summary>
		Public Shared ReadOnly Property CustomProperties As Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property
		''' <summary> Property for the navigator Contact</summary>
		Public Shared ReadOnly Property PrefetchPathContact As IPrefetchPathElement 
			Get
				' Each access builds a new prefetch element for the many-to-one path to Contact.
				Return new PrefetchPathElement(new ContactCollection(), _
					Relations.ContactEntityUsingContactid, _
					CInt(EntityType.ContactreminderEntity), CInt(EntityType.ContactEntity), 0, Nothing, Nothing, Nothing, "Contact", RelationType.ManyToOne)
			End Get
		End Property

		''' <summary> Property for the navigator Reminder</summary>
		Public Shared ReadOnly Property PrefetchPathReminder As IPrefetchPathElement 
			Get
				Return new PrefetchPathElement(new ReminderCollection(), _
					Relations.ReminderEntityUsingReminderid, _
					CInt(EntityType.ContactreminderEntity), CInt(EntityType.ReminderEntity), 0, Nothing, Nothing, Nothing, "Reminder", RelationType.ManyToOne)
			End Get
		End Property
		
		
		''' <summary> Returns the name of this entity.</summary>
		<Browsable(false), XmlIgnore> _
		Public Overrides ReadOnly Property LLBLGenProEntityName As String
			Get
				Return "ContactreminderEntity"
			End Get
		End Property

		<Browsable(false), XmlIgnore> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				return ContactreminderEntity.CustomProperties
			End Get
		End Property

		''' <summary> Static property for retrieving the custom properties as key value pairs at runtime. Properties are used by the designer. </summary>
		Public Shared ReadOnly Property FieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property
		
		<Browsable(false), XmlIgnore> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return ContactreminderEntity.FieldsCustomProperties
			End Get
		End Property
		
		''' <summary> The Contactreminderid property of the Entity Contactreminder<br/><br/></summary>
		''' <remarks>Mapped on  table field: "contactreminder"."contactreminderid"<br/>Table field type characteristics (type, precision, scale, length): Char, 0, 0, 40<br/>Table field behavior characteristics (is nullable, is readonly): false, false</remarks>			
		Public Overridable Property Contactreminderid As System.String
			Get
				Return CType(GetValue(ContactreminderFieldIndex.Contactreminderid, True), System.String)
			End Get
			Set
				SetValue(ContactreminderFieldIndex.Contactreminderid, value, True)
			End Set
		End Property
		
		''' <summary> The Reminderid property of the Entity Contactreminder<br/><br/></summary>
		''' <remarks>Mapped on  table field: "contactreminder"."reminderid"<br/>Table field type characteristics (type, precision, scale, length): Char, 0, 0, 40<br/>Table field behavior characteristics (is nullable, is readonly): false, false</remarks>			
		Public Overridable Property Reminderid As System.String
			Get
				Return CType(GetValue(ContactreminderFieldIndex.Reminderid, True), System.String)
			End Get
			Set
				SetValue(ContactreminderFieldIndex.Reminderid, value, True)
			End Set
		End Property
		
		''' <summary> The Contactid property of the Entity Contactreminder<br/><br/></summary>
		''' <remarks>Mapped on  table field: "contactreminder"."contactid"<br/>Table field type characteristics (type, precision, scale, length): Char, 0, 0, 40<br/>Table field behavior characteristics (is nullable, is readonly): false, false</remarks>			
		Public Overridable Property Contactid As System.String
			Get
				Return CType(GetValue(ContactreminderFieldIndex.Contactid, True), System.String)
			End Get
			Set
				SetValue(ContactreminderFieldIndex.Contactid, value, True)
			End Set
		End Property
		
		''' <summary> Gets / sets the related entity of type 'ContactEntity' which has a 1:n relation to this entity. </summary>
		<Browsable(false)> _
		Public Overridable Property Contact() As ContactEntity
			Get
				' Reading this property can run a database query. See GetSingleContact.
				Return GetSingleContact(false)
			End Get
			Set
			' While deserializing, the reference is wired locally only. Outside deserialization,
			' assigning Nothing is a no-op when no contact is set. Otherwise the change goes
			' through the related entity under the name "Contactreminder".
			If IsDeserializing Then
				SetupSyncContact(value)
			ElseIf value Is Nothing Then
				If Not _contact Is Nothing Then
					_contact.UnsetRelatedEntity(Me, "Contactreminder")
				End If
			Else
				value.SetRelatedEntity(Me, "Contactreminder")
			End If
			End Set
		End Property


		''' <summary>
		''' When True, every read of Contact runs a new lookup.
		''' </summary>
		<Browsable(false)> _
		Public Property AlwaysFetchContact() As Boolean
			Get
				Return _alwaysFetchContact
			End Get
			Set (Value As Boolean)
				_alwaysFetchContact = value
			End Set
		End Property

		''' <summary>
		''' When False, a failed lookup sets Contact to Nothing.
		''' </summary>
		<Browsable(false)> _
		Public Property ContactReturnsNewIfNotFound() As Boolean
			Get
				Return _contactReturnsNewIfNotFound
			End Get
			Set (Value As Boolean)
				_contactReturnsNewIfNotFound = value
			End Set
		End Property

		''' <summary> Gets / sets the related entity of type 'ReminderEntity' which has a 1:n relation to this entity. </summary>
		<Browsable(false)> _
		Public Overridable Property Reminder() As ReminderEntity
			Get
				' Reading this property can run a database query. See GetSingleReminder.
				Return GetSingleReminder(false)
			End Get
			Set
			' While deserializing, the reference is wired locally only. Outside deserialization,
			' assigning Nothing is a no-op when no reminder is set.
			If IsDeserializing Then
				SetupSyncReminder(value)
			ElseIf value Is Nothing Then
				If Not _reminder Is Nothing Then
					_reminder.UnsetRelatedEntity(Me, "Contactreminder")
				End If
			Else
				value.SetRelatedEntity(Me, "Contactreminder")
			End If
			End Set
		End Property


		''' <summary>
		''' When True, every read of Reminder runs a new lookup.
		''' </summary>
		<Browsable(false)> _
		Public Property AlwaysFetchReminder() As Boolean
			Get
				Return _alwaysFetchReminder
			End Get
			Set (Value As Boolean)
				_alwaysFetchReminder = value
			End Set
		End Property

		''' <summary>
		''' When False, a failed lookup sets Reminder to Nothing.
		''' </summary>
		<Browsable(false)> _
		Public Property ReminderReturnsNewIfNotFound() As Boolean
			Get
				Return _reminderReturnsNewIfNotFound
			End Get
			Set (Value As Boolean)
				_reminderReturnsNewIfNotFound = value
			End Set
		End Property


		''' <summary>Gets the Inheritance type for this entity.</summary>
		<Browsable(false), XmlIgnore> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property

		<Browsable(false), XmlIgnore> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property

		<Browsable(false), XmlIgnore> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return CInt(EntityType.ContactreminderEntity)
			End Get
		End Property

#End Region


#Region "Custom Entity code"

		' __LLBLGENPRO_USER_CODE_REGION_START CustomEntityCode
		' __LLBLGENPRO_USER_CODE_REGION_END

#End Region

#Region "Included code"

#End Region

	End Class
End Namespace
