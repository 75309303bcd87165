Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Linq
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

Imports EManager.HelperClasses
Imports EManager.FactoryClasses
Imports EManager.DaoClasses
Imports EManager.RelationClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace EntityClasses
	''' <summary>Entity class which represents the entity 'Website'.<br/><br/></summary>
	<Serializable> _
	Public Class WebsiteEntity
		Inherits CommonEntityBase
		


#Region "Custom Property Hashtables Setup"
	

		''' <summary>
		''' Shared by every WebsiteEntity and filled once by the shared constructor.
		''' CustomProperties and CustomPropertiesOfType hand out this same dictionary object, so no
		''' instance has a private copy.
		''' </summary>
		Private Shared _customProperties As Dictionary(Of String, String)
		''' <summary>
		''' Keyed by field name, with one inner dictionary per field. Only the five names added in
		''' SetupCustomPropertyHashtables exist as keys, so a lookup by any other name through the
		''' indexer throws KeyNotFoundException.
		''' </summary>
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))

		''' <summary>Static CTor for setting up custom property hashtables.</summary>
		Shared Sub New()
			' Runs once, before the type is first used, so the shared dictionaries are never
			' Nothing when a constructor or a shared property reads them. An exception here, such
			' as a duplicate key, leaves the type unusable for the rest of the AppDomain.
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary>Initializes the hashtables for the entity type and entity field custom properties.</summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			' Both dictionaries are replaced rather than cleared, so a call always starts from
			' empty tables.
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			' Each field gets its own inner dictionary. If one instance were reused for several
			' keys, a custom property added to one field would show up on all of them.
			fieldHashtable = New Dictionary(Of String, String)()
			' Dictionary.Add throws ArgumentException on a duplicate key, so each field name may
			' appear only once in this list.
			_fieldsCustomProperties.Add("Websiteid", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Websitename", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Companyname", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Contactemail", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Aboutus", fieldHashtable)
			
		End Sub
	
