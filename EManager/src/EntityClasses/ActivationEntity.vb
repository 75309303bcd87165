Imports System
Imports System.Collections.Generic
Imports System.Runtime.Serialization
Imports System.ComponentModel
Imports System.Xml.Serialization

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.DaoClasses
Imports EManager.RelationClasses
Imports EManager.FactoryClasses
Imports EManager.HelperClasses

Namespace EntityClasses
	''' <summary>
	''' Entity class which represents the entity 'Activation'.
	''' </summary>
	<Serializable()> _
	Public Class ActivationEntity
		Inherits CommonEntityBase

#If Not CF Then
		''' <summary>
		''' These are Shared, so there is one set per type for all instances, filled once by the
		''' static constructor. They are compiled out when CF is defined.
		''' </summary>
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End If

		''' <summary>
		''' All names of fields mapped onto a relation. Usually used for SetRelatedEntity() calls. 
		''' </summary>
		Public NotInheritable Class MemberNames
			''' <summary>
			''' The private constructor keeps this class from being instantiated. Activation has no
			''' relation-mapped members, so it holds no names.
			''' </summary>
			Private Sub New()
			End Sub
		End Class


#Region "Class Member Declarations"
#End Region

		''' <summary> Static CTor for setting up custom property hashtables. Is executed before the first instance of this entity class is referenced.</summary>
		Shared Sub New()
			' This runs before the type is first used, so CustomProperties and
			' FieldsCustomProperties are filled before any member can read them.
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary> CTor</summary>
		Public Sub New()
			' A new, empty entity: IsNew is True and Trialperiod is set to the 15-day default.
			InitClassEmpty(Nothing)
		End Sub

		''' <summary> CTor</summary>
		''' <param name="modulename">PK value for Activation which data should be fetched into this Activation object</param>
		Public Sub New(ByVal modulename As System.String)
			' The fetch by primary key happens at once. If no row matches, nothing is thrown; the
			' entity stays IsNew = True.
			InitClassFetch(modulename, Nothing, Nothing)
		End Sub

		''' <summary> CTor</summary>
		''' <param name="modulename">PK value for Activation which data should be fetched into this Activation object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		Public Sub New(ByVal modulename As System.String, ByVal prefetchPathToUse As IPrefetchPath)
			' The same as fetching by key, with a prefetch path added.
			InitClassFetch(modulename, Nothing, prefetchPathToUse)
		End Sub

		''' <summary> CTor</summary>
		''' <param name="modulename">PK value for Activation which data should be fetched into this Activation object</param>
		''' <param name="validator">The custom validator object for this ActivationEntity</param>
		Public Sub New(ByVal modulename As System.String, ByVal validator As IValidator)
			' The same as fetching by key, with a custom validator set before the fetch.
			InitClassFetch(modulename, validator, Nothing)
		End Sub

		''' <summary>Protected CTor for deserialization</summary>
		''' <param name="info">The serialization info</param>
		''' <param name="context">The streaming context</param>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
			' After base deserialization, the restored fields are linked back to the shared field
			' and persistence info providers.
			Me.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
		End Sub


		''' <summary>Sets the value of the field of index fieldIndex to the value specified and does the needed processing based on being called for the PK or an FK field. </summary>
		''' <param name="fieldIndex">Index of the field to set the value for</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			Dim fieldIndexActualValue As ActivationFieldIndex = CType(fieldIndex, ActivationFieldIndex)
			' Only the base processing runs here; this entity adds no handling of its own.
			MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
		End Sub


		''' <summary>User defined logic in case of deserialization triggered by a read xml call</summary>
		Protected Overrides Sub PostReadXmlFixups()
		End Sub

		''' <summary>ISerializable member. Does custom serialization so event handlers do not get serialized.</summary>
		''' <param name="info">The serialization info</param>
		''' <param name="context">The streaming context</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			Dim toAdd As IEntity
			Dim collectionToAdd As IEntityCollection = Nothing
			toAdd = Nothing
			' Only the base data is written.
			MyBase.GetObjectData(info, context)
		End Sub

		''' <summary>Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.</summary>
		''' <param name="propertyName">Name of the property.</param>
		''' <param name="entity">Entity to set as an related entity</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			' There are no related-entity properties, so every name falls through and is ignored
			' without error.
			Select Case propertyName
				Case Else
			End Select
		End Sub
	
		''' <summary>Sets the internal parameter related to the fieldname passed to the instance relatedEntity.</summary>
		''' <param name="relatedEntity">the entity to set as an related entity/entity to add to the collection (if 1:n) related to this entity</param>
		''' <param name="fieldName">Name of the related entity property in this entity or field name in this entity.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			' There are no relations, so every field name is ignored without error.
			Select Case fieldName
				Case Else
			End Select
		End Sub


		''' <summary>Unsets the internal parameter related to the fieldname passed to the instance relatedEntity.</summary>
		''' <param name="relatedEntity">the entity to unset as an related entity/entity to remove from the collection (if 1:n) related to this entity</param>
		''' <param name="fieldName">Name of the property to unset in this entity or field name in this entity.</param>
		''' <param name="signalRelatedEntityManyToOne">Whether the related entity has to be signaled of the release.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			' There are no relations, so there is nothing to unset and no related entity is
			' signaled.
			Select Case fieldName
				Case Else
			End Select
		End Sub

		''' <summary>
		''' Gets a list of all entities which were depending on the current entity. While the current entity is the depending, the returned objects are the depended. 
		''' </summary>
		''' <returns>A list of IEntity objects where each Entity is cast to IEntity.</returns>
		Public Overrides Function GetDependingRelatedEntities() As System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntity)
			' No depending entities 
			Dim toReturn As New System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntity)
			
			' This is always empty, so saving this entity never requires saving another one first.
			Return toReturn
		End Function

		''' <summary>
		''' Gets a list of all entities which were depended by the current entity. While the current entity is the depended, the returned objects are the depending. 
		''' </summary>
		''' <returns>A list of IEntity objects where each Entity is cast to IEntity.</returns>
		Public Overrides Function GetDependentRelatedEntities() As System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntity)
			' No dependent entities 
			Dim toReturn As New System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntity)
			
			' This is always empty, so no other entity is saved after this one because of it.
			Return toReturn
		End Function

		''' <summary>
		''' Gets a list with all entity collections which are directly referenced by this entity. This is used to persist this entity and all other entities which are related to this entity.
		''' </summary>
		''' <returns>A list of IEntityCollection objects</returns>
		Public Overrides Function GetMemberEntityCollections() As System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection)
			Dim toReturn As New System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection)
	
			' This is always empty, so a recursive save never reaches other collections through
			' this entity.
			Return toReturn
		End Function


		''' <summary>Fetches the contents of this entity from the persistent storage</summary>
		''' <param name="modulename">PK value for Activation which data should be fetched into this Activation object</param>
		''' <returns>True if Fetch succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal modulename As System.String) As Boolean
			' All FetchUsingPK overloads end in Fetch. Each returns False when no row has the key,
			' rather than throwing.
			Return FetchUsingPK(modulename, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage</summary>
		''' <param name="modulename">PK value for Activation which data should be fetched into this Activation object</param>
		''' <param name="prefetchPathToUse">The prefetch path to be used</param>
		''' <returns>True if Fetch succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal modulename As System.String, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return FetchUsingPK(modulename, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage</summary>
		''' <param name="modulename">PK value for Activation which data should be fetched into this Activation object</param>
		''' <param name="prefetchPathToUse">The prefetch path to be used</param>
		''' <param name="contextToUse">The context to be used</param>
		''' <returns>True if Fetch succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal modulename As System.String, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			Return Fetch(modulename, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage</summary>
		''' <param name="modulename">PK value for Activation which data should be fetched into this Activation object</param>
		''' <param name="prefetchPathToUse">The prefetch path to be used</param>
		''' <param name="contextToUse">The context to be used</param>
		''' <param name="excludedIncludedFields">The ExcludeIncludeFieldsList instance to use</param>
		''' <returns>True if Fetch succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal modulename As System.String, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(modulename, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

	
		''' <summary>
		''' Refetches this entity using the current primary key value(s), overwriting any field changed in the entity. Any related entity referenced using a property is discarded as well. 
		''' </summary>
		Public Overrides Function Refetch() As Boolean
			' This uses the current Modulename value, so a key changed in memory fetches the row
			' for the new key.
			Return Fetch(Me.Modulename, Nothing, Nothing, Nothing)
		End Function

		
		''' <summary>Will test the original field value for the field with index fieldIndex for null.</summary>
		''' <param name="fieldIndex">Index of the field in the Fields collection to test for null.</param>
		''' <returns>True if a value has not yet been fetched/assigned to the field, false otherwise.</returns>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As ActivationFieldIndex) As Boolean
			' This reads the IsNull flag of the field itself.
			Return MyBase.Fields(CInt(fieldIndex)).IsNull
		End Function


		''' <summary>Will test the current field value for the field with index fieldIndex for null.</summary>
		''' <param name="fieldIndex">Index of the field in the Fields collection to test for null.</param>
		''' <returns>True if a value has not yet been assigned to the field, false otherwise.</returns>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As ActivationFieldIndex) As Boolean
			' This tests the current value, which can differ from the fetched one after a property
			' is set.
			Return CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function

		''' <summary>Gets a list with all EntityRelation objects which have to be persisted after this entity.</summary>
		''' <returns>A list of IEntityRelation objects</returns>
		Public Overrides Function GetAllRelations() As System.Collections.Generic.List(Of IEntityRelation)
			' A new ActivationRelations object is built on every call.
			Return New ActivationRelations().GetAllRelations()
		End Function

		''' <summary>
		''' Custom code which adds objects to the IPersistenceContext. Is only executing when an object wasn't there. Block is not scanned for custom code.
		''' </summary>
		Protected Overrides Sub AddInternalsToContext()
			' no custom code
		End Sub

		''' <summary>Inserts the entity to the persistent storage</summary>
		''' <returns>True if insert succeeded, false otherwise.</returns>
		Protected Overrides Function InsertEntity() As Boolean
			Dim dao As ActivationDAO = CType(Me.CreateDAOInstance(), ActivationDAO)
			' Each save gets a fresh DAO. It runs in the entity's Transaction, which may be
			' Nothing.
			Return dao.AddNew(MyBase.Fields, Me.Transaction)
		End Function

		''' <summary>Updates the entity to the persistent storage</summary>
		''' <returns>True if update succeeded, otherwise false.</returns>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As ActivationDAO = CType(Me.CreateDAOInstance(), ActivationDAO)
			Return dao.UpdateExisting(MyBase.Fields, Me.Transaction)
		End Function

		''' <summary>Updates the entity to the persistent storage</summary>
		''' <param name="updateRestriction">Predicate is which will only apply to the row(s) in the persistent storage if the condition is met.</param>
		''' <returns>True if update succeeded, otherwise false.</returns>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim dao As ActivationDAO = CType(Me.CreateDAOInstance(), ActivationDAO)
			' The update touches only rows that also meet updateRestriction.
			Return dao.UpdateExisting(MyBase.Fields, Me.Transaction, updateRestriction)
		End Function

		''' <summary>CTor</summary>
		''' <param name="validatorToUse">The validator to use.</param>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			Me.OnInitializing()
			' Initialize the fields collections
			Me.Fields = Me.CreateFields()

			' This is set before the default below is assigned, so saving the new entity inserts
			' it.
			Me.IsNew = True
			
			Me.Validator = validatorToUse
			' Members are initialized before the Trialperiod default, and the default goes through
			' the property like any caller's assignment. Fields must already exist at this point,
			' because the setter writes into them.
			Me.InitClassMembers()
			' __LLBLGENPRO_USER_CODE_REGION_START CreateEmptyEntity
			Me.Trialperiod = 15
			' __LLBLGENPRO_USER_CODE_REGION_END
			Me.OnInitialized()
		End Sub

		''' <summary>Gets the fields collection object of this entity</summary>
		''' <returns>The fields collection object for this entity</returns>
		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ActivationEntity)
		End Function

		''' <summary>Creates a new transaction object.</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			' A new Transaction object with the given isolation level and name.
			Return New Transaction(levelOfIsolation, name)
		End Function

		''' <summary>Creates a new TypeDefaultValue provider object.</summary>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			' This supplies the type default values for this entity's fields.
			Return New TypeDefaultValue()
		End Function

		''' <summary>Gets all related data objects, stored by name. The name is the field name mapped onto the relation for that particular data element.</summary>
		''' <returns>Dictionary with per name the related referenced data element, which can be an entity collection or an entity or Nothing</returns>
		Public Overrides Function GetRelatedData() As System.Collections.Generic.Dictionary(Of String, Object)
			Dim toReturn As New System.Collections.Generic.Dictionary(Of String, Object)
			' There are no relations, so the dictionary is always empty.
			Return toReturn
		End Function

#Region "Custom ActivationEntity code"
#End Region

#Region "Included Code"

		''' <summary>Initializes all internal member variables</summary>
		Private Sub InitClassMembers()
			' Dependencies are injected before OnInitClassMembersComplete, so the hook already
			' sees them.
			PerformDependencyInjection()
			OnInitClassMembersComplete()
		End Sub


		''' <summary>CTor</summary>
		''' <param name="modulename">PK value for Activation which data should be fetched into this Activation object</param>
		''' <param name="validator">The Validator instance which has to be used for this entity</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		Protected Overridable Sub InitClassFetch(ByVal modulename As System.String, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			Me.OnInitializing()
			Me.Validator = validator
			' In this path, members are initialized before Fields is created, the reverse of
			' InitClassEmpty. Fields must exist before Fetch, because Fetch writes the key into
			' it.
			Me.InitClassMembers()

			' Initialize the fields collection
			Me.Fields = Me.CreateFields()
			' Fetch requested on pk field(s). Perform Fetch.
			Dim success As Boolean = Fetch(modulename, prefetchPathToUse, Nothing, Nothing)
			' Unlike InitClassEmpty, this path sets no Trialperiod default, so an unmatched key
			' gives a new entity without the 15-day value.
			Me.IsNew = (Not success)
			
			' __LLBLGENPRO_USER_CODE_REGION_START CreateFromPK
			' __LLBLGENPRO_USER_CODE_REGION_END
			Me.OnInitialized()
		End Sub


#If Not CF Then
		''' <summary> Sets up the custom properties hashtables. </summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			' Both dictionaries are created here, once per type.
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			' Dictionary initializers for fields: 
			' ----- Field: Modulename
			fieldHashtable = New Dictionary(Of String, String)()
			' There is one empty dictionary per field. Dictionary.Add throws on a repeated name,
			' so each field name may appear only once.
			_fieldsCustomProperties.Add("Modulename", fieldHashtable)
			' ----- Field: Email
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Email", fieldHashtable)
			' ----- Field: Trialperiod
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Trialperiod", fieldHashtable)
			' ----- Field: Activationdate
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Activationdate", fieldHashtable)
		End Sub
#End If
	
		''' <summary>Fetches the contents of this entity from the persistent storage using the pkValue specified, using the PrefetchPath and ExcludeIncludeFieldsList specified</summary>
		''' <param name="modulename">PK value for Activation which data should be fetched into this Activation object</param>
		''' <param name="prefetchPathToUse">The prefetch paths to use for this fetch, if requested</param>
		''' <param name="contextToUse">The context to use for fetching, for optimized lazy loading</param>
		''' <param name="excludedIncludedFields">The optional list of field index values to exclude or include from the fetch.</param>
		''' <returns>True if Fetch succeeded, false otherwise</returns>
		Private Function Fetch(ByVal modulename As System.String, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Dim toReturn As Boolean

			Try
				' OnFetch and OnFetchComplete form a pair; the Finally block calls OnFetchComplete
				' even when the fetch throws.
				Me.OnFetch()
				Dim dao As IDao = Me.CreateDAOInstance()
				' Field 0 has to be the primary key field. The key is written there before
				' FetchExisting runs.
				Me.Fields(0).ForcedCurrentValueWrite(modulename)
				dao.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' Success means the fields reached the Fetched state. A missing row yields False,
				' not an exception.
				toReturn = Me.Fields.State = SD.LLBLGen.Pro.ORMSupportClasses.EntityState.Fetched
			Finally
				Me.OnFetchComplete()
			End Try
			Return toReturn
		End Function


		''' <summary> Creates a new DAO instance so code which is in the base class can still use the proper DAO object.</summary>
		''' <returns>A newly instantiated ActivationDAO</returns>
		Protected Overrides Function CreateDAOInstance() As IDao
			' InsertEntity and UpdateEntity cast this result to ActivationDAO, so it has to stay
			' that type.
			Return DAOFactory.CreateActivationDAO()
		End Function
	
		''' <summary> Derived classes have to override this method so they can create an instance of the proper EntityFactory.</summary>
		''' <returns>A newly instantiated EntityFactory</returns>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			' This factory produces ActivationEntity instances for code in the base class.
			Return New ActivationEntityFactory()
		End Function

		
		''' <summary> Static method to get the RelationFactory for use by PredicateExpressions</summary>
		''' <returns>A newly instantiated ActivationRelations relations object </returns>
		Public Shared ReadOnly Property Relations() As ActivationRelations
			Get
				' A new instance is created on every access.
				Return New ActivationRelations()
			End Get
		End Property

#If Not CF Then
		''' <summary> The custom properties for this entity type.</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				' This returns the shared dictionary, not a copy, so changes affect every
				' instance.
				Return _customProperties
			End Get
		End Property
#End If
 
		''' <summary>The LLBLGenProEntityName property of the Entity ActivationEntity</summary>
		<XmlIgnore()> <Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				' This is the fixed name of this entity type.
				Return "ActivationEntity"
			End Get
		End Property


		''' <summary>The custom properties for this entity instance.</summary>
		<XmlIgnore()> <Browsable(False)> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				Return ActivationEntity.CustomProperties
			End Get
		End Property

#If Not CF Then
		''' <summary> The custom properties for the type of this entity instance's fields collection. </summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				' This returns the shared dictionary, keyed by field name, as filled in
				' SetupCustomPropertyHashtables.
				Return _fieldsCustomProperties
			End Get
		End Property

		''' <summary> The custom properties for the fields of this entity.</summary>
		<XmlIgnore()> <Browsable(False)> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return ActivationEntity.FieldsCustomProperties
			End Get
		End Property
#End If


		''' <summary> The Modulename property of the Entity Activation</summary>
		Public Overridable Property Modulename() As System.String
			Get
				Return CType(MyBase.GetValue(CInt(ActivationFieldIndex.Modulename), True), System.String)
			End Get
			Set
				MyBase.SetValue(CInt(ActivationFieldIndex.Modulename), value, True)
			End Set
		End Property


		''' <summary> The Email property of the Entity Activation</summary>
		Public Overridable Property Email() As System.String
			Get
				Return CType(MyBase.GetValue(CInt(ActivationFieldIndex.Email), True), System.String)
			End Get
			Set
				MyBase.SetValue(CInt(ActivationFieldIndex.Email), value, True)
			End Set
		End Property


		''' <summary> The Trialperiod property of the Entity Activation</summary>
		Public Overridable Property Trialperiod() As System.Int16
			Get
				Return CType(MyBase.GetValue(CInt(ActivationFieldIndex.Trialperiod), True), System.Int16)
			End Get
			Set
				MyBase.SetValue(CInt(ActivationFieldIndex.Trialperiod), value, True)
			End Set
		End Property


		''' <summary> The Activationdate property of the Entity Activation</summary>
		Public Overridable Property Activationdate() As System.DateTime
			Get
				Return CType(MyBase.GetValue(CInt(ActivationFieldIndex.Activationdate), True), System.DateTime)
			End Get
			Set
				MyBase.SetValue(CInt(ActivationFieldIndex.Activationdate), value, True)
			End Set
		End Property


		''' <summary>Gets the InheritanceHierarchyType value which defines this Entity class as a subtype in an inheritance hierarchy.</summary>
		<XmlIgnore()> <Browsable(False)> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property


		''' <summary>Gets whether this instance is an Entity which is part of an inheritance hierarchy and is a subtype, and thus can't be saved.</summary>
		<XmlIgnore()> <Browsable(False)> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property

		''' <summary>The type value as defined in the inheritance info provider for this Entity class. When the Entity isn't in a hierarchy of type TargetPerEntityHierarchy, it will return 0.</summary>
		<XmlIgnore()> <Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				' The entity is in no hierarchy, so the type value is always 0.
				Return 0
			End Get
		End Property

#End Region

	End Class
End Namespace
