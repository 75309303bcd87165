Option Strict Off
Option Explicit On
Imports System
Imports System.Data
Imports System.Xml.Serialization
Imports System.Runtime.Serialization
Imports System.ComponentModel
Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace EntityClasses
	''' <summary>Entity class which represents the entity 'Outsourcetype'.<br/><br/></summary>
	<Serializable()> _
	Public Class OutsourcetypeEntity
		Inherits CommonEntityBase
#Region "Class Member Declarations"
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

		''' <summary>Static CTor for setting up custom property hashtables. Is executed before the first instance of this entity class is constructed.</summary>
		Shared Sub New()
			' These tables are Shared, so they are built once per type and every instance sees the
			' same dictionaries.
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary>CTor</summary>
		Public Sub New()
			InitClassEmpty(Nothing)
		End Sub
		
		''' <summary>CTor</summary>
		''' <param name="typevalue"></param>
		Public Sub New(ByVal typevalue As System.String)
			InitClassFetch(typevalue, Nothing, Nothing)
		End Sub
		
		''' <summary>CTor</summary>
		''' <param name="typevalue"></param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		Public Sub New(ByVal typevalue As System.String, ByVal prefetchPathToUse As IPrefetchPath)
			InitClassFetch(typevalue, Nothing, prefetchPathToUse)
		End Sub
			
		''' <summary>CTor</summary>
		''' <param name="typevalue"></param>
		''' <param name="validator">The custom validator object for this OutsourcetypeEntity</param>
		Public Sub New(ByVal typevalue As System.String, ByVal validator As IValidator)
			InitClassFetch(typevalue, validator, Nothing)
		End Sub
		
		''' <summary>CTor for deserialization</summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
			' Field and persistence metadata are reattached after the base class restores the
			' data, so the fields work again after deserialization.
			MyBase.FixupDeserialization(HelperClasses.FieldInfoProviderSingleton.GetInstance(), HelperClasses.PersistenceInfoProviderSingleton.GetInstance())

			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub


		''' <summary>Performs all "side effects" of when a field in a related entity has been set in the current entity.
		''' Most important side effect detection are setting a new value in a related entity's PK field, in this entity. 
		''' Called by SetRelatedEntity in IEntityCore based objects.</summary>
		''' <param name="fieldIndex">Index of field in this current entity which is a foreign key field</param>
		''' <remarks>Will be called from: SetRelatedEntity</remarks>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			Dim field As OutsourcetypeFieldIndex = CType(fieldIndex, OutsourcetypeFieldIndex)
			MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
		End Sub

		''' <summary>Performs any operation needed which is dependent from the particular entity after the XML is read using the overload of ReadXml which accepts a mode parameter. This method is called from ReadXml, so after reading the XML content in the ds parameter is complete.</summary>
		''' <remarks>Will be called from: ReadXml, after XML data has been read</remarks>
		Protected Overrides Sub PostReadXmlFixups()
			' __LLBLGENPRO_USER_CODE_REGION_START PostReadXmlFixups
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub

		''' <summary> Will fill the object's data to the serialization info object</summary>
		''' <param name="info">Serialization info to fill the data into</param>
		''' <param name="context">context</param>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			Dim toAdd As IEntity
			Dim collectionToAdd As IEntityCollection = Nothing
			toAdd = Nothing

			MyBase.GetObjectData(info, context)
		End Sub

		''' <summary>Uses reflection to set the value of a property of a related entity when a property value of that entity is used to set a value in this entity, using the SyncXXXXX attribute</summary>
		''' <param name="propertyName">The name of the property to set the value of</param>
		''' <param name="entity">The target entity instance to set the value of</param>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			' There are no cases, so every property name is ignored without error.
			Select Case propertyName
				Case Else
			End Select
		End Sub

		''' <summary>Sets the member variables of the related data. This method is called from RelatedDataInternalSet(fieldName, value), after the synctype and setting the field value have been done.</summary>
		''' <remarks>Will be called from: RelatedDataInternalSet</remarks>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			' There are no cases, so every related entity passed in is ignored.
			Select Case fieldName
				Case Else
			End Select
		End Sub

		''' <summary>Unsets the member variables of the related data. This method is called from RelatedDataInternalUnset</summary>
		''' <remarks>Will be called from: RelatedDataInternalUnset</remarks>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			' There are no cases, so unsetting is a no-op for every field name.
			Select Case fieldName
				Case Else
			End Select
		End Sub

		''' <summary>Gets the contents of all Depending relations of this instance: entities where this entity is the PK side of a PK-FK relation</summary>
		''' <remarks>Will be called from DoOnSaveCleanUpOptimisticConcurrency. Requires that the instance has Optimistic Concurrency enabled.</remarks>
		Public Overrides Function GetDependingRelatedEntities() As System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntity)
			' This entity has no relations, so a new empty list is returned on each call and
			' nothing cascades.
			Dim toReturn As New System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntity)()
			Return toReturn
		End Function

		''' <summary>Gets the contents of all Dependent relations of this instance: entities where this entity is the FK side of a PK-FK relation</summary>
		''' <remarks>Will be called from DoOnSaveCleanUpOptimisticConcurrency. Requires that the instance has Optimistic Concurrency enabled.</remarks>
		Public Overrides Function GetDependentRelatedEntities() As System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntity)
			' This is always an empty list; no entity is on the PK side for this one.
			Dim toReturn As New System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntity)()
			Return toReturn
		End Function

		''' <summary>Gets the contents of all the IEntityCollections which are members of this entity: all the collections with entities related to this entity</summary>
		''' <remarks>Will be called from ClearMemberEntityCollections. Is used to find out which related entity collections are available</remarks>
		Public Overrides Function GetMemberEntityCollections() As System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection)
			' This is always empty; the entity holds no related collections.
			Dim toReturn As New System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection)()
			Return toReturn
		End Function

#Region "Custom Entity Code"

		
#End Region


#Region "Class Property Declarations"
		''' <summary>Inits this entity with the PK key fields set to the specified values. The current field values of the entity will be overwritten. Will automatically fetch from the persistent storage.</summary>
		''' <param name="typevalue">PK value for Outsourcetype which data should be fetched into this Outsourcetype object</param>
		Public Function FetchUsingPK(ByVal typevalue As System.String) As Boolean
			' Missing arguments are passed as Nothing, so this fetch uses no prefetch path, no
			' context and no field list.
			Return FetchUsingPK(typevalue, Nothing, Nothing, Nothing)
		End Function
		
		''' <summary>Inits this entity with the PK key fields set to the specified values. The current field values of the entity will be overwritten. Will automatically fetch from the persistent storage.</summary>
		''' <param name="typevalue">PK value for Outsourcetype which data should be fetched into this Outsourcetype object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		Public Function FetchUsingPK(ByVal typevalue As System.String, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Passes no context and no field list.
			Return FetchUsingPK(typevalue, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary>Inits this entity with the PK key fields set to the specified values. The current field values of the entity will be overwritten. Will automatically fetch from the persistent storage.</summary>
		''' <param name="typevalue">PK value for Outsourcetype which data should be fetched into this Outsourcetype object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <param name="contextToUse">Context to be used for the fetch</param>
		Public Function FetchUsingPK(ByVal typevalue As System.String, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			' Passes no field list, so all fields are fetched.
			Return Fetch(typevalue, prefetchPathToUse, contextToUse, Nothing)
		End Function
		
		''' <summary>Inits this entity with the PK key fields set to the specified values. The current field values of the entity will be overwritten. Will automatically fetch from the persistent storage.</summary>
		''' <param name="typevalue">PK value for Outsourcetype which data should be fetched into this Outsourcetype object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <param name="contextToUse">Context to be used for the fetch</param>
		''' <param name="excludedIncludedFields">The list of fields to exclude or include from the fetch</param>
		Public Function FetchUsingPK(ByVal typevalue As System.String, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse as Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(typevalue, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary>Refetches the entity from the persistent storage, using the current PK value.</summary>
		Public Overrides Function Refetch() As Boolean
			' This uses the key as it is now in memory. If Typevalue was changed and not saved,
			' the row for the new value is loaded.
			Return Fetch(Me.Typevalue, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Determines whether the current field value is Null and would be saved to a Null value in the database.</summary>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As OutsourcetypeFieldIndex) As Boolean
			' This reads the stored field's IsNull flag directly, while the next method asks the
			' base class about the current value.
			Return CType(Fields(fieldIndex), IEntityFieldCore).IsNull
		End Function
		''' <summary>Determines whether the current value of the field is Null.</summary>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As OutsourcetypeFieldIndex) As Boolean
			' The enum is converted to its integer index for the base class call.
			Return CheckIfCurrentFieldValueIsNull(CType(fieldIndex, Integer))
		End Function
