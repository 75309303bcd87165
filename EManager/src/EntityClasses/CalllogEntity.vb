Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses.Interfaces

Imports EManager.DaoClasses
Imports EManager.FactoryClasses
Imports EManager.RelationClasses
Imports EManager.CollectionClasses
Imports EManager.HelperClasses

Namespace EntityClasses
	''' <summary>
	''' Entity class which represents the entity 'Calllog'.<br/><br/></summary>
	<Serializable()> _
	Public Class CalllogEntity
		Inherits CommonEntityBase
#Region "Class Member Declarations"
		Private WithEvents _projectoutsource As ProjectoutsourceEntity
		Private _alwaysFetchProjectoutsource As Boolean
		Private _alreadyFetchedProjectoutsource As Boolean
		Private _projectoutsourceReturnsNewIfNotFound As Boolean
		''' <summary>
		''' These are shared by all instances and filled once by the static constructor.
		''' </summary>
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))

#End Region

		''' <summary>
		''' Static CTor for setting up custom property hashtables. Is executed before the first instance of this entity class or derived classes is constructed.</summary>
		Shared Sub New()
			' This runs once per AppDomain, before any instance, so the shared dictionaries exist
			' before first use.
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary> CTor</summary>
		Public Sub New()
			Me.InitClassEmpty(Nothing)
		End Sub

		''' <summary> CTor</summary>
		''' <param name="callid">PK value for Calllog which data should be fetched into this Calllog object</param>
		Public Sub New(ByVal callid As System.String)
			Me.InitClassFetch(callid, Nothing, Nothing)
		End Sub

		''' <summary> CTor</summary>
		''' <param name="callid">PK value for Calllog which data should be fetched into this Calllog object</param>
		''' <param name="prefetchPathToUse"> The prefetch path to use for this fetch</param>
		Public Sub New(ByVal callid As System.String, ByVal prefetchPathToUse As IPrefetchPath)
			Me.InitClassFetch(callid, Nothing, prefetchPathToUse)
		End Sub

		''' <summary> CTor</summary>
		''' <param name="callid">PK value for Calllog which data should be fetched into this Calllog object</param>
		''' <param name="validator">The custom validator object for this CalllogEntity</param>
		Public Sub New(ByVal callid As System.String, ByVal validator As IValidator)
			Me.InitClassFetch(callid, validator, Nothing)
		End Sub

		''' <summary>Protected constructor, for (de)serialization</summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
			_projectoutsource = CType(info.GetValue("_projectoutsource", GetType(ProjectoutsourceEntity)), ProjectoutsourceEntity)
			If Not _projectoutsource Is Nothing Then
				' Only the entity and the flags are stored, so the AfterSave handler is attached
				' again here.
				AddHandler _projectoutsource.AfterSave, AddressOf OnEntityAfterSave
			End If
			_projectoutsourceReturnsNewIfNotFound = info.GetBoolean("_projectoutsourceReturnsNewIfNotFound")
			_alwaysFetchProjectoutsource = info.GetBoolean("_alwaysFetchProjectoutsource")
			_alreadyFetchedProjectoutsource = info.GetBoolean("_alreadyFetchedProjectoutsource")

			' This runs last, after all members are restored.
			FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
		End Sub

		''' <summary>Performs additional actions after the setting of the value of field with index passed in after the backing field was set in a derived class by a call 
		''' from a setter for a field, which will desynchronize other entities, fetches, etc.</summary>
		''' <param name="fieldIndex">Index of the field which is changed</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			Select Case CType(fieldIndex, CalllogFieldIndex)
				Case CalllogFieldIndex.Projectoutsourceid
					' The foreign key changed, so the linked project no longer matches. It is
					' detached and signalled, but the FK field is not reset because it already
					' holds the new value.
					DesetupSyncProjectoutsource(True, False)
					' Clearing the flag makes the next read of Projectoutsource fetch the project
					' for the new id.
					_alreadyFetchedProjectoutsource = False
				Case Else
					MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
			End Select
		End Sub

		''' <summary>Checks if any related data which has been previously prefetched using the path objects in the eventArgs parameter, which have been properly fetched and attached
		''' to this entity (if applicable) in the previous method call. This method is called to revive the related data in the newly deserialized object during re-activization of the
		''' deserialized graph. </summary>
		Protected Overrides Sub PostReadXmlFixups()
			' After an XML read, a project that came along with the data counts as fetched, so the
			' next read does not replace it with a database fetch.
			Me._alreadyFetchedProjectoutsource = (Not (Me._projectoutsource) Is Nothing)

		End Sub

		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			Dim toSerialize As IEntity = Nothing
			Dim toSerializeColl As IEntityCollection = Nothing

			toSerialize = Nothing

			toSerialize = Nothing

			' An entity marked for deletion stores Nothing instead of its project, but the three
			' flags are still written.
			If Me.MarkedForDeletion = False Then toSerialize = Me._projectoutsource
			' These key names must match the ones read in the deserialization constructor.
			info.AddValue("_projectoutsource", toSerialize)
			info.AddValue("_projectoutsourceReturnsNewIfNotFound", Me._projectoutsourceReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchProjectoutsource", Me._alwaysFetchProjectoutsource)
			info.AddValue("_alreadyFetchedProjectoutsource", Me._alreadyFetchedProjectoutsource)

			MyBase.GetObjectData(info, context)
		End Sub

		''' <summary>Sets the related entity property to the entity specified.</summary>
		''' <param name="propertyName">Name of the property.</param>
		''' <param name="entity">The entity to set the property to.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			Select Case propertyName
				Case "Projectoutsource"
					Me._alreadyFetchedProjectoutsource = True
					Me.Projectoutsource = CType(entity, ProjectoutsourceEntity)
			End Select
		End Sub

		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			Select Case fieldName
				Case "Projectoutsource"
					SetupSyncProjectoutsource(relatedEntity)
					OnRelatedEntitySet(relatedEntity, fieldName)
			End Select
		End Sub

		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "Projectoutsource"
					' The related entity started this unset, so it is not signalled again. The FK
					' field Projectoutsourceid is reset.
					DesetupSyncProjectoutsource(False, True)
					OnRelatedEntityUnset(relatedEntity, fieldName)
			End Select
		End Sub



		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			' Nothing depends on a call entry, so this list is always empty.
			Dim toReturn As New List(Of IEntity)()
			Return toReturn
		End Function

		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			Dim toReturn As New List(Of IEntity)()
			' The linked project is listed only when it is loaded; otherwise the list is empty.
			If Not _projectoutsource Is Nothing Then
				toReturn.Add(_projectoutsource)
			End If

			Return toReturn
		End Function

		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			Dim toReturn As New List(Of IEntityCollection)()
			Return toReturn
		End Function


		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="callid">PK value for Calllog which data should be fetched into this Calllog object</param>
		''' <returns>True if the fetch succeeded, false otherwise</returns>
		Public Overloads Function FetchUsingPK(ByVal callid As System.String) As Boolean
			Return FetchUsingPK(callid, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="callid">PK value for Calllog which data should be fetched into this Calllog object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <returns>True if the fetch succeeded, false otherwise</returns>
		Public Overloads Function FetchUsingPK(ByVal callid As System.String, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return FetchUsingPK(callid, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="callid">PK value for Calllog which data should be fetched into this Calllog object</param>
		''' <param name="contextToUse">Context to use for fetch</param>
		''' <returns>True if the fetch succeeded, false otherwise</returns>
		Public Overloads Function FetchUsingPK(ByVal callid As System.String, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			Return Fetch(callid, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="callid">PK value for Calllog which data should be fetched into this Calllog object</param>
		''' <param name="excludedIncludedFields">The ExcludeIncludeFieldsList instance to specify the fields to load which overrule prefetch path settings</param>
		''' <param name="contextToUse">Context to use for fetch</param>
		''' <returns>True if the fetch succeeded, false otherwise</returns>
		Public Overloads Function FetchUsingPK(ByVal callid As System.String, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(callid, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary>Refetches this entity from the persistent storage</summary>
		''' <returns>True if refetch succeeded, false otherwise</returns>
		Public Overrides Function Refetch() As Boolean
			' Refetch uses the current Callid, so changing the key first fetches a different row.
			Return Fetch(Me.Callid, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Tests original field value to determine if it was null or not</summary>
		''' <param name="fieldIndex">The fieldindex.</param>
		''' <returns>true is orignal value in field having defined name was null, false otherwise</returns>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As CalllogFieldIndex) As Boolean
			Return (CType(Me.Fields(fieldIndex), IEntityFieldCore).IsNull)
		End Function

		''' <summary>Tests current field value to determine if it's null or not</summary>
		''' <param name="fieldIndex">The fieldindex.</param>
		''' <returns>true is current value in field having defined name is null, false otherwise</returns>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As CalllogFieldIndex) As Boolean
			Return MyBase.CheckIfCurrentFieldValueIsNull(fieldIndex)
		End Function

		''' <summary>Gets a list of all the relations that exist for this entity.</summary>
		''' <returns>A list of all relations this entity has.</returns>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			Return (New CalllogRelations()).GetAllRelations()
		End Function

		''' <summary> Retrieves the related entity of type 'ProjectoutsourceEntity' which is related to this entity.</summary>
		''' <returns>ProjectoutsourceEntity</returns>
		Public Overridable Function GetSingleProjectoutsource() As ProjectoutsourceEntity
			Return GetSingleProjectoutsource(False)
		End Function


		''' <summary> Retrieves the related entity of type 'ProjectoutsourceEntity' which is related to this entity.</summary>
		''' <param name="forceFetch">When set to true it will always go to the database for a new fetch, otherwise only when this entity has no related entity yet.</param>
		''' <returns>ProjectoutsourceEntity</returns>
		Public Overridable Function GetSingleProjectoutsource(ByVal forceFetch As Boolean) As ProjectoutsourceEntity
			' A load runs when the project was never fetched, when forceFetch is set, or when
			' AlwaysFetchProjectoutsource is on. It is skipped while serializing, deserializing or
			' in design mode, and then the field is returned as it stands.
			If ( Not _alreadyFetchedProjectoutsource Or forceFetch Or _alwaysFetchProjectoutsource) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' When this is False, no query runs and success stays False, so the not-found
				' branch below decides what is linked.
				Dim shouldProcess As Boolean = CheckIfLazyLoadingShouldOccur(CalllogEntity.Relations.ProjectoutsourceEntityUsingProjectoutsourceid)
				Dim toReturn As New ProjectoutsourceEntity()
				If Me.ParticipatesInTransaction Then
					Me.Transaction.Add(toReturn)
				End If
				Dim success As Boolean = False
				If shouldProcess Then
					' The project is looked up by this entity's Projectoutsourceid value.
					success = toReturn.FetchUsingPK(Me.Projectoutsourceid)
				End If
				If success Then
					' Within an active context, the instance the context returns replaces the one
					' just fetched, so this entity links to that instance.
					If Not Me.ActiveContext Is Nothing Then
						toReturn = CType(Me.ActiveContext.Get(toReturn), ProjectoutsourceEntity)
					End If
					Me.Projectoutsource = toReturn
				Else
					' With ReturnsNewIfNotFound on (the default), a failed fetch links an empty
					' new entity. When lazy loading was declined, an already linked project is
					' kept and the empty one is only used if nothing is linked.
					If _projectoutsourceReturnsNewIfNotFound Then
						If shouldProcess OrElse Not shouldProcess AndAlso _projectoutsource Is Nothing Then
							Me.Projectoutsource = toReturn
						End If
					Else
						' With ReturnsNewIfNotFound off, a failed fetch clears the link, and the
						' property returns Nothing.
						Me.Projectoutsource = Nothing
					End If
				End If
				' success is False when the row is missing or lazy loading was declined, so the
				' flag stays False and the next read tries the fetch again.
				_alreadyFetchedProjectoutsource = success
				If Me.ParticipatesInTransaction AndAlso Not success Then
					Me.Transaction.Remove(toReturn)
				End If
			End If
			' This returns the field as it stands even when no load ran.
			Return _projectoutsource
		End Function


		''' <summary>
		''' Adds the internals to the context lists. This method is forwarded from the actual active context and should only be called from this method. Don't call this yourself, call
		''' ActiveContext.Add(Entity) instead, which will move the action to this method. 
		''' </summary>
		''' <remarks>Calling this method twice results in 
		''' undefined behavior.</remarks>
		Protected Overrides Sub AddInternalsToContext()
			If Not _projectoutsource Is Nothing Then
				_projectoutsource.ActiveContext = Me.ActiveContext
			End If
		End Sub

		''' <summary>Inserts a new entity into the persistent storage.</summary>
		Protected Overrides Function InsertEntity() As Boolean
			Dim dao As CalllogDAO = CType(CreateDAOInstance(), CalllogDAO)
			Return dao.AddNew(Me.Fields, Me.Transaction)
		End Function

		''' <summary>Updates the current entity in the persistent storage.</summary>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As CalllogDAO = CType(CreateDAOInstance(), CalllogDAO)
			Return dao.UpdateExisting(Me.Fields, Me.Transaction)
		End Function

		''' <summary>Updates the current entity in the persistent storage using a custom filter.</summary>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim dao As CalllogDAO = CType(CreateDAOInstance(), CalllogDAO)
			Return dao.UpdateExisting(Me.Fields, Me.Transaction, updateRestriction)
		End Function

		''' <summary>Initializes the class members</summary>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			OnInitializing()
			Me.Fields = Me.CreateFields()
			Me.IsNew = True
			Me.Validator = validatorToUse
			InitClassMembers()

			' Multiple -> set defaults
			Me.Callid = System.Guid.NewGuid().ToString()
			' The call date defaults to the local time at construction.
			Me.Calldate = DateTime.Now
			OnInitialized()
		End Sub

		''' <summary>
		''' Creates the fields object for this entity.
		''' </summary>
		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.CalllogEntity)
		End Function

		''' <summary>
		''' Creates a new Transaction object.
		''' </summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			Return New Transaction(levelOfIsolation, name)
		End Function

		''' <summary>
		''' Creates a new ITypeDefaultValue object.
		''' </summary>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function

		''' <summary>Creates a dictionary of already fetched related entities, referred to by field name.</summary>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			Dim toReturn As New Dictionary(Of String, Object)()
			' The key is added even when no project is loaded, with a Nothing value.
			toReturn.Add("Projectoutsource", _projectoutsource)
			Return toReturn
		End Function

		''' <summary>Initializes the class and fetches the data, using the ValidatorBase derived validator, for a Calllog object.</summary>
		''' <param name="validator">The validator which will be used for validating the data in this object.</param>
		Protected Overridable Sub InitClassFetch(ByVal callid As System.String, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			OnInitializing()
			Me.Validator = validator
			InitClassMembers()
			Me.Fields = Me.CreateFields()
			' Fetch, set IsNew accordingly 
			Dim wasSuccessful As Boolean = Fetch(callid, prefetchPathToUse, Nothing, Nothing)
			' A key that is not found leaves the entity marked new, so saving it later inserts
			' instead of updating.
			Me.IsNew = Not wasSuccessful
			OnInitialized()
		End Sub

		''' <summary>Initializes the class members</summary>
		Private Sub InitClassMembers()
			_projectoutsource = Nothing
			' By default a missing project yields an empty entity rather than Nothing.
			_projectoutsourceReturnsNewIfNotFound = True
			_alwaysFetchProjectoutsource = False
			' Nothing is loaded yet, so the first read of Projectoutsource triggers a fetch.
			_alreadyFetchedProjectoutsource = False

			PerformDependencyInjection()
			OnInitClassMembersComplete()
		End Sub

		''' <summary>Sets up the custom property hashtables.</summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			fieldHashtable = New Dictionary(Of String, String)()
			' Each field gets its own empty dictionary. Dictionary.Add throws on a duplicate key,
			' so each field name may appear only once.
			_fieldsCustomProperties.Add("Callid", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Calldate", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Callnote", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Projectoutsourceid", fieldHashtable)
		End Sub

		''' <summary>Removes the sync logic for member _projectoutsource</summary>
		''' <param name="signalRelatedEntity">if set to true it will call UnsetRelatedEntity on _projectoutsource, otherwise it will not</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to _projectoutsource</param>
		Private Sub DesetupSyncProjectoutsource(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			Me.PerformDesetupSyncRelatedEntity( _projectoutsource, New PropertyChangedEventHandler( AddressOf OnProjectoutsourcePropertyChanged ), "Projectoutsource", CalllogEntity.Relations.ProjectoutsourceEntityUsingProjectoutsourceid, True, signalRelatedEntity, "Calllog", resetFKFields, New Integer() { CInt(CalllogFieldIndex.Projectoutsourceid) } )
			' The field is cleared only after the framework has used it to undo the sync.
			_projectoutsource = Nothing
		End Sub

		''' <summary>setups the sync logic for member _projectoutsource</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncProjectoutsource(ByVal relatedEntity As IEntity)
			' When a different project is assigned, the old link is removed first, signalling the
			' old entity and resetting the FK fields, so only one project is ever linked.
			If Not _projectoutsource Is relatedEntity Then
				DesetupSyncProjectoutsource(True, True)
				_projectoutsource = CType(relatedEntity, ProjectoutsourceEntity)
				' The fetched flag goes with the new link, so the framework can tell a loaded project
				' from one assigned in code.
				Me.PerformSetupSyncRelatedEntity( _projectoutsource, New PropertyChangedEventHandler( AddressOf OnProjectoutsourcePropertyChanged ), "Projectoutsource", CalllogEntity.Relations.ProjectoutsourceEntityUsingProjectoutsourceid, True, _alreadyFetchedProjectoutsource, New String() {  } )
			End If
		End Sub

		''' <summary>Handles property changed events of related entities and relays them.</summary>
		''' <param name="sender">The related entity which fired the event.</param>
		''' <param name="e">The PropertyChangedEventArgs instance.</param>
		Private Sub OnProjectoutsourcePropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
			Select Case e.PropertyName
				Case Else
			End Select
		End Sub

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="callid">PK value for Calllog which data should be fetched into this Calllog object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <param name="contextToUse">The context to use for this fetch, which overrules the default context</param>
		''' <returns>True if the fetch succeeded, false otherwise</returns>
		Private Function Fetch(ByVal callid As System.String, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Try
				OnFetch()
				Dim dao As IDao = Me.CreateDAOInstance()
				' The key is written into field 0 before FetchExisting so the DAO fetches by the
				' given callid.
				CType(Me.Fields(0), IEntityFieldCore).ForcedCurrentValueWrite(callid)
				dao.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' A missing row does not throw; it leaves the state other than Fetched and the
				' method returns False.
				Return (Me.Fields.State = EntityState.Fetched)
			Finally
				' OnFetchComplete runs even when the DAO throws, keeping it paired with OnFetch.
				OnFetchComplete()
			End Try
		End Function

		''' <summary>Creates the DAO instance for this type</summary>
		Protected Overrides Function CreateDAOInstance() As IDao 
			Return DAOFactory.CreateCalllogDAO()
		End Function

		''' <summary>Creates a new instance of the factory related to this entity</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory 
			Return New CalllogEntityFactory()
		End Function

#Region "Property Getter for Collection of Related Entities"

#End Region

#Region "Property Getter for RelationCollections"

#End Region

#Region "Property Getters for Prefetch Paths"

#End Region

#Region "Custom Property Hashtable Setup"
		''' <summary> The relations object holding all relations of this entity with other entity classes.</summary>
		Public Shared ReadOnly Property Relations() As CalllogRelations
			Get
				' Each access builds a new relations object.
				Return New CalllogRelations()
			End Get
		End Property

		''' <summary>CustomProperty hashtable containing custom properties for this entity type</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property

		''' <summary> Returns a new IPrefetchPathElement object which contains an in-memory collection which will be filled with the related entities objects of this entity trough the relation defined
		''' by the propertyname passed in.</summary>
		Public Shared ReadOnly Property PrefetchPathProjectoutsource() As IPrefetchPathElement
			Get
				' Each access returns a new element with its own empty collection, so prefetch
				' paths never share results.
				Return New PrefetchPathElement(New EManager.CollectionClasses.ProjectoutsourceCollection(), CalllogEntity.Relations.ProjectoutsourceEntityUsingProjectoutsourceid, CInt(EntityType.CalllogEntity), 13, 0, Nothing, Nothing, Nothing, "Projectoutsource", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Returns the full name for this entity, which is important for the DAO to find persistence info for this entity.</summary>
		<XmlIgnore()> _
		<Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				Return "CalllogEntity"
			End Get
		End Property

		''' <summary>CustomProperty hashtable containing custom properties for the parent entity of type 'Calllog' </summary>
		<XmlIgnore()> _
		<Browsable(False)> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				Return CalllogEntity.CustomProperties
			End Get
		End Property

		''' <summary>Hashtable containing hashtables for fields containing custom properties </summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property

		''' <summary>Hashtable containing hashtables for fields containing custom properties </summary>
		<Browsable(False)> _
		<XmlIgnore()> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return CalllogEntity.FieldsCustomProperties
			End Get
		End Property
#End Region

#Region "Entity Field Definitions"
		''' <summary> The Callid property of the Entity Calllog<br/><br/></summary>
		''' <remarks>Mapped on field: 'Calllog.Callid'.<br/>Table field type characteristics (type, precision, scale, length): Varchar, 0, 0, 64.<br/>Table field behavior characteristics (is nullable, is PK, is identity): false, true, false</remarks>
		Public Overridable Property Callid() As System.String 
			Get
				Return CType(Me.GetValue(CalllogFieldIndex.Callid, True), System.String)
			End Get
			Set
				SetValue(CalllogFieldIndex.Callid, value, True)
			End Set
		End Property

		''' <summary> The Calldate property of the Entity Calllog<br/><br/></summary>
		''' <remarks>Mapped on field: 'Calllog.Calldate'.<br/>Table field type characteristics (type, precision, scale, length): Date, 0, 0, 0.<br/>Table field behavior characteristics (is nullable, is PK, is identity): false, false, false</remarks>
		Public Overridable Property Calldate() As System.DateTime 
			Get
				Return CType(Me.GetValue(CalllogFieldIndex.Calldate, True), System.DateTime)
			End Get
			Set
				SetValue(CalllogFieldIndex.Calldate, value, True)
			End Set
		End Property

		''' <summary> The Callnote property of the Entity Calllog<br/><br/></summary>
		''' <remarks>Mapped on field: 'Calllog.Callnote'.<br/>Table field type characteristics (type, precision, scale, length): Text, 0, 0, 0.<br/>Table field behavior characteristics (is nullable, is PK, is identity): false, false, false</remarks>
		Public Overridable Property Callnote() As System.String 
			Get
				Return CType(Me.GetValue(CalllogFieldIndex.Callnote, True), System.String)
			End Get
			Set
				SetValue(CalllogFieldIndex.Callnote, value, True)
			End Set
		End Property

		''' <summary> The Projectoutsourceid property of the Entity Calllog<br/><br/></summary>
		''' <remarks>Mapped on field: 'Calllog.Projectoutsourceid'.<br/>Table field type characteristics (type, precision, scale, length): Varchar, 0, 0, 64.<br/>Table field behavior characteristics (is nullable, is PK, is identity): false, false, false</remarks>
		Public Overridable Property Projectoutsourceid() As System.String 
			Get
				Return CType(Me.GetValue(CalllogFieldIndex.Projectoutsourceid, True), System.String)
			End Get
			Set
				SetValue(CalllogFieldIndex.Projectoutsourceid, value, True)
			End Set
		End Property

		''' <summary> Gets / sets related entity of type 'ProjectoutsourceEntity'. This property is not visible in databound grids.</summary>
		<Browsable(False)> _
		Public Overridable Property Projectoutsource() As ProjectoutsourceEntity
			Get
				Return GetSingleProjectoutsource(False)
			End Get
			Set(ByVal value As ProjectoutsourceEntity)
				' During deserialization the link is made directly. Otherwise the change goes
				' through the related entity, which is passed this entity under the name
				' "Calllog".
				If Me.IsDeserializing Then
					SetupSyncProjectoutsource(value)
				Else
					If value Is Nothing Then
						' Setting Nothing when no project is linked does nothing.
						If Not _projectoutsource Is Nothing Then
							_projectoutsource.UnsetRelatedEntity(Me, "Calllog")
						End If
					Else
						CType(value, IEntity).SetRelatedEntity(Me, "Calllog")
					End If
				End If
			End Set
		End Property

		''' <summary> Gets / sets the lazy loading flag for Projectoutsource. When set to true, Projectoutsource is always refetched from the 
		''' persistent storage. When set to false, the data is only fetched the first time Projectoutsource is accessed.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchProjectoutsource() As Boolean
			Get
				Return _alwaysFetchProjectoutsource
			End Get
			Set(ByVal value As Boolean)
				' When True, every read of Projectoutsource goes to the database.
				_alwaysFetchProjectoutsource = value
			End Set
		End Property

		''' <summary> Gets / sets the flag to what should be returned by the property Projectoutsource when no related entity was found: a new entity or Nothing.</summary>
		<Browsable(False)> _
		Public Property ProjectoutsourceReturnsNewIfNotFound() As Boolean
			Get
				Return _projectoutsourceReturnsNewIfNotFound
			End Get
			Set(ByVal value As Boolean)
				_projectoutsourceReturnsNewIfNotFound = value
			End Set
		End Property

		''' <summary> Gets the type of the hierarchy this entity is in.</summary>
		<Browsable(False)> _
		<XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property

		''' <summary> Gets whether this entity is a subtype.</summary>
		<Browsable(False)> _
		<XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property

		''' <summary>Returns the EntityType enum value for this entity.</summary>
		<Browsable(False)> _
		<XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return CInt(EntityType.CalllogEntity)
			End Get
		End Property

#End Region

#Region " Custom Methods and Properties "

#End Region

		''' <summary>Names of the related members of this entity.</summary>
		Public NotInheritable Class MemberNames
			Public Shared ReadOnly Projectoutsource As String = "Projectoutsource"

			''' <summary>
			''' The private constructor prevents instances; only the shared name is meant for use.
			''' </summary>
			Private Sub New()
			End Sub
		End Class

	End Class
End Namespace
