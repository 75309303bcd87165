' Stand-in for the vendor's O/R mapper runtime (shared core: predicates, predicate expressions and sort
' expressions, each rendering itself as parameterized SQL), written from the project's callers.

Namespace SD.LLBLGen.Pro.ORMSupportClasses

    Public Enum ComparisonOperator
        Equal
        NotEqual
        GreaterThan
        GreaterEqual
        LesserThan
        LesserEqual
    End Enum
    Public Enum PredicateExpressionOperator
        [And]
        [Or]
    End Enum
    Public Enum SortOperator
        Ascending
        Descending
    End Enum
    ''' <summary>The kinds of predicate, named as their classes.</summary>
    Public Enum PredicateType
        Undefined
        PredicateExpression
        FieldBetweenPredicate
        FieldCompareNullPredicate
        FieldCompareValuePredicate
        FieldLikePredicate
        FieldCompareRangePredicate
        FieldCompareExpressionPredicate
        FieldFullTextSearchPredicate
        FieldCompareSetPredicate
    End Enum
    Public Enum PredicateExpressionElementType
        Predicate
        [Operator]
    End Enum

    ''' <summary>One part of a predicate expression, as the generated adapter code walks it.</summary>
    Public Class PredicateExpressionElement
        Public ReadOnly Property Type As PredicateExpressionElementType
        Public ReadOnly Property Contents As Object
        Public Sub New(type As PredicateExpressionElementType, contents As Object)
            Me.Type = type : Me.Contents = contents
        End Sub
    End Class

    Public Interface IPredicate
        ''' <summary>The SQL text of the condition; values go in as parameters of the builder's command. Empty: no condition.</summary>
        Function ToQueryText(builder As QueryBuilder) As String
        Property Negate As Boolean
        ReadOnly Property InstanceType As PredicateType
    End Interface

    <Serializable()> Public MustInherit Class Predicate
        Implements IPredicate
        Private _negate As Boolean
        Public Property Negate As Boolean Implements IPredicate.Negate
            Get
                Return _negate
            End Get
            Set(value As Boolean)
                _negate = value
            End Set
        End Property
        Protected MustOverride Function Condition(builder As QueryBuilder) As String
        ''' <summary>The kind of predicate, from the class name (Undefined for other classes).</summary>
        Public ReadOnly Property InstanceType As PredicateType Implements IPredicate.InstanceType
            Get
                Dim kind As PredicateType
                Return If([Enum].TryParse(Me.GetType().Name, kind), kind, PredicateType.Undefined)
            End Get
        End Property
        Public Function ToQueryText(builder As QueryBuilder) As String Implements IPredicate.ToQueryText
            Dim text = Condition(builder)
            Return If(_negate AndAlso text <> "", "NOT (" & text & ")", text)
        End Function
    End Class

    <Serializable()> Public Class FieldCompareValuePredicate
        Inherits Predicate
        Private ReadOnly _field As IEntityFieldCore, _op As ComparisonOperator, _value As Object
        Public Sub New(field As IEntityFieldCore, op As ComparisonOperator)
            Me.New(field, op, field.CurrentValue)
        End Sub
        Public Sub New(field As IEntityFieldCore, op As ComparisonOperator, value As Object)
            _field = field : _op = op : _value = value
        End Sub
        ''' <summary>The form naming the field's table by its alias in the query's joins (aliases are not used by this runtime).</summary>
        Public Sub New(field As IEntityField, op As ComparisonOperator, value As Object, objectAlias As String)
            Me.New(field, op, value)
        End Sub
        ''' <summary>The adapter style's form; the persistence info is found by the builder's resolver.</summary>
        Public Sub New(field As IEntityFieldCore, persistenceInfo As IFieldPersistenceInfo, op As ComparisonOperator, value As Object)
            Me.New(field, op, value)
            Me.PersistenceInfo = persistenceInfo
        End Sub
        Public Property PersistenceInfo As IFieldPersistenceInfo
        Public ReadOnly Property FieldCore As IEntityFieldCore
            Get
                Return _field
            End Get
        End Property
        Protected Overrides Function Condition(builder As QueryBuilder) As String
            Dim column = builder.Column(_field)
            If _value Is Nothing OrElse TypeOf _value Is DBNull Then
                Return column & If(_op = ComparisonOperator.NotEqual, " IS NOT NULL", " IS NULL")
            End If
            Dim ops = {"=", "<>", ">", ">=", "<", "<="}
            Return column & " " & ops(_op) & " " & builder.Parameter(_value)
        End Function
    End Class

    <Serializable()> Public Class FieldLikePredicate
        Inherits Predicate
        Private ReadOnly _field As IEntityFieldCore, _pattern As String
        Public Sub New(field As IEntityFieldCore, pattern As String)
            _field = field : _pattern = pattern
        End Sub
        Public Property PersistenceInfo As IFieldPersistenceInfo
        Public ReadOnly Property FieldCore As IEntityFieldCore
            Get
                Return _field
            End Get
        End Property
        Protected Overrides Function Condition(builder As QueryBuilder) As String
            Return builder.Column(_field) & " LIKE " & builder.Parameter(_pattern)
        End Function
    End Class

    <Serializable()> Public Class FieldCompareNullPredicate
        Inherits Predicate
        Private ReadOnly _field As IEntityFieldCore
        Public Sub New(field As IEntityFieldCore)
            _field = field
        End Sub
        Public Sub New(field As IEntityFieldCore, negate As Boolean)
            _field = field : Me.Negate = negate
        End Sub
        Public Property PersistenceInfo As IFieldPersistenceInfo
        Public ReadOnly Property FieldCore As IEntityFieldCore
            Get
                Return _field
            End Get
        End Property
        Protected Overrides Function Condition(builder As QueryBuilder) As String
            Return builder.Column(_field) & " IS NULL"
        End Function
    End Class

    Public Interface IPredicateExpression
        Inherits IPredicate
        Function Add(predicate As IPredicate) As IPredicateExpression
        Function AddWithAnd(predicate As IPredicate) As IPredicateExpression
        Function AddWithOr(predicate As IPredicate) As IPredicateExpression
        ReadOnly Property Count As Integer
        Default ReadOnly Property Item(index As Integer) As PredicateExpressionElement
    End Interface

    ''' <summary>Predicates joined with AND / OR, rendered in parentheses.</summary>
    <Serializable()> Public Class PredicateExpression
        Inherits Predicate
        Implements IPredicateExpression
        Private ReadOnly _parts As New List(Of KeyValuePair(Of PredicateExpressionOperator, IPredicate))
        Public Sub New()
        End Sub
        Public Sub New(predicate As IPredicate)
            Add(predicate)
        End Sub
        Public Function Add(predicate As IPredicate) As IPredicateExpression Implements IPredicateExpression.Add
            Return AddWithAnd(predicate)
        End Function
        Public Function AddWithAnd(predicate As IPredicate) As IPredicateExpression Implements IPredicateExpression.AddWithAnd
            _parts.Add(New KeyValuePair(Of PredicateExpressionOperator, IPredicate)(PredicateExpressionOperator.And, predicate))
            Return Me
        End Function
        Public Function AddWithOr(predicate As IPredicate) As IPredicateExpression Implements IPredicateExpression.AddWithOr
            _parts.Add(New KeyValuePair(Of PredicateExpressionOperator, IPredicate)(PredicateExpressionOperator.Or, predicate))
            Return Me
        End Function
        Public ReadOnly Property Count As Integer Implements IPredicateExpression.Count
            Get
                Return _parts.Count
            End Get
        End Property
        ''' <summary>
        ''' Only predicates come back here, in the order they were added, and Count counts only
        ''' them; the AND or OR before each is kept in the list's keys and never shown. The vendor's
        ''' predicate expression instead lists each operator as an element of its own between the
        ''' predicates, so a caller walking the elements sees Operator entries there that never
        ''' appear in this stub.
        ''' </summary>
        Default Public ReadOnly Property Item(index As Integer) As PredicateExpressionElement Implements IPredicateExpression.Item
            Get
                Return New PredicateExpressionElement(PredicateExpressionElementType.Predicate, _parts(index).Value)
            End Get
        End Property
        Protected Overrides Function Condition(builder As QueryBuilder) As String
            Dim text = ""
            For Each part In _parts
                Dim sql = If(part.Value Is Nothing, "", part.Value.ToQueryText(builder))
                If sql = "" Then Continue For
                text &= If(text = "", "", If(part.Key = PredicateExpressionOperator.And, " AND ", " OR ")) & sql
            Next
            Return If(text = "", "", "(" & text & ")")
        End Function
    End Class

    <Serializable()> Public Class SortClause
        Public ReadOnly Field As IEntityFieldCore, SortOperatorToUse As SortOperator
        Public Sub New(field As IEntityFieldCore, op As SortOperator)
            Me.Field = field : SortOperatorToUse = op
        End Sub
    End Class

    Public Interface ISortExpression
        Inherits IEnumerable(Of SortClause)
        Function Add(clause As SortClause) As Integer
    End Interface

    <Serializable()> Public Class SortExpression
        Implements ISortExpression
        Private ReadOnly _clauses As New List(Of SortClause)
        Public Sub New()
        End Sub
        Public Sub New(clause As SortClause)
            Add(clause)
        End Sub
        Public Function Add(clause As SortClause) As Integer Implements ISortExpression.Add
            _clauses.Add(clause)
            Return _clauses.Count - 1
        End Function
        Public Function GetEnumerator() As IEnumerator(Of SortClause) Implements IEnumerable(Of SortClause).GetEnumerator
            Return _clauses.GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _clauses.GetEnumerator()
        End Function
    End Class
End Namespace
