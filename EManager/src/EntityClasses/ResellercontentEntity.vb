' Defines the reselling-content subtype of DocumentEntity: it adds seven fields and keeps its own
' key, Contentid, which is set to the document's Id. Construction, fetching and saving are passed
' through the base entity, with this class supplying the pieces specific to the type: the fields
' object, the DAO, the entity factory, the relations and the inheritance lookups, all keyed by the
' name "ResellercontentEntity". Per-type and per-field custom-property dictionaries are built once
' when the class is first used, and every instance shares them. Two shared helpers query stored
' content: one checks whether a file location is already in use, and the other builds a filtered,
' optionally joined fetch.
Imports System
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports System.Xml.Serialization
Imports System.Runtime.Serialization
Imports System.ComponentModel
Imports System.Collections.Generic
Imports EManager.HelperClasses
Imports EManager.CollectionClasses
Imports EManager.DaoClasses
Imports EManager.FactoryClasses
Imports EManager.RelationClasses

Namespace EntityClasses


	<Serializable()> _
	Public Class ResellercontentEntity
		Inherits DocumentEntity

		''' <summary>
		''' Created once by the shared constructor and returned by CustomProperties; because it is
		''' shared, any change made through that property is seen by every instance.
		''' </summary>
		Private Shared _customProperties As Dictionary(Of String, String)
		''' <summary>
		''' Maps each of the seven subtype field names to its own empty dictionary.
		''' </summary>
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))

		Shared Sub New()
			SetupCustomPropertyHashtables()
		End Sub

		Public Sub New()
			MyBase.New()
		End Sub


		Public Sub New(ByVal contentid As System.String)
			MyBase.New(contentid)
		End Sub


		Public Sub New(ByVal contentid As System.String, ByVal prefetchPathToUse As IPrefetchPath)
			MyBase.New(contentid, prefetchPathToUse)
		End Sub


		Public Sub New(ByVal contentid As System.String, ByVal validator As IValidator)
			MyBase.New(contentid, validator)
		End Sub

		''' <summary>
		''' Rebuilds the entity from serialized data, then uses FixupDeserialization to reattach
		''' field and persistence metadata from the singletons.
		''' </summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
			MyBase.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
		End Sub

		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
		End Sub

		Protected Overrides Sub PostReadXmlFixups()
		End Sub

		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Function GetInheritanceInfo() As IInheritanceInfo
			' The name string must match LLBLGenProEntityName so the inheritance provider finds
			' this type's entry.
			Return InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ResellercontentEntity", False)
		End Function

		Public Shared Function GetEntityTypeFilter() As IPredicateExpression
			Return InheritanceInfoProviderSingleton.GetInstance().GetEntityTypeFilter("ResellercontentEntity", False)
		End Function

		Public Shared Function GetEntityTypeFilter(ByVal negate As Boolean) As IPredicateExpression
			' With negate True, the predicate excludes this entity type instead of selecting it.
			Return InheritanceInfoProviderSingleton.GetInstance().GetEntityTypeFilter("ResellercontentEntity", negate)
		End Function

		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.GetObjectData(info, context)
		End Sub

		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			MyBase.SetRelatedEntityProperty(propertyName, entity)
		End Sub

		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			MyBase.SetRelatedEntity(relatedEntity, fieldName)
		End Sub

		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			MyBase.UnsetRelatedEntity(relatedEntity, fieldName, signalRelatedEntityManyToOne)
		End Sub

		''' <summary>
		''' Copies the base list into a new list; the subtype adds no related entities of its own.
		''' The next two methods follow the same pattern.
		''' </summary>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			Dim toReturn As New List(Of IEntity)()
			toReturn.AddRange(MyBase.GetDependingRelatedEntities())
			Return toReturn
		End Function

		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			Dim toReturn As New List(Of IEntity)()
			toReturn.AddRange(MyBase.GetDependentRelatedEntities())
			Return toReturn
		End Function

		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			Dim toReturn As New List(Of IEntityCollection)()
			toReturn.AddRange(MyBase.GetMemberEntityCollections())
			Return toReturn
		End Function

		Public Shared Function FetchPolymorphic(ByVal transactionToUse As ITransaction, ByVal contentid As System.String, ByVal contextToUse As Context) As ResellercontentEntity
			Return FetchPolymorphic(transactionToUse, contentid, contextToUse, Nothing)
		End Function

		Public Shared Function FetchPolymorphic(ByVal transactionToUse As ITransaction, ByVal contentid As System.String, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As ResellercontentEntity
			Dim dao As New ResellercontentDAO()
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ResellercontentEntity)
			' Index 13 is the field behind Contentid, so the key is written straight into the
			' fields object, with no change tracking, before the DAO uses it to find the row.
			CType(fields(13), IEntityFieldCore).ForcedCurrentValueWrite(contentid)
			' The polymorphic fetch lets the DAO decide which entity type in the hierarchy to
			' build for the row; the result is then cast to this type.
			Return CType(dao.FetchExistingPolymorphic(transactionToUse, fields, contextToUse, excludedIncludedFields), ResellercontentEntity)
		End Function

		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As ResellercontentFieldIndex) As Boolean
			' Reads the field object's own IsNull flag, which reflects the value as loaded rather
			' than any later edit.
			Return CType(MyBase.Fields(CInt(fieldIndex)), IEntityFieldCore).IsNull
		End Function

		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As ResellercontentFieldIndex) As Boolean
			Return MyBase.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function

		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Function CheckIfIsSubTypeOf(ByVal typeOfEntity As Integer) As Boolean
			' Converts the numeric entity type to its EntityType enum name, so the lookup compares
			' type names.
			Return InheritanceInfoProviderSingleton.GetInstance().CheckIfIsSubTypeOf("ResellercontentEntity", CType(typeOfEntity, EntityType).ToString())
		End Function

		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			Return New ResellercontentRelations().GetAllRelations()
		End Function

		Protected Overrides Sub AddInternalsToContext()
			MyBase.AddInternalsToContext()
		End Sub

		Protected Overrides Function InsertEntity() As Boolean
			Dim dao As ResellercontentDAO = CType(CreateDAOInstance(), ResellercontentDAO)
			' Inserts the current field values inside whatever transaction the entity is enlisted
			' in.
			Return dao.AddNew(MyBase.Fields, MyBase.Transaction)
		End Function

		Protected Overloads Overrides Function UpdateEntity() As Boolean
			Dim dao As ResellercontentDAO = CType(CreateDAOInstance(), ResellercontentDAO)
			Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction)
		End Function

		Protected Overloads Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim dao As ResellercontentDAO = CType(CreateDAOInstance(), ResellercontentDAO)
			' The update is applied only to a row that also matches updateRestriction.
			Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction, updateRestriction)
		End Function

		Protected Overrides Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			MyBase.InitClassEmpty(validatorToUse)
			InitClassMembers()
			' Runs after the base init, so a fresh entity always gets a new GUID string as its Id,
			' overwriting any earlier value.
			Id = Guid.NewGuid().ToString()
			' The own table's key is the document's Id; resold content is of type Purchased.
			Contentid = Id
			Discrimator = DocumentTypes.Purchased
		End Sub

		Protected Overrides Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ResellercontentEntity)
		End Function

		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction
			Return New EManager.HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function

		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			Dim toReturn As Dictionary(Of String, Object) = MyBase.GetRelatedData()
			Return toReturn
		End Function

		Protected Overrides Sub InitClassFetch(ByVal contentid As System.String, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			InitClassMembers()
			' Unlike InitClassEmpty, dependency injection runs here before the base fetch starts.
			MyBase.InitClassFetch(contentid, validator, prefetchPathToUse)
		End Sub

		Private Sub InitClassMembers()
			PerformDependencyInjection()
		End Sub

		''' <summary>
		''' Registers an empty per-field dictionary for each of the seven subtype fields (Contentid
		''' through Purchaseprice), but none for the fields inherited from the base type.
		''' </summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Contentid", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Contenttype", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Filetype", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Filelocation", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Sellername", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Selleremail", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Purchaseprice", fieldHashtable)
		End Sub

		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateResellercontentDAO()
		End Function

		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New ResellercontentEntityFactory()
		End Function

		Public Shared ReadOnly Property Relations() As ResellercontentRelations
			Get
				' Each call returns a new ResellercontentRelations object, so callers get a
				' separate instance every time.
				Return New ResellercontentRelations()
			End Get
		End Property

		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property

		<XmlIgnore(), Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				Return "ResellercontentEntity"
			End Get
		End Property

		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				Return CustomProperties
			End Get
		End Property

		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property

		<XmlIgnore(), Browsable(False)> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return FieldsCustomProperties
			End Get
		End Property

		Public Overridable Property Contentid() As System.String
			Get
				' Indexes 13 to 19 belong to this subtype's fields, in the same order as the
				' property declarations below.
				Return CStr(GetValue(13, True))
			End Get
			Set(ByVal value As System.String)
				SetValue(13, value, True)
			End Set
		End Property

		Public Overridable Property Contenttype() As System.String
			Get
				Return CStr(GetValue(14, True))
			End Get
			Set(ByVal value As System.String)
				SetValue(14, value, True)
			End Set
		End Property

		Public Overridable Property Filetype() As System.String
			Get
				Return CStr(GetValue(15, True))
			End Get
			Set(ByVal value As System.String)
				SetValue(15, value, True)
			End Set
		End Property

		Public Overridable Property Filelocation() As System.String
			Get
				Return CStr(GetValue(16, True))
			End Get
			Set(ByVal value As System.String)
				SetValue(16, value, True)
			End Set
		End Property

		Public Overridable Property Sellername() As System.String
			Get
				Return CStr(GetValue(17, True))
			End Get
			Set(ByVal value As System.String)
				SetValue(17, value, True)
			End Set
		End Property

		Public Overridable Property Selleremail() As System.String
			Get
				Return CStr(GetValue(18, True))
			End Get
			Set(ByVal value As System.String)
				SetValue(18, value, True)
			End Set
		End Property

		Public Overridable Property Purchaseprice() As System.Decimal
			Get
				' If GetValue returns Nothing, CDec turns it into 0, so a null price reads the
				' same as zero; use TestCurrentFieldValueForNull to tell them apart.
				Return CDec(GetValue(19, True))
			End Get
			Set(ByVal value As System.Decimal)
				SetValue(19, value, True)
			End Set
		End Property

		<Browsable(False), XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				' Target-per-entity means the subtype's fields are stored in their own table,
				' linked to the base document row.
				Return InheritanceHierarchyType.TargetPerEntity
			End Get
		End Property

		<XmlIgnore(), Browsable(False)> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return True
			End Get
		End Property

		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return 16
			End Get
		End Property

#Region "Methods (Release specific)"
		''--- CUSTOMCODE BEGIN [Methods] ---

		Public Shared Function CheckFileLocation(ByVal Location As String) As Boolean
			' Loads every entity whose Filelocation exactly equals Location and reports whether
			' there was at least one. For example, a location that no stored content uses gives
			' Count = 0 and returns False.
			Dim ContentColl As ResellercontentCollection
			Dim Filter As New PredicateExpression
			ContentColl = New ResellercontentCollection
			Filter.Add(New FieldCompareValuePredicate(ResellercontentFields.Filelocation, ComparisonOperator.Equal, Location))
			ContentColl.GetMulti(Filter)
			If ContentColl.Count = 0 Then Return False
			Return True
		End Function

		Public Shared Function FilterContent(ByVal FileType As String, ByVal ResellRight As String, ByVal Niche As String, ByVal Category As String) As ResellercontentCollection
			' Or evaluates all four tests. When every filter is an empty string, no query runs and
			' the method returns Nothing, so callers must check for Nothing rather than for an
			' empty collection.
			If FileType <> "" Or ResellRight <> "" Or Niche <> "" Or Category <> "" Then
				Dim ContentColl As ResellercontentCollection
				Dim Filter As New PredicateExpression
				Dim RelationsToUse As New RelationCollection
				If FileType <> "" Then
					' FileType goes into a LIKE predicate, so callers may pass wildcard patterns;
					' for example, "%pdf%" matches any file type containing "pdf".
					Filter.Add(New FieldLikePredicate(ResellercontentFields.Filetype, FileType))
				End If
				If ResellRight <> "" Then
					' The Documentuse join, linked through Contentid, is added only when a resell
					' right is given. With FilterContent("", "Resell", "", "") the query joins
					' Documentuse and keeps rows whose Documentright equals "Resell".
					RelationsToUse.Add(Relations.DocumentuseEntityUsingContentid)
					Filter.Add(New FieldCompareValuePredicate(DocumentuseFields.Documentright, ComparisonOperator.Equal, ResellRight))
				End If
				If Niche <> "" Then
					' Each added predicate joins the earlier ones with AND, so content must
					' satisfy every non-empty filter.
					Filter.Add(New FieldCompareValuePredicate(ResellercontentFields.Niche, ComparisonOperator.Equal, Niche))
				End If
				If Category <> "" Then
					Filter.Add(New FieldCompareValuePredicate(ResellercontentFields.Category, ComparisonOperator.Equal, Category))
				End If
				ContentColl = New ResellercontentCollection
				' Passes 0 as the maximum item count, which the library reads as no limit, and
				' Nothing for sorting, so the order is whatever the database returns.
				ContentColl.GetMulti(Filter, 0, Nothing, RelationsToUse)
				Return ContentColl
			End If
			Return Nothing
		End Function
		''--- CUSTOMCODE END [Methods] ---
#End Region

		Public NotInheritable Class MemberNames
			''' <summary>
			''' Member name of the related Documentuse entity on this type.
			''' </summary>
			Public Shared ReadOnly Documentuse As String = "Documentuse"
			''' <summary>
			''' Member name of the Contentuse collection reached through Documentuse.
			''' </summary>
			Public Shared ReadOnly ContentuseCollectionViaDocumentuse As String = "ContentuseCollectionViaDocumentuse"

			Private Sub New()
			End Sub
		End Class

	End Class ' Cls
End Namespace ' NS
