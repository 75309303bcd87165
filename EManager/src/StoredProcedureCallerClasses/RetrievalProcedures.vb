Namespace StoredProcedureCallerClasses
''' <summary>Container class for calling stored procedures which retrieve data</summary>
Public Class RetrievalProcedures
	''' <summary>
	''' The private constructor blocks instances, so any caller added here must be Shared.
	''' </summary>
	Private Sub New()
	End Sub

End Class
End Namespace
