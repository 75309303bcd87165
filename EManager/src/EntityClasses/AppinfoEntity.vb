Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Runtime.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.DaoClasses
Imports EManager.HelperClasses
Imports EManager.FactoryClasses
Imports EManager.RelationClasses
Namespace EntityClasses
''' <summary>Entity class which represents the entity 'Appinfo'.<br/><br/></summary>
<Serializable()> _
Public Class AppinfoEntity
	Inherits CommonEntityBase
#Region "Class Member Declarations"
	Private Shared _customProperties As Dictionary(Of String, String)
	Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region


	''' <summary>Static CTor for setting up custom property hashtables. Is executed before the first instance of this entity class is constructed.</summary>
	Shared Sub New()
		' The shared constructor runs once, before the first instance is built, so
		' CustomProperties and FieldsCustomProperties are never Nothing once an instance exists.
		SetupCustomPropertyHashtables()
	End Sub
	

	''' <summary>CTor</summary>
	Public Sub New()
		InitClassEmpty(Nothing)
  	End Sub

	''' <summary> CTor</summary>
	''' <param name="propertyField"></param>
	Public Sub New(propertyField As System.String)
		InitClassFetch(propertyField, Nothing, Nothing)
	
	End Sub

	''' <summary> CTor</summary>
	''' <param name="propertyField"></param>
	''' <param name="prefetchPathToUse"></param>
	Public Sub New(propertyField As System.String, prefetchPathToUse As IPrefetchPath)
		InitClassFetch(propertyField, Nothing, prefetchPathToUse)
	
	End Sub 


	''' <summary> CTor</summary>
	''' <param name="propertyField"></param>
	''' <param name="validator"></param>
	Public Sub New(propertyField As System.String, validator As IValidator)
		InitClassFetch(propertyField, validator, Nothing)
	
	End Sub 


	''' <summary>Protected constructor for deserialization</summary>
	Protected Sub New(info As SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
		MyBase.New(info, context)
		' Runs after the base has restored the serialized data, to reattach field and persistence
		' information from the shared providers.
		FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
	End Sub

#Region "IEntity2 Methods"

	''' <summary>
	 '''  This method will perform the changes which are needed on related entities if a field is used as filter field for a relation which uses keys. Will only be called for the
	 ''' fields which are actually changed. 
	 ''' </summary>
	 Protected Overrides Sub PerformDesyncSetupFKFieldChange(fieldIndex As Integer)
		 Dim currentFieldIndex As AppinfoFieldIndex = CType(fieldIndex, AppinfoFieldIndex)

		 ' Appinfo has no foreign key fields, so only the base handling applies.
		 MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)

	 End Sub

	Protected Overrides Sub PostReadXmlFixups()

	End Sub

	' __LLBLGENPRO_USER_CODE_REGION_START AdditionalIEntity2Methods
	' __LLBLGENPRO_USER_CODE_REGION_END
#End Region

