Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports GarbeBex.HelperClasses
Imports GarbeBex.RelationClasses
Imports GarbeBex.FactoryClasses
Imports GarbeBex.DatabaseSpecific

Namespace EntityClasses
	''' <summary>
	''' Module record bought or installed by one customer, linked to CustomerEntity by matching
	''' Email (many modules to one customer).
	''' </summary>
	<Serializable(), XmlSchemaProvider("GetEntitySchema")>
	Public Class ModuleEntity
		Inherits EntityBase2

#Region "Enums"
		''' <summary>
		''' Only the first two members have explicit values; the rest are numbered 2 through 9 in
		''' declaration order, so inserting or reordering a member renumbers every member after it.
		''' </summary>
		Public Enum ModuleTypes
			PrivaRo = 0
			PrivaRoPro = 1
			TigerBuyingWebsite
			TigerRetailWebsite
			TigerWholesalingWebsite
			TigerMonthlyPackage
			TigerWholesaler
			TigerSubTo
			TigerForeclosures
			TigerEContent
		End Enum

		''' <summary>
		''' Maps a module type to its activation key name; a value outside the enum returns an empty
		''' string.
		''' </summary>
		Public Shared Function GetModuleName(value As ModuleTypes) As String

			Select Case value
				Case ModuleTypes.PrivaRo
					Return "ActivationMPrivaRo"
				Case ModuleTypes.PrivaRoPro
					Return "ActivationMPrivaRoPro"
				Case ModuleTypes.TigerBuyingWebsite
					Return "ActivationMBuyingWebsite"
				Case ModuleTypes.TigerMonthlyPackage
					Return "ActivationMMonthlyPackage"
				Case ModuleTypes.TigerRetailWebsite
					Return "ActivationMRetailWebsite"
				Case ModuleTypes.TigerWholesalingWebsite
					Return "ActivationMWholesalingWebsite"
				Case ModuleTypes.TigerWholesaler
					Return "ActivationMTigerWholesaler"
				Case ModuleTypes.TigerSubTo
					Return "ActivationMTigerSubTo"
				Case ModuleTypes.TigerForeclosures
					Return "ActivationMTigerForeclosures"
				Case ModuleTypes.TigerEContent
					Return "ActivationMEContent"
				Case Else
					Return ""
			End Select
		End Function

		''' <summary>
		''' A value outside the enum matches no case and returns Nothing, not the empty string
		''' GetModuleName returns.
		''' </summary>
		Public Shared Function GetModuleDisplayName(value As ModuleTypes) As String
			Select Case value
				Case ModuleTypes.PrivaRo
					Return "PrivaRo"
				Case ModuleTypes.PrivaRoPro
					Return "PrivaRoPro"
				Case ModuleTypes.TigerBuyingWebsite
					Return "TigerBuyingWebsite"
				Case ModuleTypes.TigerMonthlyPackage
					Return "TigerMonthlyPackage"
				Case ModuleTypes.TigerRetailWebsite
					Return "TigerRetailWebsite"
				Case ModuleTypes.TigerWholesalingWebsite
					Return "TigerWholesalingWebsite"
				Case ModuleTypes.TigerWholesaler
					Return "TigerWholesaler"
				Case ModuleTypes.TigerSubTo
					Return "TigerSubTo"
				Case ModuleTypes.TigerForeclosures
					Return "TigerForeclosures"
				Case ModuleTypes.TigerEContent
					Return "TigerEContent"
			End Select
		End Function

		''' <summary>
		''' Reverse of GetModuleName. Any unmatched string, including
		''' Nothing, returns the enum default 0 (PrivaRo), so a PrivaRo result does not prove the
		''' input was its key.
		''' </summary>
		Public Shared Function GetModuleType(value As String) As ModuleTypes
			Select Case value
				Case "ActivationMPrivaRo"
					Return ModuleTypes.PrivaRo
				Case "ActivationMPrivaRoPro"
					Return ModuleTypes.PrivaRoPro
				Case "ActivationMBuyingWebsite"
					Return ModuleTypes.TigerBuyingWebsite
				Case "ActivationMMonthlyPackage"
					Return ModuleTypes.TigerMonthlyPackage
				Case "ActivationMRetailWebsite"
					Return ModuleTypes.TigerRetailWebsite
				Case "ActivationMWholesalingWebsite"
					Return ModuleTypes.TigerWholesalingWebsite
				Case "ActivationMTigerWholesaler"
					Return ModuleTypes.TigerWholesaler
				Case "ActivationMTigerSubTo"
					Return ModuleTypes.TigerSubTo
				Case "ActivationMTigerForeclosures"
					Return ModuleTypes.TigerForeclosures
				Case "ActivationMEContent"
					Return ModuleTypes.TigerEContent
			End Select
		End Function

#End Region

		''' <summary>
		''' Saves the object to the database with the use of the connection string passed in.
		''' </summary>
		''' <param name="ConnectionString">string that contains the connection info.</param>
		Public Sub Save(ConnectionString As String)
			' In Visual Basic a Nothing string also equals "", so either one makes this return
			' silently without saving.
			If ConnectionString = "" Then
				Return
			End If

			Using DA As New DataAccessAdapter()
				DA.ConnectionString = ConnectionString
				' The True argument asks the adapter to refetch the entity after saving, so fields
				' hold the stored values afterwards.
				DA.SaveEntity(Me, True)
				' End Using still disposes the adapter if the save throws before this line.
				DA.CloseConnection()

			End Using
		End Sub

		Public Sub DeleteEntity(ConnectionString As String)
			' Empty or Nothing connection string: nothing is deleted and no error is raised.
			If ConnectionString = "" Then
				Return
			End If
			Using DA As New DataAccessAdapter()
				DA.ConnectionString = ConnectionString
				DA.DeleteEntity(Me)
				DA.CloseConnection()
			End Using

		End Sub

		''' <summary>
		''' Runs once per type, so the shared custom-property dictionaries exist before any instance
		''' or static property reads them.
		''' </summary>
		Shared Sub New()
			SetupCustomPropertyHashtables()
		End Sub
		''' <summary> CTor</summary>
		Public Sub New()
			MyBase.New("ModuleEntity")
			InitClassEmpty(CreateValidator(), CreateFields())
		End Sub

		''' <summary> CTor</summary>
		Public Sub New(fields As IEntityFields2)
			MyBase.New("ModuleEntity")
			Me.SetName("ModuleEntity")
			InitClassEmpty(CreateValidator(), fields)
		End Sub

		''' <summary> CTor</summary>
		Public Sub New(validator As IValidator)
			MyBase.New("ModuleEntity")
			InitClassEmpty(validator, CreateFields())
		End Sub

		''' <summary> CTor</summary>
		Public Sub New(modId As System.Guid)
			MyBase.New("ModuleEntity")
			InitClassEmpty(CreateValidator(), CreateFields())
			' Set after InitClassEmpty so the fields collection exists; the entity stays IsNew and
			' the ModId change goes through SetNewFieldValue.
			Me.ModId = modId
		End Sub

		''' <summary> CTor</summary>
		Public Sub New(modId As System.Guid, validator As IValidator)
			MyBase.New("ModuleEntity")
			InitClassEmpty(validator, CreateFields())
			Me.ModId = modId
		End Sub

