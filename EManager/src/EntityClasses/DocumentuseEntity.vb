Imports System.ComponentModel
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.HelperClasses
Imports EManager.RelationClasses
Imports EManager.DaoClasses
Imports EManager.FactoryClasses

Namespace EntityClasses
	''' <summary>Entity class which represents the entity 'Documentuse': one resell right (Contentuse) of one document.<br/><br/></summary>
	Public Class DocumentuseEntity
		Inherits CommonEntityBase

		Private WithEvents _document As DocumentEntity
		Private _alreadyFetchedDocument As Boolean
		Private WithEvents _contentuse As ContentuseEntity
		Private _alreadyFetchedContentuse As Boolean

		''' <summary>CTor</summary>
		Public Sub New()
			MyBase.New()
			InitClassEmpty(Nothing)
		End Sub

		''' <summary>Performs the desync setup logic for a FK field change: the related entity of the changed key is dropped and read again on next use.</summary>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(fieldIndex As Integer)
			Select Case CType(fieldIndex, DocumentuseFieldIndex)
				Case DocumentuseFieldIndex.Documentright
					DesetupSyncContentuse(True, False)
					_alreadyFetchedContentuse = False
				Case DocumentuseFieldIndex.Contentid
					DesetupSyncDocument(True, False)
					_alreadyFetchedDocument = False
				Case Else
					MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
			End Select
		End Sub

		''' <summary>Sets the related entity property to the entity specified.</summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(propertyName As String, entity As IEntity)
			Select Case propertyName
				Case "Document"
					_alreadyFetchedDocument = True
					Me.Document = CType(entity, DocumentEntity)
				Case "Contentuse"
					_alreadyFetchedContentuse = True
					Me.Contentuse = CType(entity, ContentuseEntity)
			End Select
		End Sub

		''' <summary>Sets the internal parameter related to the fieldname passed to the instance relatedEntity.</summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(relatedEntity As IEntity, fieldName As String)
			Select Case fieldName
				Case "Document"
					SetupSyncDocument(relatedEntity)
					OnRelatedEntitySet(relatedEntity, fieldName)
				Case "Contentuse"
					SetupSyncContentuse(relatedEntity)
					OnRelatedEntitySet(relatedEntity, fieldName)
			End Select
		End Sub

		''' <summary>Unsets the internal parameter related to the fieldname passed to the instance relatedEntity.</summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(relatedEntity As IEntity, fieldName As String, signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "Document"
					DesetupSyncDocument(False, True)
					OnRelatedEntityUnset(relatedEntity, fieldName)
				Case "Contentuse"
					DesetupSyncContentuse(False, True)
					OnRelatedEntityUnset(relatedEntity, fieldName)
			End Select
		End Sub

		''' <summary>No entity depends on a Documentuse.</summary>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			Return New List(Of IEntity)()
		End Function

		''' <summary>Both keys point at other rows, so the document and the right are saved before this entity.</summary>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			Dim toReturn As New List(Of IEntity)()
			If _document IsNot Nothing Then
				toReturn.Add(_document)
			End If
			If _contentuse IsNot Nothing Then
				toReturn.Add(_contentuse)
			End If
			Return toReturn
		End Function

		''' <summary>This entity holds no collections.</summary>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			Return New List(Of IEntityCollection)()
		End Function

		''' <summary>Retrieves the related DocumentEntity, reading it from the database the first time (or when forceFetch is True).</summary>
		''' <returns>The document, or Nothing if none is set and none is found.</returns>
		Public Overridable Function GetSingleDocument(forceFetch As Boolean) As DocumentEntity
			If ((Not _alreadyFetchedDocument) Or forceFetch) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not InDesignMode Then
				Dim newEntity As New DocumentEntity()
				If FetchRelated(newEntity, Relations.DocumentEntityUsingContentid, Function() newEntity.FetchUsingPK(Me.Contentid)) Then
					Me.Document = CType(If(ActiveContext Is Nothing, newEntity, ActiveContext.[Get](newEntity)), DocumentEntity)
					_alreadyFetchedDocument = True
				End If
			End If
			Return _document
		End Function

		''' <summary>Retrieves the related ContentuseEntity, reading it from the database the first time (or when forceFetch is True).</summary>
		''' <returns>The right, or Nothing if none is set and none is found.</returns>
		Public Overridable Function GetSingleContentuse(forceFetch As Boolean) As ContentuseEntity
			If ((Not _alreadyFetchedContentuse) Or forceFetch) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not InDesignMode Then
				Dim newEntity As New ContentuseEntity()
				If FetchRelated(newEntity, Relations.ContentuseEntityUsingDocumentright, Function() newEntity.FetchUsingPK(Me.Documentright)) Then
					Me.Contentuse = CType(If(ActiveContext Is Nothing, newEntity, ActiveContext.[Get](newEntity)), ContentuseEntity)
					_alreadyFetchedContentuse = True
				End If
			End If
			Return _contentuse
		End Function

		''' <summary>Runs the fetch of a related entity inside this entity's transaction, when the key to it is set. Returns True if the row was found.</summary>
		Private Function FetchRelated(newEntity As IEntity, relation As IEntityRelation, fetchByKey As Func(Of Boolean)) As Boolean
			If Not CheckIfLazyLoadingShouldOccur(relation) Then
				Return False
			End If
			If ParticipatesInTransaction Then
				Transaction.Add(newEntity)
			End If
			Dim found As Boolean = fetchByKey()
			If ParticipatesInTransaction AndAlso Not found Then
				Transaction.Remove(newEntity)
			End If
			Return found
		End Function

		Protected Overrides Sub AddInternalsToContext()
			If _document IsNot Nothing Then
				_document.ActiveContext = Me.ActiveContext
			End If
			If _contentuse IsNot Nothing Then
				_contentuse.ActiveContext = Me.ActiveContext
			End If
		End Sub

		''' <summary>Inserts this entity as a new row using the entity's DAO.</summary>
		Protected Overrides Function InsertEntity() As Boolean
			Return CType(CreateDAOInstance(), DocumentuseDAO).AddNew(Fields, Transaction)
		End Function

		''' <summary>Updates the existing row of this entity using the entity's DAO.</summary>
		Protected Overrides Function UpdateEntity() As Boolean
			Return CType(CreateDAOInstance(), DocumentuseDAO).UpdateExisting(Fields, Transaction)
		End Function

		''' <summary>Initializes an empty instance of this entity.</summary>
		Protected Overridable Sub InitClassEmpty(validatorToUse As IValidator)
			OnInitializing()
			Fields = CreateFields()
			IsNew = True
			Validator = validatorToUse
			InitClassMembers()
			OnInitialized()
		End Sub

		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.DocumentuseEntity)
		End Function

		''' <summary>Creates the transaction object this entity uses when it participates in a transaction.</summary>
		Protected Overrides Function CreateTransaction(levelOfIsolation As System.Data.IsolationLevel, name As String) As ITransaction
			Return New HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function

		''' <summary>Gets all related data objects, by member name.</summary>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			Dim toReturn As New Dictionary(Of String, Object)()
			toReturn.Add("Document", _document)
			toReturn.Add("Contentuse", _contentuse)
			Return toReturn
		End Function

		''' <summary>Initializes the class members</summary>
		Private Sub InitClassMembers()
			_document = Nothing
			_alreadyFetchedDocument = False
			_contentuse = Nothing
			_alreadyFetchedContentuse = False
			PerformDependencyInjection()
			OnInitClassMembersComplete()
		End Sub

		''' <summary>Desynchronizes this Documentuse and the related Document.</summary>
		Private Sub DesetupSyncDocument(signalRelatedEntity As Boolean, resetFKFields As Boolean)
			PerformDesetupSyncRelatedEntity(_document, New PropertyChangedEventHandler(AddressOf OnRelatedPropertyChanged), "Document", Relations.DocumentEntityUsingContentid, True, signalRelatedEntity, "Documentuse", resetFKFields, New Integer() {CInt(DocumentuseFieldIndex.Contentid)})
			_document = Nothing
		End Sub

		''' <summary>Synchronizes this Documentuse with the related Document.</summary>
		Private Sub SetupSyncDocument(relatedEntity As IEntity)
			If Not _document Is relatedEntity Then
				DesetupSyncDocument(True, True)
				_document = CType(relatedEntity, DocumentEntity)
				PerformSetupSyncRelatedEntity(_document, New PropertyChangedEventHandler(AddressOf OnRelatedPropertyChanged), "Document", Relations.DocumentEntityUsingContentid, True, _alreadyFetchedDocument, New String() {})
			End If
		End Sub

		''' <summary>Desynchronizes this Documentuse and the related Contentuse.</summary>
		Private Sub DesetupSyncContentuse(signalRelatedEntity As Boolean, resetFKFields As Boolean)
			PerformDesetupSyncRelatedEntity(_contentuse, New PropertyChangedEventHandler(AddressOf OnRelatedPropertyChanged), "Contentuse", Relations.ContentuseEntityUsingDocumentright, True, signalRelatedEntity, "Documentuse", resetFKFields, New Integer() {CInt(DocumentuseFieldIndex.Documentright)})
			_contentuse = Nothing
		End Sub

		''' <summary>Synchronizes this Documentuse with the related Contentuse.</summary>
		Private Sub SetupSyncContentuse(relatedEntity As IEntity)
			If Not _contentuse Is relatedEntity Then
				DesetupSyncContentuse(True, True)
				_contentuse = CType(relatedEntity, ContentuseEntity)
				PerformSetupSyncRelatedEntity(_contentuse, New PropertyChangedEventHandler(AddressOf OnRelatedPropertyChanged), "Contentuse", Relations.ContentuseEntityUsingDocumentright, True, _alreadyFetchedContentuse, New String() {})
			End If
		End Sub

		''' <summary>No field of this entity follows a property of a related entity.</summary>
		Private Sub OnRelatedPropertyChanged(sender As Object, e As PropertyChangedEventArgs)
		End Sub

		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateDocumentuseDAO()
		End Function

		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New DocumentuseEntityFactory()
		End Function

		''' <summary>The relations object holding all relations of this entity with other entity classes.</summary>
		Public Shared ReadOnly Property Relations() As DocumentuseRelations
			Get
				Return New DocumentuseRelations()
			End Get
		End Property

		''' <summary>Returns the full name for this entity, which is important for the DAO to find persistence info for this entity.</summary>
		<XmlIgnore(), Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityName As String
			Get
				Return "DocumentuseEntity"
			End Get
		End Property

		''' <summary>The Documentright property of the Entity Documentuse: the right type (Contentuse.Righttype).</summary>
		Public Overridable Property Documentright() As String
			Get
				Return CType(GetValue(DocumentuseFieldIndex.Documentright, True), String)
			End Get
			Set(value As String)
				SetValue(DocumentuseFieldIndex.Documentright, value, True)
			End Set
		End Property

		''' <summary>The Contentid property of the Entity Documentuse: the Id of the document.</summary>
		Public Overridable Property Contentid() As String
			Get
				Return CType(GetValue(DocumentuseFieldIndex.Contentid, True), String)
			End Get
			Set(value As String)
				SetValue(DocumentuseFieldIndex.Contentid, value, True)
			End Set
		End Property

		''' <summary>Gets / sets the related DocumentEntity. Setting it also sets Contentid.</summary>
		<Browsable(False)> _
		Public Overridable Property Document() As DocumentEntity
			Get
				Return GetSingleDocument(False)
			End Get
			Set(value As DocumentEntity)
				SetNavigator(value, _document)
			End Set
		End Property

		''' <summary>Gets / sets the related ContentuseEntity (the right). Setting it also sets Documentright.</summary>
		<Browsable(False)> _
		Public Overridable Property Contentuse() As ContentuseEntity
			Get
				Return GetSingleContentuse(False)
			End Get
			Set(value As ContentuseEntity)
				SetNavigator(value, _contentuse)
			End Set
		End Property

		''' <summary>Links or unlinks a related entity. The related side does the linking and calls back into SetRelatedEntity.</summary>
		Private Sub SetNavigator(value As CommonEntityBase, current As CommonEntityBase)
			If value Is Nothing Then
				If current IsNot Nothing Then
					current.UnsetRelatedEntity(Me, "Documentuse")
				End If
			Else
				value.SetRelatedEntity(Me, "Documentuse")
			End If
		End Sub

	End Class
End Namespace
