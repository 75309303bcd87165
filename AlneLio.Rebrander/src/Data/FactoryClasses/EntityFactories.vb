Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports AlneLio.Rebrander.Data.EntityClasses
Imports AlneLio.Rebrander.Data.HelperClasses

Namespace Data.FactoryClasses
	''' <summary>What the entity factories of the brand model share: each makes empty entities of one
	''' type, which has no subtypes.</summary>
	<Serializable()> Public MustInherit Class EntityFactoryBase
		Implements IEntityFactory2

		Private ReadOnly _entityName As String
		Private ReadOnly _typeOfEntity As EntityType

		Protected Sub New(ByVal entityName As String, ByVal typeOfEntity As EntityType)
			_entityName = entityName
			_typeOfEntity = typeOfEntity
		End Sub

		''' <summary>Creates a new entity object with the passed fields.</summary>
		Public MustOverride Function Create(ByVal fields As IEntityFields2) As IEntity2 Implements IEntityFactory2.Create

		''' <summary>Creates a new, empty entity (IsNew set).</summary>
		Public Function Create() As IEntity2 Implements IEntityFactory2.Create
			Return Create(CreateFields())
		End Function

		Public Function CreateFields() As IEntityFields2 Implements IEntityFactory2.CreateFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(_typeOfEntity)
		End Function

		''' <summary>No subtypes exist, so the hierarchy fields are the plain entity fields.</summary>
		Public Function CreateHierarchyFields() As IEntityFields2 Implements IEntityFactory2.CreateHierarchyFields
			Return CreateFields()
		End Function

		Public Function CreateHierarchyRelations() As IRelationCollection Implements IEntityFactory2.CreateHierarchyRelations
			Return Nothing
		End Function

		''' <summary>Every row yields this factory's entity type.</summary>
		Public Function GetEntityFactory(ByVal fieldValues() As Object, ByVal entityFieldStartIndexesPerEntity As Dictionary(Of String, Integer)) As IEntityFactory2 Implements IEntityFactory2.GetEntityFactory
			Return Me
		End Function

		Public ReadOnly Property ForEntityName() As String Implements IEntityFactory2.ForEntityName
			Get
				Return _entityName
			End Get
		End Property

		Public Function GetEntityTypeFilter(ByVal negate As Boolean) As IPredicateExpression Implements IEntityFactory2.GetEntityTypeFilter
			Return InheritanceInfoProviderSingleton.GetInstance().GetEntityTypeFilter(_entityName, negate)
		End Function
	End Class

	''' <summary>Factory class for SoftwareEntity instances.</summary>
	<Serializable()> Public Class SoftwareEntityFactory
		Inherits EntityFactoryBase
		Public Sub New()
			MyBase.New("SoftwareEntity", EntityType.SoftwareEntity)
		End Sub
		Public Overrides Function Create(ByVal fields As IEntityFields2) As IEntity2
			Return New SoftwareEntity(fields)
		End Function
	End Class

	''' <summary>Factory class for BannerEntity instances.</summary>
	<Serializable()> Public Class BannerEntityFactory
		Inherits EntityFactoryBase
		Public Sub New()
			MyBase.New("BannerEntity", EntityType.BannerEntity)
		End Sub
		Public Overrides Function Create(ByVal fields As IEntityFields2) As IEntity2
			Return New BannerEntity(fields)
		End Function
	End Class

	''' <summary>Factory class for AppinfoEntity instances.</summary>
	<Serializable()> Public Class AppinfoEntityFactory
		Inherits EntityFactoryBase
		Public Sub New()
			MyBase.New("AppinfoEntity", EntityType.AppinfoEntity)
		End Sub
		Public Overrides Function Create(ByVal fields As IEntityFields2) As IEntity2
			Return New AppinfoEntity(fields)
		End Function
	End Class

	''' <summary>Factory for EntityFields objects and single EntityField objects.</summary>
	Public Class EntityFieldsFactory
		Private Sub New()
		End Sub

		''' <summary>Creates a new IEntityFields2 object holding every field of the entity type passed in.</summary>
		Public Shared Function CreateEntityFieldsObject(ByVal relatedEntityType As EntityType) As IEntityFields2
			Dim entityName As String = relatedEntityType.ToString()
			Dim fieldInfos() As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfos(entityName)
			Dim toReturn As IEntityFields2 = New EntityFields2(fieldInfos.Length, InheritanceInfoProviderSingleton.GetInstance(), FieldInfoProviderSingleton.GetInstance().GetFieldIndexes(entityName))
			' Field infos are copied by position, so their indexes must run from 0 without gaps.
			For i As Integer = 0 To fieldInfos.Length - 1
				toReturn(i) = New EntityField2(fieldInfos(i))
			Next
			Return toReturn
		End Function

		''' <summary>Creates a new field object of the entity and field named.</summary>
		Public Shared Function Create(ByVal entityName As String, ByVal fieldName As String) As IEntityField2
			Return New EntityField2(FieldInfoProviderSingleton.GetInstance().GetFieldInfo(entityName, fieldName))
		End Function
	End Class
End Namespace
