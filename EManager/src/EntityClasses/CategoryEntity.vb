Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports EManager.HelperClasses
Imports EManager.FactoryClasses
Imports EManager.RelationClasses
Imports EManager.DaoClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace EntityClasses
	''' <summary>Entity class which represents the entity 'Category'.<br/><br/></summary>
	<Serializable()> _
	Public Class CategoryEntity
		Inherits CommonEntityBase

#Region "Class Member Declarations"
		''' <summary>
		''' Shared by every CategoryEntity instance and filled once by the shared constructor.
		''' </summary>
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

		''' <summary>CTor</summary>
		''' <remarks>Shared CTor of this entity type.</remarks>
		Shared Sub New()
			' Runs once, before the first instance or shared member is used, so both property
			' dictionaries are filled before anything reads them.
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary> CTor</summary>
		Public Sub New()
			' Creates an empty new entity with no validator.
			InitClassEmpty(Nothing)
		End Sub

		''' <summary> CTor</summary>
		''' <param name="categorytype"></param>
		Public Sub New(ByVal categorytype As System.String)
			' If no row matches categorytype, the instance is left as a new entity instead of a
			' fetched one.
			InitClassFetch(categorytype, Nothing, Nothing)
		End Sub

		''' <summary> CTor</summary>
		''' <param name="categorytype"></param>
		''' <param name="prefetchPathToUse">Prefetch path to use for this fetch</param>
		Public Sub New(ByVal categorytype As System.String, ByVal prefetchPathToUse As IPrefetchPath)
			' Same as the key-only constructor, but passes the prefetch path through to the fetch.
			InitClassFetch(categorytype, Nothing, prefetchPathToUse)
		End Sub

		''' <summary> CTor</summary>
		''' <param name="categorytype"></param>
		''' <param name="validator">The custom validator object for this CategoryEntity</param>
		Public Sub New(ByVal categorytype As System.String, ByVal validator As IValidator)
			' The validator is assigned before the fetch runs.
			InitClassFetch(categorytype, validator, Nothing)
		End Sub

		''' <summary>Private CTor for deserialization</summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' The base constructor must run first to restore the serialized field data.
			MyBase.New(info, context)
			' Reconnects the restored fields to the shared field and persistence info providers
			' before the entity is used.
			Me.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
		End Sub

#Region "IEntity2 Methods"
		''' <summary>Performs the desync setup when a FK field value has been changed.</summary>
		''' <param name="fieldIndex">field index which value was changed</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			Dim fieldIndexEnumValue As CategoryFieldIndex = CType(fieldIndex, CategoryFieldIndex)
			MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
		End Sub
#End Region


		''' <summary>PostReadXmlFixups is called after the entity data has been read in using ReadXml(). It will fixup any inconsistent data.</summary>
		Protected Overrides Sub PostReadXmlFixups()
			' This method was intentionally left blank. 
		End Sub

		''' <summary>Override of the default GetObjectData, is called by the framework when serialization is requested</summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
			Public Overrides Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			Dim entitiesToUnset As IEntityCollection = Nothing
			Dim entityToUnset As IEntity = Nothing
			MyBase.GetObjectData(info, context)
		End Sub


		''' <summary>Sets an Entity as a related entity to this entity. Used in deserialization of entities only.</summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As System.String, ByVal entity As SD.LLBLGen.Pro.ORMSupportClasses.IEntity)
		End Sub

		''' <summary>Sets the related entity property to the entity specified. Used by prefetch path logic.</summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As System.String)
		End Sub

		''' <summary>Unsets the related entity property to the entity specified, if that entity is currently referenced by the property. Used by prefetch path logic.</summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As System.String, ByVal signalRelatedEntityManyToOne As Boolean)
		End Sub

		''' <summary>Gets a list of all entities depending on this entity, meaning entities which are in a m:1 relationship.</summary>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			' This entity has no many-to-one relations, so the list is always empty.
			Dim toReturn As List(Of IEntity) = New List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary>Gets a list of all entities this entity depends on, meaning entities with are in a 1:m relationship and for which this entity has a required dependency on (e.g. orderline -> order).</summary>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			' No entity is depended upon, so the list is always empty.
			Dim toReturn As List(Of IEntity) = New List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary>Gets a list of all related entity collections, which are all entity collection properties of this entity.</summary>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			' The entity has no collection properties, so the list is always empty.
			Dim toReturn As List(Of IEntityCollection) = New List(Of IEntityCollection)()
			Return toReturn
		End Function


		''' <summary> Fetches the contents of this entity into itself from the persistent storage if that entity exists. Will reset fields that are not mapped into fields if they represent fields in the persistent storage and are not in the entity's PK.</summary>
		''' <param name="categorytype"></param>
		Public Function FetchUsingPK(ByVal categorytype As System.String) As Boolean
			' Every FetchUsingPK overload ends in Fetch, with Nothing for the arguments it omits.
			Return FetchUsingPK(categorytype, Nothing, Nothing, Nothing)
		End Function

		''' <summary> Fetches the contents of this entity into itself from the persistent storage if that entity exists. Will reset fields that are not mapped into fields if they represent fields in the persistent storage and are not in the entity's PK.</summary>
		''' <param name="categorytype"></param>
		''' <param name="prefetchPathToUse">Prefetch path to use for this fetch</param>
		Public Function FetchUsingPK(ByVal categorytype As System.String, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return FetchUsingPK(categorytype, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary> Fetches the contents of this entity into itself from the persistent storage if that entity exists. Will reset fields that are not mapped into fields if they represent fields in the persistent storage and are not in the entity's PK.</summary>
		''' <param name="categorytype"></param>
		''' <param name="prefetchPathToUse">Prefetch path to use for this fetch</param>
		''' <param name="contextToUse">Context to use for fetch.</param>
		Public Function FetchUsingPK(ByVal categorytype As System.String, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			Return Fetch(categorytype, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary> Fetches the contents of this entity into itself from the persistent storage if that entity exists. Will reset fields that are not mapped into fields if they represent fields in the persistent storage and are not in the entity's PK.</summary>
		''' <param name="categorytype"></param>
		''' <param name="prefetchPathToUse">Prefetch path to use for this fetch</param>
		''' <param name="contextToUse">Context to use for fetch.</param>
		''' <param name="excludedIncludedFields">IncludeExcludeFieldsList instance which contains the list of fields to include or exclude on fetch.</param>
		Public Function FetchUsingPK(ByVal categorytype As System.String, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(categorytype, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function


		''' <summary>Refetches this entity from the persistent storage</summary>
		Public Overrides Function Refetch() As Boolean
			' Reloads using the key currently held in memory. If Categorytype was changed since
			' the fetch, the row for the new value is loaded.
			Dim pk As System.String = CType(Me.Categorytype, System.String)

			' No prefetch path, context or field list is passed, so only this entity's own fields
			' are requested.
			Return Fetch(pk, Nothing, Nothing, Nothing)
		End Function


		''' <summary>Determines whether the field specified by the enum value passed is null or not. The returned value is the null value of the field in the database. </summary>
		''' <param name="fieldIndex">Field to test for null.</param>
		''' <returns>True if field is null, false otherwise.</returns>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As CategoryFieldIndex) As Boolean
			Return Me.Fields(CInt(fieldIndex)).IsNull
		End Function


		''' <summary>Determines whether the field specified by the enum value passed is null or not. The returned value is the current field value.</summary>
		''' <param name="fieldIndex">Field to test for null.</param>
		''' <returns>True if field is null, false otherwise.</returns>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As CategoryFieldIndex) As Boolean
			Return MyBase.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function


		''' <summary>Gets all relations of the CategoryEntity as a list of IEntityRelation objects.</summary>
		''' <returns>A List of IEntityRelation objects</returns>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			' Builds a new list on each call, so callers may change it without affecting other
			' callers.
			Dim toReturn As List(Of IEntityRelation) = New CategoryRelations().GetAllRelations()
			Return toReturn
		End Function


#Region "Custom Entity code"

		''' <summary>Method which is called when a new entity is saved using this entity. It will add itself to the context if it's not yet in that context and will also add any related entities which are not yet in the context.</summary>
		Protected Overrides Sub AddInternalsToContext()
		End Sub


#End Region

#Region "Included code"

#End Region


		''' <summary>Method used by the generated code to perform the actual insert action in the persistent storage. Do not use this method to save an entity. Instead, call Save() on an entity object.</summary>
		Protected Overrides Function InsertEntity() As Boolean
			' The cast holds because CreateDAOInstance always returns a CategoryDAO. The entity's
			' current Transaction is passed with the fields.
			Dim dao As CategoryDAO = CType(Me.CreateDAOInstance(), CategoryDAO)
			Return dao.AddNew(Fields, Transaction)
		End Function

		''' <summary>Method used by the generated code to perform the actual update action in the persistent storage. Do not use this method to save an entity. Instead, call Save() on an entity object.</summary>
		''' <returns>False if the update action resulted in an error.</returns>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As CategoryDAO = CType(Me.CreateDAOInstance(), CategoryDAO)
			' The result of UpdateExisting is returned unchanged.
			Return dao.UpdateExisting(Fields, Transaction)
		End Function


		''' <summary>Method used by the generated code to perform the actual update action in the persistent storage. Do not use this method to save an entity. Instead, call Save() on an entity object.</summary>
		''' <returns>False if the update action resulted in an error.</returns>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim dao As CategoryDAO = CType(Me.CreateDAOInstance(), CategoryDAO)
			' The predicate is passed to the DAO together with the fields, so it further restricts
			' which row the update applies to.
			Return dao.UpdateExisting(Fields, Transaction, updateRestriction)
		End Function


		''' <summary> Initializes this instance as a new entity</summary>
		''' <param name="validatorToUse">Validator to use.</param>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			OnInitializing()
			Me.Fields = CreateFields()
			' A freshly created entity has no database row yet, so saving it must insert.
			Me.IsNew = True

			Me.Validator = validatorToUse
			InitClassMembers()


			OnInitialized()
		End Sub

		''' <summary>Creates the Fields object for this type.</summary>
		Protected Overridable Function CreateFields() As IEntityFields
			' The EntityType value must match LLBLGenProEntityTypeValue, or the fields will not
			' belong to this type.
			Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.CategoryEntity)
		End Function

		''' <summary>Creates a new transaction object</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			' Transactions created through this entity use this layer's Transaction class.
			Return New Transaction(levelOfIsolation, name)
		End Function


		''' <summary>Creates a new instance of the TypeDefaultValue type object</summary>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function

		''' <summary>
		''' No related data exists for this entity, so a new empty dictionary is returned each time.
		''' </summary>
		Public Overrides Function GetRelatedData() As System.Collections.Generic.Dictionary(Of String, Object)
			Dim toReturn As Dictionary(Of String, Object) = New Dictionary(Of String, Object)()
			Return toReturn
		End Function


		''' <summary> Initializes this instance as an entity which exists in the persistent storage.</summary>
		''' <param name="categorytype"></param>
		''' <param name="validator">The custom validator object for this CategoryEntity</param>
		''' <param name="prefetchPathToUse">Prefetch path to use for this fetch</param>
		Protected Overridable Sub InitClassFetch(ByVal categorytype As System.String, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			OnInitializing()

			Me.Validator = validator
			InitClassMembers()
			' Fields must exist before Fetch, because Fetch writes the key into Fields(0). Here
			' they are created after InitClassMembers, while InitClassEmpty creates them before.
			Me.Fields = CreateFields()
			Dim fetchResult As Boolean = Fetch(categorytype, prefetchPathToUse, Nothing, Nothing) 
			' When no row exists for the key, the instance stays new, so a later save takes the
			' insert path.
			Me.IsNew = Not(fetchResult)

			OnInitialized()
		End Sub



		''' <summary>Initializes the Members member collections/entities.</summary>
		Private Sub InitClassMembers()
			PerformDependencyInjection()


			OnInitClassMembersComplete()
		End Sub


		''' <summary>Setups the custom property hashtables.</summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			' The type-level dictionary is created empty and gets no entries here.
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			Dim fieldHashtable As Dictionary(Of String, String)

			' Custom Property Hashtables per field
			fieldHashtable = New Dictionary(Of String, String)()
			' Categorytype is the only field registered, and its own property table is empty.
			' Field names looked up here must match this key exactly.
			_fieldsCustomProperties.Add("Categorytype", fieldHashtable)
		End Sub


		''' <summary>Fetches the contents of this entity into itself from the persistent storage if that entity exists.</summary>
		''' <param name="categorytype"></param>
		''' <param name="prefetchPathToUse">Prefetch path to use for this fetch</param>
		''' <param name="contextToUse">Context to use for fetch.</param>
		''' <param name="excludedIncludedFields">IncludeExcludeFieldsList instance which represents which fields to include or exclude in/from the query</param>
		Private Function Fetch(ByVal categorytype As System.String, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Dim toReturn As Boolean
			Try
				OnFetch()

				Dim dao As IDao = CreateDAOInstance()

				' Writes the requested key into field 0 so the DAO fetch can filter on it. This
				' relies on field 0 being the primary key field Categorytype.
				Me.Fields(0).ForcedCurrentValueWrite(categorytype)

				dao.FetchExisting(Me, Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' Success is judged by the fields' state after the DAO call, not by a return
				' value. When no row matches, the state is not Fetched and False is returned.
				toReturn = (Me.Fields.State = EntityState.Fetched)
			Finally
				' Runs even when the DAO throws, so OnFetch and OnFetchComplete always come in
				' pairs. The exception still propagates and nothing is returned.
				OnFetchComplete()
			End Try
			Return toReturn
		End Function


		''' <summary>Creates a new DAO instance so code which is in the base class can still use the proper DAO object.</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateCategoryDAO()
		End Function


		''' <summary>Creates a new Entity factory so code which is in the base class can still use the proper Entity Factory object.</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New CategoryEntityFactory()
		End Function

		''' <summary>Gets the relations object with which related entities of this type can be retrieved.</summary>
		Public Shared ReadOnly Property Relations() As CategoryRelations
			Get
				' Returns a new relations object on each access; no state is shared between calls.
				return New CategoryRelations()
			End Get
		End Property

		''' <summary>Custom entity property. Contains the custom properties which are defined for this entity's type.</summary>
		''' <remarks>Mainly used by the DataBinding Logic, so entity properties can be provided to the binding logic.</remarks>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				' Returns the shared dictionary itself, so any change a caller makes is seen by
				' every CategoryEntity.
				Return _customProperties
			End Get
		End Property

		''' <summary>Gets the name of the LLBLGenProEntityName for this IEntity instance.</summary>
		<System.Xml.Serialization.XmlIgnore()> _
		<Browsable(false)> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				' Must stay equal to the class name, which serves as this entity's name.
				Return "CategoryEntity"
			End Get
		End Property

		''' <summary>Gets the hashtable with the customproperties for this IEntity instance.</summary>
		<System.Xml.Serialization.XmlIgnore()> _
		<Browsable(false)> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				' Instance-level route to the same shared dictionary as CustomProperties.
				Return CustomProperties
			End Get
		End Property

		''' <summary>Custom entity property. Contains the custom properties which are defined for this entity's fields.</summary>
		''' <remarks>Mainly used by the DataBinding Logic, so entity properties and fields can be provided to the binding logic.</remarks>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property

		''' <summary>Gets the hashtable with the custom field properties for this IEntity instance</summary>
		<System.Xml.Serialization.XmlIgnore()> _
		<Browsable(false)> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				' Instance-level route to the same shared dictionary as FieldsCustomProperties.
				Return FieldsCustomProperties
			End Get
		End Property

		''' <summary>The Categorytype property of the Entity Category<br/><br/></summary>
		''' <remarks>Mapped on  table field: "CATEGORY"."CATEGORYTYPE"<br/>Table field type characteristics (type, precision, scale, length): VARCHAR, 0, 0, 50<br/>Table field behavior characteristics (is nullable, is PK, is identity): false, true, false<br/></remarks>
		Public Overridable Property Categorytype() As System.String
			Get
				' Column is VARCHAR(50), not nullable, and the primary key. Values longer than 50
				' characters cannot be stored.
				Return CType(GetValue(CInt(CategoryFieldIndex.Categorytype), True), System.String)
			End Get
			Set
				' Changing the key on a fetched entity also changes which row Refetch loads.
				SetValue(CInt(CategoryFieldIndex.Categorytype), value, True)
			End Set
		End Property


		<System.Xml.Serialization.XmlIgnore()> _
		<Browsable(false)> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				' This entity is not part of an inheritance hierarchy.
				Return InheritanceHierarchyType.None
			End Get
		End Property

		<System.Xml.Serialization.XmlIgnore()> _
		<Browsable(false)> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				' Not a subtype, in line with the hierarchy value above.
				Return False
			End Get
		End Property

		<System.Xml.Serialization.XmlIgnore()> _
		<Browsable(false)> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				' Same enum value that CreateFields uses, so both stay in step.
				Return CType(EntityType.CategoryEntity, Integer)
			End Get
		End Property


		''' <summary>Member names of this entity type.</summary>
		Public NotInheritable Class MemberNames
			''' <summary>
			''' The private constructor prevents instances; the class defines no member names.
			''' </summary>
			Private Sub New()
			End Sub
		End Class


		#Region "Included Code"

		#End Region

	End Class
End Namespace
