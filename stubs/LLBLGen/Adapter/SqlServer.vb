' Stand-in for the vendor's SQL Server dynamic query engine, written from the project's callers: the
' SQL comes from the runtime's QueryBuilder, here with [bracketed] names, TOP and catalog.schema.table
' names (after the adapter's catalog/schema overwrites).
Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace SD.LLBLGen.Pro.DQE.SqlServer
	''' <summary>The SQL Server version the generated SQL must suit; the SQL this runtime writes is valid on all of them.</summary>
	Public Enum SqlServerCompatibilityLevel
		SqlServer7
		SqlServer2000
		SqlServer2005
		SqlServer2012
	End Enum

	Public Class DynamicQueryEngine
		Inherits DynamicQueryEngineBase
		''' <summary>When set, every command starts with SET ARITHABORT ON.</summary>
		Public Shared Property ArithAbortOn As Boolean
		Public Shared Property CompatibilityLevel As SqlServerCompatibilityLevel = SqlServerCompatibilityLevel.SqlServer2005
		Public Property PerCallCatalogNameOverwrites As CatalogNameOverwriteHashtable
		Public Property PerCallSchemaNameOverwrites As SchemaNameOverwriteHashtable

		Public Overrides Function CreateBuilder(command As IDbCommand) As QueryBuilder
			Return New SqlServerQueryBuilder(command, Me)
		End Function

		''' <summary>The procedure name with this call's catalog and schema overwrites applied, in brackets.</summary>
		Public Function GetNewPerCallStoredProcedureName(procedureName As String) As String
			Return QualifiedName(procedureName.Split("."c).Select(Function(p) p.Trim("["c, "]"c)).ToArray())
		End Function

		''' <summary>The procedure name with each part in brackets (no process-wide overwrites exist here).</summary>
		Public Shared Function GetNewStoredProcedureName(procedureName As String) As String
			Return String.Join(".", procedureName.Split("."c).Select(Function(p) "[" & p.Trim("["c, "]"c) & "]"))
		End Function

		''' <summary>[catalog].[schema].[name] from the last three parts, catalog and schema overwritten; an emptied part is left out.</summary>
		Friend Function QualifiedName(parts As String()) As String
			Dim n As Integer = parts.Length
			If n >= 3 Then parts(n - 3) = Overwrite(parts(n - 3), PerCallCatalogNameOverwrites, If(PerCallCatalogNameOverwrites Is Nothing, CatalogNameUsage.Default, PerCallCatalogNameOverwrites.CatalogNameUsageSetting))
			If n >= 2 Then parts(n - 2) = Overwrite(parts(n - 2), PerCallSchemaNameOverwrites, CatalogNameUsage.Default)
			Return String.Join(".", parts.Where(Function(p) p <> "").Select(Function(p) "[" & p & "]"))
		End Function

		Private Shared Function Overwrite(name As String, overwrites As Dictionary(Of String, String), usage As CatalogNameUsage) As String
			Dim value As String = Nothing
			If usage = CatalogNameUsage.Clear Then Return ""
			If overwrites Is Nothing Then Return name
			If usage = CatalogNameUsage.ForceName Then Return If(overwrites.TryGetValue("*", value), value, name)
			If overwrites.TryGetValue(name, value) OrElse overwrites.TryGetValue("*", value) Then Return value
			Return name
		End Function
	End Class

	Friend Class SqlServerQueryBuilder
		Inherits QueryBuilder
		Private ReadOnly _engine As DynamicQueryEngine
		Public Sub New(command As IDbCommand, engine As DynamicQueryEngine)
			MyBase.New(command)
			_engine = engine
		End Sub
		Public Overrides Function Quote(name As String) As String
			Return "[" & name & "]"
		End Function
		Public Overrides Function QuoteTable(table As String) As String
			Dim info = TableInfo(table)
			Return _engine.QualifiedName({info.SourceCatalogName, info.SourceSchemaName, table})
		End Function
		Public Overrides Function Limit(max As Long, skip As Long) As String
			If skip > 0 Then Throw New NotSupportedException("Skipping rows needs paging, which this runtime does not write for SQL Server.")
			Return If(max > 0, "TOP " & max & " ", "")
		End Function
		Public Overrides Sub Finish()
			If DynamicQueryEngine.ArithAbortOn Then Command.CommandText = "SET ARITHABORT ON; " & Command.CommandText
		End Sub
	End Class
End Namespace
