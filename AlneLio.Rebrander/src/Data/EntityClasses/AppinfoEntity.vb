Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports AlneLio.Rebrander.Data.FactoryClasses
Imports AlneLio.Rebrander.Data.HelperClasses

Namespace Data.EntityClasses
	''' <summary>Entity class which represents the entity 'Appinfo': one named setting of the brand
	''' database, such as the trial count.</summary>
	<Serializable()> _
	Public Class AppinfoEntity
		Inherits CommonEntityBase

		''' <summary>CTor</summary>
		Public Sub New()
			MyBase.New(Data.EntityType.AppinfoEntity, Nothing)
		End Sub

		''' <summary>CTor</summary>
		Public Sub New(ByVal fields As IEntityFields2)
			MyBase.New(Data.EntityType.AppinfoEntity, fields)
		End Sub

		''' <summary>CTor: only the key is set; the entity stays new.</summary>
		Public Sub New(ByVal apppropertyname As String)
			MyBase.New(Data.EntityType.AppinfoEntity, Nothing)
			Me.Apppropertyname = apppropertyname
		End Sub

		''' <summary>Creates a new instance of the factory related to this entity</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory2
			Return New AppinfoEntityFactory()
		End Function

		''' <summary>The Apppropertyname property of the Entity Appinfo</summary>
		Public Overridable Property Apppropertyname() As String
			Get
				Return Value(Of String)(CInt(AppinfoFieldIndex.Apppropertyname))
			End Get
			Set(ByVal value As String)
				SetNewFieldValue(CInt(AppinfoFieldIndex.Apppropertyname), value)
			End Set
		End Property

		''' <summary>The Propertyvalue property of the Entity Appinfo</summary>
		Public Overridable Property Propertyvalue() As String
			Get
				Return Value(Of String)(CInt(AppinfoFieldIndex.Propertyvalue))
			End Get
			Set(ByVal value As String)
				SetNewFieldValue(CInt(AppinfoFieldIndex.Propertyvalue), value)
			End Set
		End Property
	End Class
End Namespace