#Region "GetObjectData"
	''' <summary>
	''' __LLBLGENPRO_USER_CODE_REGION_START GetObjectDataPreProcessingEntityCollections
	''' __LLBLGENPRO_USER_CODE_REGION_END
	''' </summary>
	<System.ComponentModel.EditorBrowsable(EditorBrowsableState.Never)> _
	Public Overrides Sub GetObjectData(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
		' Following values can be used in custom code:
		Dim entityToSerialize As IEntity 
		Dim collectionToWriteTo As IEntityCollection = Nothing
		entityToSerialize = Nothing
		' __LLBLGENPRO_USER_CODE_REGION_START GetObjectDataAddEntityInHashtable
		' __LLBLGENPRO_USER_CODE_REGION_END 
		MyBase.GetObjectData(info, context)
	End Sub
#End Region

#Region "SetRelatedEntity (many-to-one portion)"
	''' <summary>Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.</summary>
	''' <param name="entity">Entity to set as an related entity</param>
	''' <param name="propertyName">Name of the property to set in this entity, or name of the collection property to add entity to in this object</param>
	''' <remarks>Used by data-binding and Entity class. Only usable in SelfServicing.</remarks>
	<System.ComponentModel.EditorBrowsable(EditorBrowsableState.Never)> _
	Public Overrides Sub SetRelatedEntityProperty(propertyName As String, entity As IEntity)
		' Appinfo has no relations, so every property name falls through and is ignored without
		' error.
		Select Case propertyName
			Case Else
		End Select
	End Sub

	''' <summary>Sets the related entity property to the entity specified.</summary>
	''' <param name="relatedEntity">Entity to set as an related entity</param>
	''' <param name="fieldName">Name of the field mapped onto the property to set in this entity, or name of the field which represents the collection property to add entity to in this object</param>
	''' <remarks>Used by data-binding</remarks>
	<System.ComponentModel.EditorBrowsable(EditorBrowsableState.Never)> _
	Public Overrides Sub SetRelatedEntity(relatedEntity As IEntity, fieldName As String)
		' Unknown field names are ignored without error.
		Select Case fieldName
				' no fields defined which make this entity go into a set or related entities with 1:1.
			Case Else
		End Select
	End Sub

	''' <summary>Unsets the related entity property, 'relatedEntity' which is currently set in this entity.</summary>
	''' <param name="relatedEntity">entity to unset, which is currently set in one of the related entity properties in this entity</param>
	''' <param name="fieldName">Name of the field mapped onto the property go unset in this entity, or name of the field which represents the collection property to remove entity from in this object</param>
	''' <param name="signalRelatedEntityManyToOne">if set to true it will notify the manytoone side, if applicable.</param>
	''' <remarks>Used by data-binding and for collections.</remarks>
	<System.ComponentModel.EditorBrowsable(EditorBrowsableState.Never)> _
	Public Overrides Sub UnsetRelatedEntity(relatedEntity As IEntity, fieldName As String, signalRelatedEntityManyToOne As Boolean)
		' Nothing is ever unset, whatever signalRelatedEntityManyToOne is.
		Select Case fieldName
				' no fields defined which make this entity go into a set or related entities with 1:1.
			Case Else
		End Select
		' __LLBLGENPRO_USER_CODE_REGION_START UnsetRelatedEntity
		' __LLBLGENPRO_USER_CODE_REGION_END
	End Sub

    ''' <summary>
    ''' Gets a list of all entities depending on the current instance of this entity object via a mandatory relation. The list of related entities is collected recursively. 
    ''' </summary>
    ''' <returns>List of entities which all depend on the current instance of this entity object.</returns>
	Public Overrides Function GetDependingRelatedEntities() As List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntity)
		' With no mandatory relations the list is always empty, never Nothing.
		Dim toReturn As List(Of IEntity) = New List(Of IEntity)()
		
		Return toReturn
	End Function

    ''' <summary>
    ''' Gets a list of all entities this entity depends on via a mandatory relation. The fetch logic ensures first the entities returned by this method are saved to make sure
    '''  the current entity object is located in an entity graph separated by mandatory relationships. 
    ''' </summary>
    ''' <returns>List of entities this entity object depends on.</returns>
	Public Overrides Function GetDependentRelatedEntities() As List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntity)
		' Always empty, so nothing has to be saved before this entity.
		Dim toReturn As List(Of IEntity) = New List(Of IEntity)()
		
		Return toReturn
	End Function

    ''' <summary>
    ''' Gets all related entity collections (1:n related entities).
    ''' </summary>
    ''' <returns>List of all related entity collections of this entity, including the member entity collections.</returns>
	Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
		' Always empty; Appinfo has no 1:n collections.
		Dim toReturn As List(Of IEntityCollection) = New List(Of IEntityCollection)()
		
		Return toReturn
	End Function


