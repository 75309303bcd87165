' Stand-in for the vendor's O/R mapper runtime (shared core: field and persistence info, entity fields and
' the providers the generated code fills), written from the project's callers.
Imports System.ComponentModel

Namespace SD.LLBLGen.Pro.ORMSupportClasses

    Public Enum AggregateFunction
        None
        Count
        CountDistinct
        Sum
        Avg
        Max
        Min
    End Enum
    Public Enum InheritanceHierarchyType
        None
        TargetPerEntity
        TargetPerEntityHierarchy
    End Enum
    Public Enum EntityState
        [New]
        Fetched
        OutOfSync
        Deleted
    End Enum

    Public Interface IExpression
    End Interface
    Public Interface IValidator
    End Interface
    Public Interface IGroupByCollection
    End Interface
    Public Class GroupByCollection
        Implements IGroupByCollection
    End Class
    Public Class ExcludeIncludeFieldsList
    End Class
    Public Interface IPrefetchPath
    End Interface
    Public Interface IPrefetchPathElement
    End Interface

    Public Interface IFieldInfo
        ReadOnly Property ContainingObjectName As String
        ReadOnly Property Name As String
        ReadOnly Property DataType As Type
        ReadOnly Property IsPrimaryKey As Boolean
        ReadOnly Property IsForeignKey As Boolean
        ReadOnly Property IsReadOnly As Boolean
        ReadOnly Property IsNullable As Boolean
        ReadOnly Property FieldIndex As Integer
        ReadOnly Property MaxLength As Integer
    End Interface

    ''' <summary>What the generated field info tables say about one field.</summary>
    <Serializable()> Public Class FieldInfo
        Implements IFieldInfo
        Private ReadOnly _owner, _name As String, _type As Type, _pk, _fk, _ro, _nullable As Boolean, _index, _len As Integer
        Public Sub New(owner As String, name As String, type As Type, pk As Boolean, fk As Boolean, ro As Boolean, nullable As Boolean, index As Integer, len As Integer)
            _owner = owner : _name = name : _type = type : _pk = pk : _fk = fk : _ro = ro : _nullable = nullable : _index = index : _len = len
        End Sub
        Public ReadOnly Property ContainingObjectName As String Implements IFieldInfo.ContainingObjectName
            Get
                Return _owner
            End Get
        End Property
        Public ReadOnly Property Name As String Implements IFieldInfo.Name
            Get
                Return _name
            End Get
        End Property
        Public ReadOnly Property DataType As Type Implements IFieldInfo.DataType
            Get
                Return _type
            End Get
        End Property
        Public ReadOnly Property IsPrimaryKey As Boolean Implements IFieldInfo.IsPrimaryKey
            Get
                Return _pk
            End Get
        End Property
        Public ReadOnly Property IsForeignKey As Boolean Implements IFieldInfo.IsForeignKey
            Get
                Return _fk
            End Get
        End Property
        Public ReadOnly Property IsReadOnly As Boolean Implements IFieldInfo.IsReadOnly
            Get
                Return _ro
            End Get
        End Property
        Public ReadOnly Property IsNullable As Boolean Implements IFieldInfo.IsNullable
            Get
                Return _nullable
            End Get
        End Property
        Public ReadOnly Property FieldIndex As Integer Implements IFieldInfo.FieldIndex
            Get
                Return _index
            End Get
        End Property
        Public ReadOnly Property MaxLength As Integer Implements IFieldInfo.MaxLength
            Get
                Return _len
            End Get
        End Property
    End Class

    Public Interface IFieldPersistenceInfo
        ReadOnly Property SourceObjectName As String
        ReadOnly Property SourceColumnName As String
        ReadOnly Property SourceColumnDbType As Integer
        ReadOnly Property SourceColumnMaxLength As Integer
        ReadOnly Property IsIdentity As Boolean
        ReadOnly Property SourceCatalogName As String
        ReadOnly Property SourceSchemaName As String
    End Interface

    ''' <summary>Table and column a field maps onto.</summary>
    <Serializable()> Public Class FieldPersistenceInfo
        Implements IFieldPersistenceInfo
        Private ReadOnly _table, _column As String, _dbType, _len As Integer, _identity As Boolean
        Public Sub New(table As String, column As String, dbType As Integer, len As Integer, identity As Boolean, Optional catalog As String = "", Optional schema As String = "")
            _table = table : _column = column : _dbType = dbType : _len = len : _identity = identity : SourceCatalogName = catalog : SourceSchemaName = schema
        End Sub
        Public ReadOnly Property SourceCatalogName As String Implements IFieldPersistenceInfo.SourceCatalogName
        Public ReadOnly Property SourceSchemaName As String Implements IFieldPersistenceInfo.SourceSchemaName
        Public ReadOnly Property SourceObjectName As String Implements IFieldPersistenceInfo.SourceObjectName
            Get
                Return _table
            End Get
        End Property
        Public ReadOnly Property SourceColumnName As String Implements IFieldPersistenceInfo.SourceColumnName
            Get
                Return _column
            End Get
        End Property
        Public ReadOnly Property SourceColumnDbType As Integer Implements IFieldPersistenceInfo.SourceColumnDbType
            Get
                Return _dbType
            End Get
        End Property
        Public ReadOnly Property SourceColumnMaxLength As Integer Implements IFieldPersistenceInfo.SourceColumnMaxLength
            Get
                Return _len
            End Get
        End Property
        Public ReadOnly Property IsIdentity As Boolean Implements IFieldPersistenceInfo.IsIdentity
            Get
                Return _identity
            End Get
        End Property
    End Class

    Public Interface IEntityFieldCore
        ReadOnly Property FieldInfo As IFieldInfo
        ReadOnly Property Name As String
        ReadOnly Property ContainingObjectName As String
        ReadOnly Property FieldIndex As Integer
        ReadOnly Property DataType As Type
        ReadOnly Property IsPrimaryKey As Boolean
        ReadOnly Property IsForeignKey As Boolean
        Property CurrentValue As Object
        Property DbValue As Object
        Property IsChanged As Boolean
        ReadOnly Property IsNull As Boolean
        Property [Alias] As String
        Property ExpressionToApply As IExpression
        Property AggregateFunctionToApply As AggregateFunction
        Sub ForcedCurrentValueWrite(value As Object)
        ''' <summary>Stores a value read from the database: current and database value, unchanged.</summary>
        Sub ReadFromDb(value As Object)
    End Interface

    ''' <summary>The value store of one field; the base of the fields of both styles.</summary>
    <Serializable()> Public Class EntityFieldCore
        Implements IEntityFieldCore
        Private ReadOnly _info As IFieldInfo
        Private _current, _db As Object, _changed As Boolean, _alias As String
        Private _expression As IExpression, _aggregate As AggregateFunction
        Public Sub New(info As IFieldInfo)
            _info = info
        End Sub
        Public ReadOnly Property FieldInfo As IFieldInfo Implements IEntityFieldCore.FieldInfo
            Get
                Return _info
            End Get
        End Property
        Public ReadOnly Property Name As String Implements IEntityFieldCore.Name
            Get
                Return _info.Name
            End Get
        End Property
        Public ReadOnly Property ContainingObjectName As String Implements IEntityFieldCore.ContainingObjectName
            Get
                Return _info.ContainingObjectName
            End Get
        End Property
        Public ReadOnly Property FieldIndex As Integer Implements IEntityFieldCore.FieldIndex
            Get
                Return _info.FieldIndex
            End Get
        End Property
        Public ReadOnly Property DataType As Type Implements IEntityFieldCore.DataType
            Get
                Return _info.DataType
            End Get
        End Property
        Public ReadOnly Property IsPrimaryKey As Boolean Implements IEntityFieldCore.IsPrimaryKey
            Get
                Return _info.IsPrimaryKey
            End Get
        End Property
        Public ReadOnly Property IsForeignKey As Boolean Implements IEntityFieldCore.IsForeignKey
            Get
                Return _info.IsForeignKey
            End Get
        End Property
        Public Property CurrentValue As Object Implements IEntityFieldCore.CurrentValue
            Get
                Return _current
            End Get
            Set(value As Object)
                _current = value
            End Set
        End Property
        Public Property DbValue As Object Implements IEntityFieldCore.DbValue
            Get
                Return _db
            End Get
            Set(value As Object)
                _db = value
            End Set
        End Property
        Public Property IsChanged As Boolean Implements IEntityFieldCore.IsChanged
            Get
                Return _changed
            End Get
            Set(value As Boolean)
                _changed = value
            End Set
        End Property
        ''' <summary>True when the value last read from the database is NULL (or nothing was read).</summary>
        Public ReadOnly Property IsNull As Boolean Implements IEntityFieldCore.IsNull
            Get
                Return _db Is Nothing
            End Get
        End Property
        Public Property [Alias] As String Implements IEntityFieldCore.Alias
            Get
                Return If(_alias, Name)
            End Get
            Set(value As String)
                _alias = value
            End Set
        End Property
        Public Property ExpressionToApply As IExpression Implements IEntityFieldCore.ExpressionToApply
            Get
                Return _expression
            End Get
            Set(value As IExpression)
                _expression = value
            End Set
        End Property
        Public Property AggregateFunctionToApply As AggregateFunction Implements IEntityFieldCore.AggregateFunctionToApply
            Get
                Return _aggregate
            End Get
            Set(value As AggregateFunction)
                _aggregate = value
            End Set
        End Property
        Public Sub ForcedCurrentValueWrite(value As Object) Implements IEntityFieldCore.ForcedCurrentValueWrite
            _current = value
        End Sub
        Public Sub ReadFromDb(value As Object) Implements IEntityFieldCore.ReadFromDb
            _current = value : _db = value : _changed = False
        End Sub
    End Class

    Public Interface IEntityField
        Inherits IEntityFieldCore
        ReadOnly Property PersistenceInfo As IFieldPersistenceInfo
    End Interface

    ''' <summary>A field that carries its own persistence info (the self-servicing style).</summary>
    <Serializable()> Public Class EntityField
        Inherits EntityFieldCore
        Implements IEntityField
        Private ReadOnly _persistence As IFieldPersistenceInfo
        Public Sub New(info As IFieldInfo, persistenceInfo As IFieldPersistenceInfo)
            MyBase.New(info)
            _persistence = persistenceInfo
        End Sub
        Public ReadOnly Property PersistenceInfo As IFieldPersistenceInfo Implements IEntityField.PersistenceInfo
            Get
                Return _persistence
            End Get
        End Property
        Public Shared Operator =(field As EntityField, value As Object) As FieldCompareValuePredicate
            Return New FieldCompareValuePredicate(field, ComparisonOperator.Equal, value)
        End Operator
        Public Shared Operator <>(field As EntityField, value As Object) As FieldCompareValuePredicate
            Return New FieldCompareValuePredicate(field, ComparisonOperator.NotEqual, value)
        End Operator
        Public Overrides Function Equals(obj As Object) As Boolean
            Return MyBase.Equals(obj)
        End Function
        Public Overrides Function GetHashCode() As Integer
            Return MyBase.GetHashCode()
        End Function
    End Class

    Public Interface IEntityFields
        Inherits IEnumerable
        Default Property Item(index As Integer) As IEntityField
        ReadOnly Property Count As Integer
        ReadOnly Property PrimaryKeyFields As List(Of IEntityField)
        Property State As EntityState
        Property IsDirty As Boolean
    End Interface

    ''' <summary>The field set of one entity (or of a select list).</summary>
    <Serializable()> Public Class EntityFields
        Implements IEntityFields
        Private ReadOnly _fields As IEntityField()
        Private _state As EntityState, _dirty As Boolean
        Public Sub New(count As Integer)
            ReDim _fields(count - 1)
        End Sub
        ''' <summary>
        ''' The inheritance info provider and the last argument are ignored in this stub, so the
        ''' field set is only sized by the count; the vendor's runtime uses the provider to know the
        ''' entity's inheritance hierarchy.
        ''' </summary>
        Public Sub New(count As Integer, inheritanceInfoProvider As IInheritanceInfoProvider, unused As Object)
            Me.New(count)
        End Sub
        Public Sub New(fields As IEntityFieldCore(), inheritanceInfoProvider As IInheritanceInfoProvider, unused As Object)
            _fields = fields.Cast(Of IEntityField)().ToArray()
        End Sub
        Default Public Property Item(index As Integer) As IEntityField Implements IEntityFields.Item
            Get
                Return _fields(index)
            End Get
            Set(value As IEntityField)
                _fields(index) = value
            End Set
        End Property
        Public ReadOnly Property Count As Integer Implements IEntityFields.Count
            Get
                Return _fields.Length
            End Get
        End Property
        Public ReadOnly Property PrimaryKeyFields As List(Of IEntityField) Implements IEntityFields.PrimaryKeyFields
            Get
                Return _fields.Where(Function(f) f.IsPrimaryKey).ToList()
            End Get
        End Property
        Public Property State As EntityState Implements IEntityFields.State
            Get
                Return _state
            End Get
            Set(value As EntityState)
                _state = value
            End Set
        End Property
        Public Property IsDirty As Boolean Implements IEntityFields.IsDirty
            Get
                Return _dirty
            End Get
            Set(value As Boolean)
                _dirty = value
            End Set
        End Property
        ''' <summary>
        ''' The entity alias is dropped in this stub, so two copies of a field under different
        ''' entity aliases render the same table name through QueryBuilder.Column; the vendor's
        ''' runtime keeps the entity alias so that a table joined twice can be told apart.
        ''' </summary>
        Public Sub DefineField(field As IEntityField, index As Integer, fieldAlias As String, entityAlias As String, aggregate As AggregateFunction)
            field.Alias = fieldAlias
            field.AggregateFunctionToApply = aggregate
            _fields(index) = field
        End Sub
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _fields.GetEnumerator()
        End Function
    End Class

    Public Interface ITypeDefaultValue
        Function DefaultValue(type As Type) As Object
    End Interface

    Public Interface IFieldInfoProvider
        Function GetFieldInfo(entityName As String, index As Integer) As IFieldInfo
        Function GetFieldInfo(entityName As String, fieldName As String) As IFieldInfo
        Function GetFieldInfos(entityName As String) As IFieldInfo()
        Function GetFieldIndexes(entityName As String) As Dictionary(Of String, Integer)
        Function GetEntityFields(inheritanceInfoProvider As IInheritanceInfoProvider, persistenceInfoProvider As IPersistenceInfoProvider, entityName As String) As IEntityFields
        Function GetEntityFieldsArray(entityName As String, persistenceInfoProvider As IPersistenceInfoProvider) As IEntityFieldCore()
    End Interface

    ''' <summary>Holds the field infos per entity; a subtype's set starts with its supertypes' fields.</summary>
    Public Class FieldInfoProviderBase
        Implements IFieldInfoProvider
        Private ReadOnly _own As New Dictionary(Of String, List(Of IFieldInfo))
        Private ReadOnly _all As New Dictionary(Of String, IFieldInfo())
        Protected Sub InitClass(count As Integer)
        End Sub
        ''' <summary>
        ''' Scale and precision are not stored in this stub, since FieldInfo takes neither; the
        ''' vendor's field info carries both for the field.
        ''' </summary>
        Protected Sub AddElementFieldInfo(entityName As String, fieldName As String, type As Type, isPk As Boolean, isFk As Boolean, isReadOnly As Boolean, isNullable As Boolean, index As Integer, maxLength As Integer, scale As Byte, precision As Byte)
            If Not _own.ContainsKey(entityName) Then _own(entityName) = New List(Of IFieldInfo)
            _own(entityName).Add(New FieldInfo(entityName, fieldName, type, isPk, isFk, isReadOnly, isNullable, index, maxLength))
        End Sub
        Protected Sub ConstructElementFieldStructures(inheritanceInfoProvider As IInheritanceInfoProvider)
            For Each name In _own.Keys
                _all(name) = Collect(name, inheritanceInfoProvider).OrderBy(Function(f) f.FieldIndex).ToArray()
            Next
        End Sub
        Private Function Collect(name As String, iip As IInheritanceInfoProvider) As List(Of IFieldInfo)
            Dim info = If(iip Is Nothing, Nothing, iip.GetInheritanceInfo(name, False))
            Dim result = If(info IsNot Nothing AndAlso info.SuperTypeEntityName <> "", Collect(info.SuperTypeEntityName, iip), New List(Of IFieldInfo))
            result.AddRange(_own(name))
            Return result
        End Function
        ''' <summary>The adapter style's name for ConstructElementFieldStructures.</summary>
        Protected Sub ConstructElementFieldIndexesObjects(inheritanceInfoProvider As IInheritanceInfoProvider)
            ConstructElementFieldStructures(inheritanceInfoProvider)
        End Sub
        ''' <summary>Field name to position in the entity's field set.</summary>
        Public Function GetFieldIndexes(entityName As String) As Dictionary(Of String, Integer) Implements IFieldInfoProvider.GetFieldIndexes
            Return _all(entityName).Select(Function(f, i) New KeyValuePair(Of String, Integer)(f.Name, i)).ToDictionary(Function(p) p.Key, Function(p) p.Value)
        End Function
        Public Function GetFieldInfos(entityName As String) As IFieldInfo() Implements IFieldInfoProvider.GetFieldInfos
            Return _all(entityName)
        End Function
        Public Function GetFieldInfo(entityName As String, index As Integer) As IFieldInfo Implements IFieldInfoProvider.GetFieldInfo
            Return _all(entityName)(index)
        End Function
        Public Function GetFieldInfo(entityName As String, fieldName As String) As IFieldInfo Implements IFieldInfoProvider.GetFieldInfo
            Return _all(entityName).FirstOrDefault(Function(f) f.Name = fieldName)
        End Function
        Public Function GetEntityFields(inheritanceInfoProvider As IInheritanceInfoProvider, persistenceInfoProvider As IPersistenceInfoProvider, entityName As String) As IEntityFields Implements IFieldInfoProvider.GetEntityFields
            Return New EntityFields(GetEntityFieldsArray(entityName, persistenceInfoProvider), inheritanceInfoProvider, Nothing)
        End Function
        Public Function GetEntityFieldsArray(entityName As String, persistenceInfoProvider As IPersistenceInfoProvider) As IEntityFieldCore() Implements IFieldInfoProvider.GetEntityFieldsArray
            Return _all(entityName).Select(Function(f) CType(New EntityField(f, persistenceInfoProvider.GetFieldPersistenceInfo(f.ContainingObjectName, f.Name)), IEntityFieldCore)).ToArray()
        End Function
    End Class

    Public Interface IPersistenceInfoProvider
        Function GetFieldPersistenceInfo(entityName As String, fieldName As String) As IFieldPersistenceInfo
    End Interface

    ''' <summary>Holds the table and column mappings the generated code registers.</summary>
    Public Class PersistenceInfoProviderBase
        Implements IPersistenceInfoProvider
        Private ReadOnly _tables As New Dictionary(Of String, String())
        Private ReadOnly _fields As New Dictionary(Of String, IFieldPersistenceInfo)
        Public Function GetFieldPersistenceInfo(entityName As String, fieldName As String) As IFieldPersistenceInfo Implements IPersistenceInfoProvider.GetFieldPersistenceInfo
            Dim info As IFieldPersistenceInfo = Nothing
            _fields.TryGetValue(entityName & "." & fieldName, info)
            Return info
        End Function
        Protected Sub InitClass(count As Integer)
        End Sub
        Protected Sub AddElementMapping(entityName As String, catalog As String, schema As String, table As String, fieldCount As Integer)
            _tables(entityName) = {table, catalog, schema}
        End Sub
        ''' <summary>
        ''' Nullable, scale, precision, sequence, type converter, type and index are not kept in
        ''' this stub, so no type converter is applied when values are read or written; the vendor's
        ''' runtime converts values through a mapped type converter. AddElementMapping must have run
        ''' for the entity before this call, or the table lookup throws.
        ''' </summary>
        Protected Sub AddElementFieldMapping(entityName As String, fieldName As String, column As String, nullable As Boolean, dbType As Integer, length As Integer, scale As Byte, precision As Byte, identity As Boolean, sequence As String, converter As TypeConverter, type As Type, index As Integer)
            _fields(entityName & "." & fieldName) = New FieldPersistenceInfo(_tables(entityName)(0), column, dbType, length, identity, _tables(entityName)(1), _tables(entityName)(2))
        End Sub
    End Class
End Namespace
