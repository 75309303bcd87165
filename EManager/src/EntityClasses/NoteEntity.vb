Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.HelperClasses
Imports EManager.CollectionClasses
Imports EManager.RelationClasses
Imports EManager.DaoClasses
Imports EManager.FactoryClasses
 
Namespace EntityClasses
	''' <summary>Entity class which represents the entity 'Note'.<br/><br/></summary>
	<Serializable()> _
	Public Class NoteEntity 
		Inherits CommonEntityBase
		
		' __LLBLGENPRO_USER_CODE_REGION_START PrivateMembersStatic
		' __LLBLGENPRO_USER_CODE_REGION_END
		Private WithEvents _contact As ContactEntity
		private _alwaysFetchContact, _alreadyFetchedContact, _contactReturnsNewIfNotFound as Boolean
		
#Region "Class Member Declarations"
		''' <summary>
		''' Shared by all instances and filled once by the static constructor. A change made through
		''' CustomProperties is seen by every NoteEntity.
		''' </summary>
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

		''' <summary>Static CTor for setting up custom property hashtables. Is executed before the first instance of this entity class is constructed.</summary>
		Shared Sub New()
			SetupCustomPropertyHashtables()
		End Sub
		
		''' <summary>CTor</summary>
		Public Sub New()
			MyBase.New()
			' No validator is passed. A new note gets a fresh GUID string as its id and the
			' current time as its date.
			InitClassEmpty(nothing)
		End Sub

		''' <summary>CTor</summary>
		''' <remarks>For framework usage.</remarks>
		Public Sub New(noteid As String)
			MyBase.New()
			' Hits the database inside the constructor. If no row matches, the instance stays new.
			InitClassFetch(noteid, nothing, nothing)
		End Sub


		''' <summary>CTor</summary>
		''' <remarks>For framework usage.</remarks>
		Public Sub New(noteid As String, prefetchPathToUse As IPrefetchPath)
			MyBase.New()
			InitClassFetch(noteid, nothing, prefetchPathToUse)
		End Sub
			
		''' <summary>CTor</summary>
		''' <remarks>For framework usage.</remarks>
		Public Sub New(noteid As String, validator As IValidator)
			MyBase.New()
			InitClassFetch(noteid, validator, nothing)
		End Sub
		
		''' <summary>Protected CTor for deserialization</summary>
		Protected Sub New(info As SerializationInfo, context As StreamingContext)
			MyBase.New(info, context)
			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor
			' __LLBLGENPRO_USER_CODE_REGION_END
			
			' ----- M:1 -- 1:1 related code ----- 
			_contact = CType(info.GetValue("_contact", GetType(ContactEntity)), ContactEntity)
			' Hooks OnEntityAfterSave to the restored contact's AfterSave. It is skipped when the
			' contact was written as Nothing.
			if (Not _contact Is Nothing) Then
				AddHandler _contact.AfterSave, AddressOf OnEntityAfterSave
			End If
			_contactReturnsNewIfNotFound = info.GetBoolean("_contactReturnsNewIfNotFound")
			_alwaysFetchContact = info.GetBoolean("_alwaysFetchContact")
			_alreadyFetchedContact = info.GetBoolean("_alreadyFetchedContact")

			' Runs after all members are restored, so the fixup sees the contact and the flags.
			FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructorEnd
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub

		''' <summary>Performs the desync setup logic for a FK field change. It will desync the key fields of currently related entities to the passed new value, it will desync the active related entity, if different than the passed new entity. Will do this for all related fields. </summary>
		''' <remarks>Uses interface access to set the property value</remarks>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(fieldIndex As Integer)
			Select Case CType(fieldIndex, NoteFieldIndex)
				Case NoteFieldIndex.Contactid
					' Changing the foreign key drops the loaded contact (signalling it, but
					' leaving Contactid as just set). Clearing the flag below makes the next
					' Contact read load the contact for the new id.
					DesetupSyncContact(True, False)
					_alreadyFetchedContact = False
				Case Else
					MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
			End Select
		End Sub
		
		''' <summary>Post read fixup logic. Will set _alreadyFetchedXYZ members to true.</summary>
		Protected Overrides Sub PostReadXmlFixups()
			' After an XML read, a contact that is present counts as fetched, so the first Contact
			' read does not replace it with a database copy.
			_alreadyFetchedContact = (_contact IsNot Nothing)
			' __LLBLGENPRO_USER_CODE_REGION_START PostReadXmlFixups
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub

		''' <summary>Will add to the info object the objects it references, which need serialization.</summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(info As SerializationInfo, context As StreamingContext)
			' __LLBLGENPRO_USER_CODE_REGION_START GetObjectInfo
			' __LLBLGENPRO_USER_CODE_REGION_END
			Dim toReturn As IEntity = Nothing
			Dim wnd As IEntityCollection = Nothing
			toReturn = Nothing
			
			' ----- M:1 -- 1:1 related code ----- 
			toReturn = Nothing
			' A note marked for deletion serializes its contact as Nothing, so the relation does
			' not travel with it.
			if (Not MarkedForDeletion) Then 
				toReturn = _contact
			End If
			
			' The key names written here must match the ones the deserialization constructor
			' reads.
			info.AddValue("_contact", toReturn)
			info.AddValue("_contactReturnsNewIfNotFound", _contactReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchContact", _alwaysFetchContact)
			info.AddValue("_alreadyFetchedContact", _alreadyFetchedContact)
			
			MyBase.GetObjectData(info, context)
		End Sub

		''' <summary>Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.</summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(propertyName As String, entity As IEntity)
			Select Case propertyName
				Case "Contact"
					' Set first so that later reads of Contact use this entity instead of lazy
					' loading, unless forced or AlwaysFetchContact is on.
					_alreadyFetchedContact = True
					Me.Contact = CType(entity, ContactEntity)
			End Select
		End Sub

		''' <summary>Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.</summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(relatedEntity As IEntity, fieldName As String)
			Select Case fieldName
				Case "Contact"
					' SetupSyncContact first detaches any previous contact, then links the new
					' one.
					SetupSyncContact(relatedEntity)
					OnRelatedEntitySet(relatedEntity, fieldName)
			End Select
		End Sub

		''' <summary>Unsets the related entity property to the entity specified. If the property is a collection, it will remove the entity specified from that collection.</summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(relatedEntity As IEntity, fieldName As String, signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "Contact"
					' The contact side started this call, so it is not signalled back. The
					' Contactid field is reset because the relation is gone.
					DesetupSyncContact(False, True)
					OnRelatedEntityUnset(relatedEntity, fieldName)
			End Select
		End Sub
		
		''' <summary>Gets a collection of related entities referenced by this entity which depend on this entity. </summary>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			' No entity depends on a note, so nothing needs saving after it on its account.
			Dim toReturn As new List(Of IEntity)()
			Return toReturn			
		End Function
		
		''' <summary>Gets a collection of related entities referenced by this entity, which this entity depends on (so which have to be saved before this entity).</summary>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			Dim toReturn As new List(Of IEntity)()
			' The note holds the contact's key, so the contact has to be saved before the note.
			if (Not _contact Is Nothing) Then
				toReturn.Add(_contact)
			End If
			Return toReturn			
		End Function
		
		''' <summary>Gets a list of all entity collections stored as member variables in this entity.</summary>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			Dim toReturn As new List(Of IEntityCollection)()
			Return toReturn			
		End Function

		''' <summary>Method which will fetch a single entity from the persistent storage based on the value of the passed in PK values.</summary>
		Public Overloads Function FetchUsingPK(noteid As String) As Boolean
			Return FetchUsingPK(noteid, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Method which will fetch a single entity from the persistent storage based on the value of the passed in PK values.</summary>
		Public Overloads Function FetchUsingPK(noteid As String, prefetchPathToUse As IPrefetchPath) As Boolean
			Return FetchUsingPK(noteid, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary>Method which will fetch a single entity from the persistent storage based on the value of the passed in PK values.</summary>
		Public Overloads Function FetchUsingPK(noteid As String, prefetchPathToUse As IPrefetchPath, contextToUse As Context) As Boolean
			Return Fetch(noteid, prefetchPathToUse, contextToUse, nothing)
		End Function

		''' <summary>Method which will fetch a single entity from the persistent storage based on the value of the passed in PK values. This overload takes an ExcludeIncludeFieldsList instance which controls which fields should be skipped during the fetch action of the entity.</summary>
		Public Overloads Function FetchUsingPK(noteid As String, prefetchPathToUse As IPrefetchPath, contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(noteid, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function
		
		''' <summary>Refetches this entity from the persistent storage</summary>
		Public Overrides Function Refetch() As Boolean
			Return Fetch(Noteid, nothing, nothing, nothing)
		End Function		

		''' <summary>Tests if the property mapped onto the field represented by the passed in 'field Index' is null</summary>
		Public Function TestOriginalFieldValueForNull(fieldIndex As NoteFieldIndex) As Boolean
			Return CType(Fields(CInt(fieldIndex)), IEntityFieldCore).IsNull
		End Function
		
		''' <summary>Tests if the current value of the property mapped onto the field represented by the passed in 'field Index' is null.</summary>
		Public Function TestCurrentFieldValueForNull(fieldIndex As NoteFieldIndex) As Boolean
			Return MyBase.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function
			
		''' <summary>Returns a collection of all relations this entity has, which are not m:1 relations</summary>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			Return (New NoteRelations()).GetAllRelations()
		End Function
			
		''' <summary>Retrieves the related entity of type 'ContactEntity' which is related to this entity. </summary>
		''' <returns>A fetched entity of type 'ContactEntity' if it could be fetched, otherwise an empty entity of that type</returns>
		Public Overridable Function GetSingleContact() As ContactEntity
			Return GetSingleContact(False)
		End Function
		
		''' <summary>Retrieves the related entity of type 'ContactEntity' which is related to this entity. </summary>
		''' <returns>A fetched entity of type 'ContactEntity' if it could be fetched, otherwise an empty entity of that type</returns>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entity and will refetch it from the persistent storage</param>
		Public Overridable Function GetSingleContact(forceFetch As Boolean) As ContactEntity
			' Lazy load runs only when the contact was not loaded yet, when forceFetch is True or
			' when AlwaysFetchContact is set. It never runs during serialization, deserialization
			' or in design mode, so in those states this returns whatever _contact already holds,
			' possibly Nothing.
			If ( (Not _alreadyFetchedContact) Or forceFetch Or _alwaysFetchContact) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not InDesignMode Then
				' The database is queried by Contactid only when this returns True. Otherwise
				' fetchResult stays False and the branch below decides between an empty entity and
				' Nothing.
				Dim wasAlreadyFetched As Boolean = CheckIfLazyLoadingShouldOccur(Relations.ContactEntityUsingContactid)
				Dim newEntity As ContactEntity = New ContactEntity()
				' Enlisted before the fetch so the lookup runs inside this entity's transaction.
				' It is taken out again below if nothing was found.
				If ParticipatesInTransaction Then
					Transaction.Add(newEntity)
				End If
				Dim fetchResult As Boolean = False
				If (wasAlreadyFetched) Then
					' set the PK field value to look for in the related entity fetch if we know the related entity is already fetched
					fetchResult = newEntity.FetchUsingPK(Me.Contactid)
				End If
				If fetchResult Then
					' it's found, use it, merging it with what's already in the context if there's something there already
					If Not ActiveContext Is Nothing Then
						' Swaps in the instance the active context already tracks for this row, so
						' one context never holds two objects for the same contact.
						newEntity = CType(ActiveContext.[Get](newEntity), ContactEntity)
					End If
					Me.Contact = newEntity
				Else
					If _contactReturnsNewIfNotFound Then
						' This reduces to wasAlreadyFetched OrElse _contact Is Nothing. When no
						' lookup was attempted, a contact already held in memory is kept, and an
						' empty one is put in only if there was none.
						If (wasAlreadyFetched OrElse (Not wasAlreadyFetched AndAlso _contact Is Nothing)) Then
							Me.Contact = newEntity
						End If
					Else
						' With ContactReturnsNewIfNotFound off, a failed or skipped lookup clears
						' the relation, even if a contact had been assigned in memory.
						Me.Contact = Nothing					
					End If
				End If
				' A miss leaves the flag False, so the next read of Contact tries the database
				' again.
				_alreadyFetchedContact = fetchResult
				If ParticipatesInTransaction AndAlso Not fetchResult Then
					' not found in the in-memory transaction coordinator, table adapter: remove it as it will no longer be used as it was not found.
					Transaction.Remove(newEntity)
				End If
			End If
			' Can be Nothing, for example when ContactReturnsNewIfNotFound is off and no contact
			' was found.
			Return _contact
		End Function


		Protected Overrides Sub AddInternalsToContext()
			' Gives the contact the same context, so both are tracked together.
			If _contact IsNot Nothing Then
				_contact.ActiveContext = Me.ActiveContext
			End If
		End Sub
		
		''' <summary>Inserts this entity as a new row using the entity's DAO.</summary>
		Protected Overrides Function InsertEntity() As Boolean
			' A new DAO is created for each insert or update. The entity's transaction is passed
			' so the write joins it when present.
			Dim dao As NoteDAO = CType(CreateDAOInstance(), NoteDAO)
			Return dao.AddNew(Fields, Transaction)
		End Function

		''' <summary>Updates the existing row of this entity using the entity's DAO.</summary>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As NoteDAO = CType(CreateDAOInstance(), NoteDAO)
			Return dao.UpdateExisting(Fields, Transaction)
		End Function

		''' <summary>Updates the existing row of this entity using the entity's DAO and the passed in restriction.</summary>
		Protected Overrides Function UpdateEntity(updateRestriction As IPredicate) As Boolean
			Dim dao As NoteDAO = CType(CreateDAOInstance(), NoteDAO)
			Return dao.UpdateExisting(Fields, Transaction, updateRestriction)
		End Function

		''' <summary>Initializes this instance of the entity class using a passed-in Validator object. This method is used for initializing an empty instance of an Entity object.</summary>
		''' <param name="validatorToUse">Validator to use.</param>
		Protected Overridable Sub InitClassEmpty(validatorToUse As IValidator)
			OnInitializing()
			Fields = CreateFields()
			IsNew = True
			Validator = validatorToUse
			InitClassMembers()

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassEmpty
			Noteid = Guid.NewGuid().ToString()
			' Uses local time, not UTC. Together with the GUID id above, this is set only on
			' instances built empty; fetched instances take both from the row.
			Notedate = DateTime.Now
			' __LLBLGENPRO_USER_CODE_REGION_END

			OnInitialized()
		End Sub
		

		Protected Overridable Function CreateFields() As IEntityFields
			' __LLBLGENPRO_USER_CODE_REGION_START CreateNewFields
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.NoteEntity)
		End Function

		''' <summary>Creates the transaction object this entity uses when it participates in a transaction.</summary>
		''' <param name="levelOfIsolation">IsolationLevel to use.</param>
		''' <param name="name">string containing the name of the transaction to use</param>
		Protected Overrides Function CreateTransaction(levelOfIsolation As System.Data.IsolationLevel, name As String) As ITransaction
			' __LLBLGENPRO_USER_CODE_REGION_START CreateTransaction
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return New HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		''' <summary>Creates the ITypeDefaultValue object this entity should use to retrieve default values for fields of various types. It's called by the constructor.</summary>
		''' <returns>ITypeDefaultValue implementing object.</returns>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function

		''' <summary> Gets all related data objects, stored in member variables and returns it in a Dictionary(Of string, object) collection. The string is the name of the member variable (e.g. an EntityRef), the object the reference to the member variable, e.g a EntityCollection.</summary>	
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			' __LLBLGENPRO_USER_CODE_REGION_START GetRelatedDataForQC
			Dim toReturn As New Dictionary(Of String, Object)()
			' The value is Nothing when no contact is loaded; the key is present either way.
			toReturn.Add("Contact", _contact)
			Return toReturn
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Function

		''' <summary>Initializes this instance of the entity class using a passed-in Validator object and primary key fields. This method is used for initializing an empty instance of an Entity.</summary>
		''' <param name="validator">Validator to use.</param>
		Protected Overridable Sub InitClassFetch(noteid As String, validator As IValidator, prefetchPathToUse As IPrefetchPath)
			OnInitializing()
			Me.Validator = validator
			Me.InitClassMembers()
			Fields = CreateFields()

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassFetch
			' __LLBLGENPRO_USER_CODE_REGION_END

			Dim wasSuccesful As Boolean = Fetch(noteid, prefetchPathToUse, nothing, Nothing)
			' A missing row leaves the entity marked new. Unlike InitClassEmpty, this path assigns
			' no GUID id and no date.
			IsNew = not wasSuccesful

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassFetchEnd
			' __LLBLGENPRO_USER_CODE_REGION_END

			OnInitialized()
		End Sub

		''' <summary>Initializes the class members</summary>
		Private Sub InitClassMembers()
			' __LLBLGENPRO_USER_CODE_REGION_START InitClassMembers
			' __LLBLGENPRO_USER_CODE_REGION_END
			
			' ----- M:1 -- 1:1 related code ----- 
			_contact = Nothing
			' By default, a note whose contact is not found returns a new empty ContactEntity from
			' Contact instead of Nothing.
			_contactReturnsNewIfNotFound = True
			_alwaysFetchContact = false
			_alreadyFetchedContact = false
			' Runs after the relation defaults are set, so injected values can override them.
			PerformDependencyInjection()

			OnInitClassMembersComplete()
		End Sub

		''' <summary>Initializes the hashtables for the entity type and entity field custom properties. </summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			_customProperties = new Dictionary(Of String, String)()
			_fieldsCustomProperties = new Dictionary(Of String, Dictionary(Of String, String))()

			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			fieldHashtable = New Dictionary(Of String, String)()
			' Keys are field names and must match them exactly, case included.
			_fieldsCustomProperties.Add("Noteid", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Notedate", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Note", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Contactid", fieldHashtable)
		End Sub

		''' <summary> Desynchronizes this Note and the related entity Contact for the conditional many to one relation. </summary>
		Private Sub DesetupSyncContact(signalRelatedEntity As Boolean, resetFKFields As Boolean)
			' The FK index array limits the reset to Contactid. "Note" names the property on the
			' contact side that is signalled.
			PerformDesetupSyncRelatedEntity(_contact, New PropertyChangedEventHandler(AddressOf OnContactPropertyChanged), "Contact", Relations.ContactEntityUsingContactid, True, signalRelatedEntity, "Note", resetFKFields, New Integer() { CInt(NoteFieldIndex.Contactid) } )
			_contact = Nothing
		End Sub
		
		''' <summary> Synchronizes the related entity of Note with the entity Note
		''' for the conditional many to one relation. </summary>
		Private Sub SetupSyncContact(relatedEntity As IEntity)
			' When a different contact is given, the previous contact is detached with signalling
			' and FK reset before the new one replaces it. This means at most one contact is ever linked.
			If Not _contact Is relatedEntity Then
				DesetupSyncContact(True, True)
				_contact = CType(relatedEntity, ContactEntity)
				' No field names are passed, so no field of this note follows property changes of the
				' contact. OnContactPropertyChanged has no cases.
				PerformSetupSyncRelatedEntity(_contact, New PropertyChangedEventHandler(AddressOf OnContactPropertyChanged), "Contact", Relations.ContactEntityUsingContactid, True, _alreadyFetchedContact, New String() {} )
			End If
		End Sub
		
		''' <summary> Handles property change events of properties in related entities with the mapping to the referenced field in this entity.</summary>
		Private Sub OnContactPropertyChanged(sender As Object, e As PropertyChangedEventArgs)
			Select Case e.PropertyName	
			End Select
		End Sub

#Region "Custom Methods"

		''' <summary>Method which will fetch a single entity from the persistent storage based on the value of the passed in PK values.</summary>
		Private Overloads Function Fetch(noteid As String, prefetchPathToUse As IPrefetchPath, contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Try
				OnFetch()
				Dim dao As IDao = CreateDAOInstance()
				' Field 0 is taken to be Noteid, the primary key. The id is written straight into
				' the field so that FetchExisting reads the row by it.
				CType(Fields(0),IEntityFieldCore).ForcedCurrentValueWrite(noteid)
				dao.FetchExisting(Me, Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' A missing row gives False here rather than an exception. Callers must check the
				' result.
				Return (Fields.State = EntityState.Fetched)
			Finally
				' Runs even when the DAO throws, so OnFetch and OnFetchComplete always pair up.
				OnFetchComplete()
			End Try
		End Function

		''' <summary>Creates a new DAO instance so code which is in the base class can still use the proper DAO object.</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			' __LLBLGENPRO_USER_CODE_REGION_START CreateDAOInstance
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return DAOFactory.CreateNoteDAO()
		End Function

		''' <summary>Creates a new Entity Factory so code which is in the base class can still use the proper Factory object.</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			' __LLBLGENPRO_USER_CODE_REGION_START CreateEntityFactory
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return New NoteEntityFactory()
		End Function


#End Region

		''' <summary>The relations object holding all relations of this entity with other entity classes.</summary>
		Public Shared ReadOnly Property Relations() As NoteRelations
			Get
				Return New NoteRelations()
			End Get
		End Property

		''' <summary>The custom properties for this entity type.</summary>
		Public Shared ReadOnly Property CustomProperties as Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Contact' for this entity.</summary>
		''' <returns>Ready to use IPrefetchPathElement implementation.</returns>
		Public Shared ReadOnly Property PrefetchPathContact() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New ContactCollection(), Relations.ContactEntityUsingContactid, 11, 4, 0, Nothing, Nothing, Nothing, "Contact", RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Returns the full name for this entity, which is important for the DAO to find persistence info for this entity.</summary>
		<XmlIgnore()> _
		<Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityName As String
			Get
				Return "NoteEntity"
			End Get
		End Property

		''' <summary>The custom properties for the type of this entity instance.</summary>
		<Browsable(False)> _
		<XmlIgnore()> _
		Public Overrides ReadOnly Property CustomPropertiesOfType as Dictionary(Of String, String)
			Get
				Return NoteEntity.CustomProperties
			End Get
		End Property

		''' <summary>The field custom properties for this entity type. The returned Dictionary contains per fieldname a Dictionary which contains per customproperty name the value. Be aware that the fieldnames are case sensitive.</summary>
		Public Shared ReadOnly Property FieldsCustomProperties as Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property

		''' <summary>The field custom properties for the type of this entity instance. The returned Dictionary contains per fieldname a Dictionary which contains per customproperty name the value.</summary>
		<XmlIgnore()> _
		<Browsable(False)> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType as Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return NoteEntity.FieldsCustomProperties
			End Get
		End Property

		''' <summary>The Noteid property of the Entity Note<br/><br/></summary>
		Public Overridable Property Noteid() As String
			Get
				Return CType(GetValue(NoteFieldIndex.Noteid, True), String)
			End Get
			Set(value As String)
				SetValue(NoteFieldIndex.Noteid, value, True)
			End Set
		End Property

		''' <summary>The Notedate property of the Entity Note<br/><br/></summary>
		Public Overridable Property Notedate() As System.DateTime
			Get
				Return CType(GetValue(NoteFieldIndex.Notedate, True), System.DateTime)
			End Get
			Set(value As System.DateTime)
				SetValue(NoteFieldIndex.Notedate, value, True)
			End Set
		End Property

		''' <summary>The Note property of the Entity Note<br/><br/></summary>
		Public Overridable Property Note() As String
			Get
				Return CType(GetValue(NoteFieldIndex.Note, True), String)
			End Get
			Set(value As String)
				SetValue(NoteFieldIndex.Note, value, True)
			End Set
		End Property

		''' <summary>The Contactid property of the Entity Note<br/><br/></summary>
		Public Overridable Property Contactid() As String
			Get
				Return CType(GetValue(NoteFieldIndex.Contactid, True), String)
			End Get
			Set(value As String)
				SetValue(NoteFieldIndex.Contactid, value, True)
			End Set
		End Property

		''' <summary>Gets / sets related entity of type 'ContactEntity' which has a conditional 1:1 relation to this entity.</summary>
		<Browsable(False)> _
		Public Overridable Property Contact() As ContactEntity 
			Get
				' Reading this property can query the database; see GetSingleContact.
				Return GetSingleContact(False)
			End Get
			Set(value As ContactEntity)
				' While deserializing, the link is made here directly, without calling back into
				' the contact's SetRelatedEntity.
				If IsDeserializing Then
					SetupSyncContact(value)
				Else
					' Assigning Nothing when no contact is held does nothing.
					If value Is Nothing Then
						If _contact IsNot Nothing Then
							_contact.UnsetRelatedEntity(Me, "Note")
						End If
					Else
						' The contact side does the linking and is expected to call back into
						' SetRelatedEntity on this note.
						value.SetRelatedEntity(Me, "Note")
					End If
				End If
			End Set
		End Property

		''' <summary>Determines whether or not the related entity of type 'ContactEntity' should always be refetched from the persistent storage when requested so the entity fetch is always done straight from the persistent storage and is never done from within memory. Do only set this flag to true when you think the related entity could have been updated in another transaction / by another user. Otherwise it's a waste of cycles to do that.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchContact() As Boolean
			Get
				Return _alwaysFetchContact 
			End Get
			Set
				' When True, every read of Contact goes to the database and discards in-memory
				' changes to the loaded contact.
				_alwaysFetchContact = Value
			End Set
		End Property
		
		''' <summary>Determines whether or not the related entity of type 'ContactEntity' will return a new, empty entity instance if the related entity is not present in the database, or Nothing if it's not present in the database. If set to false, setting a new related entity when the existing one is a new, empty entity, it will merge the fields of the new entity passed with the empty entity already present. If set to true, it will replace the existing empty entity with the passed in new entity, discarding the already present instance.</summary>
		<Browsable(False)> _
		Public Property ContactReturnsNewIfNotFound() As Boolean
			Get
				Return _contactReturnsNewIfNotFound
			End Get
			Set
				_contactReturnsNewIfNotFound = Value
			End Set
		End Property
		

		''' <summary>Returns if this entity is a subtype of another entity. If so, the name of the property to that entity is returned in the out parameter.</summary>
		''' <remarks>Do not call this, only overriders should call this method.</remarks>
		<XmlIgnore()> _
		<Browsable(False)> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property
		
		<XmlIgnore()> _
		<Browsable(False)> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType As Boolean
			Get
				Return False
			End Get
		End Property

		<XmlIgnore()> _
		<Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue As Integer
			Get
				Return CInt(EntityType.NoteEntity)
			End Get
		End Property

		Public NotInheritable Class MemberNames
			''' <summary>
			''' Must match the "Contact" case labels used in SetRelatedEntityProperty,
			''' SetRelatedEntity and UnsetRelatedEntity.
			''' </summary>
			Public Shared ReadOnly Contact As String = "Contact"

			''' <summary>
			''' Private so the class only serves as a holder of name constants.
			''' </summary>
			Private Sub New()
			End Sub
		End Class

	End Class
End Namespace
