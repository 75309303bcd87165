' Stand-in for the vendor's O/R mapper runtime (shared core: relations, relation collections and the
' inheritance info of entity hierarchies), written from the project's callers.

Namespace SD.LLBLGen.Pro.ORMSupportClasses

    Public Enum RelationType
        OneToOne
        OneToMany
        ManyToOne
        ManyToMany
    End Enum
    Public Enum JoinHint
        None
        Inner
        Left
        Right
    End Enum

    Public Interface IEntityRelation
        ReadOnly Property TypeOfRelation As RelationType
        ReadOnly Property MappedFieldName As String
        ReadOnly Property PrimaryKeyFields As List(Of IEntityFieldCore)
        ReadOnly Property ForeignKeyFields As List(Of IEntityFieldCore)
        Property HintForJoins As JoinHint
        ''' <summary>True when the entity the relation starts from holds the primary key side.</summary>
        Property StartEntityIsPkSide As Boolean
        Property InheritanceInfoPkSideEntity As IInheritanceInfo
        Property InheritanceInfoFkSideEntity As IInheritanceInfo
        Sub AddEntityFieldPair(primaryKeyField As IEntityFieldCore, foreignKeyField As IEntityFieldCore)
        Sub AddEntityFieldPair(Of T)(primaryKeyField As IEntityFieldCore, foreignKeyField As IEntityFieldCore)
    End Interface

    ''' <summary>A relation between two entities: pairs of primary key side and foreign key side fields.</summary>
    <Serializable()> Public Class EntityRelation
        Implements IEntityRelation
        Private ReadOnly _type As RelationType, _mapped As String
        Private ReadOnly _pk As New List(Of IEntityFieldCore), _fk As New List(Of IEntityFieldCore)
        Private _hint As JoinHint, _pkInfo, _fkInfo As IInheritanceInfo, _startIsPk As Boolean
        Public Sub New(type As RelationType)
            Me.New(type, "", True)
        End Sub
        Public Sub New(type As RelationType, startEntityIsPkSide As Boolean)
            Me.New(type, "", startEntityIsPkSide)
        End Sub
        Public Sub New(type As RelationType, mappedFieldName As String, startEntityIsPkSide As Boolean)
            _type = type : _mapped = mappedFieldName : _startIsPk = startEntityIsPkSide
        End Sub
        Public Property StartEntityIsPkSide As Boolean Implements IEntityRelation.StartEntityIsPkSide
            Get
                Return _startIsPk
            End Get
            Set(value As Boolean)
                _startIsPk = value
            End Set
        End Property
        Public ReadOnly Property TypeOfRelation As RelationType Implements IEntityRelation.TypeOfRelation
            Get
                Return _type
            End Get
        End Property
        Public ReadOnly Property MappedFieldName As String Implements IEntityRelation.MappedFieldName
            Get
                Return _mapped
            End Get
        End Property
        Public ReadOnly Property PrimaryKeyFields As List(Of IEntityFieldCore) Implements IEntityRelation.PrimaryKeyFields
            Get
                Return _pk
            End Get
        End Property
        Public ReadOnly Property ForeignKeyFields As List(Of IEntityFieldCore) Implements IEntityRelation.ForeignKeyFields
            Get
                Return _fk
            End Get
        End Property
        Public Property HintForJoins As JoinHint Implements IEntityRelation.HintForJoins
            Get
                Return _hint
            End Get
            Set(value As JoinHint)
                _hint = value
            End Set
        End Property
        Public Property InheritanceInfoPkSideEntity As IInheritanceInfo Implements IEntityRelation.InheritanceInfoPkSideEntity
            Get
                Return _pkInfo
            End Get
            Set(value As IInheritanceInfo)
                _pkInfo = value
            End Set
        End Property
        Public Property InheritanceInfoFkSideEntity As IInheritanceInfo Implements IEntityRelation.InheritanceInfoFkSideEntity
            Get
                Return _fkInfo
            End Get
            Set(value As IInheritanceInfo)
                _fkInfo = value
            End Set
        End Property
        Public Sub AddEntityFieldPair(primaryKeyField As IEntityFieldCore, foreignKeyField As IEntityFieldCore) Implements IEntityRelation.AddEntityFieldPair
            _pk.Add(primaryKeyField) : _fk.Add(foreignKeyField)
        End Sub
        Public Sub AddEntityFieldPair(Of T)(primaryKeyField As IEntityFieldCore, foreignKeyField As IEntityFieldCore) Implements IEntityRelation.AddEntityFieldPair
            AddEntityFieldPair(primaryKeyField, foreignKeyField)
        End Sub
    End Class

    Public Interface IRelationCollection
        Inherits IEnumerable(Of IEntityRelation)
        Function Add(relation As IEntityRelation) As Integer
        Function Add(relation As IEntityRelation, [alias] As String) As Integer
        Function Add(relation As IEntityRelation, aliasStart As String, aliasEnd As String, hint As JoinHint) As Integer
        Property ObeyWeakRelations As Boolean
        Default ReadOnly Property Item(index As Integer) As IEntityRelation
        ReadOnly Property Count As Integer
    End Interface

    ''' <summary>The relations a query walks; each becomes a join (aliases are not used by this runtime).</summary>
    <Serializable()> Public Class RelationCollection
        Implements IRelationCollection
        Private ReadOnly _list As New List(Of IEntityRelation)
        Private _obeyWeak As Boolean
        Public Sub New()
        End Sub
        Public Function Add(relation As IEntityRelation) As Integer Implements IRelationCollection.Add
            _list.Add(relation)
            Return _list.Count - 1
        End Function
        ''' <summary>
        ''' The alias is ignored in this stub, unlike the real RelationCollection, which uses it to
        ''' name the joined entity so that several joins to the same entity can be told apart.
        ''' </summary>
        Public Function Add(relation As IEntityRelation, [alias] As String) As Integer Implements IRelationCollection.Add
            Return Add(relation)
        End Function
        ''' <summary>
        ''' Both aliases are ignored in this stub, unlike the real class, which aliases the start
        ''' and end entities of the join. Only a hint other than None is kept, and it is written
        ''' onto the relation object itself, so that relation carries the hint wherever else it is
        ''' used.
        ''' </summary>
        Public Function Add(relation As IEntityRelation, aliasStart As String, aliasEnd As String, hint As JoinHint) As Integer Implements IRelationCollection.Add
            If hint <> JoinHint.None Then relation.HintForJoins = hint
            Return Add(relation)
        End Function
        Public Property ObeyWeakRelations As Boolean Implements IRelationCollection.ObeyWeakRelations
            Get
                Return _obeyWeak
            End Get
            Set(value As Boolean)
                _obeyWeak = value
            End Set
        End Property
        Default Public ReadOnly Property Item(index As Integer) As IEntityRelation Implements IRelationCollection.Item
            Get
                Return _list(index)
            End Get
        End Property
        Public ReadOnly Property Count As Integer Implements IRelationCollection.Count
            Get
                Return _list.Count
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator(Of IEntityRelation) Implements IEnumerable(Of IEntityRelation).GetEnumerator
            Return _list.GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

    Public Interface IRelationFactory
        Function GetAllRelations() As List(Of IEntityRelation)
        Function GetSubTypeRelation(subTypeEntityName As String) As IEntityRelation
        Function GetSuperTypeRelation() As IEntityRelation
    End Interface

    Public Interface IInheritanceInfo
        ReadOnly Property EntityName As String
        ReadOnly Property SuperTypeEntityName As String
    End Interface

    <Serializable()> Public Class InheritanceInfo
        Implements IInheritanceInfo
        Private ReadOnly _name, _super As String
        Public Sub New(name As String, superTypeName As String)
            _name = name : _super = superTypeName
        End Sub
        Public ReadOnly Property EntityName As String Implements IInheritanceInfo.EntityName
            Get
                Return _name
            End Get
        End Property
        Public ReadOnly Property SuperTypeEntityName As String Implements IInheritanceInfo.SuperTypeEntityName
            Get
                Return _super
            End Get
        End Property
    End Class

    Public Interface IInheritanceInfoProvider
        Function GetInheritanceInfo(entityName As String, forPkSide As Boolean) As IInheritanceInfo
        Function GetEntityTypeFilter(entityName As String, negate As Boolean) As IPredicateExpression
        Function CheckIfIsSubTypeOf(entityName As String, superTypeName As String) As Boolean
        Function GetHierarchyFields(entityName As String) As IEntityFieldCore()
        Function GetHierarchyRelations(entityName As String) As IRelationCollection
        Function GetEntityFactory(entityName As String, fieldValues As Object(), startIndexes As Dictionary(Of String, Integer)) As Object
    End Interface

    ''' <summary>The entity hierarchies (each entity in its own table, joined to its supertype by the key).</summary>
    Public Class InheritanceInfoProviderBase
        Implements IInheritanceInfoProvider
        Private ReadOnly _super As New Dictionary(Of String, String)
        Private ReadOnly _relations As New Dictionary(Of String, IRelationFactory)
        Private ReadOnly _factories As New Dictionary(Of String, Object)
        Public Overridable Function GetEntityFields(entityName As String) As IEntityFieldCore()
            Return Nothing
        End Function
        Protected Sub AddEntityInfo(entityName As String, superTypeName As String, relationFactory As IRelationFactory, entityFactory As Object, unused As Integer())
            _super(entityName) = superTypeName : _relations(entityName) = relationFactory : _factories(entityName) = entityFactory
        End Sub
        ''' <summary>
        ''' Empty in this stub, because AddEntityInfo already fills the dictionaries. The real
        ''' provider builds its hierarchy store in this call.
        ''' </summary>
        Protected Sub BuildHierarchyInfoStore()
        End Sub
        Public Function GetInheritanceInfo(entityName As String, forPkSide As Boolean) As IInheritanceInfo Implements IInheritanceInfoProvider.GetInheritanceInfo
            If Not _super.ContainsKey(entityName) Then Return Nothing
            Return New InheritanceInfo(entityName, _super(entityName))
        End Function
        ''' <summary>Rows of the entity are those that have a row in its own table.</summary>
        Public Function GetEntityTypeFilter(entityName As String, negate As Boolean) As IPredicateExpression Implements IInheritanceInfoProvider.GetEntityTypeFilter
            Dim keyField = GetEntityFields(entityName).Last(Function(f) f.IsPrimaryKey)
            Return New PredicateExpression(New FieldCompareNullPredicate(keyField, Not negate))
        End Function
        Public Function CheckIfIsSubTypeOf(entityName As String, superTypeName As String) As Boolean Implements IInheritanceInfoProvider.CheckIfIsSubTypeOf
            Dim name = entityName
            While _super.TryGetValue(name, name) AndAlso name <> ""
                If name = superTypeName Then Return True
            End While
            Return False
        End Function
        Public Function GetHierarchyFields(entityName As String) As IEntityFieldCore() Implements IInheritanceInfoProvider.GetHierarchyFields
            Return GetEntityFields(entityName)
        End Function
        ''' <summary>The relations from the entity up to the root of its hierarchy, root first.</summary>
        Public Function GetHierarchyRelations(entityName As String) As IRelationCollection Implements IInheritanceInfoProvider.GetHierarchyRelations
            Dim result As New RelationCollection
            Dim chain As New List(Of IEntityRelation)
            Dim name = entityName, factory As IRelationFactory = Nothing
            While name <> "" AndAlso _relations.TryGetValue(name, factory)
                Dim r = factory.GetSuperTypeRelation()
                If r IsNot Nothing Then chain.Insert(0, r)
                name = _super(name)
            End While
            chain.ForEach(Sub(r) result.Add(r))
            Return result
        End Function
        ''' <summary>No polymorphic fetches here: the caller's own factory is used.</summary>
        Public Function GetEntityFactory(entityName As String, fieldValues As Object(), startIndexes As Dictionary(Of String, Integer)) As Object Implements IInheritanceInfoProvider.GetEntityFactory
            Return Nothing
        End Function
    End Class
End Namespace
