' Stand-in for the vendor's O/R mapper runtime (Adapter part): the predicate kinds the generated adapter's
' persistence-info visitor names besides the shared core's; written from the project's callers. Nothing
' in the project makes one, so each holds only what that visitor reads and fills in.
Namespace SD.LLBLGen.Pro.ORMSupportClasses
	''' <summary>field BETWEEN begin AND end; each bound a value or a field.</summary>
	Public Class FieldBetweenPredicate
		Public FieldCore, FieldBeginCore, FieldEndCore As IEntityFieldCore
		Public PersistenceInfo, PersistenceInfoBegin, PersistenceInfoEnd As IFieldPersistenceInfo
		Public BeginIsField, EndIsField As Boolean
	End Class

	''' <summary>field IN (values).</summary>
	Public Class FieldCompareRangePredicate
		Public FieldCore As IEntityFieldCore
		Public PersistenceInfo As IFieldPersistenceInfo
	End Class

	''' <summary>field compared with an expression.</summary>
	Public Class FieldCompareExpressionPredicate
		Public FieldCore As IEntityFieldCore
		Public PersistenceInfo As IFieldPersistenceInfo
		Public ExpressionToCompareWith As IExpression
	End Class

	''' <summary>SQL Server full-text search on the field.</summary>
	Public Class FieldFullTextSearchPredicate
		Public FieldCore As IEntityFieldCore
		Public PersistenceInfo As IFieldPersistenceInfo
	End Class

	''' <summary>field IN (SELECT setField ... WHERE setFilter), or EXISTS (...) without a field.</summary>
	Public Class FieldCompareSetPredicate
		Public FieldCore, SetFieldCore As IEntityFieldCore
		Public PersistenceInfoField, PersistenceInfoSetField As IFieldPersistenceInfo
		Public SetFilterAsPredicateExpression As IPredicateExpression
		Public SetRelations As IRelationCollection
		Public SetSorter As ISortExpression
		Public GroupByClause As IGroupByCollection
	End Class
End Namespace
