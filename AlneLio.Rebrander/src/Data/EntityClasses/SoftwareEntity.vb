Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports AlneLio.Rebrander.Data.FactoryClasses
Imports AlneLio.Rebrander.Data.HelperClasses
Imports AlneLio.Rebrander.Data.RelationClasses

Namespace Data.EntityClasses
	''' <summary>Entity class which represents the entity 'Software': the brand a program carries (name,
	''' skin, icon, images, activation code) and its banners (1:n).</summary>
	<Serializable()> _
	Public Class SoftwareEntity
		Inherits CommonEntityBase

		''' <summary>The banners of this software (1:n, on Softwarename).</summary>
		Private _banner As EntityCollection(Of BannerEntity)

		''' <summary>CTor</summary>
		Public Sub New()
			MyBase.New(Data.EntityType.SoftwareEntity, Nothing)
		End Sub

		''' <summary>CTor</summary>
		Public Sub New(ByVal fields As IEntityFields2)
			MyBase.New(Data.EntityType.SoftwareEntity, fields)
		End Sub

		''' <summary>Creates a new instance of the factory related to this entity</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory2
			Return New SoftwareEntityFactory()
		End Function

		''' <summary>Adds a related entity to the navigator named; used by prefetch path logic.</summary>
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity2)
			Select Case propertyName
				Case "Banner"
					Me.Banner.Add(CType(entity, BannerEntity))
			End Select
		End Sub

		''' <summary>The relations object holding all relations of this entity with other entity classes.</summary>
		Public Shared ReadOnly Property Relations() As SoftwareRelations
			Get
				Return New SoftwareRelations()
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement2 object to prefetch the related entities of type 'Banner'.</summary>
		Public Shared ReadOnly Property PrefetchPathBanner() As IPrefetchPathElement2
			Get
				Return New PrefetchPathElement2(New EntityCollection(Of BannerEntity)(New BannerEntityFactory()), Relations.BannerEntityUsingSoftwarename, CInt(Data.EntityType.SoftwareEntity), CInt(Data.EntityType.BannerEntity), 0, Nothing, Nothing, Nothing, Nothing, "Banner", RelationType.OneToMany)
			End Get
		End Property

		''' <summary>The Softwarename property of the Entity Software</summary>
		Public Overridable ReadOnly Property Softwarename() As String
			Get
				Return Value(Of String)(CInt(SoftwareFieldIndex.Softwarename))
			End Get
		End Property

		''' <summary>The Softwareskin property of the Entity Software</summary>
		Public Overridable ReadOnly Property Softwareskin() As String
			Get
				Return Value(Of String)(CInt(SoftwareFieldIndex.Softwareskin))
			End Get
		End Property

		''' <summary>The Iconname property of the Entity Software</summary>
		Public Overridable ReadOnly Property Iconname() As String
			Get
				Return Value(Of String)(CInt(SoftwareFieldIndex.Iconname))
			End Get
		End Property

		''' <summary>The Logoimage property of the Entity Software</summary>
		Public Overridable ReadOnly Property Logoimage() As Byte()
			Get
				Return Value(Of Byte())(CInt(SoftwareFieldIndex.Logoimage))
			End Get
		End Property

		''' <summary>The Splashimage property of the Entity Software</summary>
		Public Overridable ReadOnly Property Splashimage() As Byte()
			Get
				Return Value(Of Byte())(CInt(SoftwareFieldIndex.Splashimage))
			End Get
		End Property

		''' <summary>The Activation property of the Entity Software</summary>
		Public Overridable Property Activation() As String
			Get
				Return Value(Of String)(CInt(SoftwareFieldIndex.Activation))
			End Get
			Set(ByVal value As String)
				SetNewFieldValue(CInt(SoftwareFieldIndex.Activation), value)
			End Set
		End Property

		''' <summary>The Optinhtml property of the Entity Software</summary>
		Public Overridable ReadOnly Property Optinhtml() As String
			Get
				Return Value(Of String)(CInt(SoftwareFieldIndex.Optinhtml))
			End Get
		End Property

		''' <summary>The Mainwebsite property of the Entity Software</summary>
		Public Overridable ReadOnly Property Mainwebsite() As String
			Get
				Return Value(Of String)(CInt(SoftwareFieldIndex.Mainwebsite))
			End Get
		End Property

		''' <summary>Represents the navigator which is mapped onto the association between the Software and the Banner entity (1:n).</summary>
		Public Overridable ReadOnly Property Banner() As EntityCollection(Of BannerEntity)
			Get
				If _banner Is Nothing Then
					_banner = New EntityCollection(Of BannerEntity)(New BannerEntityFactory())
				End If
				Return _banner
			End Get
		End Property
	End Class
End Namespace
