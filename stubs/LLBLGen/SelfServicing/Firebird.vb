' Stand-in for the vendor's Firebird dynamic query engine, written from the project's callers: the SQL
' itself comes from the runtime's QueryBuilder, whose defaults (quoted names, FIRST/SKIP) are Firebird's.

Namespace SD.LLBLGen.Pro.DQE.Firebird
    Public Class DynamicQueryEngine
        Inherits SD.LLBLGen.Pro.ORMSupportClasses.DynamicQueryEngineBase
    End Class
End Namespace
