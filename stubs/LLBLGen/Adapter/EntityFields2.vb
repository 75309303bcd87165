' Stand-in for the vendor's O/R mapper runtime (Adapter part): the fields of Adapter entities (the value store
' is the shared core's EntityFieldCore; persistence info comes from the adapter); written from the
' project's callers.
Namespace SD.LLBLGen.Pro.ORMSupportClasses
	Public Interface IEntityField2
		Inherits IEntityFieldCore
	End Interface

	''' <summary>A field without persistence info: the adapter that runs the query maps it onto its column.</summary>
	<Serializable()> Public Class EntityField2
		Inherits EntityFieldCore
		Implements IEntityField2, IFieldInfo
		Public Sub New(info As IFieldInfo)
			MyBase.New(info)
		End Sub
		Private ReadOnly Property InfoName As String Implements IFieldInfo.Name
			Get
				Return FieldInfo.Name
			End Get
		End Property
		Private ReadOnly Property InfoContainingObjectName As String Implements IFieldInfo.ContainingObjectName
			Get
				Return FieldInfo.ContainingObjectName
			End Get
		End Property
		Private ReadOnly Property InfoDataType As Type Implements IFieldInfo.DataType
			Get
				Return FieldInfo.DataType
			End Get
		End Property
		Private ReadOnly Property InfoIsPrimaryKey As Boolean Implements IFieldInfo.IsPrimaryKey
			Get
				Return FieldInfo.IsPrimaryKey
			End Get
		End Property
		Private ReadOnly Property InfoIsForeignKey As Boolean Implements IFieldInfo.IsForeignKey
			Get
				Return FieldInfo.IsForeignKey
			End Get
		End Property
		Private ReadOnly Property InfoIsReadOnly As Boolean Implements IFieldInfo.IsReadOnly
			Get
				Return FieldInfo.IsReadOnly
			End Get
		End Property
		Private ReadOnly Property InfoIsNullable As Boolean Implements IFieldInfo.IsNullable
			Get
				Return FieldInfo.IsNullable
			End Get
		End Property
		Private ReadOnly Property InfoFieldIndex As Integer Implements IFieldInfo.FieldIndex
			Get
				Return FieldInfo.FieldIndex
			End Get
		End Property
		Private ReadOnly Property InfoMaxLength As Integer Implements IFieldInfo.MaxLength
			Get
				Return FieldInfo.MaxLength
			End Get
		End Property
	End Class

	Public Interface IEntityFields2
		Inherits IEnumerable
		Default Property Item(index As Integer) As IEntityField2
		Default ReadOnly Property Item(name As String) As IEntityField2
		ReadOnly Property Count As Integer
		ReadOnly Property PrimaryKeyFields As List(Of IEntityField2)
	End Interface

	''' <summary>The field set of one Adapter entity (or of a result set).</summary>
	<Serializable()> Public Class EntityFields2
		Implements IEntityFields2
		Private ReadOnly _fields As IEntityField2()
		''' <summary>
		''' This stub ignores inheritanceInfoProvider and fieldIndexes and keeps only an array of
		''' count empty slots, so the name indexer scans the array; the runtime's EntityFields2
		''' keeps the name-to-index map for lookups.
		''' </summary>
		Public Sub New(count As Integer, inheritanceInfoProvider As IInheritanceInfoProvider, fieldIndexes As Dictionary(Of String, Integer))
			ReDim _fields(count - 1)
		End Sub
		Default Public Property Item(index As Integer) As IEntityField2 Implements IEntityFields2.Item
			Get
				Return _fields(index)
			End Get
			Set(value As IEntityField2)
				_fields(index) = value
			End Set
		End Property
		Default Public ReadOnly Property Item(name As String) As IEntityField2 Implements IEntityFields2.Item
			Get
				Return _fields.First(Function(f) f.Name = name)
			End Get
		End Property
		Public ReadOnly Property Count As Integer Implements IEntityFields2.Count
			Get
				Return _fields.Length
			End Get
		End Property
		Public ReadOnly Property PrimaryKeyFields As List(Of IEntityField2) Implements IEntityFields2.PrimaryKeyFields
			Get
				Return _fields.Where(Function(f) f.IsPrimaryKey).ToList()
			End Get
		End Property
		''' <summary>
		''' entityAlias is ignored in this stub, while the runtime's DefineField also sets it on the
		''' field as its object alias.
		''' </summary>
		Public Sub DefineField(field As IEntityField2, index As Integer, fieldAlias As String, entityAlias As String, aggregate As AggregateFunction)
			field.Alias = fieldAlias
			field.AggregateFunctionToApply = aggregate
			_fields(index) = field
		End Sub
		Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
			Return _fields.GetEnumerator()
		End Function
	End Class
End Namespace