#End Region


	''' <summary>Checks if the entity is already persisted in the persistent storage and (re)fetches the entity.</summary>
	''' <param name="propertyField">PropertyField value to look for.</param>
	''' <returns>true if succeeded, false otherwise</returns>
	Public Overloads Function FetchUsingPK(propertyField As System.String) As Boolean
		' The shorter overloads pass Nothing for prefetch path, context and field list, so the
		' full row is fetched with no related data.
		Return FetchUsingPK(propertyField, Nothing, Nothing, Nothing)
	End Function

	''' <summary>Checks if the entity is already persisted in the persistent storage and (re)fetches the entity.</summary>
    ''' <param name="propertyField">PropertyField value to look for.</param>
    ''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
	''' <returns>true if succeeded, false otherwise</returns>
	Public Overloads Function FetchUsingPK(propertyField As System.String, prefetchPathToUse As IPrefetchPath) As Boolean
		Return FetchUsingPK(propertyField, prefetchPathToUse, Nothing, Nothing)
	End Function

	''' <summary>Checks if the entity is already persisted in the persistent storage and (re)fetches the entity.</summary>
    ''' <param name="propertyField">PropertyField value to look for.</param>
    ''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
    ''' <param name="contextToUse">The context to use for this fetch</param>
	''' <returns>true if succeeded, false otherwise</returns>
	Public Overloads Function FetchUsingPK(propertyField As System.String, prefetchPathToUse As IPrefetchPath, contextToUse As Context) As Boolean
		' This goes straight to Fetch, the same path the constructors use.
		Return Fetch(propertyField, prefetchPathToUse, contextToUse, Nothing)
	End Function

	''' <summary>Checks if the entity is already persisted in the persistent storage and (re)fetches the entity.</summary>
    ''' <param name="propertyField">PropertyField value to look for.</param>
    ''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
    ''' <param name="contextToUse">The context to use for this fetch</param>
    ''' <param name="excludedIncludedFields">The ExcludedIncludeFieldsList instance to use for the fetch.</param>
	''' <returns>true if succeeded, false otherwise</returns>
	Public Overloads Function FetchUsingPK(propertyField As System.String, prefetchPathToUse As IPrefetchPath, contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
		Return Fetch(propertyField, prefetchPathToUse, contextToUse, excludedIncludedFields)
	End Function


	''' <summary> Refetches this entity from the persistent storage</summary>
    ''' <remarks>Refetch requires the PK values of this object to be set.</remarks>
	''' <returns>true if succeeded</returns>
	Public Overrides Function Refetch() As Boolean
		' This uses the current PropertyField value. If the key was changed after fetching, the
		' row reloaded is the one matching the new key.
		Return Fetch(Me.PropertyField, Nothing, Nothing, Nothing)
	End Function


	''' <summary>Tests the original field value for the field specified as null</summary>
    ''' <param name="fieldIndex">Index of the field to test null state for</param>
    ''' <returns>true if original field value is null, false otherwise</returns>
	Public Function TestOriginalFieldValueForNull(fieldIndex As AppinfoFieldIndex) As Boolean
		Return Fields(CInt(fieldIndex)).IsNull
	End Function

	''' <summary>Tests the current field value for the field specified as null</summary>
    ''' <param name="fieldIndex">Index of the field to test null state for</param>
    ''' <returns>true if current field value is null, falseotherwise</returns>
	Public Function TestCurrentFieldValueForNull(fieldIndex As AppinfoFieldIndex) As Boolean
		Return MyBase.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
	End Function


	''' <summary>Retrieves all related entities stored in the properties of this entity as EntityRelation objects</summary>
	''' <returns>List with EntityRelation objects</returns>
	Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
		' A new relations object is built on every call.
		Return New AppinfoRelations().GetAllRelations()
	End Function


