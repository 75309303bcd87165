Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports AlneLio.Rebrander.Data.FactoryClasses
Imports AlneLio.Rebrander.Data.HelperClasses

Namespace Data.EntityClasses
	''' <summary>What the brand database's entities share: each is made new on the fields given (else
	''' its own), stands in no hierarchy, and reads a field without a value as its type's default.</summary>
	<Serializable()> _
	Public MustInherit Class CommonEntityBase
		Inherits EntityBase2
		Private ReadOnly _type As Data.EntityType

		Protected Sub New(ByVal type As Data.EntityType, ByVal fields As IEntityFields2)
			MyBase.New(type.ToString())
			_type = type
			Me.OnInitializing()
			Me.Fields = If(fields, EntityFieldsFactory.CreateEntityFieldsObject(type))
			Me.IsNew = True
			Me.Validator = CreateValidator()
			Me.OnInitialized()
		End Sub

		''' <summary>Returns the Data.EntityType enum value for this entity.</summary>
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return CInt(_type)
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

		''' <summary>The field's current value, or its type's default when it holds none.</summary>
		Protected Function Value(Of T)(ByVal fieldIndex As Integer) As T
			Return CType(If(GetCurrentFieldValue(fieldIndex), TypeDefaultValue.GetDefaultValue(GetType(T))), T)
		End Function
	End Class
End Namespace
