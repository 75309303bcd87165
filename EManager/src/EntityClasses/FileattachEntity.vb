Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.Linq
Imports System.Runtime.Serialization
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.FactoryClasses
Imports EManager.HelperClasses
Imports EManager.RelationClasses

Namespace EntityClasses
	'''<summary>
	''' Entity class which represents the entity 'Fileattach'. <br/><br/>
	''' </summary>
	<Serializable()> _
	Public Class FileattachEntity
		Inherits CommonEntityBase

		Private WithEvents _contact As ContactEntity
		Private _alwaysFetchContact As Boolean
		Private _alreadyFetchedContact As Boolean
		Private _contactReturnsNewIfNotFound As Boolean

		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
		
		''' <summary>
		''' Static CTor for setting up custom property hashtables. Is executed before the first instance of this entity class or derived classes is constructed. 
		''' </summary>
		Shared Sub New()
			' Runs once per type, before any instance exists, so the shared dictionaries are never
			' Nothing when read.
			SetupCustomPropertyHashtables()
		End Sub
		
		''' <summary>
		''' Default constructor. 
		''' </summary>
		Public Sub New()

			MyBase.New()
			InitClassEmpty(Nothing)


		End Sub
		
		''' <summary>
		''' Constructor to create a new entity and initialize it with a primary key
		''' </summary>
		''' <param name="fileid">PK value for Fileattach which data should be fetched into this Fileattach object</param>
		Public Sub New(fileid As String)
			MyBase.New()
			InitClassFetch(fileid, Nothing, Nothing)

		End Sub
		
		''' <summary>
		''' Constructor to create a new entity and initialize it with a primary key
		''' </summary>
		''' <param name="fileid">PK value for Fileattach which data should be fetched into this Fileattach object</param>
		''' <param name="prefetchPathToUse">Prefetch path to use for the fetch of this Entity object</param>
		Public sub New(fileid As String, prefetchPathToUse As IPrefetchPath)
			MyBase.New()
	
			InitClassFetch(fileid, Nothing, prefetchPathToUse)

		End Sub
		
		''' <summary>
		''' Constructor to create a new entity and initialize it with a primary key
		''' </summary>
		''' <param name="fileid">PK value for Fileattach which data should be fetched into this Fileattach object</param>
		''' <param name="validator">The custom validator object for this FileattachEntity</param>
		Public Sub New(fileid As String, validator as IValidator)
			MyBase.New()
			InitClassFetch(fileid, validator, Nothing)
		End Sub
		
		''' <summary>
		''' Protected constructor for deserialization. 
		''' </summary>
		''' <param name="info">The serialization info.</param>
		''' <param name="context">The streaming context.</param>
		Protected Sub New(info As SerializationInfo, context As StreamingContext)
			MyBase.New(info, context)
			
				' These key names must match the ones written in GetObjectData.
				Me._contact = DirectCast(info.GetValue("_contact", GetType(ContactEntity)), ContactEntity)
				If (Not Me._contact Is Nothing) Then
					' Event handlers are not serialized, so the AfterSave handler is attached
					' again to a restored contact.
					AddHandler Me._contact.AfterSave, AddressOf OnEntityAfterSave
				End If
				Me._contactReturnsNewIfNotFound = info.GetBoolean("_contactReturnsNewIfNotFound")
				Me._alwaysFetchContact = info.GetBoolean("_alwaysFetchContact")
				Me._alreadyFetchedContact = info.GetBoolean("_alreadyFetchedContact")
				
				' Runs after the relation members are restored, so the fixup sees them.
				Me.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())

		End Sub
		
		''' <summary>
		''' Performs the desync setup when an FK field has been changed. The entity referenced based on the FK field will be dereferenced and sync info will be removed.
		''' </summary>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(fieldIndex As Integer)
		
			' A change to Contactid makes the loaded contact stale. The contact is detached
			' without resetting the FK, so the value just written stays. The fetched flag is
			' cleared so the next GetSingleContact loads the contact for the new id.
			If fieldIndex = CInt(FileattachFieldIndex.Contactid) Then
	
				Me.DesetupSyncContact(True, False)
				Me._alreadyFetchedContact = False
	
				' The base handling is skipped for this field, since it is fully dealt with here.
				Return 
			End If 
			
			MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
				
		End Sub

		''' <summary>
		''' Performs post-xml-deserialization work, like renewing event handlers for relations etc.
		''' </summary>
		Protected Overrides Sub PostReadXmlFixups()

			' A contact read from XML counts as already fetched, so the first access does not
			' replace it with a lazy load.
			Me._alreadyFetchedContact = (Not Me._contact Is Nothing)

	
		End Sub
		
		''' <summary>
		''' ISerializable member. Does custom serialization so event handlers do not get serialized.
		''' </summary>
		<EditorBrowsable(EditorBrowsableState.Never)>
		Public Overrides Sub GetObjectData(info As SerializationInfo, context As StreamingContext)

			Dim toPersist As IEntity = Nothing
			Dim collectionToPersist As IEntityCollection = Nothing

			' An entity marked for deletion serializes no contact, so after deserialization
			' _contact is Nothing.
			info.AddValue("_contact", If(Not Me.MarkedForDeletion, Me._contact, Nothing))

			info.AddValue("_contactReturnsNewIfNotFound", Me._contactReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchContact", Me._alwaysFetchContact)
			info.AddValue("_alreadyFetchedContact", Me._alreadyFetchedContact)

			MyBase.GetObjectData(info, context)

		End Sub
		
		
		
		''' <summary>
		''' Sets a related entity property to the passed entity. Used by lazy loading and prefetch fetches.
		''' </summary>
		''' <param name="propertyName">Name of the property.</param>
		''' <param name="entity">Entity to set as related entity</param>
		<EditorBrowsable(EditorBrowsableState.Never)>
		Public Overrides Sub SetRelatedEntityProperty(propertyName As String, entity As IEntity)
		
			Select Case propertyName

				Case "Contact"
					' The flag is set before the assignment, so it already reads True if the
					' setter leads to SetupSyncContact, which passes it on.
					Me._alreadyFetchedContact = True
					Me.Contact = DirectCast(entity, ContactEntity)

				Case Else
					Exit Sub
			End Select

		End Sub

		''' <summary>
		''' Sets the internal parameter related to the fieldname passed to the instance relatedEntity.
		''' </summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		''' <param name="fieldName">Name of field mapped onto the relation which resolves in the instance relatedEntity</param>
		<EditorBrowsable(EditorBrowsableState.Never)>
		Public Overrides Sub SetRelatedEntity(relatedEntity As IEntity, fieldName As String)
		
			Select Case fieldName
				Case "Contact"
					Me.SetupSyncContact(relatedEntity)
					OnRelatedEntitySet(relatedEntity, fieldName)
					
				Case Else
					Exit Sub
			End Select

		End Sub
			
		''' <summary>
		''' Unsets the internal parameter related to the fieldname passed to the instance relatedEntity. Reverses the actions taken by SetRelatedEntity().
		''' </summary>
		''' <param name="relatedEntity">Related entity to unset</param>
		''' <param name="fieldName">Name of field mapped onto the relation which resolves in the instance relatedEntity</param>
		''' <param name="signalRelatedEntityManyToOne">False if you want to prevent signaling of related entity in a m:1 relation. Not performed by generated code.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(relatedEntity As IEntity, fieldName As String, signalRelatedEntityManyToOne As Boolean)
		
			Select Case fieldName
			
				Case "Contact"
					' False for signalling keeps this from calling back into the contact. True for
					' resetting clears Contactid to its default.
					Me.DesetupSyncContact(False, True)
					OnRelatedEntityUnset(relatedEntity, fieldName)

				Case Else
					Exit Sub
			End Select

		End Sub
		
		''' <summary>
		''' Gets a collection of related entities referenced by this entity which depend on this entity (this entity is the PK side of their FK fields).
		''' </summary>
		''' <returns>List of dependent related entities.</returns>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
	
			' No entity holds an FK to this one, so the list is always empty.
			Dim toReturn As New List(Of IEntity)()
	
	
			Return toReturn

		End Function
		
		''' <summary>
		''' Gets a collection of related entities referenced by this entity which this entity depends on (this entity is the FK side of their PK fields).
		''' </summary>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
		
			Dim toReturn As New List(Of IEntity)()
			' The contact is the only entity this one depends on (FK side). It is listed only when
			' loaded.
			If Not Me._contact Is Nothing Then
			toReturn.Add(Me._contact)
			End If

			Return toReturn

		End Function
		
		''' <summary>
		''' Gets a list of all entity collections stored as member variables in this entity.
		''' </summary>
		''' <returns>List of member entity collections.</returns>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)

			' This entity keeps no member collections, so the list is always empty.
			Dim toReturn As New List(Of IEntityCollection)()


			Return toReturn

		End Function

		''' <summary>
		''' Fetches the contents of this entity from the persistent storage using the primary key.
		''' </summary>
		''' <returns> True if succeeded, false otherwise</returns>

		Public Function FetchUsingPK(fileid As String) As Boolean

			' All FetchUsingPK overloads end in the private Fetch, with Nothing for the options
			' not given.
			Return Me.FetchUsingPK(fileid,  Nothing, Nothing, Nothing)

		End Function
		
		''' <summary>
		''' Fetches the contents of this entity from the persistent storage using the primary key, honoring any prefetch paths given
		''' </summary>
		''' <returns> True if succeeded, false otherwise</returns>

		Public Function FetchUsingPK(fileid As String, prefetchPathToUse As IPrefetchPath) As Boolean

			Return Me.FetchUsingPK(fileid, prefetchPathToUse, Nothing, Nothing)

		End Function
		
		''' <summary>
		''' Fetches the contents of this entity from the persistent storage using the primary key, honoring any prefetch paths given and within the context given
		''' </summary>
		''' <returns> True if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(fileid As String, prefetchPathToUse As IPrefetchPath, contextToUse As Context) As Boolean

			Return Me.FetchUsingPK(fileid, prefetchPathToUse, contextToUse, Nothing)

		End Function
		
		''' <summary>
		''' Fetches the contents of this entity from the persistent storage using the primary key, honoring any prefetch paths given, within the context given and excluding
		''' id's in the excludedIncludedFields list.
		''' </summary>
		''' <returns> True if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(fileid As String, prefetchPathToUse As IPrefetchPath, contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean

			Return Me.Fetch(fileid, prefetchPathToUse, contextToUse, excludedIncludedFields) 
				
		End Function


		''' <summary> Refetches this entity from the persistent storage. Will reset any property changes made since the last fetch. </summary>
		''' <returns> True if succeeded, false otherwise. If the refetch failed because the entity was deleted in the meantime, the IsNew property will be set to true </returns>
		Public Overrides Function Refetch() As Boolean

			 ' Refetch reloads by the current Fileid and discards any unsaved changes.
			 Return Me.Fetch(Me.Fileid,  Nothing, Nothing, Nothing)
		End Function
		
		''' <summary>
		''' Tests if the original value of the field with the passed in fieldIndex is NULL (not the same as Nothing). Throws an exception if the fieldIndex is invalid. 
		''' </summary>
		''' <param name="fieldIndex">The field index.</param>
		''' <returns>true if the original value of the field with the specified index is null, false otherwise</returns>		
		Public Function TestOriginalFieldValueForNull(fieldIndex As FileattachFieldIndex) As Boolean

			' This checks the value as fetched, not the current value.
			Return Me.Fields(CInt(fieldIndex)).IsNull
			
		End Function
		
		''' <summary>
		''' Tests if the current value of the field with the passed in fieldIndex is NULL (not the same as Nothing). Throws an exception if the fieldIndex is invalid. 
		''' </summary>
		''' <param name="fieldIndex">The field index.</param>
		''' <returns>true if the current value of the field with the specified index is null, false otherwise</returns>
		Public Function TestCurrentFieldValueForNull(fieldIndex As FileattachFieldIndex) As Boolean

			' This checks the current value, which may differ from the fetched one after a set.
			Return Me.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
			
		End Function

        Public Overrides Function GetAllRelations() As System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)
            Return New FileattachRelations().GetAllRelations
        End Function


        ''' <summary> Retrieves the related entity of type 'ContactEntity', using a relation of type 'n:1'</summary>
        ''' <returns>ContactEntity instance</returns>

        Public Overridable Function GetSingleContact() As ContactEntity

            Return GetSingleContact( false)

        end Function 

        ''' <summary> Retrieves the related entity of type 'ContactEntity', using a relation of type 'n:1'</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the instance and fetches the entity from the database.</param>
        ''' <returns>ContactEntity instance</returns>
        Public Overridable Function GetSingleContact( forceFetch As Boolean) As ContactEntity
            ' Lazy-load guard. The contact is fetched only when it has not been fetched yet, when
            ' forceFetch is set, or when AlwaysFetchContact is on. It is never fetched while
            ' serializing, deserializing or in design mode; in those cases whatever _contact
            ' already holds is returned unchanged.
            If( (Not Me._alreadyFetchedContact Or forceFetch Or Me._alwaysFetchContact) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode) Then
                ' When this is False no database fetch happens, wasSuccesful stays False, and the
                ' outcome depends only on ContactReturnsNewIfNotFound and the current _contact.
                Dim shouldProcess As Boolean = CheckIfLazyLoadingShouldOccur(Relations.ContactEntityUsingContactid)
                Dim newEntity as ContactEntity = New ContactEntity()
                If(Me.ParticipatesInTransaction) Then
                    ' The new instance joins this entity's transaction so its fetch runs inside
                    ' it. If the fetch fails, it is removed from the transaction again further
                    ' down.
                    Me.Transaction.Add(newEntity)
                end If 
                Dim wasSuccesful As Boolean = False 
                If(shouldProcess) Then
                    wasSuccesful = newEntity.FetchUsingPK(Me.Contactid)
                end If

                If(wasSuccesful) Then
                    If(Me.ActiveContext IsNot Nothing) Then
                        ' With an active context, the instance already tracked there replaces the
                        ' fresh one, so the context holds one object per contact.
                        newEntity = DirectCast(Me.ActiveContext.Get(newEntity), ContactEntity)
                    End If
                    Me.Contact = newEntity 
                Else
                    If( Me._contactReturnsNewIfNotFound) Then
                        ' If no fetch was attempted, an existing contact is kept. The empty new
                        ' instance is assigned only when there is no contact at all.
                        If(shouldProcess OrElse (Not(shouldProcess) AndAlso (Me._contact Is Nothing))) Then
                            ' only assign when lazy loading is required or if we didn't do a fetch but need to return a new instance and there is no current instance 
                            Me.Contact = newEntity 
                        End If
                    Else
                        ' With ContactReturnsNewIfNotFound off, a failed or skipped fetch detaches
                        ' any current contact, and the caller gets Nothing.
                        Me.Contact = Nothing 
                    End If
                End If
                ' Only a successful fetch marks the contact as loaded, so after a miss the next
                ' call tries the database again.
                Me._alreadyFetchedContact = wasSuccesful
                If(Me.ParticipatesInTransaction AndAlso Not wasSuccesful) Then
                    Me.Transaction.Remove(newEntity)
                End If
            End If
            return Me._contact
        End Function


	
		''' <summary>
		''' Adds the internal entities of this entity to the context passed
		''' </summary>
		Protected Overrides Sub AddInternalsToContext()

			If(Not Me._contact Is Nothing) Then
				' A loaded contact is moved into the same context as this entity.
				Me._contact.ActiveContext = Me.ActiveContext
			End If
			
		End Sub

		#Region "Custom Persistence Code"
		
			
		Protected Overrides Function InsertEntity() As Boolean
			Dim dao As DaoClasses.FileattachDAO = CType(Me.CreateDAOInstance(), DaoClasses.FileattachDAO)
			' The insert runs in this entity's transaction, if there is one.
			Return dao.AddNew(Me.Fields, Me.Transaction)
		End Function

		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As DaoClasses.FileattachDAO = CType(Me.CreateDAOInstance(), DaoClasses.FileattachDAO)
			Return dao.UpdateExisting(Me.Fields, Me.Transaction)
		End Function

		Protected Overrides Function UpdateEntity(updateRestriction As SD.LLBLGen.Pro.ORMSupportClasses.IPredicate) As Boolean
			Dim dao As DaoClasses.FileattachDAO = CType(Me.CreateDAOInstance(), DaoClasses.FileattachDAO)
			' The update runs only where updateRestriction holds as well as the key.
			Return dao.UpdateExisting(Me.Fields, Me.Transaction, updateRestriction)
		End Function
					
        #End Region

		''' <summary>
		''' Initializes this entity after a new() call with the Field Objects and no validator.
		''' </summary>
		Protected Overridable Sub InitClassEmpty(validatorToUse As IValidator)
			Me.OnInitializing()
			Me.Fields = Me.CreateFields()
			Me.IsNew =True
			Me.Validator = validatorToUse
			Me.InitClassMembers()

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassEmpty
			' __LLBLGENPRO_USER_CODE_REGION_END
			' Set primary key fields to default value
			Me.Fileid = System.Guid.NewGuid.ToString

			' OnInitialized runs last, after the key is set.
			Me.OnInitialized()

		End Sub
		
		''' <summary>
		''' Creates the fields for this entity.
		''' </summary>
		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.FileattachEntity)
		End Function
		
		Protected Overrides Function CreateTransaction(levelOfIsolation as System.Data.IsolationLevel, name As String) As ITransaction
			Return new HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return new TypeDefaultValue()
		End Function
            Public Overrides Function GetRelatedData() As System.Collections.Generic.Dictionary(Of String, Object)
                Dim toReturn As New System.Collections.Generic.Dictionary(Of String, Object)
                ' The "Contact" key is always present, with Nothing when no contact is loaded.
                toReturn.Add("Contact", Me._contact)
                Return toReturn
            End Function

		''' <summary>
		''' Initializes this entity after a new() call with the Field Objects participating in the PK, with or without a validator as specified
		''' and with initialization using a fetch.
		''' </summary>
		''' <param name="fileid">PK value for Fileattach which data should be fetched into this Fileattach object</param>
		''' <param name="validator">The custom validator object for this FileattachEntity</param>
		Protected Overridable Sub InitClassFetch(fileid As String, validator As IValidator, prefetchPathToUse As IPrefetchPath)
			Me.OnInitializing()

			Me.Validator = validator
			Me.InitClassMembers()
			' The fields must exist before Fetch writes the key into them.
			Me.Fields = Me.CreateFields()
			' __LLBLGENPRO_USER_CODE_REGION_START InitClassFetch
			' __LLBLGENPRO_USER_CODE_REGION_END
			
			Dim wasSuccessful As Boolean = Fetch(fileid,  prefetchPathToUse, Nothing, Nothing)

            ' __LLBLGENPRO_USER_CODE_REGION_START InitClassFetchPostFetch
            ' __LLBLGENPRO_USER_CODE_REGION_END

			Me.IsNew = Not(wasSuccessful)

			
			Me.OnInitialized()

		End Sub
		
		Private Sub InitClassMembers()
		
			' __LLBLGENPRO_USER_CODE_REGION_START InitClassMembers
			' __LLBLGENPRO_USER_CODE_REGION_END

			' Init entity relations
			Me._contact = Nothing
			' By default a missing contact yields an empty new ContactEntity from GetSingleContact
			' rather than Nothing.
			Me._contactReturnsNewIfNotFound = True 
			Me._alwaysFetchContact = False 
			Me._alreadyFetchedContact = False 

			PerformDependencyInjection()

			OnInitClassMembersComplete()

		End Sub
		
		#Region "Custom Property Hashtable Setup"
        ''' <summary> Initializes the hashtables for the entity type and entity field custom properties. </summary>
        Private Shared Sub SetupCustomPropertyHashtables()
			' Each field gets its own empty dictionary, keyed by property name. No entries are
			' added, so lookups by these names find empty tables.
			_customProperties = new Dictionary(Of String, String)()
			_fieldsCustomProperties = new Dictionary(Of String, Dictionary(Of String, String))()
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			
			fieldHashtable = new Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Filename", fieldHashtable)
			fieldHashtable = new Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Fileid", fieldHashtable)
			fieldHashtable = new Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Filepath", fieldHashtable)
			fieldHashtable = new Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Filedescription", fieldHashtable)
			fieldHashtable = new Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Contactid", fieldHashtable)

		End Sub
		#End Region

		#Region "Related Entity fields/collections code"
			
        ''' <summary>Desets the sync logic for member _contact and clears all fields owned by the relation</summary>
        ''' <param name="signalRelatedEntity">if set to true it will call UnsetRelatedEntity on the related entity, otherwise, it will not</param>
        ''' <param name="resetFKFields">if set to true it will reset the FK fields to their default value</param>
        Private Sub DesetupSyncContact(signalRelatedEntity As Boolean, resetFKFields As Boolean)

            ' resetFKFields decides whether Contactid returns to its default. _contact is cleared
            ' afterwards in either case.
            Me.PerformDesetupSyncRelatedEntity(_contact, AddressOf OnContactPropertyChanged, "Contact", Relations.ContactEntityUsingContactid, True,signalRelatedEntity, "Fileattach", resetFKFields, New Integer(){ CInt(FileattachFieldIndex.Contactid) } )
            Me._contact = Nothing
        End Sub

        ''' <summary>setups the sync logic for member _contact</summary>
        ''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
        Private Sub SetupSyncContact(relatedEntity As IEntity)
            ' Any previous contact is detached first, with signalling and an FK reset, before the
            ' new one is attached. Passing the same contact again leaves the existing link as it is.
            If Not Me._contact Is relatedEntity Then
                DesetupSyncContact(True, True)
                Me._contact = DirectCast(relatedEntity, ContactEntity)
                Me.PerformSetupSyncRelatedEntity( _contact, new PropertyChangedEventHandler( AddressOf OnContactPropertyChanged ), "Contact", Relations.ContactEntityUsingContactid, True, _alreadyFetchedContact, New String() {} )
            End If
        End Sub

        ''' <summary>Handles property changed events of related entity of type ContactEntity</summary>
        ''' <param name="sender">the related entity which fired the event</param>
        ''' <param name="e">PropertyChangedEventArgs instance</param>
        Private Sub OnContactPropertyChanged(sender As Object, e As PropertyChangedEventArgs)
            ' No property change on the contact triggers any action here.
            Select Case e.PropertyName
                Case Else
            End Select
        End Sub
	
		#End Region


		''' <summary>
		''' Fetches the contents of this entity from the persistent storage using the primary key.
		''' </summary>
		Private Function Fetch(fileid As String, prefetchPathToUse As IPrefetchPath, contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean

			Dim success As Boolean
			Try
				Me.OnFetch()

				Dim dao As IDao = Me.CreateDAOInstance()
				'  __LLBLGENPRO_USER_CODE_REGION_START PreFetch
				'  __LLBLGENPRO_USER_CODE_REGION_END

				Me.Fields(1).ForcedCurrentValueWrite(fileid)
				dao.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
	            
				'  __LLBLGENPRO_USER_CODE_REGION_START PostFetch
				'  __LLBLGENPRO_USER_CODE_REGION_END


				success = (Me.Fields.State = SD.LLBLGen.Pro.ORMSupportClasses.EntityState.Fetched)

			Finally
				' Runs even when the fetch throws, so OnFetch is always paired with
				' OnFetchComplete.
				Me.OnFetchComplete()
			End Try
			
			Return success
		End Function



	     
		''' <summary>
		''' Create a DAO instance
		''' </summary>	
		Protected Overrides Function CreateDAOInstance() As IDao
			 Return DAOFactory.CreateFileattachDAO()
		End Function
		
		''' <summary>
		''' Create a EntityFactory instance. This factory is used to produce new entities of the same type as this entity is.
		''' </summary>
		Protected Overrides Function CreateEntityFactory() as IEntityFactory
			Return new FileattachEntityFactory()
		End Function

		''' <summary>
		''' Returns a RelationCollection instance which represents the relations this entity has with other entities. 
		''' </summary>
		Public shared ReadOnly Property Relations() As FileattachRelations
			get
				' A new FileattachRelations is created on every access.
				Return new FileattachRelations()
			End Get	
		End Property

		''' <summary>
		''' Gets the custom properties for this entity type.
		''' </summary>
		Public Shared ReadOnly Property CustomProperties As Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property
		
		''' <summary> Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Contact' for this entity. </summary>
		''' <remarks> Used by prefetch path logic.</remarks>

	    Public shared ReadOnly Property PrefetchPathContact() As IPrefetchPathElement
			get
				return new PrefetchPathElement( new CollectionClasses.ContactCollection(), Relations.ContactEntityUsingContactid, CType(9,Integer), CType(4,Integer), 0 , nothing, nothing, nothing, "Contact", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne )
			End Get
		End Property
			
	     
		''' <summary>
		''' Returns the full name for this entity, which is important for the DAO to find back persistence info for this entity.
		''' </summary>
		<XmlIgnore()>
		<Browsable(False)>
		Public Overrides ReadOnly Property LLBLGenProEntityName As String
			Get
				' This name must match the name under which the persistence info for this entity
				' is registered.
				Return "FileattachEntity"
			End Get
        End Property

		''' <summary>
		''' Gets the custom properties for this entity type.
		''' </summary>
		<Browsable(False)>
		<XmlIgnore()>
		Public Overrides ReadOnly Property CustomPropertiesOfType As Dictionary(Of String, String)
			Get
				Return FileattachEntity.CustomProperties
			End Get
		End Property
		
		''' <summary>
		''' Gets the custom properties hashtable per field for this entity type.
		''' </summary>
		Public Shared ReadOnly Property FieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
			get

				Return _fieldsCustomProperties
			End Get
		End Property

		''' <summary>
		''' Gets the custom properties hashtable per field.
		''' </summary>
		<Browsable(False)>
		<XmlIgnore()>
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return FileattachEntity.FieldsCustomProperties
			End Get
		End Property
			
		''' <summary> The Filename property of the Entity Fileattach<br/><br/>
		''' </summary>
				Public Overridable Property Filename() As String
			Get
				Return CType(GetValue(CInt(FileattachFieldIndex.Filename), True), String)
			End Get
			Set
				SetValue(CInt(FileattachFieldIndex.Filename), Value, True) 
			End Set
		End Property
			
		''' <summary> The Fileid property of the Entity Fileattach<br/><br/>
		''' </summary>
				Public Overridable Property Fileid() As String
			Get
				Return CType(GetValue(CInt(FileattachFieldIndex.Fileid), True), String)
			End Get
			Set
				SetValue(CInt(FileattachFieldIndex.Fileid), Value, True) 
			End Set
		End Property
			
		''' <summary> The Filepath property of the Entity Fileattach<br/><br/>
		''' </summary>
				Public Overridable Property Filepath() As String
			Get
				Return CType(GetValue(CInt(FileattachFieldIndex.Filepath), True), String)
			End Get
			Set
				SetValue(CInt(FileattachFieldIndex.Filepath), Value, True) 
			End Set
		End Property
			
		''' <summary> The Filedescription property of the Entity Fileattach<br/><br/>
		''' </summary>
				Public Overridable Property Filedescription() As String
			Get
				Return CType(GetValue(CInt(FileattachFieldIndex.Filedescription), True), String)
			End Get
			Set
				SetValue(CInt(FileattachFieldIndex.Filedescription), Value, True) 
			End Set
		End Property
			
		''' <summary> The Contactid property of the Entity Fileattach<br/><br/>
		''' </summary>
				Public Overridable Property Contactid() As String
			Get
				Return CType(GetValue(CInt(FileattachFieldIndex.Contactid), True), String)
			End Get
			Set
				SetValue(CInt(FileattachFieldIndex.Contactid), Value, True) 
			End Set
		End Property
			
		''' <summary>Gets / sets related entity of type 'ContactEntity' which has to be set in a specific way. </summary>
		''' <remarks> This property should not be used in databinding or to get a value for this property. Use 'GetSingleContact()' to retrieve or create a new entity.
		''' Reason for this is to prevent the IDE from loading the related entity while in the process of data-binding, causing issues with the designer.</remarks>			
		<Browsable(False)>
			Public Overridable Property Contact() As ContactEntity
			Get
				' Reading this property can hit the database through GetSingleContact.
				Return GetSingleContact()
			End Get
			Set
				' During deserialization the link is set up directly, without going through the
				' contact. Otherwise the contact's SetRelatedEntity or UnsetRelatedEntity is
				' called so both sides update. Assigning Nothing when there is no contact does
				' nothing.
				If MyBase.IsDeserializing Then
					SetupSyncContact(value)
				Else
					If value Is Nothing Then
						If Not Me._contact Is Nothing then 
							Me._contact.UnsetRelatedEntity(Me, "Fileattach")
						End If
					Else
						value.SetRelatedEntity(Me, "Fileattach")
					End If
				End If
			End Set
		End Property
        ''' <summary>Gets / Sets a value which determines if the related entity(-ies) of type 'Contact' is/are (re-)fetched from the persistence storage if the already fetched entity or entity collection has to be returned. If true, the property 'ContactReturnsNewIfNotFound' determines how the API should behave when a related entity has to be refetched.</summary>
        <Browsable(False)>
        Public Property AlwaysFetchContact() As Boolean
            Get
                return Me._alwaysFetchContact
            End Get
            Set(Value As Boolean)
                Me._alwaysFetchContact = value
            End Set
        End Property

        ''' <summary>Gets / sets a value which determines how the API should behave when a related entity of type 'Contact' has to be refetched and the related entity or entity collection is empty. Setting it to true means that a new related entity object will be returned. If set to false it means that the related entity reference will be set to null (nothing). This property doesn't control whether an automatic refetch should occur. This is controlled with the property 'AlwaysFetchContact'.</summary>

        <Browsable(False)>
        Public Property ContactReturnsNewIfNotFound() As Boolean
            Get
                Return Me._contactReturnsNewIfNotFound
            End Get
            Set(Value As Boolean)
                Me._contactReturnsNewIfNotFound = value
            End Set
        End Property

        <Browsable(False)>
        <XmlIgnore()> _
        Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType
            get
                ' This entity is not part of an inheritance hierarchy.
                Return SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType.None
            End Get
        end property

        <Browsable(False)>
        <XmlIgnore()>
        Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
             Get
                Return False
            End Get
        end property
        
		<Browsable(False)>
		<XmlIgnore()>
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return CType(9,Integer)
			End Get
		End Property

		#Region "Member names class definition"
		''' <summary>Member names definitions for this entity.</summary>		
		Public NotInheritable Class MemberNames
		#Region "Constructor"
			''' <summary>Private CTOR to prevent instantiation.</summary>
			Private Sub New()
			End Sub
		#End Region
			''' <summary>Member name Contact</summary>
			Public Shared ReadOnly Contact As String = "Contact"

		End Class
		#End Region

	End Class
	
End Namespace