#End Region


#Region "Custom Methods"

		''' <summary>
		''' <br/><br/>Returns all entity to entity relations for this entity. For 1:n relations, the PK entity is returned. 
		''' </summary>
		''' <remarks>Be aware that all relations are returned, including the ones to itself! So if a entity has more than one relation to itself, e.g. for hierarchical purposes, each relation is returned. 
		''' </remarks>
		Public Overrides Function GetAllRelations() As System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)
			' A new relations object is built on each call and its full list is returned.
			Return (New EManager.RelationClasses.OutsourcetypeRelations).GetAllRelations()
		End Function
#End Region

		''' <summary>Adds the internals of this entity to the active context.</summary>
		Protected Overrides Sub AddInternalsToContext()
			
		End Sub
		Protected Overrides Function InsertEntity() As Boolean
			' The cast assumes the DAO factory returns an OutsourcetypeDAO. Any other type makes
			' CType throw InvalidCastException before anything is written.
			Dim dao As DaoClasses.OutsourcetypeDAO = CType(Me.CreateDAOInstance(), DaoClasses.OutsourcetypeDAO)
			' The entity's current transaction is passed in, so the insert joins it when one is
			' set.
			Return dao.AddNew(Me.Fields, Me.Transaction)
		End Function

		''' <summary>method which saves changes made to this entity's data in the persistent storage, by calling the injected DAO object for the entity.</summary>
		Protected Overrides Function UpdateEntity() As Boolean
			' The same cast assumption as for inserts applies here.
			Dim dao As DaoClasses.OutsourcetypeDAO = CType(Me.CreateDAOInstance(), DaoClasses.OutsourcetypeDAO)
			Return dao.UpdateExisting(Me.Fields, Me.Transaction)
		End Function
		
		''' <summary>Method which saves changes made to this entity's data in the persistent storage, with use of the specified predicate expression, by calling the injected DAO object for the entity</summary>
		''' <param name="updateRestriction">The predicate expression to use as the filter for the update</param>
		''' <remarks></remarks>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			' The same cast assumption as for inserts applies here.
			Dim dao As DaoClasses.OutsourcetypeDAO = CType(Me.CreateDAOInstance(), DaoClasses.OutsourcetypeDAO)
			' The restriction is passed to the DAO as an extra filter on top of the key.
			Return dao.UpdateExisting(Me.Fields, Me.Transaction, updateRestriction)
		End Function

