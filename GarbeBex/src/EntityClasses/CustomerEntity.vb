Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.Runtime.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports GarbeBex.DatabaseSpecific
Imports GarbeBex.FactoryClasses
Imports GarbeBex.HelperClasses
Imports GarbeBex.RelationClasses


Namespace EntityClasses
    ''' <summary>
    ''' Entity class which represents the entity 'Customer'.<br/><br/>
    ''' </summary>
    <Serializable(), _
    System.Xml.Serialization.XmlSchemaProviderAttribute("GetEntitySchema")> _
    Public Class CustomerEntity
        Inherits EntityBase2


		Public Sub Save(ByVal ConnectionString As String)
			' In VB, a Nothing string compares equal to "", so a missing connection string also
			' returns silently. Nothing is saved and no exception is raised.
			If (ConnectionString = "") Then Exit Sub
			Using Adapter As DataAccessAdapter = New GarbeBex.DatabaseSpecific.DataAccessAdapter
				Adapter.ConnectionString = ConnectionString
				' True re-reads the row after the save, so the entity holds the database values,
				' including any set by the database, once the save completes.
				Adapter.SaveEntity(Me, True)
				Adapter.CloseConnection()
			End Using
		End Sub

		Public Sub DeleteEntity(ByVal ConnectionString As String)
			If (ConnectionString = "") Then Exit Sub
			Using Adapter As DataAccessAdapter = New GarbeBex.DatabaseSpecific.DataAccessAdapter
				Adapter.ConnectionString = ConnectionString
				Adapter.DeleteEntity(Me)
				Adapter.CloseConnection()
			End Using
		End Sub

		Public Shared Function GetAll(ByVal ConnectionString As String) As EntityCollection(Of CustomerEntity)
			' An empty connection string returns Nothing, not an empty collection, so callers must
			' check for Nothing before iterating.
			If (ConnectionString = "") Then Return Nothing
			Dim entities As EntityCollection(Of CustomerEntity) = New EntityCollection(Of CustomerEntity)

			' PrefetchPathModule builds a new element on each access, so every call gets its own
			' path and collection.
			Dim pref As IPrefetchPath2 = New PrefetchPath2(EntityType.CustomerEntity)
			pref.Add(PrefetchPathModule)

			Using Adapter As DataAccessAdapter = New GarbeBex.DatabaseSpecific.DataAccessAdapter
				Adapter.ConnectionString = ConnectionString
				' A Nothing filter fetches every customer row. The prefetch path fills each
				' customer's Module collection in the same call.
				Adapter.FetchEntityCollection(entities, Nothing, pref)
				Adapter.CloseConnection()
			End Using
			Return entities
		End Function

		Public Shared Function GetCustomer(CustomerEmail As String, ByVal ConnectionString As String) As CustomerEntity
			' Either value empty, or Nothing, returns Nothing. Or evaluates both comparisons,
			' which is harmless because both are plain string tests.
			If (CustomerEmail = "" Or ConnectionString = "") Then Return Nothing
			Dim entity As CustomerEntity = New CustomerEntity(CustomerEmail)

			Dim pref As IPrefetchPath2 = New PrefetchPath2(EntityType.CustomerEntity)
			pref.Add(PrefetchPathModule)

			Using Adapter As DataAccessAdapter = New GarbeBex.DatabaseSpecific.DataAccessAdapter
				Adapter.ConnectionString = ConnectionString
				' The result of FetchEntity is discarded here. When no row matches, the caller
				' still gets a new entity that holds only the Email passed in. Use CustomerExist
				' to tell found from not found.
				Adapter.FetchEntity(entity, pref)
				Adapter.CloseConnection()
			End Using
			Return entity
		End Function

		Public Shared Function CustomerExist(CustomerEmail As String, ByVal ConnectionString As String) As Boolean
			' Returning Nothing from a Boolean function yields False, so an empty e-mail or
			' connection string reports that no customer exists.
			If (CustomerEmail = "" Or ConnectionString = "") Then Return Nothing
			Dim entity As CustomerEntity = New CustomerEntity(CustomerEmail)
			Dim ret As Boolean

			Dim pref As IPrefetchPath2 = New PrefetchPath2(EntityType.CustomerEntity)
			pref.Add(PrefetchPathModule)

			Using Adapter As DataAccessAdapter = New GarbeBex.DatabaseSpecific.DataAccessAdapter
				Adapter.ConnectionString = ConnectionString
				' FetchEntity returns True only when a row with this Email is found. The modules
				' are prefetched as well, but only the Boolean is passed back to the caller.
				ret = Adapter.FetchEntity(entity, pref)
			End Using
			Return ret
		End Function

        ''' <summary>
        ''' The shared dictionaries are built once, before any instance or shared member of the type
        ''' is used.
        ''' </summary>
        Shared Sub New()
            SetupCustomPropertyHashtables()
        End Sub
        ''' <summary> CTor</summary>
        Public Sub New()
            MyBase.New("CustomerEntity")
            Me.InitClassEmpty(CreateValidator(), CreateFields())
        End Sub

        ''' <summary> CTor</summary>
        ''' <param name="entityFields">Fields object to set as the fields for this entity.</param>
        Public Sub New(ByVal entityFields As IEntityFields2)
            MyBase.New("CustomerEntity")
            Me.SetName("CustomerEntity")
            Me.InitClassEmpty(CreateValidator(), entityFields)
        End Sub

        ''' <summary> CTor</summary>
        ''' <param name="entityValidator">The custom validator object for this CustomerEntity</param>
        Public Sub New(ByVal entityValidator As IValidator)
            MyBase.New("CustomerEntity")
            Me.InitClassEmpty(entityValidator, CreateFields())
        End Sub

        ''' <summary> CTor</summary>
        ''' <param name="emailValue"></param>
        Public Sub New(ByVal emailValue As System.String)
            MyBase.New("CustomerEntity")
            Me.InitClassEmpty(CreateValidator(), CreateFields())
            ' Email is set only after InitClassEmpty has created the fields. The assignment goes
            ' through SetNewFieldValue, so the Email sync logic runs here too, while both
            ' navigators are still Nothing.
            Me.Email = emailValue
        End Sub

        ''' <summary> CTor</summary>
        ''' <param name="emailValue"></param>
        ''' <param name="entityValidator">The custom validator object for this CustomerEntity</param>
        Public Sub New(ByVal emailValue As System.String, ByVal entityValidator As IValidator)
            MyBase.New("CustomerEntity")
            Me.InitClassEmpty(entityValidator, CreateFields())
            Me.Email = emailValue
        End Sub

        ''' <summary>Protected CTor for deserialization</summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            ' These keys must match the names written in GetObjectData. A key that is renamed on
            ' only one side makes info.GetValue throw during deserialization.
            _module = CType(info.GetValue("_module", GetType(EntityCollection(Of ModuleEntity))), EntityCollection(Of ModuleEntity))
            _customer = CType(info.GetValue("_customer", GetType(CustomerEntity)), CustomerEntity)
            If Not _customer Is Nothing Then
                ' The AfterSave handler is attached only to related customers that were actually
                ' restored. A Nothing value leaves the navigator unset.
                AddHandler _customer.AfterSave, AddressOf OnEntityAfterSave
            End If
            _customer_ = CType(info.GetValue("_customer_", GetType(CustomerEntity)), CustomerEntity)
            If Not _customer_ Is Nothing Then
                AddHandler _customer_.AfterSave, AddressOf OnEntityAfterSave
            End If

            ' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor
            ' __LLBLGENPRO_USER_CODE_REGION_END
            MyBase.FixupDeserialization(FieldInfoProviderSingleton.GetInstance())
        End Sub


        ''' <summary>Sets the value of a new field. Can be extended to add custom field value validation logic</summary>
        ''' <param name="fieldIndex">Index of field of which the value is to be set</param>
        ''' <param name="value">new value.</param>
        ''' <returns>true if setting the value succeeded without problem, false otherwise</returns>
        Public Overrides Function SetNewFieldValue(ByVal fieldIndex As Integer, ByVal value As Object) As Boolean
            Dim toReturn As Boolean = MyBase.SetNewFieldValue(fieldIndex, value, False)
            ' The sync and PostFieldValueSetAction run only when the base set succeeded and the
            ' index is a defined CustomerFieldIndex. Any other index returns the base result
            ' untouched.
            If toReturn AndAlso System.Enum.IsDefined(GetType(CustomerFieldIndex), fieldIndex) Then
                Select Case CType(fieldIndex, CustomerFieldIndex)
                    ' Customer and Customer_ are both keyed on Email, so a new Email unlinks both
                    ' of them. Passing False for resetFKFields keeps the Email value that was just
                    ' set. Passing True signals each related entity.
                    Case CustomerFieldIndex.Email

                        ' ----- Desetup sync for the Many-to-one related entity called Customer, using field Email for this sync. Now the related field(s) is(are) set to null
                        Me.DesetupSyncCustomer(True, False)

                        ' ----- Desetup sync for the Many-to-one related entity called Customer_, using field Email for this sync. Now the related field(s) is(are) set to null
                        Me.DesetupSyncCustomer_(True, False)
                End Select
                PostFieldValueSetAction(toReturn, Fields(fieldIndex).Name)
            End If
            Return toReturn
        End Function

        ''' <summary>Sets the value of the property mapped to the related entity of the type specified.</summary>
        ''' <param name="propertyName">Name of the property which maps to the related entity of the type specified.</param>
        ''' <param name="entity">entity to set as a related entity</param>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
        Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As System.String, ByVal entity As IEntity2)
            Select Case propertyName
                Case "Module"
                    ' This adds to the Module collection rather than replacing it, so repeated
                    ' calls append. Names other than these three fall through without effect.
                    Me.[Module].Add(CType(entity, ModuleEntity))
                Case "Customer"
                    Me.Customer = CType(entity, CustomerEntity)
                Case "Customer_"
                    Me.Customer_ = CType(entity, CustomerEntity)
            End Select
        End Sub

        ''' <summary>Gets the instance to a related entity or collection mapped on the navigator specified, using the name of the field sitting under the navigator and pointing to a related entity or collection.
        ''' If the navigator specified isn't found, an exception is thrown. </summary>
        ''' <param name="relatedEntity">Related entity instance to set as a related entity</param>
        ''' <param name="fieldName">Name of the field mapped onto a navigator, which is used for mapping the navigator specified onto the field pointing to the related entity, so the inverse mapping can be made. Also used to find the type of the related entity to return to add to.</param>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
        Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity2, ByVal fieldName As String)
            ' Each branch links the entity first and raises OnRelatedEntitySet afterwards.
            ' Unlisted field names fall through without effect.
            Select Case fieldName
                Case "Module"
                    Me.[Module].Add(CType(relatedEntity, ModuleEntity))
                    OnRelatedEntitySet(relatedEntity, fieldName)
                Case "Customer"
                    Me.SetupSyncCustomer(relatedEntity)
                    OnRelatedEntitySet(relatedEntity, fieldName)
                Case "Customer_"
                    Me.SetupSyncCustomer_(relatedEntity)
                    OnRelatedEntitySet(relatedEntity, fieldName)
            End Select
        End Sub

        ''' <summary>Unsets the relation pointed to by the fieldname specified and removes the entity passed from the relation. 
        ''' If the navigator specified isn't found, an exception is thrown. </summary>
        ''' <param name="relatedEntity">Related entity instance to unset as a related entity</param>
        ''' <param name="fieldName">Name of the field mapped onto a navigator, which is used for binding the field specified onto the navigator, which holds the entity of which this entity is removed.</param>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
        Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity2, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
            Select Case fieldName
                Case "Module"
                    ' The module is removed from the Module collection.
                    ' signalRelatedEntityManyToOne decides whether the module is told about the
                    ' removal.
                    MyBase.PerformRelatedEntityRemoval(Me.[Module], relatedEntity, signalRelatedEntityManyToOne)
                    OnRelatedEntityUnset(relatedEntity, fieldName)
                Case "Customer"
                    ' False avoids calling back into the related entity, which started this unset.
                    ' True resets the Email field, which is listed as the FK field in
                    ' DesetupSyncCustomer.
                    Me.DesetupSyncCustomer(False, True)
                    OnRelatedEntityUnset(relatedEntity, fieldName)
                Case "Customer_"
                    ' This follows the same rule as the Customer case: no call back to the related
                    ' entity, and Email is reset as the FK field.
                    Me.DesetupSyncCustomer_(False, True)
                    OnRelatedEntityUnset(relatedEntity, fieldName)
            End Select
        End Sub

        ''' <summary>
        ''' No entity is listed here, so the related modules reach the ORM only through
        ''' GetMemberEntityCollections.
        ''' </summary>
        Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity2)
            Dim toReturn As List(Of IEntity2) = New List(Of IEntity2)()

            Return toReturn
        End Function

        ''' <summary>
        ''' Only the two many-to-one customers are listed, and only when set. The Module collection
        ''' is reported through GetMemberEntityCollections.
        ''' </summary>
        Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity2)
            Dim toReturn As List(Of IEntity2) = New List(Of IEntity2)()
            If Not _customer Is Nothing Then
                toReturn.Add(_customer)
            End If
            If Not _customer_ Is Nothing Then
                toReturn.Add(_customer_)
            End If

            Return toReturn
        End Function

        Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection2)
            Dim toReturn As List(Of IEntityCollection2) = New List(Of IEntityCollection2)()
            toReturn.Add(Me.[Module])

            Return toReturn
        End Function

        ''' <summary> Gets a list of all entity fields which aren't declared 'protected' and aren't marked as [NonSerialized].</summary>
        ''' <param name="info">The serialization info object to add the data to.</param>
        ''' <param name="context">The serialization context.</param>
        Public Overrides Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            Dim entityCollectionsToSkipInSerialization As IEntityCollection2 = Nothing
            entityCollectionsToSkipInSerialization = Nothing
            ' An empty Module collection is written as Nothing. The deserializing constructor can
            ' therefore read Nothing into _module, and the Module getter rebuilds it on first
            ' access.
            If ((Not _module Is Nothing) AndAlso _module.Count > 0) Then
                entityCollectionsToSkipInSerialization = _module
            End If
            info.AddValue("_module", entityCollectionsToSkipInSerialization)
            info.AddValue("_customer", _customer)
            info.AddValue("_customer_", _customer_)


            MyBase.GetObjectData(info, context)
        End Sub


        ''' <summary> Will test for both the current field value of field specified by the parameter,
        ''' as well as the original field value of this field for the null state. 
        ''' Postfetch and after save this method can be used to test for null, even if the 
        ''' fields are already populated with new values. </summary>
        ''' <param name="fieldIndex">zero based field index, which has to point to a field</param>
        ''' <returns>true if both the current field's value and the old field's value are null. The original
        ''' field value is the value stored in the database. The current field value is the value which can currently
        ''' in the entity. So before Save, the current value is mostly equal to the original value. Comparison is
        ''' done with the 'Is' operator</returns>
        Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As CustomerFieldIndex) As Boolean
            Return Fields(fieldIndex).IsNull
        End Function

        ''' <summary> Will test for both the current field value of field specified by the parameter,
        ''' as well as the original field value of this field for the null state.
        ''' Postfetch and after save this method can be used to test for null, even if the 
        ''' fields are already populated with new values.</summary>
        ''' <param name="fieldIndex">zero based field index, which has to point to a field</param>
        ''' <returns>true if both the current field's value and the old field's value are null. The original
        ''' field value is the value stored in the database. The current field value is the value which can currently
        ''' in the entity. So before Save, the current value is mostly equal to the original value. Comparison is
        ''' done with the 'Is' operator</returns>
        Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As CustomerFieldIndex) As Boolean
            Return MyBase.CheckIfCurrentFieldValueIsNull(fieldIndex)
        End Function

        ''' <summary>Retrieves all related entities of type 'ModuleEntity' using relations the RelationCollection points to.</summary>
        ''' <returns>ResultsetFields object to use in the GetMulti() method call.</returns>
        Public Overridable Function GetRelationInfoModule() As IRelationPredicateBucket
            Dim bucketToReturn As IRelationPredicateBucket = New RelationPredicateBucket()
            ' This matches Module rows whose Email equals this customer's Email. For example, a
            ' customer with Email a@x matches only modules stored with a@x.
            bucketToReturn.PredicateExpression.Add(New FieldCompareValuePredicate(EntityFieldFactory.Create(ModuleFieldIndex.Email), Nothing, ComparisonOperator.Equal, Me.Email))

            Return bucketToReturn
        End Function

        ''' <summary>Retrieves all related entities of type 'CustomerEntity' using relations the RelationCollection points to.</summary>
        ''' <returns>ResultsetFields object to use in the GetMulti() method call.</returns>
        Public Overridable Function GetRelationInfoCustomer() As IRelationPredicateBucket
            Dim bucketToReturn As IRelationPredicateBucket = New RelationPredicateBucket()
            ' Both customer relations compare Customer.Email with this entity's own Email, so the
            ' bucket selects rows that share this key.
            bucketToReturn.PredicateExpression.Add(New FieldCompareValuePredicate(EntityFieldFactory.Create(CustomerFieldIndex.Email), Nothing, ComparisonOperator.Equal, Me.Email))

            Return bucketToReturn
        End Function

        ''' <summary>Retrieves all related entities of type 'CustomerEntity' using relations the RelationCollection points to.</summary>
        ''' <returns>ResultsetFields object to use in the GetMulti() method call.</returns>
        Public Overridable Function GetRelationInfoCustomer_() As IRelationPredicateBucket
            Dim bucketToReturn As IRelationPredicateBucket = New RelationPredicateBucket()
            bucketToReturn.PredicateExpression.Add(New FieldCompareValuePredicate(EntityFieldFactory.Create(CustomerFieldIndex.Email), Nothing, ComparisonOperator.Equal, Me.Email))

            Return bucketToReturn
        End Function


        ''' <summary>Creates the fields object for this type. Is also used in constructors.</summary>
        Protected Overridable Function CreateFields() As IEntityFields2
            Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.CustomerEntity)
        End Function

        ''' <summary>Creates a new Entityfactory capable of creating instances of the right type for this hierarchy</summary>
        ''' <returns>ready to use EntityFactory</returns>
        Protected Overrides Function CreateEntityFactory() As IEntityFactory2
            Return New CustomerEntityFactory()
        End Function

        ''' <summary>Adds the internals to the active context.</summary>
        Protected Overrides Sub AddInternalsToContext()
            If Not _module Is Nothing Then
                _module.ActiveContext = MyBase.ActiveContext
            End If
            If Not _customer Is Nothing Then
                _customer.ActiveContext = MyBase.ActiveContext
            End If
            If Not _customer_ Is Nothing Then
                _customer_.ActiveContext = MyBase.ActiveContext
            End If

        End Sub

        ''' <summary>Initializes the class members</summary>
        Protected Overridable Sub InitClassMembers()
            _module = Nothing
            _customer = Nothing
            _customer_ = Nothing

            ' __LLBLGENPRO_USER_CODE_REGION_START InitClassMembers
            ' __LLBLGENPRO_USER_CODE_REGION_END
        End Sub

        ''' <summary> Sets up the custom property hashtables. </summary>
        Private Shared Sub SetupCustomPropertyHashtables()
            ' This runs once from the shared constructor. The dictionaries are shared by every
            ' instance, and Add throws on a duplicate key, so a repeated field name fails type
            ' initialization.
            _customProperties = New Dictionary(Of String, String)()
            _fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()

			' __LLBLGENPRO_USER_CODE_REGION_START SetupCustomPropertyHashtables
            ' __LLBLGENPRO_USER_CODE_REGION_END
            Dim fieldHashtable As Dictionary(Of String, String) = Nothing
            ' Each field name gets its own empty dictionary, so a lookup by any of these names
            ' finds an entry even when no custom properties are defined.
            fieldHashtable = New Dictionary(Of String, String)()
            _fieldsCustomProperties.Add("Name", fieldHashtable)
            fieldHashtable = New Dictionary(Of String, String)()
            _fieldsCustomProperties.Add("Address", fieldHashtable)
            fieldHashtable = New Dictionary(Of String, String)()
            _fieldsCustomProperties.Add("City", fieldHashtable)
            fieldHashtable = New Dictionary(Of String, String)()
            _fieldsCustomProperties.Add("Zip", fieldHashtable)
            fieldHashtable = New Dictionary(Of String, String)()
            _fieldsCustomProperties.Add("State", fieldHashtable)
            fieldHashtable = New Dictionary(Of String, String)()
            _fieldsCustomProperties.Add("County", fieldHashtable)
            fieldHashtable = New Dictionary(Of String, String)()
            _fieldsCustomProperties.Add("Country", fieldHashtable)
            fieldHashtable = New Dictionary(Of String, String)()
            _fieldsCustomProperties.Add("Email", fieldHashtable)
            fieldHashtable = New Dictionary(Of String, String)()
            _fieldsCustomProperties.Add("Password", fieldHashtable)
            fieldHashtable = New Dictionary(Of String, String)()
            _fieldsCustomProperties.Add("Ftp", fieldHashtable)
            fieldHashtable = New Dictionary(Of String, String)()
            _fieldsCustomProperties.Add("Ftppassword", fieldHashtable)
            fieldHashtable = New Dictionary(Of String, String)()
            _fieldsCustomProperties.Add("CreatedDate", fieldHashtable)
        End Sub


        ''' <summary> Removes the sync logic for member _customer</summary>
        ''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
        ''' <param name="resetFKFields">if true it will also reset the FK fields pointing to the related entity</param>
        Private Sub DesetupSyncCustomer(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
            ' Email is passed as the FK field, so resetFKFields True clears this entity's Email
            ' when the link is removed.
            MyBase.PerformDesetupSyncRelatedEntity(_customer, New PropertyChangedEventHandler(AddressOf OnCustomerPropertyChanged), "Customer", CustomerEntity.Relations.CustomerEntityUsingEmail, True, signalRelatedEntity, "Customer", resetFKFields, New Integer() {CInt(CustomerFieldIndex.Email)})
            _customer = Nothing
        End Sub

        ''' <summary> setups the sync logic for member _customer </summary>
        ''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
        Private Sub SetupSyncCustomer(ByVal relatedEntity As IEntity2)
            ' Any previous customer is unlinked first, with a signal and an FK reset, so the
            ' entity never holds two sync setups for the same navigator.
            If Not Me._customer Is relatedEntity Then
                Me.DesetupSyncCustomer(True, True)
                _customer = CType(relatedEntity, CustomerEntity)
                MyBase.PerformSetupSyncRelatedEntity(_customer, New PropertyChangedEventHandler(AddressOf OnCustomerPropertyChanged), "Customer", CustomerEntity.Relations.CustomerEntityUsingEmail, True, New String() {})
            End If
        End Sub

        ''' <summary> Handles property changed events of related entity. </summary>
        ''' <param name="sender">the related entity for which a property has changed</param>
        ''' <param name="e">the PropertyChangedEventArgs instance containing the property which changed</param>
        Private Sub OnCustomerPropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)

            ' No property of the related customer triggers any action. Add cases here to react to
            ' particular changes.
            Select Case e.PropertyName
                Case Else
                    Exit Select
            End Select

        End Sub
        ''' <summary> Removes the sync logic for member _customer_</summary>
        ''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
        ''' <param name="resetFKFields">if true it will also reset the FK fields pointing to the related entity</param>
        Private Sub DesetupSyncCustomer_(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
            ' The same Email FK field is reset here when resetFKFields is True.
            MyBase.PerformDesetupSyncRelatedEntity(_customer_, New PropertyChangedEventHandler(AddressOf OnCustomer_PropertyChanged), "Customer_", CustomerEntity.Relations.CustomerEntityUsingEmail, True, signalRelatedEntity, "Customer", resetFKFields, New Integer() {CInt(CustomerFieldIndex.Email)})
            _customer_ = Nothing
        End Sub

        ''' <summary> setups the sync logic for member _customer_ </summary>
        ''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
        Private Sub SetupSyncCustomer_(ByVal relatedEntity As IEntity2)
            ' The previous Customer_ is unlinked before the new one is attached, for the same
            ' reason as in SetupSyncCustomer.
            Me.DesetupSyncCustomer_(True, True)
            _customer_ = CType(relatedEntity, CustomerEntity)
            MyBase.PerformSetupSyncRelatedEntity(_customer_, New PropertyChangedEventHandler(AddressOf OnCustomer_PropertyChanged), "Customer_", CustomerEntity.Relations.CustomerEntityUsingEmail, True, New String() {})
        End Sub

        ''' <summary> Handles property changed events of related entity. </summary>
        ''' <param name="sender">the related entity for which a property has changed</param>
        ''' <param name="e">the PropertyChangedEventArgs instance containing the property which changed</param>
        Private Sub OnCustomer_PropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)

            ' This handler likewise ignores every property change on Customer_.
            Select Case e.PropertyName
                Case Else
                    Exit Select
            End Select

        End Sub


        ''' <summary>Initializes this instance.</summary>
        ''' <param name="entityValidator">Custom validator object to use.</param>
        ''' <param name="entityFields">Fields object to set as the fields for this entity.</param>
        Protected Overridable Sub InitClassEmpty(ByVal entityValidator As IValidator, ByVal entityFields As IEntityFields2)
            Me.OnInitializing()
            ' Members are cleared before the fields and validator are assigned, so initialization
            ' never sees related entities left over from a previous state.
            Me.InitClassMembers()
            MyBase.Fields = entityFields
            ' Every constructed entity starts as new, so saving it inserts a row unless a fetch
            ' has loaded it first.
            MyBase.IsNew = True
            MyBase.Validator = entityValidator

            ' __LLBLGENPRO_USER_CODE_REGION_START InitClassEmpty
            ' __LLBLGENPRO_USER_CODE_REGION_END

            Me.OnInitialized()
        End Sub



        '/// <summary> The relationships that exist between Customer and other entities.</summary>
        Public Shared ReadOnly Property Relations() As CustomerRelations
            Get
                ' A new CustomerRelations object is returned on each access, and nothing is
                ' cached.
                Return New CustomerRelations()
            End Get
        End Property


        '/// <summary> The custom properties for this entity type.</summary>
        Public Shared ReadOnly Property CustomProperties As Dictionary(Of String, String)
            Get
                Return _customProperties
            End Get
        End Property


        Public Shared ReadOnly Property PrefetchPathModule As IPrefetchPathElement2
            Get
                ' Every access builds a new element with its own empty collection. "Module" names
                ' the property that receives the fetched rows.
                Return New PrefetchPathElement2(New EntityCollection(Of ModuleEntity)(New ModuleEntityFactory()), Relations.ModuleEntityUsingEmail, CInt(GarbeBex.EntityType.CustomerEntity), CInt(GarbeBex.EntityType.ModuleEntity), 0, Nothing, Nothing, Nothing, Nothing, "Module", RelationType.OneToMany)
            End Get
        End Property
        Public Shared ReadOnly Property PrefetchPathCustomer As IPrefetchPathElement2
            Get
                Return New PrefetchPathElement2(New EntityCollection(New CustomerEntityFactory()), Relations.CustomerEntityUsingEmail, CInt(GarbeBex.EntityType.CustomerEntity), CInt(GarbeBex.EntityType.CustomerEntity), 0, Nothing, Nothing, Nothing, Nothing, "Customer", RelationType.ManyToOne)
            End Get
        End Property
        Public Shared ReadOnly Property PrefetchPathCustomer_ As IPrefetchPathElement2
            Get
                Return New PrefetchPathElement2(New EntityCollection(New CustomerEntityFactory()), Relations.CustomerEntityUsingEmail, CInt(GarbeBex.EntityType.CustomerEntity), CInt(GarbeBex.EntityType.CustomerEntity), 0, Nothing, Nothing, Nothing, Nothing, "Customer_", RelationType.ManyToOne)
            End Get
        End Property


        Public Shared ReadOnly Property FieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
            Get
                Return _fieldsCustomProperties
            End Get
        End Property

#Region "Custom Property Hashtable Setup"

        '/// <summary> The custom properties for this entity type.</summary>
        <Browsable(False), XmlIgnore()> _
        Public Overridable ReadOnly Property CustomPropertiesOfType As Dictionary(Of String, String)
            Get
                Return CustomProperties
            End Get
        End Property

        '/// <summary> The custom properties for the type of this entity instance.</summary>
        <Browsable(False), XmlIgnore()> _
        Public Overridable ReadOnly Property FieldsCustomPropertiesOfType As Dictionary(Of String, Dictionary(Of String, String))
            Get
                Return FieldsCustomProperties
            End Get
        End Property

#End Region


        '/// <summary> The Name property of the Entity Customer<br/><br/></summary>
        Public Overridable Property Name() As String
            Get
                ' The literal index must equal Name's position in CustomerFieldIndex.
                ' SetNewFieldValue dispatches on that enum, and Email at index 7 is what triggers
                ' the navigator sync.
                Return CType(GetCurrentFieldValue(0), String)
            End Get
            Set(ByVal value As String)
                Me.SetNewFieldValue(0, value)
            End Set
        End Property
        '/// <summary> The Address property of the Entity Customer<br/><br/></summary>
        Public Overridable Property Address() As String
            Get
                Return CType(GetCurrentFieldValue(1), String)
            End Get
            Set(ByVal value As String)
                Me.SetNewFieldValue(1, value)
            End Set
        End Property
        '/// <summary> The City property of the Entity Customer<br/><br/></summary>
        Public Overridable Property City() As String
            Get
                Return CType(GetCurrentFieldValue(2), String)
            End Get
            Set(ByVal value As String)
                Me.SetNewFieldValue(2, value)
            End Set
        End Property
        '/// <summary> The Zip property of the Entity Customer<br/><br/></summary>
        Public Overridable Property Zip() As String
            Get
                Return CType(GetCurrentFieldValue(3), String)
            End Get
            Set(ByVal value As String)
                Me.SetNewFieldValue(3, value)
            End Set
        End Property
        '/// <summary> The State property of the Entity Customer<br/><br/></summary>
        Public Overridable Property State() As String
            Get
                Return CType(GetCurrentFieldValue(4), String)
            End Get
            Set(ByVal value As String)
                Me.SetNewFieldValue(4, value)
            End Set
        End Property
        '/// <summary> The County property of the Entity Customer<br/><br/></summary>
        Public Overridable Property County() As String
            Get
                Return CType(GetCurrentFieldValue(5), String)
            End Get
            Set(ByVal value As String)
                Me.SetNewFieldValue(5, value)
            End Set
        End Property
        '/// <summary> The Country property of the Entity Customer<br/><br/></summary>
        Public Overridable Property Country() As String
            Get
                Return CType(GetCurrentFieldValue(6), String)
            End Get
            Set(ByVal value As String)
                Me.SetNewFieldValue(6, value)
            End Set
        End Property
        '/// <summary> The Email property of the Entity Customer<br/><br/></summary>
        Public Overridable Property Email() As String
            Get
                Return CType(GetCurrentFieldValue(7), String)
            End Get
            Set(ByVal value As String)
                Me.SetNewFieldValue(7, value)
            End Set
        End Property
        '/// <summary> The Password property of the Entity Customer<br/><br/></summary>
        Public Overridable Property Password() As String
            Get
                Return CType(GetCurrentFieldValue(8), String)
            End Get
            Set(ByVal value As String)
                Me.SetNewFieldValue(8, value)
            End Set
        End Property
        '/// <summary> The Ftp property of the Entity Customer<br/><br/></summary>
        Public Overridable Property Ftp() As String
            Get
                Return CType(GetCurrentFieldValue(9), String)
            End Get
            Set(ByVal value As String)
                Me.SetNewFieldValue(9, value)
            End Set
        End Property
        '/// <summary> The Ftppassword property of the Entity Customer<br/><br/></summary>
        Public Overridable Property Ftppassword() As String
            Get
                Return CType(GetCurrentFieldValue(10), String)
            End Get
            Set(ByVal value As String)
                Me.SetNewFieldValue(10, value)
            End Set
        End Property
        '/// <summary> The CreatedDate property of the Entity Customer<br/><br/></summary>
        Public Overridable Property CreatedDate() As Date
            Get
                ' If the field value comes back as Nothing, CType yields Date.MinValue instead of
                ' failing. Use TestCurrentFieldValueForNull to tell a null apart from a real date.
                Return CType(GetCurrentFieldValue(11), Date)
            End Get
            Set(ByVal value As Date)
                Me.SetNewFieldValue(11, value)
            End Set
        End Property

        '/// <summary> Represents the navigator which is mapped onto the association between the Customer and the Module entity (1:n).</summary>
        <TypeContainedAttribute(GetType(ModuleEntity))> _
        Public Overridable ReadOnly Property [Module]() As EntityCollection(Of ModuleEntity)
            Get
                ' The collection is created lazily and told its owning entity and the navigator
                ' name "Customer", so modules added to it are tied to this customer.
                If _module Is Nothing Then
                    _module = New EntityCollection(Of ModuleEntity)(New ModuleEntityFactory())
                    _module.SetContainingEntityInfo(Me, "Customer")
                End If
                Return _module
            End Get
        End Property

        '/// <summary> Represents the navigator which is mapped onto the association between the Customer and the Customer entity (n:1).</summary>
        <Browsable(False)> _
        Public Overridable Property Customer() As CustomerEntity
            Get
                Return _customer
            End Get
            Set(ByVal value As CustomerEntity)
                ' During deserialization the other side is restored from its own stream, so only
                ' the local sync is set up and no SetRelatedEntity call is made back.
                If Me.IsDeserializing Then
                    SetupSyncCustomer(value)
                Else
                    ' Assigning Nothing unlinks the customer, signals it, and resets Email as the
                    ' FK field.
                    If value Is Nothing Then
                        Me.DesetupSyncCustomer(True, True)
                    Else
                        Dim relatedEntity As IEntity2 = value
                        ' The related entity is told about this one first, and then the local sync
                        ' and change handler are attached.
                        relatedEntity.SetRelatedEntity(Me, "Customer")
                        Me.SetupSyncCustomer(relatedEntity)
                    End If
                End If
            End Set
        End Property
        '/// <summary> Represents the navigator which is mapped onto the association between the Customer and the Customer entity (n:1).</summary>
        <Browsable(False)> _
        Public Overridable Property Customer_() As CustomerEntity
            Get
                Return _customer_
            End Get
            Set(ByVal value As CustomerEntity)
                If Me.IsDeserializing Then
                    SetupSyncCustomer_(value)
                Else
                    If value Is Nothing Then
                        Me.DesetupSyncCustomer_(True, True)
                    Else
                        Dim relatedEntity As IEntity2 = value
                        ' This follows the same order as the Customer setter: first the related
                        ' entity is signalled, then the local sync is set up.
                        relatedEntity.SetRelatedEntity(Me, "Customer")
                        Me.SetupSyncCustomer_(relatedEntity)
                    End If
                End If
            End Set
        End Property

        '/// <summary> Indicates the type of inheritance hierarchy this entity is in.</summary>
        <Browsable(False), XmlIgnore()> _
        Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
            Get
                Return InheritanceHierarchyType.None
            End Get
        End Property

        '/// <summary> Indicates whether the entity is a subtype of another entity.</summary>
        <Browsable(False), XmlIgnore()> _
        Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
            Get
                Return False
            End Get
        End Property

        '/// <summary> The GarbeBex.EntityType value denoting the type of entity this entity object represents.</summary>
        <Browsable(False), XmlIgnore()> _
        Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
            Get
                Return CInt(GarbeBex.EntityType.CustomerEntity)
            End Get
        End Property

		''' <summary>
		''' XmlSerializer finds this method by the name given in XmlSchemaProviderAttribute, so
		''' renaming it breaks XML serialization of the entity.
		''' </summary>
		Public Shared Function GetEntitySchema(ByVal schemaSet As XmlSchemaSet) As XmlQualifiedName
			Dim schemaNs = "http://GarbeBex/xml/serialization"

			' xs:any with minOccurs 0 declares the CustomerEntity type without constraining its
			' child elements.
			Dim xs As XmlSchema = XmlSchema.Read(New System.IO.StringReader(String.Format("<xs:schema id='CustomerEntitySchema' targetNamespace='{0}' elementFormDefault='qualified' xmlns='{0}' xmlns:mstns='{0}' xmlns:xs='http://www.w3.org/2001/XMLSchema'><xs:complexType name='CustomerEntity'><xs:sequence><xs:any minOccurs='0'/></xs:sequence></xs:complexType></xs:schema>", schemaNs)), Nothing)

			schemaSet.XmlResolver = New XmlUrlResolver
			schemaSet.Add(xs)
			' The returned name and namespace must match the complexType and targetNamespace in
			' the schema above.
			Return New XmlQualifiedName("CustomerEntity", schemaNs)
		End Function

		'/// <summary> The custom properties for this entity type.</summary>
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))

		Private _module As EntityCollection(Of ModuleEntity)
		''' <summary>
		''' Both fields hold customers related through the same Email-keyed self relation.
		''' </summary>
		Private _customer, _customer_ As CustomerEntity
    End Class
End Namespace
