Imports System
Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace HelperClasses
	''' <summary>Singleton implementation of the FieldInfoProviderCore</summary>
	Friend NotInheritable Class FieldInfoProviderSingleton
		''' <summary>CTor</summary>
		Private Sub New()
		End Sub
		
		''' <summary>
		''' Declaring a shared constructor, even an empty one, stops the type being marked
		''' before-field-init, so the initializer below runs no earlier than the type's first use.
		''' </summary>
		Shared Sub New()
			' Explicit static constructor to tell the compiler
			' not to mark type as before-field-init
		End Sub
		
		''' <summary>FieldInfoProviderCore instance</summary>
		Private Shared ReadOnly _providerInstance As IFieldInfoProvider = new FieldInfoProviderCore()
			
		''' <summary>Gets the singleton instance of the FieldInfoProviderCore</summary>
		''' <returns>Instance of the FieldInfoProvider.</returns>
		Public Shared Function [GetInstance]() As IFieldInfoProvider
			' The runtime runs a type initializer only once, so every caller shares this one
			' provider object.
			Return _providerInstance
		End Function
	End Class
End Namespace