#End Region

	
#Region "Class Constants"
		''' <summary>Member names of the entity class</summary>
		Public NotInheritable Class MemberNames
			''' <summary>
			''' Private and empty, so the class cannot be instantiated and serves only as a holder
			''' for member-name constants.
			''' </summary>
			Private Sub New()
			End Sub
		End Class
#End Region
	
	
#Region "Class Member Declarations"
		' __LLBLGENPRO_USER_CODE_REGION_START DeclarationsPublic
		' __LLBLGENPRO_USER_CODE_REGION_END 
#End Region

		''' <summary>Initializes a new instance of the <see cref="WebsiteEntity"/> class.</summary>
		Public Sub New()
			' Builds an unsaved record without touching the database. InitClassEmpty gives it a
			' new GUID key, so two records built this way never share a key.
			Me.InitClassEmpty(Nothing)
		End Sub
		
		''' <summary>Initializes a new instance of the <see cref="WebsiteEntity"/> class.</summary>
		''' <param name="websiteid">PK value for Website which data should be fetched into this Website object</param>
		Public Sub New(ByVal websiteid As System.String)
			' Reads the database at once. If no row has this key, no exception is raised: the
			' entity stays marked IsNew and still holds the requested key.
			Me.InitClassFetch(websiteid, Nothing, Nothing)
		End Sub

		''' <summary>Initializes a new instance of the <see cref="WebsiteEntity"/> class.</summary>
		''' <param name="websiteid">PK value for Website which data should be fetched into this Website object</param>
		''' <param name="prefetchPathToUse">Prefetch path to use for this fetch</param>
		Public Sub New(ByVal websiteid As System.String, ByVal prefetchPathToUse As IPrefetchPath)
			' Same as the key-only constructor, but related entities named in the prefetch path
			' are loaded in the same fetch.
			Me.InitClassFetch(websiteid, Nothing, prefetchPathToUse)
		End Sub
			
		''' <summary>Initializes a new instance of the <see cref="WebsiteEntity"/> class.</summary>
		''' <param name="websiteid">PK value for Website which data should be fetched into this Website object</param>
		''' <param name="validator">The custom validator object for this WebsiteEntity</param>
		Public Sub New(ByVal websiteid As System.String, ByVal validator As IValidator)
			' The validator is set before the fetch runs, so it is in place while the fetched
			' values are loaded.
			Me.InitClassFetch(websiteid, validator, Nothing)
		End Sub

		''' <summary>Private constructor, for (de)serialization</summary>
		Protected Sub New(info As SerializationInfo, context As StreamingContext)
			' The base constructor restores the serialized state first. The fixup on the next line
			' must come after it, because it works on that restored state.
			MyBase.New(info, context)
			' The field and persistence info providers come from this process's singletons and not
			' from the serialized data.
			MyBase.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
		
			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor
		
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub


		''' <summary>Performs the desync setup when a FK field value has been changed. The related entity is unset if it's currently set and the fields aren't equal anymore.</summary>
		''' <param name="fieldIndex">Index of the field which value changed.</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(fieldIndex As Integer)
			' No Website field is a foreign key, so the Select below has only Case Else and the
			' base call does all the work.
			Dim fieldIndexAsEnum As WebsiteFieldIndex = CType(fieldIndex, WebsiteFieldIndex)
			MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
			Select Case fieldIndexAsEnum
				Case Else
					' no op
			End Select
		End Sub

		''' <summary>Performs any required actions post a ReadXml() call. No-op for this class.</summary>
		Protected Overrides Sub PostReadXmlFixups()
			' __LLBLGENPRO_USER_CODE_REGION_START PostReadXmlFixups
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub
	
		''' <summary>ISerializable member. Does custom serialization so event handlers do not get serialized.</summary>
		''' <param name="info">The serialization info.</param>
		''' <param name="context">The streaming context.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(info As SerializationInfo, context As StreamingContext)
			Dim collectionToSignal As IEntityCollection = Nothing
			Dim relatedEntityToSignal As IEntity = Nothing
			' __LLBLGENPRO_USER_CODE_REGION_START GetObjectData
			' __LLBLGENPRO_USER_CODE_REGION_END
			MyBase.GetObjectData(info, context)
		End Sub


		''' <summary> Sets an related entity property to the passed entity. Unknown property names are ignored.</summary>
		''' <param name="propertyName">Name of the property to set.</param>
		''' <param name="entity">entity to set as value</param>
		''' <remarks>Depending on the propertyName passed in, the propertyvalue will be set to the passed entity object, modified or not</remarks>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(propertyName As String, entity As IEntity)
			' Website has no related-entity properties, so every name falls through to Case Else
			' and the call changes nothing.
			Select Case propertyName
				Case Else
			End Select
		End Sub
			

		''' <summary>Sets the related entity property to the entity specified. For collections, it will add the entity to collection</summary>
		''' <param name="fieldName">Name of the property to set.</param>
		''' <param name="relatedEntity">Entity to set</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(relatedEntity As IEntity, fieldName As String)
			' No relations exist, so nothing is set and nothing is added to any collection,
			' whatever the field name.
			Select Case fieldName
				Case Else
			End Select
		End Sub
		

		''' <summary>Unsets the related entity property to the entity specified.</summary>
		''' <param name="fieldName">Name of the field which holds the relation.</param>
		''' <param name="relatedEntity">Entity to unset</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(relatedEntity As IEntity, fieldName As String, signalRelatedEntityManyToOne As Boolean)
			' The call is a no-op for every field name, and signalRelatedEntityManyToOne is never
			' read.
			Select Case fieldName
				Case Else
			End Select
		End Sub
		
		
		''' <summary>Gets a list of all entities depending on this entity through relations which are marked as 'cascade' on the delete rule in the database.</summary>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			' __LLBLGENPRO_USER_CODE_REGION_START GetDependingRelatedEntities
			Dim toReturn As New List(Of IEntity)()
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return toReturn
		End Function
		
		''' <summary>Gets a list of all entities this entity depends on through relations which are marked as 'cascade' on the delete rule in the database.</summary>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			' __LLBLGENPRO_USER_CODE_REGION_START GetDependentRelatedEntities
			Dim toReturn As New List(Of IEntity)()
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return toReturn
		End Function
		
		''' <summary>Gets a list of all entity collections required to store local entities which relate to this entity.</summary>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			' __LLBLGENPRO_USER_CODE_REGION_START GetMemberEntityCollections
			Dim toReturn As New List(Of IEntityCollection)()
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return toReturn
		End Function
		
		''' <summary>Fetches the contents' of this Website using the PK fields.</summary>
		''' <param name="websiteid">PK value for Website which data should be fetched into this Website object</param>
		''' <returns>True if fetch succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal websiteid As System.String) As Boolean
			' Every FetchUsingPK overload ends in the private Fetch. Nothing for path, context and
			' field list loads all fields and no related entities.
			Return FetchUsingPK(websiteid, Nothing, Nothing, Nothing)
		End Function
			
		''' <summary>Fetches the contents' of this Website using the PK fields.</summary>
		''' <param name="websiteid">PK value for Website which data should be fetched into this Website object</param>
		''' <param name="prefetchPathToUse">Prefetch path to use for this fetch</param>
		''' <returns>True if fetch succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal websiteid As System.String, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return FetchUsingPK(websiteid, prefetchPathToUse, Nothing, Nothing)
		End Function
			
		''' <summary>Fetches the contents' of this Website using the PK fields.</summary>
		''' <param name="websiteid">PK value for Website which data should be fetched into this Website object</param>
		''' <param name="prefetchPathToUse">Prefetch path to use for this fetch</param>
		''' <param name="contextToUse">Context to use for retrieval of related entities in prefetch paths.</param>
		''' <returns>True if fetch succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal websiteid As System.String, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			' Passes Nothing as the field list, so all fields are fetched.
			Return Fetch(websiteid, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary>Fetches the contents' of this Website using the PK fields.</summary>
		''' <param name="websiteid">PK value for Website which data should be fetched into this Website object</param>
		''' <param name="prefetchPathToUse">Prefetch path to use for this fetch</param>
		''' <param name="contextToUse">Context to use for retrieval of related entities in prefetch paths.</param>
		''' <param name="excludedIncludedFields">The ExcludedIncludedFields object which specifies which fields to include or to exclude during the fetch.</param>
		''' <returns>True if fetch succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal websiteid As System.String, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(websiteid, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function
		

		''' <summary>Refetches this entity from the persistent storage</summary>
		''' <returns>True if succeeded.</returns>
		Public Overrides Function Refetch() As Boolean
			' Uses the key currently held in Websiteid. If the key was set to another value since
			' the last fetch, that other row is loaded. The result is False when no row matches.
			Return Fetch(Websiteid, Nothing, Nothing, Nothing)
		End Function
	

		''' <summary>Tests if the original value of the field with the specified fieldIndex is null</summary>
		''' <param name="fieldIndex">Index of the field</param>
		''' <returns>True if the original value in _originalValues for the given field is null, false otherwise</returns>
		Public Function TestOriginalFieldValueForNull(fieldIndex As WebsiteFieldIndex) As Boolean
			' The enum value is cast to Integer and used as a position in Fields, so enum order
			' must match field order.
			Return DirectCast(Me.Fields(CInt(fieldIndex)), IEntityFieldCore).IsNull
		End Function
		
		''' <summary>Tests if a field, given by fieldindex, is changed and currently not set. If so, it's considered to be a mandatory field which has to be specified</summary>
		''' <param name="fieldIndex">Index of the field</param>
		''' <returns>True if the mandatory field requirement is unfulfilled, false otherwise</returns>
		Public Function TestCurrentFieldValueForNull(fieldIndex As WebsiteFieldIndex) As Boolean
			Return Me.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function

		''' <summary> Retrieves all related entities which have a relation to this entity.</summary>
		''' <returns>A list of IEntityRelation objects, which are the relations this entity has to other entities.</returns>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			' Builds a new WebsiteRelations on every call, so each caller gets its own list.
			Return (New WebsiteRelations()).GetAllRelations()
		End Function
			

		''' <summary>Adds the internal objects to the context of this entity, used for cascading saving. </summary>
		Protected Overrides Sub AddInternalsToContext()
			' __LLBLGENPRO_USER_CODE_REGION_START AddInternalsToContext
			
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub
		
		
		''' <summary>Performs the insert action of a new Entity to the persistent storage.</summary>
		''' <returns>True on succes, false otherwise.</returns>
		Protected Overrides Function InsertEntity() As Boolean
			' This DirectCast holds only while CreateDAOInstance returns a WebsiteDAO. Pointing
			' that override at another DAO type makes it throw InvalidCastException.
			Dim dao As WebsiteDAO = DirectCast(CreateDAOInstance(), WebsiteDAO)
			' Me.Transaction is passed along, so the insert belongs to the same transaction as the
			' entity.
			Return dao.AddNew(Me.Fields, Me.Transaction)
		End Function


		''' <summary>Performs the update action of an existing Entity to the persistent storage.</summary>		
		''' <returns>True on succes, false otherwise.</returns>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As WebsiteDAO = DirectCast(CreateDAOInstance(), WebsiteDAO)
			Return dao.UpdateExisting(Me.Fields, Me.Transaction)
		End Function
			
	
		''' <summary>Performs the update action of an existing Entity to the persistent storage, restricted by the given predicate.</summary>
		''' <returns>True on succes, false otherwise.</returns>
		Protected Overrides Function UpdateEntity(updateRestriction As IPredicate) As Boolean
			Dim dao As WebsiteDAO = DirectCast(CreateDAOInstance(), WebsiteDAO)
			' The restriction goes to the DAO together with the fields, so the row is written only
			' when it also satisfies updateRestriction.
			Return dao.UpdateExisting(Me.Fields, Me.Transaction, updateRestriction)
		End Function


		''' <summary>Performs generic initialization of a new instance of this entity without it being resolved through a ctor call.</summary>
		''' <param name="validatorToUse">Custom validator object to set. If Nothing, the entity will construct a validator if required.</param>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			OnInitializing()

			' Fields must exist before the key is assigned further down, because the Websiteid
			' setter writes into them.
			Me.Fields = CreateFields()
			' Marked new so that saving it inserts a row rather than updating one.
			Me.IsNew = True

			' The validator is set before InitClassMembers, so the dependency injection that runs
			' there sees it already in place.
			Me.Validator = validatorToUse
			' After this call the key becomes Guid.NewGuid().ToString(): a 36-character string of
			' 32 hex digits in 8-4-4-4-12 groups joined by hyphens.
			Me.InitClassMembers()
				
			' __LLBLGENPRO_USER_CODE_REGION_START InitClassEmpty
			Websiteid = Guid.NewGuid().ToString()
			' __LLBLGENPRO_USER_CODE_REGION_END
			
			OnInitialized()
		End Sub

		''' <summary>Creates the Fields' collection for this entity</summary>
		Protected Overridable Function CreateFields() As IEntityFields
			' The fields are built from EntityType.WebsiteEntity, and the
			' EntityFactoryBase.CreateFields path uses the same lookup. Both must yield the same
			' field layout, with the key at index 0.
			Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.WebsiteEntity)
		End Function


		''' <summary>Creates a new Transaction object.</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		Protected Overrides Function CreateTransaction(levelOfIsolation As IsolationLevel, name As String) As ITransaction			
			Return New Transaction(levelOfIsolation, name)
		End Function
		
		''' <summary>Creates the provider of default values for the types of the fields.</summary>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function

		''' <summary>Returns an initialized instance of a 'RelatedData' Dictionary instance.</summary>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			Dim toReturn As New Dictionary(Of String, Object)()
			' __LLBLGENPRO_USER_CODE_REGION_START GetRelatedData
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return toReturn
		End Function
		
		''' <summary>Initializes a new instance of the <see cref="WebsiteEntity"/> class</summary>
		''' <param name="websiteid">PK value for Website which data should be fetched into this Website object</param>
		''' <param name="validator">The validator object for this WebsiteEntity</param>
		''' <param name="prefetchPathToUse">Prefetch path to use for this fetch</param>
		Protected Overridable Sub InitClassFetch(ByVal websiteid As System.String, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			' InitClassMembers runs here before Fields exist, the reverse of InitClassEmpty.
			' Nothing done during member setup can rely on field values.
			OnInitializing()
			Me.Validator = validator
			Me.InitClassMembers()
			' Must come before Fetch, which writes the key into Fields(0).
			Me.Fields = CreateFields()
			Dim success As Boolean = Fetch(websiteid, prefetchPathToUse, Nothing, Nothing)

			' A missing row leaves the entity new, still holding the requested key rather than a
			' generated GUID.
			Me.IsNew = Not (success)
				

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassFetch

			' __LLBLGENPRO_USER_CODE_REGION_END

			OnInitialized()
		End Sub
		
		''' <summary>Initializes the class members</summary>
		Private Sub InitClassMembers()
			' __LLBLGENPRO_USER_CODE_REGION_START InitClassMembers
			PerformDependencyInjection()
			' __LLBLGENPRO_USER_CODE_REGION_END
			
			OnInitClassMembersComplete()
		End Sub

		#Region "Custom Methods"
		''' <summary>Fetches a single instance of 'Website'.</summary>
		''' <param name="websiteid">PK value for Website which data should be fetched into this Website object</param>
		''' <param name="prefetchPathToUse">Prefetch path to use for this fetch</param>
		''' <param name="contextToUse">Context to use for retrieval of related entities in prefetch paths.</param>
		''' <returns>True if fetch succeeded, false otherwise.</returns>
		Private Function Fetch(ByVal websiteid As System.String, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean			
			Try
				' Paired with OnFetchComplete in Finally, so both hooks run even when the DAO
				' throws. The exception still reaches the caller.
				OnFetch()

				Dim dao As IDao = CreateDAOInstance()
				' Index 0 is taken to be Websiteid. The key goes straight into the field object
				' and does not pass through the Websiteid setter or SetValue.
				DirectCast(Me.Fields(0), IEntityFieldCore).ForcedCurrentValueWrite(websiteid)
				dao.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)

				' Success is read from the field state after the fetch and not from a return
				' value. A key with no row leaves the state other than Fetched and gives False.
				Return (Me.Fields.State = EntityState.Fetched)
			Finally
				OnFetchComplete()
			End Try
		End Function
		#End Region

		#Region "Custom Properties"
		' __LLBLGENPRO_USER_CODE_REGION_START CustomProperties
		' __LLBLGENPRO_USER_CODE_REGION_END
		#End Region
	

		#Region "Included Code"
		
		#End Region
		
		''' <summary>Creates a new instance of the DAO class for mapping the WebsiteEntity type to a persistent storage</summary>
		''' <returns>New DAO of the DAO type specific for the entity or relation</returns>
		Protected Overrides Function CreateDAOInstance() As IDao
			' Every call returns a new WebsiteDAO. InsertEntity and both UpdateEntity overloads
			' cast the result to WebsiteDAO.
			Return DAOFactory.CreateWebsiteDAO()
		End Function
		
		''' <summary>Creates a new entity factory for its own kind. Create a new factory for every frequently used entity to save a bit of performance</summary>
		''' <returns>New entity factory</returns>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			' A new factory is created on each call and nothing is cached.
			Return New WebsiteEntityFactory() 
		End Function
		
		''' <summary>Gets a new instance of the RelationsFactory class which is connected to this entity. The relationsFactory can be used to get an instance of a IRelation.</summary>
		Public Shared ReadOnly Property Relations() As WebsiteRelations
		'	CODEGEN_USER_ADD_START Relations
			Get
				' A new WebsiteRelations is created on each access to this property.
				Return New WebsiteRelations()
			End Get
		'	CODEGEN_USER_ADD_END			
		End Property
				
		''' <summary>Returns all custom properties defined for this type of entity</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				' Returns the shared dictionary itself. Any change a caller makes is seen by every
				' WebsiteEntity.
				Return _customProperties
			End Get
		End Property
		
		''' <summary>Returns the name of this entity</summary>
		<XmlIgnore(), Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				Return "WebsiteEntity"
			End Get
		End Property
		
		''' <summary>Returns the custom properties of this custom type</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				Return CustomProperties
			End Get
		End Property

		''' <summary>Returns all custom properties defined for the fields in this type of entity</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				' Returns the shared dictionary itself. An inner dictionary edited through it
				' changes that field's properties for every instance.
				Return _fieldsCustomProperties
			End Get
		End Property
	
		''' <summary>Returns the custom field properties of the fields of this custom type</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return FieldsCustomProperties
			End Get
		End Property
					
		''' <summary>The value of the Websiteid field.</summary>
		Public Overridable Property Websiteid() As System.String
			Get
				Return CStr(GetValue(WebsiteFieldIndex.Websiteid, True))
			End Get
			Set
				SetValue(WebsiteFieldIndex.Websiteid, value, True)
			End Set
		End Property
				
		''' <summary>The value of the Websitename field.</summary>
		Public Overridable Property Websitename() As System.String
			Get
				Return CStr(GetValue(WebsiteFieldIndex.Websitename, True))
			End Get
			Set
				SetValue(WebsiteFieldIndex.Websitename, value, True)
			End Set
		End Property
				
		''' <summary>The value of the Companyname field.</summary>
		Public Overridable Property Companyname() As System.String
			Get
				Return CStr(GetValue(WebsiteFieldIndex.Companyname, True))
			End Get
			Set
				SetValue(WebsiteFieldIndex.Companyname, value, True)
			End Set
		End Property
				
		''' <summary>The value of the Contactemail field.</summary>
		Public Overridable Property Contactemail() As System.String
			Get
				Return CStr(GetValue(WebsiteFieldIndex.Contactemail, True))
			End Get
			Set
				SetValue(WebsiteFieldIndex.Contactemail, value, True)
			End Set
		End Property
				
		''' <summary>The value of the Aboutus field.</summary>
		Public Overridable Property Aboutus() As System.String
			Get
				Return CStr(GetValue(WebsiteFieldIndex.Aboutus, True))
			End Get
			Set
				SetValue(WebsiteFieldIndex.Aboutus, value, True)
			End Set
		End Property
				

		''' <summary>Determines the position in the entity inheritance chain, which is used to determine subtype entities.</summary>
		<XmlIgnore()> _
		<Browsable(False)> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				' Website belongs to no inheritance hierarchy, so no subtype lookup applies to it.
				Return InheritanceHierarchyType.None
			End Get
		End Property
		
		''' <summary>Indicates whether this entity is a subtype</summary>
		<Browsable(False)> _
		<XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property
		
		''' <summary>Returns the type integer value of this entity.</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				' EntityFactoryBase.CreateEntityFromEntityTypeValue casts this integer back to
				' EntityType, so the value must stay the enum member itself.
				Return CInt(EManager.EntityType.WebsiteEntity)
			End Get
		End Property

		#Region "Included functionality"
		' __LLBLGENPRO_USER_CODE_REGION_START AdditionalClasses
		' __LLBLGENPRO_USER_CODE_REGION_END
		#End Region
	End Class
End Namespace