#Region "Class Member Declarations"

		''' <summary>The relation object holding the relation between this entity and the CustomerEntity which this entity is related to</summary>
		Private _customer As CustomerEntity

		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

		''' <summary>Initializes a new instance of the <see cref="ModuleEntity"/> class and accepts an instance of <see cref="System.Runtime.Serialization.SerializationInfo"/> and <see cref="System.Runtime.Serialization.StreamingContext"/> which are used to deserialize the object.</summary>
		''' <param name="info">The SerializationInfo to use to deserialize the ModuleEntity object.</param>
		''' <param name="context">The StreamingContext to use to deserialize the ModuleEntity object.</param>
		<EditorBrowsable(EditorBrowsableState.Never)>
		Protected Sub New(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
			' The key "_customer" must match the one written in GetObjectData.
			_customer = CType(info.GetValue("_customer", GetType(CustomerEntity)), CustomerEntity)
			If _customer IsNot Nothing Then
				' Reattaches this entity's after-save handling to the restored customer.
				AddHandler _customer.AfterSave, AddressOf OnEntityAfterSave
			End If
			MyBase.FixupDeserialization(FieldInfoProviderSingleton.GetInstance())
		End Sub


		''' <summary>Sets the value of the field identified by <paramref name="fieldIndex" />
		''' to the value specified in <paramref name="value" />.</summary>
		''' <remarks>This method ensures that synced fields are kept in sync, and marks the entity to be saved
		''' when a change is made. If the value is changed, the fields are then validated using the generated or 
		''' user implemented Validator objects.</remarks>
		''' <param name="fieldIndex">Index of the field to set</param>
		''' <param name="value">Value to set</param>
		''' <returns>
		''' true if the new value was different than the existing one in the entity, thus resulting in a dirty 
		''' state.
		''' </returns>
		Public Overrides Function SetNewFieldValue(fieldIndex As Integer, value As Object) As Boolean
			Dim toReturn As Boolean = MyBase.SetNewFieldValue(fieldIndex, value, False)
			' Only a value that actually changed and a defined field index trigger the follow-up
			' work below.
			If toReturn AndAlso [Enum].IsDefined(GetType(ModuleFieldIndex), fieldIndex) Then
				Select Case CType(fieldIndex, ModuleFieldIndex)
					' Email is the key that links to the customer, so changing it drops the
					' current customer link. FK fields are not reset, so the Email just set is
					' kept.
					Case ModuleFieldIndex.Email
						DesetupSyncCustomer(True, False)
				End Select
				MyBase.PostFieldValueSetAction(toReturn, DirectCast(Fields(fieldIndex), IFieldInfo).Name)
			End If

			Return toReturn
		End Function

		''' <summary>Sets a single related entity to this entity, through a relation specified by the propertyname</summary>
		''' <param name="propertyName">Name of the property which represents the related entity.</param>
		''' <param name="entity">Related entity to set</param>
		<EditorBrowsable(EditorBrowsableState.Never)>
		Public Overrides Sub SetRelatedEntityProperty(propertyName As String, entity As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity2)
			Select Case (propertyName)
				' Any other property name is ignored; an entity that is not a CustomerEntity makes
				' DirectCast throw.
				Case "Customer"
					Me.Customer = DirectCast(entity, CustomerEntity)
			End Select
		End Sub

		''' <summary>Sets the related entity property to the entity specified.</summary>
		''' <param name="relatedEntity">The entity to set as a related entity.</param>
		''' <param name="fieldName">Name of the property.</param>
		''' <remarks>Used by prefetch path logic.</remarks>
		<EditorBrowsable(EditorBrowsableState.Never)>
		Public Overrides Sub SetRelatedEntity(relatedEntity As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity2, fieldName As String)
			Select Case fieldName
				Case "Customer"
					Me.SetupSyncCustomer(relatedEntity)
					Me.OnRelatedEntitySet(relatedEntity, fieldName)
			End Select
		End Sub

		''' <summary>Unsets the related entity property to the entity specified.</summary>
		''' <param name="fieldName">Name of the property.</param>
		<EditorBrowsable(EditorBrowsableState.Never)>
		Public Overrides Sub UnsetRelatedEntity(relatedEntity As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity2, fieldName As String, signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "Customer"
					' The customer started this unset, so it is not signalled back; the Email FK
					' field is reset.
					Me.DesetupSyncCustomer(False, True)
					Me.OnRelatedEntityUnset(relatedEntity, fieldName)
			End Select
		End Sub

		''' <summary>Gets a list of all depending entities, which means entities which have an FK to this entity, so entites which should be deleted before this entity.</summary>
		Public Overrides Function GetDependingRelatedEntities() As List(Of Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity2)
			' Nothing references this entity, so there is nothing to delete first.
			Dim toReturn As New List(Of Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity2)()
			Return toReturn
		End Function

		''' <summary>Gets a list of all dependent entities, which means entities on which this entity has an FK defined, so entities which should be persisted before this entity</summary>
		Public Overrides Function GetDependentRelatedEntities() As List(Of Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity2)
			Dim toReturn As New List(Of Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity2)()
			' The customer is saved before this entity so its Email exists when this row refers to
			' it.
			If _customer IsNot Nothing Then
				toReturn.Add(_customer)
			End If

			Return toReturn
		End Function

		''' <summary>Gets a list of all member entity collections of which this entity is partly composed, so it is sort of a 1:m reversed logic relation. </summary>
		''' <returns>List of EntityCollections which can be merged with the constraint of this object.</returns>
		Public Overrides Function GetMemberEntityCollections() As List(Of Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection2)
			Dim toReturn As New List(Of Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection2)()
			Return toReturn
		End Function

		''' <summary>Required to be used when custom serialization is in use.</summary>
		''' <param name="info">The serialization info object to add the data to.</param>
		''' <param name="context">The serialization context.</param>
		Public Overrides Sub GetObjectData(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
			Dim __entityCollection As IEntityCollection2 = Nothing

			' Written under the same key the deserialization constructor reads.
			info.AddValue("_customer", CType(_customer, CustomerEntity))
			MyBase.GetObjectData(info, context)

		End Sub

		''' <summary>Tests the original field value for null.</summary>
		''' <param name="fieldIndex">Index of the field to test the original value on.</param>
		Public Function TestOriginalFieldValueForNull(fieldIndex As ModuleFieldIndex) As Boolean
			Return DirectCast(MyBase.Fields(CInt(fieldIndex)), IEntityFieldCore).IsNull
		End Function

		''' <summary>Tests the current field value for null.</summary>
		''' <param name="fieldIndex">Index of the field to test the current value on.</param>
		Public Function TestCurrentFieldValueForNull(fieldIndex As ModuleFieldIndex) As Boolean
			Return MyBase.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function


		''' <summary>Gets the relation info from this entity to Customer, using ModuleEntity.Email(many)->CustomerEntity.Email(1)</summary>
		Public Overridable Function GetRelationInfoCustomer() As IRelationPredicateBucket
			Dim toReturn As IRelationPredicateBucket = New RelationPredicateBucket()

			' Filters customers whose Email equals this entity's current Email; the value is read
			' when this method runs, not later.
			toReturn.PredicateExpression.Add(New FieldCompareValuePredicate(EntityFieldFactory.Create(CustomerFieldIndex.Email), Nothing, ComparisonOperator.Equal, Me.Email))

			Return toReturn
		End Function

		#Region "ISerializable Members"


		'''<summary>Creates the Fields collection needed for a new Entity</summary>
		Protected Overridable Function CreateFields() As IEntityFields2
			' Field layout comes from the ModuleEntity entry of EntityType.
			Return EntityFieldsFactory.CreateEntityFieldsObject(GarbeBex.EntityType.ModuleEntity)
		End Function

		''' <summary>Creates a new instance of the factory related to this entity</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory2
			Return New ModuleEntityFactory()
		End Function

		''' <summary>Adds the internals to the active context.</summary>
		Protected Overrides Sub AddInternalsToContext()
			If _customer IsNot Nothing Then
				' Keeps the related customer in the same context as this entity.
				_customer.ActiveContext = MyBase.ActiveContext
			End If
		End Sub


#Region "Custom Properties"
		''' <summary>Initializes the class with empty data, as if it is a new Entity.</summary>
		Protected Overridable Sub InitClassMembers()
			_customer = Nothing
		End Sub

		''' <summary> Setups the custom property hashtables.</summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			' One empty dictionary per field. The keys must be the field names, and Add throws on
			' a duplicate, so a field listed twice fails the shared constructor.
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()

			Dim fieldHashtable As Dictionary(Of String, String) = Nothing

			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("ModuleName", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("InstallAmount", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("RegisterDate", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("LastInstallDate", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Email", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NextPayment", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("PurchaseType", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("PurchasePrice", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("MonthlyPurchaseOwed", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("DatabaseServer", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Website", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("ModId", fieldHashtable)
		End Sub
#End Region

		''' <summary>Desetups the sync logic for member _customer</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncCustomer(signalRelatedEntity As Boolean, resetFKFields As Boolean)
			' _customer is cleared after every desetup, whatever the flags.
			Me.PerformDesetupSyncRelatedEntity( _customer, New System.ComponentModel.PropertyChangedEventHandler( AddressOf OnCustomerPropertyChanged ), "Customer", Me.Relations.CustomerEntityUsingEmail, True, signalRelatedEntity, "Module", resetFKFields, New Integer() {(CInt(ModuleFieldIndex.Email))} )
			_customer = Nothing
		End Sub

		''' <summary>Sets up the sync logic for member _customer</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityName</param>
		Private Sub SetupSyncCustomer( relatedEntity As IEntity2)
			' The previous customer is released, signalled and the Email FK reset before the new
			' one is taken.
			If Not _customer Is relatedEntity Then
				DesetupSyncCustomer(True, True)
				_customer = DirectCast(relatedEntity, CustomerEntity)
				' The empty name list means no customer fields are copied into this entity.
				Me.PerformSetupSyncRelatedEntity( _customer, New System.ComponentModel.PropertyChangedEventHandler( AddressOf OnCustomerPropertyChanged ), "Customer", Me.Relations.CustomerEntityUsingEmail, True, New String() { } )
			End If
		End Sub


		''' <summary>Handles property change notifications which are forwarded by the related entity through which the related entity is synced.</summary>
		Private Sub OnCustomerPropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs)
			' No customer property is mirrored here, so changes on the customer do not alter this
			' entity.
			Dim propertyName As String = e.PropertyName
		End Sub


		''' <summary> Initializes the class members</summary>
		Protected Overridable Sub InitClassEmpty(validator As IValidator, fields As IEntityFields2)
			Me.OnInitializing()
			' Members are cleared before the fields are assigned, and IsNew is set so a save
			' inserts.
			Me.InitClassMembers()
			Me.Fields = fields
			Me.IsNew = True
			Me.Validator = validator
			Me.OnInitialized()
		End Sub

		#End Region

		#Region "Custom Property Hashtable Setup"

		''' <summary>The relations object holding all relations of this entity with other entity classes.</summary>
		Public Shared ReadOnly Property Relations() As ModuleRelations
			Get
				' Returns a new instance on every call.
				Return New ModuleRelations()
			End Get
		End Property

		''' <summary>Gets the collection of custom properties.</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement2 object which contains all the information to prefetch the related entity of type 'Customer' for this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathCustomer() As IPrefetchPathElement2
			Get
				' Prefetches the single customer (many-to-one) whose Email matches this entity's
				' Email.
				Return New PrefetchPathElement2(New EntityCollection(New CustomerEntityFactory()), Relations.CustomerEntityUsingEmail, CInt(GarbeBex.EntityType.ModuleEntity), CInt(GarbeBex.EntityType.CustomerEntity), 0, Nothing, Nothing, Nothing, Nothing, "Customer", RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Gets the custom properties of this entity type.</summary>
		<XmlIgnore(), Browsable(False)>
		Public Overridable ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				Return CustomProperties
			End Get
		End Property

		''' <summary>Gets the collection of fields-custom properties.</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property

		''' <summary>Gets the fields-custom properties of this entity type.</summary>
		<XmlIgnore(), Browsable(False)>
		Public Overridable ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return FieldsCustomProperties
			End Get
		End Property

		''' <summary>The ModuleName property of the Entity Module</summary>
		Public Overridable Property ModuleName() As String
			Get
				' A null field reads as the type default from TypeDefaultValue, so a stored NULL
				' and a stored default look the same; TestCurrentFieldValueForNull tells them
				' apart.
				Dim valueToReturn As Object = MyBase.GetCurrentFieldValue(CInt(ModuleFieldIndex.ModuleName))
				If valueToReturn Is Nothing Then
					valueToReturn = TypeDefaultValue.GetDefaultValue(GetType(String))
				End If
				Return CStr(valueToReturn)
			End Get
			Set(value As String)
				SetNewFieldValue(CInt(ModuleFieldIndex.ModuleName), value)
			End Set
		End Property

		''' <summary>The InstallAmount property of the Entity Module</summary>
		Public Overridable Property InstallAmount() As Integer
			Get
				Dim valueToReturn As Object = MyBase.GetCurrentFieldValue(CInt(ModuleFieldIndex.InstallAmount))
				If valueToReturn Is Nothing Then
					valueToReturn = TypeDefaultValue.GetDefaultValue(GetType(Integer))
				End If
				Return CInt(valueToReturn)
			End Get
			Set(value As Integer)
				SetNewFieldValue(CInt(ModuleFieldIndex.InstallAmount), value)
			End Set
		End Property

		''' <summary>The RegisterDate property of the Entity Module</summary>
		Public Overridable Property RegisterDate() As System.DateTime
			Get
				Dim valueToReturn As Object = MyBase.GetCurrentFieldValue(CInt(ModuleFieldIndex.RegisterDate))
				If valueToReturn Is Nothing Then
					valueToReturn = TypeDefaultValue.GetDefaultValue(GetType(System.DateTime))
				End If
				Return CDate(valueToReturn)
			End Get
			Set(value As System.DateTime)
				SetNewFieldValue(CInt(ModuleFieldIndex.RegisterDate), value)
			End Set
		End Property

		''' <summary>The LastInstallDate property of the Entity Module</summary>
		Public Overridable Property LastInstallDate() As System.DateTime
			Get
				Dim valueToReturn As Object = MyBase.GetCurrentFieldValue(CInt(ModuleFieldIndex.LastInstallDate))
				If valueToReturn Is Nothing Then
					valueToReturn = TypeDefaultValue.GetDefaultValue(GetType(System.DateTime))
				End If
				Return CDate(valueToReturn)
			End Get
			Set(value As System.DateTime)
				SetNewFieldValue(CInt(ModuleFieldIndex.LastInstallDate), value)
			End Set
		End Property

		''' <summary>The Email property of the Entity Module</summary>
		Public Overridable Property Email() As String
			Get
				Dim valueToReturn As Object = MyBase.GetCurrentFieldValue(CInt(ModuleFieldIndex.Email))
				If valueToReturn Is Nothing Then
					valueToReturn = TypeDefaultValue.GetDefaultValue(GetType(String))
				End If
				Return CStr(valueToReturn)
			End Get
			Set(value As String)
				SetNewFieldValue(CInt(ModuleFieldIndex.Email), value)
			End Set
		End Property

		''' <summary>The NextPayment property of the Entity Module</summary>
		Public Overridable Property NextPayment() As System.DateTime
			Get
				Dim valueToReturn As Object = MyBase.GetCurrentFieldValue(CInt(ModuleFieldIndex.NextPayment))
				If valueToReturn Is Nothing Then
					valueToReturn = TypeDefaultValue.GetDefaultValue(GetType(System.DateTime))
				End If
				Return CDate(valueToReturn)
			End Get
			Set(value As System.DateTime)
				SetNewFieldValue(CInt(ModuleFieldIndex.NextPayment), value)
			End Set
		End Property

		''' <summary>The PurchaseType property of the Entity Module</summary>
		Public Overridable Property PurchaseType() As String
			Get
				Dim valueToReturn As Object = MyBase.GetCurrentFieldValue(CInt(ModuleFieldIndex.PurchaseType))
				If valueToReturn Is Nothing Then
					valueToReturn = TypeDefaultValue.GetDefaultValue(GetType(String))
				End If
				Return CStr(valueToReturn)
			End Get
			Set(value As String)
				SetNewFieldValue(CInt(ModuleFieldIndex.PurchaseType), value)
			End Set
		End Property

		''' <summary>The PurchasePrice property of the Entity Module</summary>
		Public Overridable Property PurchasePrice() As Nullable(Of Decimal)
			Get
				Dim valueToReturn As Object = MyBase.GetCurrentFieldValue(CInt(ModuleFieldIndex.PurchasePrice))
				' Unlike the other getters there is no default substitution: a null field returns
				' Nothing.
				Return CType(valueToReturn, Nullable(Of Decimal))
			End Get
			Set(value As Nullable(Of Decimal))
				SetNewFieldValue(CInt(ModuleFieldIndex.PurchasePrice), value)
			End Set
		End Property

		''' <summary>The MonthlyPurchaseOwed property of the Entity Module</summary>
		Public Overridable Property MonthlyPurchaseOwed() As Decimal
			Get
				Dim valueToReturn As Object = MyBase.GetCurrentFieldValue(CInt(ModuleFieldIndex.MonthlyPurchaseOwed))
				If valueToReturn Is Nothing Then
					valueToReturn = TypeDefaultValue.GetDefaultValue(GetType(Decimal))
				End If
				Return CDec(valueToReturn)
			End Get
			Set(value As Decimal)
				SetNewFieldValue(CInt(ModuleFieldIndex.MonthlyPurchaseOwed), value)
			End Set
		End Property

		''' <summary>The DatabaseServer property of the Entity Module</summary>
		Public Overridable Property DatabaseServer() As String
			Get
				Dim valueToReturn As Object = MyBase.GetCurrentFieldValue(CInt(ModuleFieldIndex.DatabaseServer))
				If valueToReturn Is Nothing Then
					valueToReturn = TypeDefaultValue.GetDefaultValue(GetType(String))
				End If
				Return CStr(valueToReturn)
			End Get
			Set(value As String)
				SetNewFieldValue(CInt(ModuleFieldIndex.DatabaseServer), value)
			End Set
		End Property

		''' <summary>The Website property of the Entity Module</summary>
		Public Overridable Property Website() As String
			Get
				Dim valueToReturn As Object = MyBase.GetCurrentFieldValue(CInt(ModuleFieldIndex.Website))
				If valueToReturn Is Nothing Then
					valueToReturn = TypeDefaultValue.GetDefaultValue(GetType(String))
				End If
				Return CStr(valueToReturn)
			End Get
			Set(value As String)
				SetNewFieldValue(CInt(ModuleFieldIndex.Website), value)
			End Set
		End Property

		''' <summary>The ModId property of the Entity Module</summary>
		Public Overridable Property ModId() As System.Guid
			Get
				Dim valueToReturn As Object = MyBase.GetCurrentFieldValue(CInt(ModuleFieldIndex.ModId))
				If valueToReturn Is Nothing Then
					valueToReturn = TypeDefaultValue.GetDefaultValue(GetType(System.Guid))
				End If
				Return CType(valueToReturn, System.Guid)
			End Get
			Set(value As System.Guid)
				SetNewFieldValue(CInt(ModuleFieldIndex.ModId), value)
			End Set
		End Property

		''' <summary>Gets / sets related entity of type 'CustomerEntity'</summary>
		<Browsable(False)>
		Public Overridable Property Customer() As CustomerEntity
			Get
				Return _customer
			End Get
			Set(value As CustomerEntity)
				' While deserializing the link is set up directly without signalling the customer;
				' otherwise the change goes through the customer so both sides update.
				If MyBase.IsDeserializing Then
					SetupSyncCustomer(value)
				Else
					If value Is Nothing Then
						' Setting Nothing when no customer is linked does nothing.
						If _customer IsNot Nothing Then
							_customer.UnsetRelatedEntity(Me, "Module")
						End If
					Else
						' The customer calls back into SetRelatedEntity here, which sets
						' _customer.
						CType(value, IEntity2).SetRelatedEntity(Me, "Module")
					End If
				End If
			End Set
		End Property

		''' <summary>Gets the type of the hierarchy this entity is in.</summary>
		<XmlIgnore(), Browsable(False)>
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property

		''' <summary>Gets whether this entity is a subtype.</summary>
		<Browsable(False), XmlIgnore()>
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property

		''' <summary>Returns the GarbeBex.EntityType enum value for this entity.</summary>
		<XmlIgnore(), Browsable(False)>
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return CInt(GarbeBex.EntityType.ModuleEntity)
			End Get
		End Property
#End Region

		''' <summary>Gets the XML schema of this entity type for XML serialization.</summary>
		Public Shared Function GetEntitySchema(schemaSet As System.Xml.Schema.XmlSchemaSet) As System.Xml.XmlQualifiedName
			Dim ns As String = "http://GarbeBex/xml/serialization"
			' The schema allows any content (xs:any, optional) in the target namespace, so it
			' describes no fields.
			Dim schema As System.Xml.Schema.XmlSchema = System.Xml.Schema.XmlSchema.Read(New System.IO.StringReader(String.Format("<xs:schema id='ModuleEntitySchema' targetNamespace='{0}' elementFormDefault='qualified' xmlns='{0}' xmlns:mstns='{0}' xmlns:xs='http://www.w3.org/2001/XMLSchema'><xs:complexType name='ModuleEntity'><xs:sequence><xs:any minOccurs='0'/></xs:sequence></xs:complexType></xs:schema>", ns)), Nothing)
			schemaSet.XmlResolver = New System.Xml.XmlUrlResolver()
			schemaSet.Add(schema)
			' Name and namespace must match the complexType and targetNamespace declared above.
			Return New System.Xml.XmlQualifiedName("ModuleEntity", ns)
		End Function

	End Class
End Namespace
