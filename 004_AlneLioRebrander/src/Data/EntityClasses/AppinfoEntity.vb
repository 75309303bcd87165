Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports AlneLio.Rebrander.Data.FactoryClasses
Imports AlneLio.Rebrander.Data.HelperClasses

Namespace Data.EntityClasses
	''' <summary>Entity class which represents the entity 'Appinfo': one named setting of the brand
	''' database, such as the trial count.</summary>
	<Serializable()> _
	Public Class AppinfoEntity
		Inherits EntityBase2

		''' <summary>CTor</summary>
		Public Sub New()
			MyBase.New("AppinfoEntity")
			InitClassEmpty(CreateValidator(), CreateFields())
		End Sub

		''' <summary>CTor</summary>
		Public Sub New(ByVal fields As IEntityFields2)
			MyBase.New("AppinfoEntity")
			Me.SetName("AppinfoEntity")
			InitClassEmpty(CreateValidator(), fields)
		End Sub

		''' <summary>CTor: only the key is set; the entity stays new.</summary>
		Public Sub New(ByVal apppropertyname As String)
			MyBase.New("AppinfoEntity")
			InitClassEmpty(CreateValidator(), CreateFields())
			Me.Apppropertyname = apppropertyname
		End Sub

		''' <summary>Creates the Fields collection needed for a new Entity</summary>
		Protected Overridable Function CreateFields() As IEntityFields2
			Return EntityFieldsFactory.CreateEntityFieldsObject(Data.EntityType.AppinfoEntity)
		End Function

		''' <summary>Creates a new instance of the factory related to this entity</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory2
			Return New AppinfoEntityFactory()
		End Function

		''' <summary>Initializes the class members and the fields, as if it is a new Entity.</summary>
		Protected Overridable Sub InitClassEmpty(ByVal validator As IValidator, ByVal fields As IEntityFields2)
			Me.OnInitializing()
			Me.InitClassMembers()
			Me.Fields = fields
			Me.IsNew = True
			Me.Validator = validator
			Me.OnInitialized()
		End Sub

		''' <summary>Returns the Data.EntityType enum value for this entity.</summary>
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return CInt(Data.EntityType.AppinfoEntity)
			End Get
		End Property

		''' <summary>Gets the type of the hierarchy this entity is in: none.</summary>
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property

		''' <summary>Gets whether this entity is a subtype.</summary>
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property

		Protected Overridable Sub InitClassMembers()
		End Sub

		''' <summary>The Apppropertyname property of the Entity Appinfo</summary>
		Public Overridable Property Apppropertyname() As String
			Get
				Dim valueToReturn As Object = MyBase.GetCurrentFieldValue(CInt(AppinfoFieldIndex.Apppropertyname))
				If valueToReturn Is Nothing Then
					valueToReturn = TypeDefaultValue.GetDefaultValue(GetType(String))
				End If
				Return CStr(valueToReturn)
			End Get
			Set(ByVal value As String)
				SetNewFieldValue(CInt(AppinfoFieldIndex.Apppropertyname), value)
			End Set
		End Property

		''' <summary>The Propertyvalue property of the Entity Appinfo</summary>
		Public Overridable Property Propertyvalue() As String
			Get
				Dim valueToReturn As Object = MyBase.GetCurrentFieldValue(CInt(AppinfoFieldIndex.Propertyvalue))
				If valueToReturn Is Nothing Then
					valueToReturn = TypeDefaultValue.GetDefaultValue(GetType(String))
				End If
				Return CStr(valueToReturn)
			End Get
			Set(ByVal value As String)
				SetNewFieldValue(CInt(AppinfoFieldIndex.Propertyvalue), value)
			End Set
		End Property
	End Class
End Namespace
