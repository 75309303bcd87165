Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.DQE.SqlServer

Imports System.Data.SqlClient
Namespace DatabaseSpecific
''' <summary>
''' Class which contains retrieval procedure calls as static methods, and result type definitions of those procedures, if any. Always use these methods when you start a retrieval procedure using the given help method, otherwise use the dynamic retrieval procedure call methods in the DynamicQueryEngine.
''' </summary>
Public Class RetrievalProcedures
	''' <summary> private CTor so no instance can be created.</summary>
	Private Sub New()
	End Sub

End Class
End Namespace
