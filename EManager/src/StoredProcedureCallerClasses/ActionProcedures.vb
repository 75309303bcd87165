Namespace StoredProcedureCallerClasses
''' <summary>Container class for calling stored procedures which perform actions</summary>
Public Class ActionProcedures
	''' <summary>
	''' The private constructor blocks instances, so any caller added here must be Shared.
	''' </summary>
	Private Sub New()
	End Sub

End Class
End Namespace
