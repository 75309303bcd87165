Imports System
Imports System.Collections.Generic
Imports System.Collections
Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.FactoryClasses
Imports EManager.DaoClasses
Imports EManager.RelationClasses
Imports EManager.HelperClasses
Imports EManager.ValidatorClasses
Imports EManager.CollectionClasses
Namespace EntityClasses
	''' <summary>
	''' The EntityClass for the 'Niche' table.
	''' </summary>
	<Serializable()> _
	Public Class NicheEntity
		Inherits CommonEntityBase 


#Region "Static CustomProperty hashtables"
		''' <summary>initializes the hashtables</summary>
		Shared Sub New()
			' Runs once, before the type is first used, so both shared dictionaries are always
			' filled before any property returns them.
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary>Collects all lookup values for CustomProperties which are mapped onto a single field</summary>
		Private Shared _customProperties As Dictionary(Of String, String)
		''' <summary>Collects all lookup values for CustomProperties which are mapped per field. Per field there is a new entry in this structure. </summary>
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

		''' <summary> Initializes a new instance of the <see cref="NicheEntity"/> class.</summary>
		Public Sub New()
			Me.InitClassEmpty(Nothing)
		End Sub 

		''' <summary> Initializes a new instance of the <see cref="NicheEntity"/> class.</summary>
		''' <param name="nichetype">Primary key field in the 'Niche' table</param>
		Public Sub New(nichetype As String)
			Me.InitClassFetch(nichetype, Nothing, Nothing)
		End Sub 

		''' <summary> Initializes a new instance of the <see cref="NicheEntity"/> class.</summary>
		''' <param name="nichetype">Primary key field in the 'Niche' table</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		Public Sub New(nichetype As String, prefetchPathToUse As IPrefetchPath)
			Me.InitClassFetch(nichetype, Nothing, prefetchPathToUse)
		End Sub 

		''' <summary> Initializes a new instance of the <see cref="NicheEntity"/> class.</summary>
		''' <param name="nichetype">Primary key field in the 'Niche' table</param>
		''' <param name="validator">The custom validator object for this NicheEntity</param>
		Public Sub New(nichetype As String, validator As IValidator)
			Me.InitClassFetch(nichetype, validator, Nothing)
		End Sub 

		''' <summary> Private constructor, for construction object from the deserialization constructor.</summary>
		''' <param name="info">The serialization info.</param>
		''' <param name="context">The streaming context.</param>
		Protected Sub New(info As SerializationInfo, context As StreamingContext)
			MyBase.New(info, context)
			' Runs after the base has restored the serialized state, reattaching field and
			' persistence info that the stream does not carry.
			MyBase.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
		End Sub 

		''' <summary>Performs the desync setup when an FK field has been changed.</summary>
		''' <param name="fieldIndex">The fieldindex.</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(fieldIndex As Integer)
			' The entity has no foreign key fields, so every index falls through to the base
			' behaviour.
			Select Case CType(fieldIndex, NicheFieldIndex)
				Case Else
					MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
			End Select
		End Sub

		''' <summary>Performs post-ReadXml actions</summary>
		Protected Overrides Sub PostReadXmlFixups()
		End Sub

		''' <summary>ISerializable member. Does custom serialization so event handlers do not get serialized.</summary>
		''' <param name="info">The serialization info.</param>
		''' <param name="context">The streaming context.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(info As SerializationInfo, context As StreamingContext)
			' No state beyond the base's is added to the stream.
			MyBase.GetObjectData(info, context)
		End Sub

		''' <summary>Sets the related entity property to the entity specified.</summary>
		''' <param name="propertyName">Name of the property.</param>
		''' <param name="entity">Entity to set as an related entity</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(propertyName As String, entity As IEntity)
			' With no relations, every property name is ignored and nothing is set.
			Select Case propertyName
				Case Else
			End Select
		End Sub

		''' <summary>Sets the internal parameter related to the fieldname passed to the instance relatedEntity.</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		''' <param name="fieldName">Name of field mapped onto the relation which resolves in the instance relatedEntity</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(relatedEntity As IEntity, fieldName As String)
			' With no relations, every field name is ignored.
			Select Case fieldName
				Case Else
			End Select
		End Sub

		''' <summary>Unsets the internal parameter related to the fieldname passed to the instance relatedEntity.</summary>
		''' <param name="relatedEntity">Instance to unset as the related entity of type entityType</param>
		''' <param name="fieldName">Name of field mapped onto the relation which resolves in the instance relatedEntity</param>
		''' <param name="signalRelatedEntityManyToOne">if set to true it will notify the manytoone side, if applicable.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(relatedEntity As IEntity, fieldName As String, signalRelatedEntityManyToOne As Boolean)
			' With no relations, nothing is unset and no many-to-one side is notified, whatever
			' the flag says.
			Select Case fieldName
				Case Else
			End Select
		End Sub

		''' <summary>Gets a collection of related entities referenced by this entity which depend on this entity.</summary>
		''' <returns>Collection with 0 or more IEntity objects, referenced by this entity</returns>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			' Always empty, since the entity has no related entities.
			Dim toReturn As New List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary>Gets a collection of related entities referenced by this entity which this entity depends on.</summary>
		''' <returns>Collection with 0 or more IEntity objects, referenced by this entity</returns>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			Dim toReturn As New List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary>Gets a List of all entity collections stored as member variables in this entity.</summary>
		''' <returns>Collection with 0 or more IEntityCollection objects, referenced by this entity</returns>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			' Always empty, since the entity holds no member collections.
			Dim toReturn As New List(Of IEntityCollection)()
			Return toReturn
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="nichetype">PK value for Niche which data should be fetched into this Niche object</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(nichetype As String) As Boolean
			' Delegates with no prefetch path, context or field list.
			Return FetchUsingPK(nichetype, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="nichetype">PK value for Niche which data should be fetched into this Niche object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(nichetype As String, prefetchPathToUse As IPrefetchPath) As Boolean
			Return FetchUsingPK(nichetype, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="nichetype">PK value for Niche which data should be fetched into this Niche object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <param name="contextToUse">The context to add the entity to if the fetch was succesful.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(nichetype As String, prefetchPathToUse As IPrefetchPath, contextToUse As Context) As Boolean
			' The context is passed on, so on success the entity is added to it.
			Return Fetch(nichetype, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="nichetype">PK value for Niche which data should be fetched into this Niche object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <param name="contextToUse">The context to add the entity to if the fetch was succesful.</param>
		''' <param name="excludedIncludedFields">The list of IEntityField objects which have to be excluded or included for the fetch.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(nichetype As String, prefetchPathToUse As IPrefetchPath, contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(nichetype, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary>Refetches the Entity from the persistent storage.</summary>
		''' <returns>true if Refetch succeeded, false otherwise</returns>
		Public Overrides Function Refetch() As Boolean
			' Uses the current Nichetype value, so if the key was changed in memory, this loads
			' the row for the new key, not the one originally fetched.
			Return Fetch(Me.Nichetype, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Returns true if the original value for the field with the fieldIndex passed in, read from the persistent storage was NULL, false otherwise.</summary>
		''' <param name="fieldIndex">Index of the field to test if that field was NULL in the persistent storage</param>
		''' <returns>true if the field with the passed in index was NULL in the persistent storage, false otherwise</returns>
		Public Function TestOriginalFieldValueForNull(fieldIndex As NicheFieldIndex) As Boolean
			' Reads the null flag held from storage, not the current value, so a value set in
			' memory does not change the result.
			Return MyBase.Fields(CInt(fieldIndex)).IsNull
		End Function

		''' <summary>Returns true if the current value for the field with the fieldIndex passed in represents null/not defined, false otherwise.</summary>
		''' <param name="fieldIndex">Index of the field to test if its currentvalue is null/undefined</param>
		''' <returns>true if the field's value isn't defined yet, false otherwise</returns>
		Public Function TestCurrentFieldValueForNull(fieldIndex As NicheFieldIndex) As Boolean
			' Tests the current value, which is null before a fetch or a set.
			Return MyBase.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function

		''' <summary>Gets a list of all the EntityRelation objects the type of this instance has.</summary>
		''' <returns>A list of all the EntityRelation objects the type of this instance has.</returns>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			Return New NicheRelations().GetAllRelations()
		End Function

		''' <summary>Adds the internals to the active context.</summary>
		Protected Overrides Sub AddInternalsToContext()
		End Sub

		''' <summary>Performs the insert action of a new Entity to the persistent storage.</summary>
		''' <returns>true if succeeded, false otherwise</returns>
		Protected Overrides Function InsertEntity() As Boolean
			' The insert runs in whatever transaction this entity currently belongs to.
			Dim dao As NicheDAO = CType(CreateDAOInstance(), NicheDAO)
			Return dao.AddNew(MyBase.Fields, MyBase.Transaction)
		End Function

		''' <summary>Performs the update action of an existing Entity to the persistent storage.</summary>
		''' <returns>true if succeeded, false otherwise</returns>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As NicheDAO = CType(CreateDAOInstance(), NicheDAO)
			Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction)
		End Function

		''' <summary>Performs the update action of an existing Entity to the persistent storage.</summary>
		''' <param name="updateRestriction">Predicate expression, meant for concurrency checks in an Update query</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Protected Overrides Function UpdateEntity(updateRestriction As IPredicate) As Boolean
			Dim dao As NicheDAO = CType(CreateDAOInstance(), NicheDAO)
			' The restriction goes to the DAO along with the fields, and the DAO's result is
			' returned unchanged, so an update the restriction rules out shows up as False.
			Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction, updateRestriction)
		End Function

		''' <summary>Initializes the class with empty data, as if it is a new Entity.</summary>
		''' <param name="validatorToUse">Validator to use.</param>
		Protected Overridable Sub InitClassEmpty(validatorToUse As IValidator)
			OnInitializing()
			MyBase.Fields = CreateFields()
			' Set after the fields exist; a new entity is saved through InsertEntity, not
			' UpdateEntity.
			MyBase.IsNew = True
			MyBase.Validator = validatorToUse
			InitClassMembers()
			OnInitialized()
		End Sub

		''' <summary>Creates entity fields object for this entity. Used in constructor to setup this entity in a polymorphic scenario.</summary>
		Protected Overridable Function CreateFields() As IEntityFields
			' Both init paths get their fields through this method, so an override changes the
			' field set for empty and fetched entities alike.
			Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.NicheEntity)
		End Function

		''' <summary>Creates a new transaction object</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		Protected Overrides Function CreateTransaction(levelOfIsolation As IsolationLevel, name As String) As ITransaction
			' Transactions created for this entity are of the application's own Transaction type.
			Return New EManager.HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		''' <summary>Creates the ITypeDefaultValue instance used to provide default values for value types which aren't of type nullable(of T)</summary>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function

		''' <summary>Gets all related data objects, stored by name. The name is the field name mapped onto the relation for that particular data element.</summary>
		''' <returns>Dictionary with per name the related referenced data element, which can be an entity collection or an entity or null/Nothing</returns>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			' Always empty, since no relations are mapped.
			Dim toReturn As New Dictionary(Of String, Object)()
			Return toReturn
		End Function

		''' <summary>Initializes the the entity and fetches the data related to the entity in this entity.</summary>
		''' <param name="nichetype">PK value for Niche which data should be fetched into this Niche object</param>
		''' <param name="validator">The validator object for this NicheEntity</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		Protected Overridable Sub InitClassFetch(nichetype As String, validator As IValidator, prefetchPathToUse As IPrefetchPath)
			OnInitializing()
			MyBase.Validator = validator
			InitClassMembers()
			' Fields must exist before Fetch, which writes the key into them. Here they are
			' created after InitClassMembers, the reverse of InitClassEmpty.
			MyBase.Fields = CreateFields()
			Dim wasSuccesful As Boolean = Fetch(nichetype, prefetchPathToUse, Nothing, Nothing)
			' A key with no matching row leaves the entity marked new, so a later save inserts it
			' instead of updating it.
			MyBase.IsNew = Not wasSuccesful
			OnInitialized()
		End Sub

		''' <summary>Initializes the class members</summary>
		Private Sub InitClassMembers()
			' Injection runs before OnInitClassMembersComplete, so that hook sees injected members
			' already set.
			PerformDependencyInjection()
			OnInitClassMembersComplete()
		End Sub

		''' <summary> Fetches the entity from the persistent storage. Fetch simply reads the entity into an EntityFields object.</summary>
		''' <param name="nichetype">PK value for Niche which data should be fetched into this Niche object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <param name="contextToUse">The context to add the entity to if the fetch was succesful.</param>
		''' <param name="excludedIncludedFields">The list of IEntityField objects which have to be excluded or included for the fetch.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Private Function Fetch(nichetype As String, prefetchPathToUse As IPrefetchPath, contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Dim fetchResult As Boolean
			Try
				OnFetch()
				Dim dao As IDao = CreateDAOInstance()
				' The key is written straight into the current field before the DAO call, because
				' the DAO receives this entity, not the key, and reads the key from its fields.
				' The forced write sets the value without the checks a normal property set would
				' run.
				MyBase.Fields(CInt(NicheFieldIndex.Nichetype)).ForcedCurrentValueWrite(nichetype)
				dao.FetchExisting(Me, MyBase.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' Success is judged by the fields' state after the call rather than by a return
				' value, so a key with no matching row yields False here.
				fetchResult = (MyBase.Fields.State = EntityState.Fetched)
			Finally
				OnFetchComplete()
			End Try
			Return fetchResult
		End Function

		''' <summary>Creates the DAO instance for this type</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateNicheDAO()
		End Function

		''' <summary>Creates the entity factory for this type.</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New NicheEntityFactory()
		End Function


		''' <summary> The relations object holding all relations of this entity with other entity classes.</summary>
		Public Shared ReadOnly Property Relations() As NicheRelations
			Get
				' Each call builds a new relations object; no instance is cached.
				Return New NicheRelations()
			End Get
		End Property


		''' <summary>The custom properties for this entity type.</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				' Returns the shared instance itself, so any change a caller makes is seen by
				' every NicheEntity.
				Return _customProperties
			End Get
		End Property

		''' <summary>Returns the full name for this entity.</summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()> _
		<Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				Return "NicheEntity"
			End Get
		End Property

		''' <summary>The custom properties for the type of this entity instance.</summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()> _
		<Browsable(False)> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				' Gives the shared type-level dictionary, not a copy per instance.
				Return NicheEntity.CustomProperties
			End Get
		End Property

		''' <summary>The field custom properties for this entity type.</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				' Same shared instance for all entities, as with CustomProperties.
				Return _fieldsCustomProperties
			End Get
		End Property

		''' <summary>The field custom properties for the type of this entity instance.</summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()> _
		<Browsable(False)> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return NicheEntity.FieldsCustomProperties
			End Get
		End Property

#Region "Class Property Declarations"
		''' <summary>Gets / sets the value of the 'Nichetype' field.</summary>
		Public Overridable Property Nichetype() As String
			Get
				' The field value is cast to String, so a null field comes back as Nothing.
				Return CType(GetValue((NicheFieldIndex.Nichetype), True), String)
			End Get
			Set(value As String)
				SetValue((NicheFieldIndex.Nichetype), value, True)
			End Set
		End Property

		''' <summary>Gets the type of the hierarchy this entity is in.</summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()> _
		<Browsable(False)> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property

		''' <summary>Gets or sets a value indicating whether this entity is a subtype</summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()> _
		<Browsable(False)> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property

		''' <summary>Returns the EntityType enum value for this entity.</summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()> _
		<Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return 10
			End Get
		End Property

#End Region

#Region "Custom Property Hashtable Setup"
		''' <summary> Fills the custom properties hashtables</summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			' Both dictionaries are created even though no entity-level properties are added, so
			' callers get an empty dictionary, not Nothing.
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			fieldHashtable = New Dictionary(Of String, String)() 
			
			' One empty per-field dictionary is stored under the field name, so a lookup by
			' "Nichetype" finds an entry rather than nothing.
			_fieldsCustomProperties.Add("Nichetype", fieldHashtable)
		End Sub
#End Region

		''' <summary>Class which contains the names of the members of this entity.</summary>
		Public NotInheritable Class MemberNames
			''' <summary>
			''' The private constructor keeps this holder of names from being instantiated.
			''' </summary>
			Private Sub New()
			End Sub
		End Class

	End Class
End Namespace
