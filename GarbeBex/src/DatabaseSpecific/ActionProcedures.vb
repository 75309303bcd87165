Imports System
Imports GarbeBex.DatabaseSpecific
Imports GarbeBex.HelperClasses
Imports GarbeBex.FactoryClasses
Imports GarbeBex.RelationClasses

Namespace DatabaseSpecific
	''' <summary>Contains the database specific action stored procedure calls</summary>
	Public Class ActionProcedures
		''' <summary>
		''' The private constructor keeps the class from being instantiated outside itself.
		''' </summary>
		Private Sub New()
		End Sub

	
	End Class

End Namespace
