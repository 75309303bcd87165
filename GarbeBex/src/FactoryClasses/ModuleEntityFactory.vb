Imports System
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports System.Collections.Generic
Imports GarbeBex.EntityClasses
Imports GarbeBex.HelperClasses

Namespace FactoryClasses

	''' <summary>Factory to create new, empty ModuleEntity objects.</summary>
	<Serializable()> _
	Public Class ModuleEntityFactory
		Implements IEntityFactory2

	#Region "Class Member Declarations"

	#End Region

		''' <summary>CTor</summary>
		Public Sub New()
		End Sub

		''' <summary>Create a new, empty entity of the specified type. It will be initialized using the mapping objects for that type.</summary>
		Public Overridable Function Create() As IEntity2 Implements IEntityFactory2.Create
			Dim toReturn As IEntity2 = New ModuleEntity()
			Return toReturn
		End Function
		
		''' <summary>Creates a new entity instance which uses the entity field objects passed in.</summary>
		''' <param name="fields">Fields to use for the new entity</param>
		Public Overridable Function Create(ByVal fields As IEntityFields2) As IEntity2 Implements IEntityFactory2.Create
			' The fields object is used as given; build it with CreateFields so it holds the 12
			' ModuleEntity fields in index order.
			Dim toReturn As IEntity2 = New ModuleEntity(fields)
			Return toReturn
		End Function

		''' <summary>Creates a new IEntityFields object which has the right amount of fields for an  ModuleEntity entity</summary>
		Public Overridable Function CreateFields() As IEntityFields2 Implements IEntityFactory2.CreateFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(GarbeBex.EntityType.ModuleEntity)
		End Function
		
		''' <summary>Creates a new IEntityFields object which has the right amount of fields for an  ModuleEntity entity and all its subtypes. For each type in the hierarchy, only the fields for that level are included.</summary>
		''' <remarks>Fields of subtypes which aren't part of the specified type's level are not added.</remarks>
		Public Overridable Function CreateHierarchyFields() As IEntityFields2 Implements IEntityFactory2.CreateHierarchyFields
			' With no subtypes, the hierarchy is this entity alone, so the plain field set is
			' already the full set.
			Return CreateFields()
		End Function
		
		''' <summary>Creates the complete set of relations needed to fetch a hierarchy starting with type to create entity as a root and 0 or more levels down into the hierarchy's subtypes.</summary>
		''' <remarks>This entity has no subtypes, so no relations are returned.</remarks>
		Public Overridable Function CreateHierarchyRelations() As IRelationCollection Implements IEntityFactory2.CreateHierarchyRelations
			' Returns Nothing rather than an empty collection, so callers must handle Nothing.
			Return Nothing
		End Function
		
		''' <summary>Returns the factory for the actual type. As this entity has no subtypes, this factory itself is returned.</summary>
		''' <param name="fieldValues">The field values of the fetched row.</param>
		''' <param name="entityFieldStartIndexesPerEntity">The start index of the fields per entity.</param>
		Public Overridable Function GetEntityFactory(ByVal fieldValues As Object(), ByVal entityFieldStartIndexesPerEntity As Dictionary(Of String, Integer)) As IEntityFactory2 Implements IEntityFactory2.GetEntityFactory
			' The row values are never inspected, because every fetched row maps to ModuleEntity.
			Return Me
		End Function
		
		''' <summary>
		''' Looks up the filter by ForEntityName; negate asks for rows that are not of this type.
		''' </summary>
		Public Overridable Function GetEntityTypeFilter(ByVal negate As Boolean) As IPredicateExpression Implements IEntityFactory2.GetEntityTypeFilter
			return InheritanceInfoProviderSingleton.GetInstance().GetEntityTypeFilter(ForEntityName, negate)
		End Function
		Public Overridable ReadOnly Property ForEntityName() As String Implements IEntityFactory2.ForEntityName
			Get
				' Must match the entity name used with AddElementFieldInfo and GetFieldInfo, or
				' lookups by name find nothing.
				Return "ModuleEntity"
			End Get
		End Property
	End Class

End Namespace