#Region "EntitySaveTasks"
	''' <summary>Adds all internals to this entity. Is used when this entity is new and must be included in a transaction.</summary>
	''' <remarks>No recursion has to be implemented.</remarks>
	Protected Overrides Sub AddInternalsToContext()
	End Sub
	
    ''' <summary>
    ''' Persists a new entity in the persistent storage
    ''' </summary>
    ''' <returns>true if successful, false otherwise</returns>
	Protected Overrides Function InsertEntity() As Boolean
		Dim dao As AppinfoDAO = DirectCast(CreateDAOInstance(), AppinfoDAO)
		' Inserts the current field values, within the entity's Transaction when one is set.
		Return dao.AddNew(Fields, Transaction)
	End Function

    ''' <summary>
    ''' Updates the existing entity. 
    ''' </summary>
    ''' <returns>True if successful, false otherwise.</returns>
	Protected Overrides Function UpdateEntity() As Boolean
		Dim dao As AppinfoDAO = DirectCast(CreateDAOInstance(), AppinfoDAO)
		' The row to update is identified by the key held in Fields.
		Return dao.UpdateExisting(Fields, Transaction)
	End Function

    ''' <summary>
    ''' Updates the existing entity given a filter (updateRestriction), so on all elements of a given type (entity based) which
    '''  match the filter. 
    ''' </summary>
    ''' <param name="updateRestriction">Predicate expression which defines the filter of the update action.</param>
    ''' <returns>True if successful, false otherwise.</returns>
	Protected Overrides Function UpdateEntity(updateRestriction As IPredicate) As Boolean
		Dim dao As AppinfoDAO = DirectCast(CreateDAOInstance(), AppinfoDAO)
		' Applies the current field values to every row matching updateRestriction, within the
		' entity's Transaction.
		Return dao.UpdateExisting(Fields, Transaction, updateRestriction)
	End Function
#End Region

