Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports AlneLio.Rebrander.Data.FactoryClasses
Imports AlneLio.Rebrander.Data.HelperClasses

Namespace Data.EntityClasses
	''' <summary>Entity class which represents the entity 'Banner': one picture a branded program shows
	''' in turn, with the link a click on it opens.</summary>
	<Serializable()> _
	Public Class BannerEntity
		Inherits CommonEntityBase

		''' <summary>CTor</summary>
		Public Sub New()
			MyBase.New(Data.EntityType.BannerEntity, Nothing)
		End Sub

		''' <summary>CTor</summary>
		Public Sub New(ByVal fields As IEntityFields2)
			MyBase.New(Data.EntityType.BannerEntity, fields)
		End Sub

		''' <summary>Creates a new instance of the factory related to this entity</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory2
			Return New BannerEntityFactory()
		End Function

		''' <summary>The Bannerimage property of the Entity Banner</summary>
		Public Overridable ReadOnly Property Bannerimage() As Byte()
			Get
				Return Value(Of Byte())(CInt(BannerFieldIndex.Bannerimage))
			End Get
		End Property

		''' <summary>The Bannerurl property of the Entity Banner</summary>
		Public Overridable ReadOnly Property Bannerurl() As String
			Get
				Return Value(Of String)(CInt(BannerFieldIndex.Bannerurl))
			End Get
		End Property
	End Class
End Namespace
