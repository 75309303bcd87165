Option Explicit On
Option Strict On

Namespace HelperClasses
	''' <summary>Singleton implementation of the InheritanceInfoProvider. This class is thread safe.</summary>
	Public NotInheritable Class InheritanceInfoProviderSingleton
		''' <summary>
		''' The type initializer creates this once on first use. FieldInfoProviderCore reaches it
		''' through GetInstance while it builds its own field structures.
		''' </summary>
		Private Shared ReadOnly _providerInstance As SD.LLBLGen.Pro.ORMSupportClasses.IInheritanceInfoProvider = New InheritanceInfoProviderCore()

		''' <summary>CTor</summary>
		Private Sub New()
		End Sub

		''' <summary>Gets the singleton			</summary>
		Public Shared Function GetInstance() As SD.LLBLGen.Pro.ORMSupportClasses.IInheritanceInfoProvider
			Return _providerInstance
		End Function
	End Class
End Namespace
