' Stand-in for the vendor's O/R mapper runtime (Adapter part): filter buckets and prefetch paths; written
' from the project's callers.
Namespace SD.LLBLGen.Pro.ORMSupportClasses
	Public Interface IRelationPredicateBucket
		ReadOnly Property PredicateExpression As IPredicateExpression
		ReadOnly Property Relations As IRelationCollection
	End Interface

	''' <summary>A filter (predicate expression) with the relations it needs.</summary>
	<Serializable()> Public Class RelationPredicateBucket
		Implements IRelationPredicateBucket
		Public ReadOnly Property PredicateExpression As IPredicateExpression = New PredicateExpression() Implements IRelationPredicateBucket.PredicateExpression
		Public ReadOnly Property Relations As IRelationCollection = New RelationCollection() Implements IRelationPredicateBucket.Relations
		Public Sub New()
		End Sub
		Public Sub New(filter As IPredicate)
			PredicateExpression.Add(filter)
		End Sub
	End Class

	Public Interface IPrefetchPathElement2
		ReadOnly Property RetrievalCollection As IEntityCollection2
		ReadOnly Property Relation As IEntityRelation
		ReadOnly Property PropertyName As String
		ReadOnly Property MaxAmountOfItemsToReturn As Integer
		ReadOnly Property Sorter As ISortExpression
		ReadOnly Property Filter As IPredicateExpression
		ReadOnly Property FilterRelations As IRelationCollection
		ReadOnly Property SubPath As IPrefetchPath2
	End Interface

	Public Interface IPrefetchPath2
		Inherits IEnumerable(Of IPrefetchPathElement2)
		ReadOnly Property EntityType As Integer
		Function Add(elementToAdd As IPrefetchPathElement2) As IPrefetchPathElement2
	End Interface

	''' <summary>The related entities to fetch with an entity or collection: one element per navigator.</summary>
	<Serializable()> Public Class PrefetchPath2
		Inherits List(Of IPrefetchPathElement2)
		Implements IPrefetchPath2
		Public ReadOnly Property EntityType As Integer Implements IPrefetchPath2.EntityType
		Public Sub New(entityType As Integer)
			_EntityType = entityType
		End Sub
		''' <summary>
		''' This stub adds any element without comparing its parent entity type with EntityType; the
		''' runtime's PrefetchPath2.Add throws an ArgumentException for an element made for another
		''' entity type.
		''' </summary>
		Public Overloads Function Add(elementToAdd As IPrefetchPathElement2) As IPrefetchPathElement2 Implements IPrefetchPath2.Add
			MyBase.Add(elementToAdd)
			Return elementToAdd
		End Function
	End Class

	''' <summary>One navigator to prefetch: where the rows go, the relation to follow, and the property that receives them.</summary>
	<Serializable()> Public Class PrefetchPathElement2
		Implements IPrefetchPathElement2
		Public ReadOnly Property RetrievalCollection As IEntityCollection2 Implements IPrefetchPathElement2.RetrievalCollection
		Public ReadOnly Property Relation As IEntityRelation Implements IPrefetchPathElement2.Relation
		Public ReadOnly Property ParentEntityType As Integer
		Public ReadOnly Property ToFetchEntityType As Integer
		Public ReadOnly Property MaxAmountOfItemsToReturn As Integer Implements IPrefetchPathElement2.MaxAmountOfItemsToReturn
		Public ReadOnly Property Sorter As ISortExpression Implements IPrefetchPathElement2.Sorter
		Public ReadOnly Property Filter As IPredicateExpression Implements IPrefetchPathElement2.Filter
		Public ReadOnly Property FilterRelations As IRelationCollection Implements IPrefetchPathElement2.FilterRelations
		Public ReadOnly Property PropertyName As String Implements IPrefetchPathElement2.PropertyName
		Public ReadOnly Property TypeOfRelation As RelationType
		Public ReadOnly Property SubPath As IPrefetchPath2 Implements IPrefetchPathElement2.SubPath

		Public Sub New(retrievalCollection As IEntityCollection2, relation As IEntityRelation, parentEntityType As Integer, toFetchEntityType As Integer, maxAmountOfItemsToReturn As Integer, sorter As ISortExpression, filter As IPredicateExpression, filterRelations As IRelationCollection, entityFactoryToUse As IEntityFactory2, propertyName As String, typeOfRelation As RelationType)
			_RetrievalCollection = retrievalCollection : _Relation = relation
			_ParentEntityType = parentEntityType : _ToFetchEntityType = toFetchEntityType
			_MaxAmountOfItemsToReturn = maxAmountOfItemsToReturn : _Sorter = sorter
			_Filter = filter : _FilterRelations = filterRelations
			_PropertyName = propertyName : _TypeOfRelation = typeOfRelation
			If entityFactoryToUse IsNot Nothing Then retrievalCollection.EntityFactoryToUse = entityFactoryToUse
			_SubPath = New PrefetchPath2(toFetchEntityType)
		End Sub
	End Class
End Namespace
