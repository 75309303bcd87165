Option Explicit On
Option Strict On

Imports EManager.RelationClasses
Imports EManager.FactoryClasses

Namespace HelperClasses
	''' <summary>InheritanceInfoProvider singleton implementation. This class is thread safe.</summary>
	Friend Class InheritanceInfoProviderCore
		Inherits SD.LLBLGen.Pro.ORMSupportClasses.InheritanceInfoProviderBase

		Friend Sub New()
			Init()
		End Sub

		''' <summary> Method which initializes the local object with all inheritance information.</summary>
		Private Sub Init()
			' Related entity and inheritance information per entity type.
			AddEntityInfo("DocumentEntity", String.Empty, New DocumentRelations(), New DocumentEntityFactory(), New Integer() {})
			' Naming DocumentEntity as supertype places this entity below it, with
			' DocumentEntity's fields ahead of its own. DocumentEntity's empty supertype name
			' marks it as the root of the hierarchy.
			AddEntityInfo("ResellercontentEntity", "DocumentEntity", New ResellercontentRelations(), New ResellercontentEntityFactory(), New Integer() {0})

			' This must follow every AddEntityInfo call. An entity added after it would not be in
			' the hierarchy store.
			BuildHierarchyInfoStore()
		End Sub

		''' <summary>Gets all the Entity Fields of a particular entity, by entity name, useful when using reflection to get fields
		''' from one of the entities.</summary>
		''' <param name="entityName">Name of the entity to get the fields collection for.</param>
		''' <returns>Array of the entity's fields.</returns>
		Public Overrides Function GetEntityFields(entityName As String) As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFieldCore()
			' The entity name must be one of the names registered in the field and inheritance
			' metadata, such as "DocumentEntity".
			Return EntityFieldsFactory.CreateFields(entityName)
		End Function
	End Class
End Namespace
