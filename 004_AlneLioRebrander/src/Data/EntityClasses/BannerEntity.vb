Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports AlneLio.Rebrander.Data.FactoryClasses
Imports AlneLio.Rebrander.Data.HelperClasses

Namespace Data.EntityClasses
	''' <summary>Entity class which represents the entity 'Banner': one picture a branded program shows
	''' in turn, with the link a click on it opens.</summary>
	<Serializable()> _
	Public Class BannerEntity
		Inherits EntityBase2

		''' <summary>CTor</summary>
		Public Sub New()
			MyBase.New("BannerEntity")
			InitClassEmpty(CreateValidator(), CreateFields())
		End Sub

		''' <summary>CTor</summary>
		Public Sub New(ByVal fields As IEntityFields2)
			MyBase.New("BannerEntity")
			Me.SetName("BannerEntity")
			InitClassEmpty(CreateValidator(), fields)
		End Sub

		''' <summary>Creates the Fields collection needed for a new Entity</summary>
		Protected Overridable Function CreateFields() As IEntityFields2
			Return EntityFieldsFactory.CreateEntityFieldsObject(Data.EntityType.BannerEntity)
		End Function

		''' <summary>Creates a new instance of the factory related to this entity</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory2
			Return New BannerEntityFactory()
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
				Return CInt(Data.EntityType.BannerEntity)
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

		''' <summary>The Bannerimage property of the Entity Banner</summary>
		Public Overridable ReadOnly Property Bannerimage() As Byte()
			Get
				Dim valueToReturn As Object = MyBase.GetCurrentFieldValue(CInt(BannerFieldIndex.Bannerimage))
				If valueToReturn Is Nothing Then
					valueToReturn = TypeDefaultValue.GetDefaultValue(GetType(Byte()))
				End If
				Return CType(valueToReturn, Byte())
			End Get
		End Property

		''' <summary>The Bannerurl property of the Entity Banner</summary>
		Public Overridable ReadOnly Property Bannerurl() As String
			Get
				Dim valueToReturn As Object = MyBase.GetCurrentFieldValue(CInt(BannerFieldIndex.Bannerurl))
				If valueToReturn Is Nothing Then
					valueToReturn = TypeDefaultValue.GetDefaultValue(GetType(String))
				End If
				Return CStr(valueToReturn)
			End Get
		End Property
	End Class
End Namespace
