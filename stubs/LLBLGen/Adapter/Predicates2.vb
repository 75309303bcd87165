' Stand-in for the vendor's O/R mapper runtime (Adapter part): the predicate kinds the generated adapter visits
' besides the shared core's (whose Predicate base and QueryBuilder render them); written from the
' project's callers.
Namespace SD.LLBLGen.Pro.ORMSupportClasses
	''' <summary>field BETWEEN begin AND end; each bound a value or a field.</summary>
	<Serializable()> Public Class FieldBetweenPredicate
		Inherits Predicate
		Public ReadOnly Property FieldCore As IEntityFieldCore
		Public Property PersistenceInfo As IFieldPersistenceInfo
		Public Property PersistenceInfoBegin As IFieldPersistenceInfo
		Public Property PersistenceInfoEnd As IFieldPersistenceInfo
		Public ReadOnly Property ValueBegin As Object
		Public ReadOnly Property ValueEnd As Object
		Public Sub New(field As IEntityFieldCore, persistenceInfo As IFieldPersistenceInfo, valueBegin As Object, valueEnd As Object)
			_FieldCore = field : Me.PersistenceInfo = persistenceInfo : _ValueBegin = valueBegin : _ValueEnd = valueEnd
		End Sub
		Public ReadOnly Property BeginIsField As Boolean
			Get
				Return TypeOf ValueBegin Is IEntityFieldCore
			End Get
		End Property
		Public ReadOnly Property EndIsField As Boolean
			Get
				Return TypeOf ValueEnd Is IEntityFieldCore
			End Get
		End Property
		Public ReadOnly Property FieldBeginCore As IEntityFieldCore
			Get
				Return TryCast(ValueBegin, IEntityFieldCore)
			End Get
		End Property
		Public ReadOnly Property FieldEndCore As IEntityFieldCore
			Get
				Return TryCast(ValueEnd, IEntityFieldCore)
			End Get
		End Property
		Protected Overrides Function Condition(builder As QueryBuilder) As String
			Return builder.Column(FieldCore) & " BETWEEN " & Operand(builder, ValueBegin) & " AND " & Operand(builder, ValueEnd)
		End Function
		Private Shared Function Operand(builder As QueryBuilder, value As Object) As String
			Return If(TypeOf value Is IEntityFieldCore, builder.Column(DirectCast(value, IEntityFieldCore)), builder.Parameter(value))
		End Function
	End Class

	''' <summary>field IN (values).</summary>
	<Serializable()> Public Class FieldCompareRangePredicate
		Inherits Predicate
		Public ReadOnly Property FieldCore As IEntityFieldCore
		Public Property PersistenceInfo As IFieldPersistenceInfo
		Public ReadOnly Property Values As Object()
		Public Sub New(field As IEntityFieldCore, persistenceInfo As IFieldPersistenceInfo, ParamArray values As Object())
			_FieldCore = field : Me.PersistenceInfo = persistenceInfo : _Values = values
		End Sub
		Protected Overrides Function Condition(builder As QueryBuilder) As String
			If Values.Length = 0 Then Return "1 = 0"
			Return builder.Column(FieldCore) & " IN (" & String.Join(", ", Values.Select(Function(v) builder.Parameter(v))) & ")"
		End Function
	End Class

	''' <summary>field compared with an expression; this runtime has no expression SQL, so it cannot be run.</summary>
	<Serializable()> Public Class FieldCompareExpressionPredicate
		Inherits Predicate
		Public ReadOnly Property FieldCore As IEntityFieldCore
		Public Property PersistenceInfo As IFieldPersistenceInfo
		Public ReadOnly Property ExpressionToCompareWith As IExpression
		Public Sub New(field As IEntityFieldCore, persistenceInfo As IFieldPersistenceInfo, expressionToCompareWith As IExpression)
			_FieldCore = field : Me.PersistenceInfo = persistenceInfo : _ExpressionToCompareWith = expressionToCompareWith
		End Sub
		Protected Overrides Function Condition(builder As QueryBuilder) As String
			Throw New NotSupportedException("Expressions are not turned into SQL by this runtime.")
		End Function
	End Class

	''' <summary>SQL Server full-text search: CONTAINS(field, pattern).</summary>
	<Serializable()> Public Class FieldFullTextSearchPredicate
		Inherits Predicate
		Public ReadOnly Property FieldCore As IEntityFieldCore
		Public Property PersistenceInfo As IFieldPersistenceInfo
		Public ReadOnly Property Pattern As String
		Public Sub New(field As IEntityFieldCore, persistenceInfo As IFieldPersistenceInfo, pattern As String)
			_FieldCore = field : Me.PersistenceInfo = persistenceInfo : _Pattern = pattern
		End Sub
		Protected Overrides Function Condition(builder As QueryBuilder) As String
			Return "CONTAINS(" & builder.Column(FieldCore) & ", " & builder.Parameter(Pattern) & ")"
		End Function
	End Class

	''' <summary>field IN (SELECT setField ... WHERE setFilter), or EXISTS (...) without a field.</summary>
	<Serializable()> Public Class FieldCompareSetPredicate
		Inherits Predicate
		Public ReadOnly Property FieldCore As IEntityFieldCore
		Public Property PersistenceInfoField As IFieldPersistenceInfo
		Public ReadOnly Property SetFieldCore As IEntityFieldCore
		Public Property PersistenceInfoSetField As IFieldPersistenceInfo
		Public ReadOnly Property SetFilterAsPredicateExpression As IPredicateExpression
		Public ReadOnly Property SetRelations As IRelationCollection
		Public ReadOnly Property SetSorter As ISortExpression
		Public ReadOnly Property GroupByClause As IGroupByCollection
		Public Sub New(field As IEntityFieldCore, persistenceInfoField As IFieldPersistenceInfo, setField As IEntityFieldCore, persistenceInfoSetField As IFieldPersistenceInfo, setFilter As IPredicate, setRelations As IRelationCollection)
			_FieldCore = field : Me.PersistenceInfoField = persistenceInfoField : _SetFieldCore = setField : Me.PersistenceInfoSetField = persistenceInfoSetField
			_SetFilterAsPredicateExpression = If(TryCast(setFilter, IPredicateExpression), New PredicateExpression(setFilter))
			_SetRelations = setRelations
		End Sub
		Protected Overrides Function Condition(builder As QueryBuilder) As String
			Dim subQuery = "SELECT " & builder.Column(SetFieldCore) & builder.From({SetFieldCore}, SetRelations) & builder.Where(SetFilterAsPredicateExpression)
			Return If(FieldCore Is Nothing, "EXISTS (", builder.Column(FieldCore) & " IN (") & subQuery & ")"
		End Function
	End Class
End Namespace