#Region "Custom Entity code"

	''' <summary>Initializes the class with empty data, as if it is a new Entity.</summary>
    ''' <param name="validatorToUse">The validator which should be used for this entity.</param>
	Protected Overridable Sub InitClassEmpty(validatorToUse As IValidator)
		OnInitializing()
		Fields = CreateFields()
		' A new entity is inserted on save, not updated.
		IsNew = True
		
		' Nothing is allowed here; the parameterless constructor passes no validator.
		Validator = validatorToUse


		InitClassMembers()

		' __LLBLGENPRO_USER_CODE_REGION_START InitClassEmpty
		' __LLBLGENPRO_USER_CODE_REGION_END
		OnInitialized()
	End Sub

	''' <summary>Creates the fields for this entity</summary>
	''' <returns>Fields object for this entity</returns>
	Protected Overridable Function CreateFields() As IEntityFields
		' A fresh fields object per call; the old field values are not carried over.
		Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.AppinfoEntity)
	End Function

	''' <summary>Creates a new transaction object</summary>
	''' <param name="levelOfIsolation">The level of isolation.</param>
	''' <param name="name">The name.</param>
	Protected Overrides Function CreateTransaction(levelOfIsolation As System.Data.IsolationLevel, name As String) As ITransaction
		Return New EManager.HelperClasses.Transaction(levelOfIsolation, name)
	End Function

	''' <summary>Creates the ITypeDefaultValue instance used to provide default values for value types</summary>
	Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
		Return New TypeDefaultValue()
	End Function

    ''' <summary>
    ''' Gets all related data objects, stored by name. Used by data-binding.
    ''' </summary>
    ''' <returns>Dictionary with per name the related referenced data element</returns>
	Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
		' Data-binding always gets an empty dictionary, never Nothing.
		Dim toReturn As Dictionary(Of String, Object) = New Dictionary(Of String, Object)()

		Return toReturn
	End Function

	''' <summary>Initializes the the entity and fetches the data related to the entity in this entity.</summary>
	''' <param name="propertyField"></param>
	''' <param name="validator">The validator object for this AppinfoEntity</param>
	''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
	Protected Overridable Sub InitClassFetch(propertyField As System.String, validator As IValidator, prefetchPathToUse As IPrefetchPath)
		OnInitializing()
		MyBase.Validator = validator
		InitClassMembers()
		' InitClassFetch runs InitClassMembers before CreateFields, while InitClassEmpty creates
		' the fields first.
		Fields = CreateFields()
		' Fields must already exist here, because Fetch writes the key into Fields(0).
		Dim wasSuccesful As Boolean = Fetch(propertyField, prefetchPathToUse, Nothing, Nothing)
		' When the key is not found the entity stays new, so a later save inserts a row with that
		' key rather than updating one.
		IsNew = Not wasSuccesful
		OnInitialized()
	End Sub

	''' <summary>Initializes the class members</summary>
	Private Sub InitClassMembers()

		' __LLBLGENPRO_USER_CODE_REGION_START InitClassMembers
		' __LLBLGENPRO_USER_CODE_REGION_END

		PerformDependencyInjection()

		OnInitClassMembersComplete()
	End Sub

	''' <summary>Setups the custom property hashtables.</summary>
	Private Shared Sub SetupCustomPropertyHashtables()
		_customProperties = New Dictionary(Of String, String)()
		_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
		Dim fieldHashtable As Dictionary(Of String, String) = Nothing

		fieldHashtable = New Dictionary(Of String, String)()
		' Keys must match the field names exactly. Dictionary.Add throws on a duplicate key, and
		' that failure inside the shared constructor would make the type unusable.
		_fieldsCustomProperties.Add("PropertyField", fieldHashtable)
		fieldHashtable = New Dictionary(Of String, String)()
		' Each field gets its own empty dictionary; no custom properties are defined for either
		' field.
		_fieldsCustomProperties.Add("Propertyvalue", fieldHashtable)
		' __LLBLGENPRO_USER_CODE_REGION_START SetupCustomProperties
		' __LLBLGENPRO_USER_CODE_REGION_END
	End Sub

	''' <summary>Fetches the entity from the persistent storage.</summary>
    ''' <param name="propertyField"></param>
    ''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
    ''' <param name="contextToUse">The context to use for this fetch</param>
    ''' <param name="excludedIncludedFields">The ExcludedIncludeFieldsList instance to use for the fetch.</param>
    ''' <returns>true if succeeded, false otherwise</returns>
	Private Function Fetch(propertyField As System.String, prefetchPathToUse As IPrefetchPath, contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
		Try
			OnFetch()
			Dim dao As IDao = CreateDAOInstance()

			' Index 0 is taken to be PropertyField, the primary key. FetchExisting builds its
			' filter from the key held in the entity, so the key has to be written before that
			' call.
			DirectCast(Fields(0), IEntityFieldCore).ForcedCurrentValueWrite(propertyField)
			dao.FetchExisting(Me, Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)

			' A missing row makes this return False rather than throw; only the Fetched state
			' counts as success.
			Return (Fields.State = SD.LLBLGen.Pro.ORMSupportClasses.EntityState.Fetched)
		Finally
			' This runs even when the fetch throws, so OnFetch and OnFetchComplete always come in
			' pairs.
			OnFetchComplete()
		End Try
	End Function

#End Region

#Region "Custom DAO code"
	''' <summary> Creates a new instance of the DAO class for this entity</summary>
    ''' <returns>Fully initialized DAO</returns>
	Protected Overrides Function CreateDAOInstance() As IDao
		Return EManager.FactoryClasses.DAOFactory.CreateAppinfoDAO()
	End Function
#End Region


	''' <summary>Creates a new instance of the factory related to this entity</summary>
    ''' <returns>Fully initialized Factory</returns>
	Protected Overrides Function CreateEntityFactory() As IEntityFactory
		Return New AppinfoEntityFactory()
	End Function

#Region "Class Property Declarations"

	''' <summary>Returns a new relation object.</summary>
	Public Shared ReadOnly Property Relations() As AppinfoRelations
		Get
			' Each access returns a fresh object.
			Return New AppinfoRelations()
		End Get
	End Property

	''' <summary>The custom properties for this entity type.</summary>
	Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
		Get
			' One shared dictionary serves every instance, so any change to it is seen by all of
			' them.
			Return _customProperties
		End Get
	End Property

	''' <summary>The name of this entity type.</summary>
	<Browsable(False), XmlIgnore()> _
	Public Overrides ReadOnly Property LLBLGenProEntityName() As String
		Get
			' The framework uses this string to identify the entity type, so it must stay
			' "AppinfoEntity".
			Return "AppinfoEntity"
		End Get
	End Property

	''' <summary>The custom properties for the type of this entity instance.</summary>
	<Browsable(False), XmlIgnore()> _
	Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
		Get
			Return AppinfoEntity.CustomProperties
		End Get
	End Property


	''' <summary>The field custom properties for this entity type.</summary>
	Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
		Get
			Return _fieldsCustomProperties
		End Get
	End Property

	''' <summary>The field custom properties for the type of this entity instance.</summary>
	<Browsable(False), XmlIgnore()> _
	Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
		Get
			Return AppinfoEntity.FieldsCustomProperties
		End Get
	End Property

	''' <summary>The PropertyField property of the Entity Appinfo<br/><br/></summary>
	''' <remarks>Mapped on database field: Appinfo.PropertyField</remarks>
	Public Overridable Property PropertyField() As System.String
		Get
			Return CStr(GetValue(CInt(AppinfoFieldIndex.PropertyField), True))
		End Get
		Set
			SetValue(CInt(AppinfoFieldIndex.PropertyField), Value, True)
		End Set
	End Property

	''' <summary>The Propertyvalue property of the Entity Appinfo<br/><br/></summary>
	''' <remarks>Mapped on database field: Appinfo.Propertyvalue</remarks>
	Public Overridable Property Propertyvalue() As System.String
		Get
			Return CStr(GetValue(CInt(AppinfoFieldIndex.Propertyvalue), True))
		End Get
		Set
			SetValue(CInt(AppinfoFieldIndex.Propertyvalue), Value, True)
		End Set
	End Property


	''' <summary>The inheritance hierarchy type this entity is part of.</summary>
	<Browsable(False), XmlIgnore()> _
	Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
		Get
			' Appinfo is not part of any inheritance hierarchy.
			Return InheritanceHierarchyType.None
		End Get
	End Property

	''' <summary>Indicates whether this entity is a subtype of another entity.</summary>
	<Browsable(False), XmlIgnore()> _
	Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
		Get
			Return False
		End Get
	End Property

	''' <summary>The type of the entity according to the current inheritance schema.</summary>
	<Browsable(False), XmlIgnore()> _
	Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
		Get
			' Must agree with the type used in CreateFields, EntityType.AppinfoEntity.
			Return CInt(EntityType.AppinfoEntity)
		End Get
	End Property

#End Region


#Region "Custom Methods"
	''' <summary>
	''' Returns the settings row keyed "Version". If no such row exists, it returns a new entity
	''' with the key already set, so saving it inserts the row. The constructor runs outside the
	''' Try, so errors raised while fetching reach the caller rather than producing Nothing.
	''' </summary>
	Public Shared Function GetVersion() As AppinfoEntity
		Dim app As New AppinfoEntity("Version")
		Try
			If app.IsNew Then
				' IsNew is True only when the fetch found no row. The key is assigned through the
				' property so the unsaved entity carries "Version" as its primary key.
				app.PropertyField = "Version"
			End If
			Return app
		Catch ex As Exception
			' Callers must handle Nothing here as well as a new, unsaved entity.
			Return Nothing
		End Try
	End Function
#Region "Included code"

#End Region

#End Region

	''' <summary>Member names declaration of the Entity Appinfo</summary>
	Public NotInheritable Class MemberNames
		''' <summary>
		''' A private constructor, so MemberNames cannot be instantiated.
		''' </summary>
		Private Sub New()
		End Sub
	End Class
End Class
End Namespace
