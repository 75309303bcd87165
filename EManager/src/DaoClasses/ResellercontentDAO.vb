Imports System
Imports System.Data
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.DQE.Firebird

Namespace DaoClasses
	''' <summary>DAO class for table 'Resellercontent'. Will hold all retrieval/persistence logic for entities of type 'ResellercontentEntity' in a database. </summary>
	Public Class ResellercontentDAO
		Inherits EManager.DaoClasses.DocumentDAO
		
		''' <summary>CTor</summary>
		Public Sub New()
			' TargetPerEntityHierarchy makes Resellercontent a subtype in the Document hierarchy.
			' It shares that hierarchy's table, and its rows are told apart by a discriminator
			' column.
			MyBase.New(EManager.HelperClasses.InheritanceInfoProviderSingleton.GetInstance, New SD.LLBLGen.Pro.DQE.Firebird.DynamicQueryEngine(), SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType.TargetPerEntityHierarchy, "ResellercontentEntity", New FactoryClasses.ResellercontentEntityFactory())
		End Sub

		''' <summary>CTor with injectables.</summary>
		Friend Sub New(inheritanceInfoProviderToUse As IInheritanceInfoProvider, dqeToUse As DynamicQueryEngineBase, typeOfInheritance As SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType, entityName As String, entityFactory As IEntityFactory)
			' Passes the given settings straight to DocumentDAO, so the caller decides the
			' inheritance type and the entity name.
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub

		''' <summary>Retrieves all objects as a databable. This database table is will always be a denormalized structure of the entity. The passed in filter determines which rows are loaded.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the returned elements. When Nothing no sorting is done.</param>
		''' <param name="selectFilter">Predicate expression which determines which rows are loaded. Only rows for which the expression evaluates to true are loaded when the query is executed</param>
		''' <param name="relations">RelationCollection which is needed to determine the joins which are needed to evaluate the expression in the filter.</param>
		''' <param name="pageNumber">The page number to retrieve when page size is set</param>
		''' <param name="pageSize">The page size to apply. When 0, no paging is applied</param>
		Public Overrides Function GetMultiAsDataTable(maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, selectFilter As IPredicate, relations As IRelationCollection, pageNumber As Integer, pageSize As Integer) As DataTable
			Dim fieldsToReturn As IEntityFields = FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ResellercontentEntity)
			' Declared Overrides rather than Overloads because DocumentDAO already declares this
			' overridable method. The arguments reach the base unchanged.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

	End Class
End Namespace
