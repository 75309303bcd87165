' Stand-in for the vendor's O/R mapper runtime (shared core: the SQL builder that turns persistence info,
' predicates, relations and sort clauses into parameterized commands, and the rules for values read
' back), written from the project's callers.

Namespace SD.LLBLGen.Pro.ORMSupportClasses

    ''' <summary>Fills one command. Names are quoted as the persistence info gives them; values are always parameters.</summary>
    Public Class QueryBuilder
        Public ReadOnly Command As IDbCommand
        ''' <summary>Finds a field's table and column; by default the field's own persistence info.</summary>
        Public Resolver As Func(Of IEntityFieldCore, IFieldPersistenceInfo)
        Private _count As Integer

        Public Sub New(command As IDbCommand)
            Me.Command = command
        End Sub

        Private ReadOnly _tableInfos As New Dictionary(Of String, IFieldPersistenceInfo)

        Public Function Info(field As IEntityFieldCore) As IFieldPersistenceInfo
            Dim pi = If(Resolver IsNot Nothing, Resolver(field), DirectCast(field, IEntityField).PersistenceInfo)
            _tableInfos(pi.SourceObjectName) = pi
            Return pi
        End Function
        ''' <summary>The persistence info of a field of the table (catalog, schema) met so far in this query.</summary>
        Public Function TableInfo(table As String) As IFieldPersistenceInfo
            Return _tableInfos(table)
        End Function
        ''' <summary>A table name as FROM, JOIN, INSERT, UPDATE and DELETE write it (SQL Server adds catalog and schema).</summary>
        Public Overridable Function QuoteTable(table As String) As String
            Return Quote(table)
        End Function
        Public Overridable Function Quote(name As String) As String
            Return """" & name & """"
        End Function
        Public Function TableOf(field As IEntityFieldCore) As String
            Return Info(field).SourceObjectName
        End Function
        Public Function Column(field As IEntityFieldCore) As String
            Dim pi = Info(field)
            Return Quote(pi.SourceObjectName) & "." & Quote(pi.SourceColumnName)
        End Function
        ''' <summary>Adds a parameter for the value and returns its name.</summary>
        Public Function Parameter(value As Object) As String
            _count += 1
            Dim p = Command.CreateParameter()
            p.ParameterName = "@p" & _count
            p.Value = ToDb(value)
            Command.Parameters.Add(p)
            Return p.ParameterName
        End Function
        Public Shared Function ToDb(value As Object) As Object
            If value Is Nothing Then Return DBNull.Value
            If TypeOf value Is [Enum] Then Return Convert.ChangeType(value, [Enum].GetUnderlyingType(value.GetType()))
            Return value
        End Function
        ''' <summary>Last touches to the command text before it runs (SQL Server: SET ARITHABORT when asked).</summary>
        Public Overridable Sub Finish()
        End Sub
        ''' <summary>The head of a SELECT that limits the rows (Firebird: FIRST/SKIP).</summary>
        Public Overridable Function Limit(max As Long, skip As Long) As String
            Return If(max > 0, "FIRST " & max & " ", "") & If(skip > 0, "SKIP " & skip & " ", "")
        End Function

        ''' <summary>The tables of the fields, in the order their fields come (supertype first).</summary>
        Public Function Tables(fields As IEnumerable(Of IEntityFieldCore)) As List(Of String)
            Return fields.Select(Function(f) TableOf(f)).Distinct().ToList()
        End Function

        ''' <summary>FROM clause: the first field's table, joined through the relations to the tables they name.</summary>
        Public Function From(fields As IEnumerable(Of IEntityFieldCore), relations As IEnumerable(Of IEntityRelation)) As String
            Dim first = TableOf(fields.First())
            Dim joined As New List(Of String) From {first}
            Dim text = " FROM " & QuoteTable(first)
            Dim pending = If(relations, Enumerable.Empty(Of IEntityRelation)).ToList()
            Dim progress = True
            While pending.Count > 0 AndAlso progress
                progress = False
                For Each r In pending.ToList()
                    Dim pkTable = TableOf(r.PrimaryKeyFields(0)), fkTable = TableOf(r.ForeignKeyFields(0))
                    If joined.Contains(pkTable) AndAlso joined.Contains(fkTable) Then
                        pending.Remove(r) : Continue For
                    End If
                    If Not joined.Contains(pkTable) AndAlso Not joined.Contains(fkTable) Then Continue For
                    Dim newTable = If(joined.Contains(pkTable), fkTable, pkTable)
                    Dim onText = String.Join(" AND ", r.PrimaryKeyFields.Select(Function(f, i) Column(f) & " = " & Column(r.ForeignKeyFields(i))))
                    text &= If(r.HintForJoins = JoinHint.Left, " LEFT JOIN ", If(r.HintForJoins = JoinHint.Right, " RIGHT JOIN ", " INNER JOIN ")) & QuoteTable(newTable) & " ON " & onText
                    joined.Add(newTable) : pending.Remove(r) : progress = True
                Next
            End While
            If pending.Count > 0 Then Throw New InvalidOperationException("A relation names no table of the query: " & TableOf(pending(0).PrimaryKeyFields(0)))
            Return text
        End Function

        Public Function Where(filter As IPredicate) As String
            Dim text = If(filter Is Nothing, "", filter.ToQueryText(Me))
            Return If(text = "", "", " WHERE " & text)
        End Function

        Public Function SelectExpression(field As IEntityFieldCore) As String
            Dim c = Column(field)
            Select Case field.AggregateFunctionToApply
                Case AggregateFunction.Count : Return "COUNT(" & c & ")"
                Case AggregateFunction.CountDistinct : Return "COUNT(DISTINCT " & c & ")"
                Case AggregateFunction.Sum : Return "SUM(" & c & ")"
                Case AggregateFunction.Avg : Return "AVG(" & c & ")"
                Case AggregateFunction.Max : Return "MAX(" & c & ")"
                Case AggregateFunction.Min : Return "MIN(" & c & ")"
            End Select
            Return c
        End Function

        ''' <summary>SELECT of the fields (in their order), joined over the relations, filtered, sorted and limited.</summary>
        Public Sub SetSelect(fields As IList(Of IEntityFieldCore), filter As IPredicate, relations As IEnumerable(Of IEntityRelation), sort As ISortExpression, max As Long, skip As Long)
            Dim text = "SELECT " & Limit(max, skip) & String.Join(", ", fields.Select(Function(f) SelectExpression(f))) & From(fields, relations) & Where(filter)
            If sort IsNot Nothing AndAlso sort.Any() Then
                text &= " ORDER BY " & String.Join(", ", sort.Select(Function(s) Column(s.Field) & If(s.SortOperatorToUse = SortOperator.Descending, " DESC", " ASC")))
            End If
            Command.CommandText = text
        End Sub

        ''' <summary>SELECT COUNT(*) over the same FROM and WHERE.</summary>
        Public Sub SetCount(fields As IList(Of IEntityFieldCore), filter As IPredicate, relations As IEnumerable(Of IEntityRelation))
            Command.CommandText = "SELECT COUNT(*)" & From(fields, relations) & Where(filter)
        End Sub

        ''' <summary>INSERT of the table's fields that hold a value. False when there is none.</summary>
        Public Function SetInsert(fields As IEnumerable(Of IEntityFieldCore), table As String) As Boolean
            Dim toWrite = fields.Where(Function(f) TableOf(f) = table AndAlso (f.IsChanged OrElse f.CurrentValue IsNot Nothing) AndAlso Not Info(f).IsIdentity).ToList()
            If toWrite.Count = 0 Then Return False
            Command.CommandText = "INSERT INTO " & QuoteTable(table) & " (" & String.Join(", ", toWrite.Select(Function(f) Quote(Info(f).SourceColumnName))) &
                ") VALUES (" & String.Join(", ", toWrite.Select(Function(f) Parameter(f.CurrentValue))) & ")"
            Return True
        End Function

        ''' <summary>UPDATE of the table's changed fields, of the row with the table's key values (as last read, else current). False when nothing changed.</summary>
        Public Function SetUpdate(fields As IEnumerable(Of IEntityFieldCore), table As String, restriction As IPredicate) As Boolean
            Return SetUpdateMulti(fields, table, KeyFilter(fields, table, restriction))
        End Function

        ''' <summary>UPDATE of the changed fields of the table on all rows the filter selects.</summary>
        Public Function SetUpdateMulti(fields As IEnumerable(Of IEntityFieldCore), table As String, filter As IPredicate) As Boolean
            Dim changed = fields.Where(Function(f) TableOf(f) = table AndAlso f.IsChanged).ToList()
            If changed.Count = 0 Then Return False
            Command.CommandText = "UPDATE " & QuoteTable(table) & " SET " & String.Join(", ", changed.Select(Function(f) Quote(Info(f).SourceColumnName) & " = " & Parameter(f.CurrentValue))) & Where(filter)
            Return True
        End Function

        ''' <summary>DELETE of the row of the table with the key values of the fields.</summary>
        Public Sub SetDelete(fields As IEnumerable(Of IEntityFieldCore), table As String, restriction As IPredicate)
            SetDeleteMulti(table, KeyFilter(fields, table, restriction))
        End Sub

        ''' <summary>DELETE of the rows of the table the filter selects.</summary>
        Public Sub SetDeleteMulti(table As String, filter As IPredicate)
            Command.CommandText = "DELETE FROM " & QuoteTable(table) & Where(filter)
        End Sub

        ''' <summary>Key = value for the key fields of the table (all tables when table is Nothing), AND the restriction.</summary>
        Public Function KeyFilter(fields As IEnumerable(Of IEntityFieldCore), table As String, restriction As IPredicate) As IPredicate
            Dim filter As New PredicateExpression
            For Each f In fields.Where(Function(x) x.IsPrimaryKey AndAlso (table Is Nothing OrElse TableOf(x) = table))
                filter.Add(New FieldCompareValuePredicate(f, ComparisonOperator.Equal, If(f.DbValue, f.CurrentValue)))
            Next
            If restriction IsNot Nothing Then filter.Add(restriction)
            Return filter
        End Function

        ''' <summary>In an entity spread over several tables, the key fields of each later table take the values of the first table's keys.</summary>
        Public Sub SyncHierarchyKeys(fields As IList(Of IEntityFieldCore))
            Dim tableList = Tables(fields)
            Dim rootKeys = fields.Where(Function(f) f.IsPrimaryKey AndAlso TableOf(f) = tableList(0)).ToList()
            For Each table In tableList.Skip(1)
                Dim keys = fields.Where(Function(f) f.IsPrimaryKey AndAlso TableOf(f) = table).ToList()
                For i = 0 To Math.Min(keys.Count, rootKeys.Count) - 1
                    If Not Equals(keys(i).CurrentValue, rootKeys(i).CurrentValue) Then
                        keys(i).CurrentValue = rootKeys(i).CurrentValue : keys(i).IsChanged = True
                    End If
                Next
            Next
        End Sub

        ''' <summary>The value of column i as the field's type: NULL is Nothing, fixed-length text loses its padding.</summary>
        Public Shared Function ReadValue(record As IDataRecord, i As Integer, type As Type) As Object
            Dim value = record.GetValue(i)
            If TypeOf value Is DBNull Then Return Nothing
            If TypeOf value Is String Then
                Dim dbType = record.GetDataTypeName(i).ToUpperInvariant()
                If dbType.EndsWith("CHAR") AndAlso Not dbType.Contains("VAR") Then value = CStr(value).TrimEnd(" "c)
            End If
            If type IsNot Nothing Then
                type = If(Nullable.GetUnderlyingType(type), type)
                If Not type.IsInstanceOfType(value) Then
                    value = If(type.IsEnum, [Enum].ToObject(type, value), Convert.ChangeType(value, type, Globalization.CultureInfo.InvariantCulture))
                End If
            End If
            Return value
        End Function

        ''' <summary>Reads the current row into the fields (column i to field i).</summary>
        Public Shared Sub ReadRow(record As IDataRecord, fields As IList(Of IEntityFieldCore))
            For i = 0 To fields.Count - 1
                fields(i).ReadFromDb(ReadValue(record, i, fields(i).DataType))
            Next
        End Sub
    End Class
End Namespace