#Region "Included Code"

#End Region

		''' <summary>Initializes the current instance</summary>
		''' <param name="validatorToUse">The validator to use.</param>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			' OnInitializing and OnInitialized bracket all setup, including any user code placed
			' between them.
			OnInitializing()

			Me.Fields = CreateFields()
			' Marking the instance new sends its first save through InsertEntity rather than
			' UpdateEntity.
			Me.IsNew = True
			Me.Validator = validatorToUse

			' This runs after Fields is assigned, so anything set up here can use the fields
			' collection.
			InitClassMembers()
			
			' __LLBLGENPRO_USER_CODE_REGION_START InitClassEmpty
			' __LLBLGENPRO_USER_CODE_REGION_END

			OnInitialized()
		End Sub

		''' <summary>Creates from scratch the Fields collection for this instance. Is called from InitClassEmpty()</summary>
		Protected Overridable Function CreateFields() As IEntityFields
			' The EntityType value chosen here determines which field set the instance gets.
			Return FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(EntityType.OutsourcetypeEntity)
		End Function

		''' <summary>Creates a new transaction object</summary>
		''' <param name="levelOfIsolation">The requested isolation level</param>
		''' <param name="name">The requested name for the transaction</param>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction
			Return New HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		''' <summary>Creates a new instance of the ITypeDefaultValue implementing object which is in charge of supplying the default values for value types (not strings and not Nullable(Of ..) types) for fields which have to be initialized.</summary>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return new HelperClasses.TypeDefaultValue()
		End Function

		''' <summary>Gets a Dictionary which contains the entity's fields as the Key and as the Value the named related entities. Fields for which no related entity is available aren't present.</summary>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			' This is always empty, because no field of this entity has a related entity.
			Dim toReturn As Dictionary(Of String, Object)= New Dictionary(Of String, Object)
			Return toReturn
		End Function

		''' <summary>Inits this entity with the PK key fields set to the specified values. The current field values of the entity will be overwritten. Will automatically fetch from the persistent storage.</summary>
		''' <param name="typevalue">PK value for Outsourcetype which data should be fetched into this Outsourcetype object</param>
		''' <param name="validator">The validator object for this OutsourcetypeEntity</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		Protected Overridable Sub InitClassFetch(ByVal typevalue As System.String, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			OnInitializing()
			' The validator is assigned before the fetch, so it is already in place when the
			' fetched data arrives.
			Me.Validator = validator

			InitClassMembers()

			' Fields must exist before Fetch, because Fetch writes the key straight into
			' Fields(0).
			Me.Fields = CreateFields()
			Dim wasSuccesful As Boolean = Fetch(typevalue, prefetchPathToUse, nothing, nothing)
			' A failed fetch leaves the instance marked new, so a later save inserts it instead of
			' updating a row that does not exist.
			Me.IsNew = Not(wasSuccesful)

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassFetch
			' __LLBLGENPRO_USER_CODE_REGION_END

			OnInitialized()
		End Sub

		''' <summary>Initializes the member collections and helper objects of the entity, and applies any set defaults to the fields in the fields collection, which will be of the correct type after this call.</summary>
		Private Sub InitClassMembers()
			' Dependency injection runs before OnInitClassMembersComplete, so handlers of that
			' event see the injected objects.
			PerformDependencyInjection()


			' __LLBLGENPRO_USER_CODE_REGION_START InitClassMembers
			' __LLBLGENPRO_USER_CODE_REGION_END

			OnInitClassMembersComplete()
		End Sub

		''' <summary>Initializes the hashtables for the entity type and entity field custom properties.</summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			

			' Typevalue always gets an entry, even an empty one, so looking up this field's custom
			' properties never fails on a missing key.
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Typevalue", fieldHashtable)
		End Sub

		''' <summary>Fetches the entity data from the persistent storage for the PK value specified.</summary>
		''' <param name="typevalue"></param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <param name="contextToUse">The context instance. May be null</param>
		''' <param name="excludedIncludedFields">The list of fields to exclude or include from the fetch</param>
		Private Function Fetch(ByVal typevalue As System.String, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Try
				OnFetch()

				Dim dao As IDao = Me.CreateDAOInstance()
				' Fetch relies on index 0 being the key field; Typevalue is the only field
				' registered in the custom property tables. The value is written before the DAO
				' call because FetchExisting looks the row up by this key.
				CType(Me.Fields(0), IEntityFieldCore).ForcedCurrentValueWrite(typevalue)

				dao.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' Success is read from the fields' state, not from the DAO call. If no row matches
				' the key, the state is not Fetched and False is returned without an exception.
				Dim wasSuccessful As Boolean = Me.Fields.State = SD.LLBLGen.Pro.ORMSupportClasses.EntityState.Fetched
				Return wasSuccessful
			Finally
				' This runs even when the DAO throws, so every OnFetch call is paired with
				' OnFetchComplete. The exception itself still reaches the caller.
				OnFetchComplete()
			End Try
		End Function

		''' <summary>Creates the DAO instance for this entity.</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			' Every insert, update and fetch gets its DAO through this method.
			Return FactoryClasses.DAOFactory.CreateOutsourcetypeDAO()
		End Function

		''' <summary>Creates a new instance of the factory related to this entity</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New FactoryClasses.OutsourcetypeEntityFactory()
		End Function


#Region "Class Property Declarations"
		''' <summary>Returns a new OutsourcetypeRelations object which contains all the relations this entity has to other entities.</summary>
		Public Shared ReadOnly Property Relations as EManager.RelationClasses.OutsourcetypeRelations
			Get
				' A new relations object is returned on every access, not a cached one.
				return New EManager.RelationClasses.OutsourcetypeRelations()
			End Get
		End Property

		''' <summary>The custom properties for this entity type.</summary>
		Public Shared ReadOnly Property CustomProperties as Dictionary(Of String, String)
			Get 
				' This is the Shared dictionary itself, not a copy. Changing it changes what every
				' instance reports.
				return _customProperties
			End Get
		End Property

		''' <summary>The name of the entity represented by this class.</summary>
		<Browsable(False)> _
		<XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityName As String
			Get
				Return "OutsourcetypeEntity"
			End Get
		End Property

		''' <summary>The custom properties for the type of this entity instance.</summary>
		<Browsable(False)> _
		<XmlIgnore()> _
		Public Overrides ReadOnly Property CustomPropertiesOfType as Dictionary(Of String, String)
			Get 
				return CustomProperties
			End Get
		End Property

		''' <summary>The custom properties for the fields of this entity type. The data is returned in a container class so the data can be grouped per field</summary>
		Public Shared ReadOnly Property FieldsCustomProperties as Dictionary(Of String, Dictionary(Of String, String))
			Get
				' This is the Shared dictionary itself. Changes made through it are seen by all
				' instances.
				return _fieldsCustomProperties
			End Get
		End Property

		''' <summary>The custom properties for the fields of the type of this entity instance. The data is returned per field in the returned container class so the data can be grouped per field</summary>
		<Browsable(False)> _
		<XmlIgnore()> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType as Dictionary(Of String, Dictionary(Of String, String))
			Get
				return FieldsCustomProperties
			End Get
		End Property

		''' <summary>Represents the field mapped onto the database field: 'Typevalue'. </summary>
		Public Overridable Property Typevalue As System.String

			Get
				Return CType(GetValue(OutsourcetypeFieldIndex.Typevalue, True), System.String)
			End Get
			Set(ByVal value As System.String)
				SetValue(OutsourcetypeFieldIndex.Typevalue, value, True)
			End Set
		End Property

		''' <summary>Returns a value indicating the inheritance hierarchy type of the actual entity represented by this instance.</summary>
		<Browsable(False)> _
		<XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property



		''' <summary>Returns if the current instance is the root of its own type inheritance hierarchy in the project or not.</summary>
		<Browsable(False)> _
		<XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType as Boolean
			Get
				Return False
			End Get
		End Property

		''' <summary>Returns a value of the enum EntityType.OutsourcetypeEntity, corresponding with the actual type of the entity represented by this instance.</summary>
		<Browsable(False)> _
		<XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue as Integer
			get
				' This must match the EntityType.OutsourcetypeEntity value that CreateFields
				' passes to the fields factory.
				return 12
			End get
		End Property
#End Region

#Region "Class Property Declarations per Entity Type"
		''' <summary>Used to provide easy static access for Property names of Outsourcetype per Entity. The property names can be used to reference an object in a collection, a field in an Entity, etc. It's a nested class in the Entity, so its members can be referenced in client code as for example: OutsourcetypeEntity.MemberNames.Fieldname
		''' </summary>
		Public NotInheritable Class MemberNames
			''' <summary>
			''' The private constructor keeps this class from being instantiated; it only holds
			''' names.
			''' </summary>
			Private Sub New()
				' no instances
			End Sub


		End Class

#End Region
	End Class
End Namespace
