Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Runtime.Serialization

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.CollectionClasses
Imports EManager.RelationClasses
Imports EManager.HelperClasses
Imports EManager.FactoryClasses
Imports EManager.DaoClasses


Namespace EntityClasses
	''' <summary>
	''' Entity class which represents the entity 'Reminder'.<br/><br/>
	''' </summary>
	<Serializable()>
	Public Class ReminderEntity
		Inherits CommonEntityBase
		
#Region "Class Member Declarations"
		Private WithEvents _contactreminder As ContactreminderCollection
		Private _alwaysFetchContactreminder, _alreadyFetchedContactreminder As Boolean
		Private WithEvents _contactCollectionViaContactreminder As ContactCollection
		Private _alwaysFetchContactCollectionViaContactreminder, _alreadyFetchedContactCollectionViaContactreminder As Boolean

		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

		''' <summary> Static CTor for setting up custom property hashtables. Is executed before the first instance of this entity class or derived classes is constructed. </summary>
		Shared Sub New()
			' The shared constructor fills both custom-property dictionaries once per type, before
			' any instance exists. Every ReminderEntity reads the same dictionaries, so a change
			' made through one instance shows up in all of them.
			SetupCustomPropertyHashtables
		End Sub
		
		''' <summary> CTor</summary>
		Public Sub New()
			' A new entity gets no database row here. InitClassEmpty marks it new and gives it a
			' fresh Guid string as its Id.
			InitClassEmpty(Nothing)
		End Sub

		''' <summary> CTor</summary>
		''' <param name="id"></param>
		Public Sub New(ByVal id As System.String)
			' This constructor fetches the row at once. If no row has this id, the entity stays
			' new and keeps the id, so saving it inserts a row under that id.
			InitClassFetch(id, Nothing, Nothing)
		End Sub

		''' <summary> CTor</summary>
		''' <param name="id"></param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		Public Sub New(ByVal id As System.String, ByVal prefetchPathToUse As IPrefetchPath)
			InitClassFetch(id, Nothing, prefetchPathToUse)
		End Sub

		''' <summary> CTor</summary>
		''' <param name="id"></param>
		''' <param name="validator">The custom validator object for this ReminderEntity</param>
		Public Sub New(ByVal id As System.String, ByVal validator As IValidator)
			InitClassFetch(id, validator, Nothing)
		End Sub

		''' <summary> Protected CTor for deserialization</summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' The deserialization constructor rebuilds the two related collections and their
			' flags. The key names read here must match, one for one, the names written in
			' GetObjectData. A renamed key on either side makes GetValue or GetBoolean throw.
			MyBase.New(info, context)

			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor
			' __LLBLGENPRO_USER_CODE_REGION_END

			_contactreminder = CType(info.GetValue("_contactreminder", GetType(ContactreminderCollection)), ContactreminderCollection)
			_alwaysFetchContactreminder = info.GetBoolean("_alwaysFetchContactreminder")
			_alreadyFetchedContactreminder = info.GetBoolean("_alreadyFetchedContactreminder")

			_contactCollectionViaContactreminder = CType(info.GetValue("_contactCollectionViaContactreminder", GetType(ContactCollection)), ContactCollection)
			_alwaysFetchContactCollectionViaContactreminder = info.GetBoolean("_alwaysFetchContactCollectionViaContactreminder")
			_alreadyFetchedContactCollectionViaContactreminder = info.GetBoolean("_alreadyFetchedContactCollectionViaContactreminder")

			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor_AdditionalCustomFields

			' __LLBLGENPRO_USER_CODE_REGION_END

			Me.FixupDeserialization(FieldInfoProviderSingleton.GetInstance, PersistenceInfoProviderSingleton.GetInstance)
		End Sub


		''' <summary>Performs the desync setup when an FK field has been changed.</summary>
		''' <param name = "fieldIndex">The fieldIndex.</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			Dim toCheck As ReminderFieldIndex = CType(fieldIndex, ReminderFieldIndex)

			MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
		End Sub

		''' <summary>This function is called when the uniqueness of an entity has been changed in a postreadxml</summary>
		Protected Overrides Sub PostReadXmlFixups()
			' After an XML read, a collection counts as fetched only if it holds items. If the XML
			' held no contact links, the flag stays False and the next access queries the
			' database.
			_alreadyFetchedContactreminder = (_contactreminder.Count > 0)
			_alreadyFetchedContactCollectionViaContactreminder = (_contactCollectionViaContactreminder.Count > 0)

		End Sub

		''' <summary>Used for serialization of the entity.</summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			Dim toSerialize As IEntity
			Dim toSerializeCollection As IEntityCollection = Nothing
			toSerialize = Nothing
			toSerializeCollection = Nothing
			' A deleted entity does not carry its related collections into the stream. Only the
			' flags are written for it.
			If Not Me.MarkedForDeletion Then
				toSerializeCollection = _contactreminder
			End If
			info.AddValue("_contactreminder", toSerializeCollection)
			info.AddValue("_alwaysFetchContactreminder", _alwaysFetchContactreminder)
			info.AddValue("_alreadyFetchedContactreminder", _alreadyFetchedContactreminder)
			toSerializeCollection = Nothing
			If Not Me.MarkedForDeletion Then
				toSerializeCollection = _contactCollectionViaContactreminder
			End If
			info.AddValue("_contactCollectionViaContactreminder", toSerializeCollection)
			info.AddValue("_alwaysFetchContactCollectionViaContactreminder", _alwaysFetchContactCollectionViaContactreminder)
			info.AddValue("_alreadyFetchedContactCollectionViaContactreminder", _alreadyFetchedContactCollectionViaContactreminder)

			' The base class adds its own data, including the fields, after this entity's values.
			' All keys share one SerializationInfo, so they must not collide.
			MyBase.GetObjectData(info, context)

		End Sub	

		''' <summary>Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.</summary>
		''' <remarks>Used by prefetch path logic.</remarks>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			Select Case propertyName
				Case "Contactreminder"
					' The flag is set even when entity is Nothing. A prefetch that found no rows
					' therefore still counts as fetched, and the property does not fall back to a
					' lazy load.
					_alreadyFetchedContactreminder = True
					If entity IsNot Nothing Then
						' This goes through the Contactreminder property, which calls
						' GetMultiContactreminder(False). Because the flag was set one line
						' earlier, that call does not query the database unless
						' AlwaysFetchContactreminder is True.
						Me.Contactreminder.Add(DirectCast(entity, ContactreminderEntity))
					End If
				Case "ContactCollectionViaContactreminder"
					_alreadyFetchedContactCollectionViaContactreminder = True
					If entity IsNot Nothing Then
						Me.ContactCollectionViaContactreminder.Add(DirectCast(entity, ContactEntity))
					End If

			End Select
		End Sub

		''' <summary>Sets the entity to the specified related entity as a value to the property specified by the fieldname. If the property is a collection, it will set the entity passed on as the value to foreign key field</summary>
		''' <param name="relatedEntity">Entity to set as related entity</param>
		''' <param name="fieldName">Name of the property to set the entity to.</param>
		''' <remarks>Used by prefetch path logic.</remarks>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			' Only "Contactreminder" is handled here. Any other fieldName, including
			' "ContactCollectionViaContactreminder", falls through and nothing happens.
			Select Case fieldName
				Case "Contactreminder"
					_contactreminder.Add(DirectCast(relatedEntity, ContactreminderEntity))
					' __LLBLGENPRO_USER_CODE_REGION_START SetRelatedEntity_Contactreminder
					' __LLBLGENPRO_USER_CODE_REGION_END
					OnRelatedEntitySet(relatedEntity, fieldName)


			End Select
		End Sub

		''' <summary>Unsets the related entity which matches with the fieldname,.</summary>
		''' <param name="relatedEntity">Entity to unset as related entity</param>
		''' <param name="fieldName">Name of the property to unset the relation for.</param>
		''' <param name="signalRelatedEntityManyToOne">when set it will force unset the related entity (if the cardinality r1:1)</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "Contactreminder"
					' The removal acts on the private collection directly, so no lazy fetch runs
					' first. signalRelatedEntityManyToOne is passed on unchanged.
					MyBase.PerformRelatedEntityRemoval(DirectCast(_contactreminder, IEntityCollection), relatedEntity, signalRelatedEntityManyToOne)
					OnRelatedEntityUnset(relatedEntity, fieldName)


			End Select
		End Sub

		''' <summary>Gets all related entities of type 'CommonEntityBase' for which their FK fields are located in the entity represented by this entity</summary>
		''' <returns>List with all available related entity/entities of type CommonEntityBase</returns>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			' This list is always empty because this entity holds no foreign key to another
			' entity. Its relations run from Contactreminder back to it.
			Dim toReturn as New List(Of IEntity)()

			Return toReturn
		End Function

		''' <summary>Gets all related entities of type 'CommonEntityBase' for which their FK fields are located in this entity or in the same table in case of an inherited Entity</summary>
		''' <returns>List with all available related entity/entities of type CommonEntityBase</returns>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			Dim toReturn as New List(Of IEntity)()

			Return toReturn
		End Function

		''' <summary> Gets a list of all directly related Entity Collections within this Entity</summary>
		''' <remarks>The collections do not have to be filled, used for convenience</remarks>
		''' <returns>A List of IEntityCollection instances</returns>
		Public Overrides Function GetMemberEntityCollections() as List(Of IEntityCollection)
			Dim toReturn as New List(Of IEntityCollection)
			' Only the Contactreminder collection is listed here. The many-to-many contact
			' collection is not returned.
			toReturn.Add(_contactreminder)


			Return toReturn
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="id">PK value for Reminder which data should be fetched into this Reminder object</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal id As System.String) As Boolean
			return FetchUsingPK(id, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="id">PK value for Reminder which data should be fetched into this Reminder object</param>
		''' <param name="prefetchPathToUse">Prefetch path to use.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal id As System.String, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			return FetchUsingPK(id, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="id">PK value for Reminder which data should be fetched into this Reminder object</param>
		''' <param name="prefetchPathToUse">Prefetch path to use.</param>
		''' <param name="contextToUse">Context to use for fetch</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal id As System.String, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			return Fetch(id, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="id">PK value for Reminder which data should be fetched into this Reminder object</param>
		''' <param name="prefetchPathToUse">Prefetch path to use.</param>
		''' <param name="contextToUse">Context to use for fetch</param>
		''' <param name="excludedIncludedFields">The ExcludeIncludeFieldsList instance to specify which fields to include or to exclude from the fetch.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal id As System.String, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			' __LLBLGENPRO_USER_CODE_REGION_START FetchUsingPK
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return Fetch(id, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function
		
		''' <summary>Refetches this entity using the current primary key value.</summary>
		Public Overrides Function Refetch() As Boolean
			' The refetch uses the current in-memory Id. If Id was changed since the last fetch,
			' this loads the row for the new value.
			return Fetch(Me.Id, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Tests if the originally fetched field value of the field specified by fieldIndex is equal to the db NULL value.</summary>
		''' <param name="fieldIndex">Index of the field to test when it's value is equal to DB NULL.</param>
		''' <returns>True if original value of the field of the entity represents a DB NULL value, false otherwise.</returns>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As ReminderFieldIndex) As Boolean
			return DirectCast(Fields(fieldIndex), IEntityFieldCore).IsNull
		End Function
		''' <summary>Tests if the current field value of the field specified by fieldIndex is equal to the db NULL value.</summary>
		''' <param name="fieldIndex">Index of the field to test.</param>
		''' <returns>True if the current value of the field of the entity is NULL, false otherwise</returns>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As ReminderFieldIndex) As Boolean
			return Me.CheckIfCurrentFieldValueIsNull(fieldIndex)
		End Function

		''' <summary>Retrieves all related entities having a relation to the current entity, whether it's related via a foreign key field in that related entity or via a foreign key field in the current entity or via a foreign key field in a third entity.</summary>
		''' <returns>List of all the related entities of the current entity</returns>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			Return New ReminderRelations().GetAllRelations
		End Function

		''' <summary>Retrieves all related entities of type 'ContactreminderEntity' using the relation the related entity has to this entity. </summary>
		''' <remarks>This method is lazy loaded. To force a reload from the persistent storage, set forceFetch to true. </remarks>
		''' <param name="forceFetch">When set to true it will always reload the related entities from the persistent storage</param><returns>EntityCollection with related entities</returns>
		Public Function GetMultiContactreminder(ByVal forceFetch As Boolean) As ContactreminderCollection
			Return GetMultiContactreminder(forceFetch, _contactreminder.EntityFactoryToUse, Nothing)
		End Function
		''' <summary>Retrieves all related entities of type 'ContactreminderEntity' using the relation the related entity has to this entity. </summary>
		''' <remarks>This method is lazy loaded. To force a reload from the persistent storage, set forceFetch to true. </remarks>
		''' <param name="forceFetch">When set to true it will always reload the related entities from the persistent storage</param>
		''' <param name="entityFactoryToUse">Factory to use when creating the collection, when not specified the factory from the collection used in construction is used</param><returns>EntityCollection with related entities</returns>
		Public Function GetMultiContactreminder(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As ContactreminderCollection
			return GetMultiContactreminder(forceFetch, entityFactoryToUse, Nothing)
		End Function
		''' <summary>Retrieves all related entities of type 'ContactreminderEntity' using the relation the related entity has to this entity. </summary>
		''' <remarks>This method is lazy loaded. To force a reload from the persistent storage, set forceFetch to true. </remarks>
		''' <param name="forceFetch">When set to true it will always reload the related entities from the persistent storage</param>
		''' <param name="Filter">PredicateExpression to limit the entities returned.</param>
		''' <returns>EntityCollection with related entities</returns>
		Public Function GetMultiContactreminder(ByVal forceFetch As Boolean, ByVal Filter as IPredicateExpression) As ContactreminderCollection
			Return GetMultiContactreminder(forceFetch, _contactreminder.EntityFactoryToUse, Filter)
		End Function
		''' <summary>Retrieves all related entities of type 'ContactreminderEntity' using the relation the related entity has to this entity. </summary>
		''' <remarks>This method is lazy loaded. To force a reload from the persistent storage, set forceFetch to true. </remarks>
		''' <param name="forceFetch">When set to true it will always reload the related entities from the persistent storage</param>
		''' <param name="Filter">PredicateExpression to limit the entities returned.</param>
		''' <param name="entityFactoryToUse">Factory to use when creating the collection, when not specified the factory from the collection used in construction is used</param><returns>EntityCollection with related entities</returns>

		Public Overridable Function GetMultiContactreminder(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter as IPredicateExpression) As ContactreminderCollection
			' A fetch runs when the collection was never fetched, when forceFetch is True, or when
			' AlwaysFetch is on. It is skipped while the entity is serializing, deserializing or
			' in design mode. In those cases the current contents are returned without a query. Or
			' evaluates all three operands, which is harmless because they are plain booleans.
			If ((Not _alreadyFetchedContactreminder) Or forceFetch Or _alwaysFetchContactreminder) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				' The collection joins this entity's transaction, so the related fetch runs in the
				' same transaction as the entity.
				If MyBase.ParticipatesInTransaction AndAlso Not _contactreminder.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_contactreminder)
				End If
				' Without forceFetch, the collection is not cleared before the fetch, so items
				' already in it stay and fetched rows are added. With forceFetch, it is cleared
				' first. The setting is reset to False afterwards so later direct GetMulti calls
				' clear as usual.
				_contactreminder.SuppressClearInGetMulti=not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					' The given factory replaces the collection's factory for all later fetches,
					' not only this one.
					_contactreminder.EntityFactoryToUse = entityFactoryToUse
				End If
				' This loads the Contactreminder rows that point at this reminder. This entity is
				' passed as the many-to-one side, and Filter narrows the result further when it is
				' not Nothing.
				_contactreminder.GetMultiManyToOne(Nothing, Me, Filter)
				_contactreminder.SuppressClearInGetMulti=False
				' The flag is set only after GetMultiManyToOne returns. If the fetch throws, the
				' flag stays False and the next access tries again.
				_alreadyFetchedContactreminder = True
			End If
			' __LLBLGENPRO_USER_CODE_REGION_START GetMultiContactreminder
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return _contactreminder
		End Function

		''' <summary> Sets the collection parameters for the collection for 'Contactreminder'. These settings will be taken into account
		''' when the property Contactreminder is requested or GetMultiContactreminder is called. </summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, pass Null for no sorting.</param>
		Public Overridable Sub SetCollectionParametersContactreminder(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersContactreminder
			' __LLBLGENPRO_USER_CODE_REGION_END
			_contactreminder.SortClauses=sortClauses
			' These settings are only stored. They take effect at the next fetch and do not reload
			' the collection.
			_contactreminder.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'ContactEntity' using a relation of type 'M:N' </summary>
		''' <remarks>This method is lazy loaded. To force a reload from the persistent storage, set forceFetch to true. </remarks>
		''' <param name="forceFetch">When set to true it will always reload the related entities from the persistent storage</param><returns>EntityCollection with related entities</returns>		
		Public Function GetMultiContactCollectionViaContactreminder(ByVal forceFetch as Boolean) As ContactCollection
			return GetMultiContactCollectionViaContactreminder(forceFetch, _contactCollectionViaContactreminder.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'ContactEntity' using a relation of type 'M:N' </summary>
		''' <remarks>This method is lazy loaded. To force a reload from the persistent storage, set forceFetch to true. </remarks>
		''' <param name="forceFetch">When set to true it will always reload the related entities from the persistent storage</param>
		''' <param name="entityFactoryToUse">Factory to use when creating the collection, when not specified the factory from the collection used in construction is used</param><returns>EntityCollection with related entities</returns>
		Public Overridable Function GetMultiContactCollectionViaContactreminder(ByVal forceFetch as Boolean ,ByVal entityFactoryToUse As IEntityFactory ) As ContactCollection
			' The guard and the transaction handling match GetMultiContactreminder. The difference
			' is that contacts are reached through the Contactreminder link table.
			If ((Not _alreadyFetchedContactCollectionViaContactreminder) Or forceFetch Or _alwaysFetchContactCollectionViaContactreminder) AndAlso Not MyBase.IsSerializing  AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _contactCollectionViaContactreminder.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_contactCollectionViaContactreminder)
				End If
				Dim myFilter As IPredicateExpression
				Dim myCollectionRelations As IRelationCollection = new RelationCollection()
				myFilter = new PredicateExpression()

				' The join runs Reminder to Contactreminder to Contact. The alias
				' "__ReminderEntity__" is the same one the prefetch path uses at 557.
				myCollectionRelations.Add(Relations.ContactreminderEntityUsingReminderid, "__ReminderEntity__", "Contactreminder_", JoinHint.None)
				myCollectionRelations.Add(ContactreminderEntity.Relations.ContactEntityUsingContactid, "Contactreminder_", String.Empty, JoinHint.None)
				' The filter keeps only link rows for this reminder's Id. A reminder with no links
				' gives an empty collection, not Nothing.
				myFilter.Add(New FieldCompareValuePredicate(ReminderFields.Id, ComparisonOperator.Equal, Me.Id, "__ReminderEntity__"))
				' As in GetMultiContactreminder, without forceFetch the existing contacts are
				' kept, and the setting is reset after the fetch.
				Me._contactCollectionViaContactreminder.SuppressClearInGetMulti=not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_contactCollectionViaContactreminder.EntityFactoryToUse = entityFactoryToUse
				End If
				_contactCollectionViaContactreminder.GetMulti(myFilter, myCollectionRelations)
				Me._contactCollectionViaContactreminder.SuppressClearInGetMulti=False
				_alreadyFetchedContactCollectionViaContactreminder = True
			End If
			' __LLBLGENPRO_USER_CODE_REGION_START GetMultiContactCollectionViaContactreminder
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return _contactCollectionViaContactreminder
		End Function

		''' <summary> Sets the collection parameters for the collection for 'ContactCollectionViaContactreminder'. These settings will be taken into account
		''' when the property ContactCollectionViaContactreminder is requested or GetMultiContactCollectionViaContactreminder is called. </summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, pass Null for no sorting.</param>
		Public Overridable Sub SetCollectionParametersContactCollectionViaContactreminder(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersContactCollectionViaContactreminder
			' __LLBLGENPRO_USER_CODE_REGION_END
			Me._contactCollectionViaContactreminder.SortClauses=sortClauses
			Me._contactCollectionViaContactreminder.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub

		Protected Overrides Sub AddInternalsToContext()
			' Both collections get this entity's context, so related entities fetched through them
			' use the same context as the reminder.
			Me._contactreminder.ActiveContext = Me.ActiveContext
			Me._contactCollectionViaContactreminder.ActiveContext = Me.ActiveContext
		End Sub

		Protected Overrides Function InsertEntity() As Boolean
			' A new DAO is created for each insert. It writes the current Fields within the
			' entity's Transaction, if there is one.
			Dim dao As ReminderDAO = DirectCast(Me.CreateDAOInstance, ReminderDAO)
			' __LLBLGENPRO_USER_CODE_REGION_START InsertMethodPreCode
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return dao.AddNew(Fields, Transaction)
			' __LLBLGENPRO_USER_CODE_REGION_START InsertMethod
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Function

		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As ReminderDAO = DirectCast(Me.CreateDAOInstance, ReminderDAO)
			' __LLBLGENPRO_USER_CODE_REGION_START UpdateMethodPreCode
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return dao.UpdateExisting(Fields, Transaction)
			' __LLBLGENPRO_USER_CODE_REGION_START UpdateMethod
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Function

		''' <summary>
		''' This overload passes updateRestriction to the DAO as an extra condition on the UPDATE.
		''' </summary>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim dao As ReminderDAO = DirectCast(Me.CreateDAOInstance, ReminderDAO)
			' __LLBLGENPRO_USER_CODE_REGION_START UpdateDirectMethodPreCode
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return dao.UpdateExisting(Fields, Transaction, updateRestriction)
			' __LLBLGENPRO_USER_CODE_REGION_START UpdateDirectMethod
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Function	

		''' <summary>Initializes this entity for a new object setup.</summary>
		''' <param name="validatorToUse">The validator object to use.</param>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			' Fields must exist before Id is set at 410, because the Id setter writes into Fields.
			' IsNew is set before the fields are filled, so a later save inserts.
			OnInitializing()
			Me.Fields = CreateFields()
			Me.IsNew=True
			Me.Validator = validatorToUse
			InitClassMembers()
			' A new entity always gets a 36-character Guid string as its Id, for example
			' 8-4-4-4-12 hex digits with hyphens. Callers that need a specific id must overwrite
			' it before saving.
			Me.Id = System.Guid.NewGuid().ToString()
			' __LLBLGENPRO_USER_CODE_REGION_START InitClassEmpty_AdditionalPostInit
			' __LLBLGENPRO_USER_CODE_REGION_END
			OnInitialized()
		End sub

		''' <summary>Creates the EntityFields object implementation which is to be used with this entity. Is used as a single point of definition
		''' Override in inheriting classes when the Fields object has to be a specific subclass with additional functionality. </summary>
		''' <returns>the entity fields object to use.</returns>
		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ReminderEntity)
		End Function
		
		''' <summary>Creates a new transaction object.</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		''' <returns></returns>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction
			Return New Transaction (levelOfIsolation, name)
		End Function

		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function
		
		''' <summary>Gets the dictionary of related entities. Mainly for temporary storage / inspection of prefetched related entities</summary>
		''' <returns>Related entities dictionary</returns>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			Dim toReturn As New Dictionary(Of String, Object)()
			toReturn.Add("Contactreminder", _contactreminder)
			toReturn.Add("ContactCollectionViaContactreminder", _contactCollectionViaContactreminder)

			Return toReturn
		End Function


		''' <summary>Initializes this entity for a fetch</summary>
		''' <param name="id"></param><param name="validator">The validator object for this ReminderEntity</param><param name="prefetchPathToUse">The eager loading filter to use</param>
		Protected Overridable Sub InitClassFetch(ByVal id As System.String, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			' In the fetch path, InitClassMembers runs before Fields is created, the reverse of
			' InitClassEmpty. The collections do not depend on Fields.
			OnInitializing()
			Me.Validator = validator
			InitClassMembers()
			Me.Fields = CreateFields()
			' Fetch writes id into the fields before it queries. After a failed fetch the entity
			' still carries that id.
			Dim success As Boolean = Fetch(id, prefetchPathToUse, Nothing, Nothing)
			' A missing row does not throw. It leaves IsNew True, so callers must check IsNew or
			' the FetchUsingPK result to tell "found" from "not found".
			Me.IsNew=Not(success)

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassFetch_AdditionalInitAfterFetch
			' __LLBLGENPRO_USER_CODE_REGION_END			
			OnInitialized()
		End Sub

		

		''' <summary>Initializes the class members</summary>
		Private Sub InitClassMembers()
			' The collection records this reminder as its containing entity under the name
			' "Reminder".
			_contactreminder = New ContactreminderCollection(New ContactreminderEntityFactory())
			_contactreminder.SetContainingEntityInfo(Me, "Reminder")
			_alwaysFetchContactreminder = False
			_alreadyFetchedContactreminder = False
			_contactCollectionViaContactreminder = New ContactCollection(New ContactEntityFactory())
			_alwaysFetchContactCollectionViaContactreminder = False
			_alreadyFetchedContactCollectionViaContactreminder = False
			' Dependency injection runs after both collections and flags exist, so injected code
			' can use them.
			PerformDependencyInjection()
			OnInitClassMembersComplete()
		End Sub

		''' <summary>Sets up the custom properties hashtables.</summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			' Each of the 13 fields gets its own empty dictionary. The keys must match the field
			' property names exactly, because they are looked up by name.
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Id", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Enddate", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Description", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Subject", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Recurrencepattern", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Remindertype", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Startdate", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Reminderinfo", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Status", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Label", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Location", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Eventtype", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Allday", fieldHashtable)
		End Sub
	
		''' <summary>Fetches the contents of this entity from the persistent storage using the passed in parameters or inline parameters</summary>
		Private Function Fetch( id As System.String, prefetchPathToUse As IPrefetchPath, contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Try
				OnFetch()
				Dim dao As IDao = Me.CreateDAOInstance()
				Dim success As Boolean
				' Field index 0 is written as the primary key. FetchExisting gets no id argument,
				' so the DAO reads the key from the fields. If the field order ever changes, index
				' 0 must still be Id.
				Me.Fields(0).ForcedCurrentValueWrite(id)
				dao.FetchExisting(Me, Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' Success depends on the field state, not on an exception. A missing row returns
				' False.
				success = (EntityState.Fetched=Me.Fields.State)
				' __LLBLGENPRO_USER_CODE_REGION_START FetchUsingPKCustom				' __LLBLGENPRO_USER_CODE_REGION_END
				return Success
			Finally
				' OnFetchComplete runs even when the DAO call throws, so OnFetch and
				' OnFetchComplete always come in pairs.
				OnFetchComplete()
			End Try
		End Function

		''' <summary>Creates a new instance of the DAO class for this entity</summary>
		''' <returns>the DAO instance for this entity</returns>
		Protected Overrides Function CreateDAOInstance() As IDao 
			Return DAOFactory.CreateReminderDAO()
		End Function

		''' <summary>Creates a new instance of the factory related to this entity</summary>
		''' <returns>factory to use</returns>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory 
			Return New ReminderEntityFactory()
		End Function


#Region "Class Property Declarations"
		''' <summary>The relations object holding all relations of this entity with other entity classes.</summary>
		Public Shared ReadOnly Property Relations() As ReminderRelations
			Get
				' Each access builds a new ReminderRelations object, so relations taken from it
				' are not shared between calls.
				Return New ReminderRelations()
			End Get
		End Property

		''' <summary>Returns a new IPrefetchPathElement object which contains in it the information to prefetch the related entities of type 'Contactreminder' for this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathContactreminder() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New ContactreminderCollection(), Relations.ContactreminderEntityUsingReminderid, 15, 5, 0, Nothing, Nothing, Nothing, "Contactreminder", RelationType.OneToMany)
			End Get
		End Property

		''' <summary>Returns a new IPrefetchPathElement object which contains in it the information to prefetch the related entities of type 'Contact' over the m:n relation defined between this entity and the entity.</summary>
		Public Shared ReadOnly Property PrefetchPathContactCollectionViaContactreminder() As IPrefetchPathElement
			Get
				Dim relationsToUse as IRelationCollection = New RelationCollection
				' The alias here must match the one used in the lazy M:N fetch at 343, so both
				' paths build the same join.
				relationsToUse.Add(Relations.ContactreminderEntityUsingReminderid, "__ReminderEntity__", String.Empty, JoinHint.None)
				relationsToUse.Add(ContactreminderEntity.Relations.ContactEntityUsingContactid)
				Return New PrefetchPathElement(New ContactCollection(),
					Relations.ContactreminderEntityUsingReminderid, 15, 4, 0, Nothing, Nothing, relationsToUse, 
						"ContactCollectionViaContactreminder", RelationType.ManyToMany
				)
			End Get
		End Property

		''' <summary>The name of this entity</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As System.String
			Get
				' This name is a fixed string, so renaming the class does not change it.
				return "ReminderEntity"
			End Get
		End Property
		''' <summary>The custom properties for the type of this entity instance.</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				return ReminderEntity.CustomProperties
			End Get
		End Property

		''' <summary>The custom properties for the type of this entity.</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property

		''' <summary>Returns the custom properties hashtable per field</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property

		''' <summary>Returns the custom properties hashtable per field for the type of this entity instance.</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return ReminderEntity.FieldsCustomProperties
			End Get
		End Property

		''' <summary>The Id property of the Entity Reminder<br/><br/></summary>
		Public Overridable Property Id() As System.String
			Get
				' The value is read through GetValue with the field index. The index must match
				' the field order used by CreateFields.
				Return CType(GetValue(ReminderFieldIndex.Id, True), System.String)
			End Get
			Set
				SetValue(ReminderFieldIndex.Id, value, True)
			End Set
		End Property

		''' <summary>The Enddate property of the Entity Reminder<br/><br/></summary>
		Public Overridable Property Enddate() As System.DateTime
			Get
				Return CType(GetValue(ReminderFieldIndex.Enddate, True), System.DateTime)
			End Get
			Set
				SetValue(ReminderFieldIndex.Enddate, value, True)
			End Set
		End Property

		''' <summary>The Description property of the Entity Reminder<br/><br/></summary>
		Public Overridable Property Description() As System.String
			Get
				Return CType(GetValue(ReminderFieldIndex.Description, True), System.String)
			End Get
			Set
				SetValue(ReminderFieldIndex.Description, value, True)
			End Set
		End Property

		''' <summary>The Subject property of the Entity Reminder<br/><br/></summary>
		Public Overridable Property Subject() As System.String
			Get
				Return CType(GetValue(ReminderFieldIndex.Subject, True), System.String)
			End Get
			Set
				SetValue(ReminderFieldIndex.Subject, value, True)
			End Set
		End Property

		''' <summary>The Recurrencepattern property of the Entity Reminder<br/><br/></summary>
		Public Overridable Property Recurrencepattern() As System.String
			Get
				Return CType(GetValue(ReminderFieldIndex.Recurrencepattern, True), System.String)
			End Get
			Set
				SetValue(ReminderFieldIndex.Recurrencepattern, value, True)
			End Set
		End Property

		''' <summary>The Remindertype property of the Entity Reminder<br/><br/></summary>
		Public Overridable Property Remindertype() As System.String
			Get
				Return CType(GetValue(ReminderFieldIndex.Remindertype, True), System.String)
			End Get
			Set
				SetValue(ReminderFieldIndex.Remindertype, value, True)
			End Set
		End Property

		''' <summary>The Startdate property of the Entity Reminder<br/><br/></summary>
		Public Overridable Property Startdate() As System.DateTime
			Get
				Return CType(GetValue(ReminderFieldIndex.Startdate, True), System.DateTime)
			End Get
			Set
				SetValue(ReminderFieldIndex.Startdate, value, True)
			End Set
		End Property

		''' <summary>The Reminderinfo property of the Entity Reminder<br/><br/></summary>
		Public Overridable Property Reminderinfo() As System.String
			Get
				Return CType(GetValue(ReminderFieldIndex.Reminderinfo, True), System.String)
			End Get
			Set
				SetValue(ReminderFieldIndex.Reminderinfo, value, True)
			End Set
		End Property

		''' <summary>The Status property of the Entity Reminder<br/><br/></summary>
		Public Overridable Property Status() As System.Int32
			Get
				Return CType(GetValue(ReminderFieldIndex.Status, True), System.Int32)
			End Get
			Set
				SetValue(ReminderFieldIndex.Status, value, True)
			End Set
		End Property

		''' <summary>The Label property of the Entity Reminder<br/><br/></summary>
		Public Overridable Property Label() As System.Int32
			Get
				Return CType(GetValue(ReminderFieldIndex.Label, True), System.Int32)
			End Get
			Set
				SetValue(ReminderFieldIndex.Label, value, True)
			End Set
		End Property

		''' <summary>The Location property of the Entity Reminder<br/><br/></summary>
		Public Overridable Property Location() As System.String
			Get
				Return CType(GetValue(ReminderFieldIndex.Location, True), System.String)
			End Get
			Set
				SetValue(ReminderFieldIndex.Location, value, True)
			End Set
		End Property

		''' <summary>The Eventtype property of the Entity Reminder<br/><br/></summary>
		Public Overridable Property Eventtype() As System.Int32
			Get
				Return CType(GetValue(ReminderFieldIndex.Eventtype, True), System.Int32)
			End Get
			Set
				SetValue(ReminderFieldIndex.Eventtype, value, True)
			End Set
		End Property

		''' <summary>The Allday property of the Entity Reminder<br/><br/></summary>
		Public Overridable Property Allday() As System.Int32
			Get
				Return CType(GetValue(ReminderFieldIndex.Allday, True), System.Int32)
			End Get
			Set
				SetValue(ReminderFieldIndex.Allday, value, True)
			End Set
		End Property

		''' <summary>Represents the navigator which is mapped onto the association 'Reminder - Contactreminder' </summary>
		Public Overridable ReadOnly Property Contactreminder() As ContactreminderCollection
			Get
				' Reading this property can query the database. It does so the first time, and
				' every time AlwaysFetchContactreminder is True.
				Return GetMultiContactreminder(False)
			End Get
		End Property

		''' <summary>Gets / sets whether the contained collection 'Contactreminder' should be fetched completely if the property is accessed for the first time. When set to true, the collection will always be refetched. Default value is False.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchContactreminder() As Boolean
			Get
				Return _alwaysFetchContactreminder
			End Get
			Set
				' When True, every read of Contactreminder reloads from the database but keeps
				' items already in memory, because the property passes forceFetch False.
				_alwaysFetchContactreminder = value
			End Set
		End Property

		''' <summary>Represents the navigator which is mapped onto the M:N association table with the name Contactreminder, to get a collection of related entities of type 'Contact'.</summary>
		Public Overridable ReadOnly Property ContactCollectionViaContactreminder() As ContactCollection
			Get
				' Like Contactreminder, reading this property runs the M:N join query on first
				' access.
				Return GetMultiContactCollectionViaContactreminder(False)
			End Get
		End Property

		''' <summary>Gets / sets whether the contained collection 'ContactCollectionViaContactreminder' should be fetched completely if the property is accessed for the first time. When set to true, the collection will always be refetched. Default value is False.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchContactCollectionViaContactreminder() As Boolean
			Get
				Return _alwaysFetchContactCollectionViaContactreminder
			End Get
			Set
				_alwaysFetchContactCollectionViaContactreminder = value
			End Set
		End Property

		''' <summary>Gets the type of the inheritance hierarchy this entity is in.</summary>
		<Browsable(False), XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property

		<Browsable(False), XmlIgnore()>  _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property

		''' <summary>Returns the integer value of the entity type</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return 15
			End Get
		End Property

#End Region

		''' <summary>Member names of the related members of this entity.</summary>
		Public NotInheritable Class MemberNames
			''' <summary>Member name Contactreminder</summary>
			Public Shared ReadOnly Contactreminder As String = "Contactreminder"
			''' <summary>Member name ContactCollectionViaContactreminder</summary>
			Public Shared ReadOnly ContactCollectionViaContactreminder As String = "ContactCollectionViaContactreminder"

			''' <summary>
			''' The private constructor prevents instances. MemberNames only exposes shared name
			''' constants, and these must match the names handled in SetRelatedEntityProperty.
			''' </summary>
			Private Sub New()
			End Sub
		End Class

	End Class
End Namespace
