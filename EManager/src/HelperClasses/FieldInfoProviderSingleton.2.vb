Option Explicit On
Option Strict On

Namespace HelperClasses
	''' <summary>Singleton implementation of the FieldInfoProvider. This class is thread safe.</summary>
	Public NotInheritable Class FieldInfoProviderSingleton
		''' <summary>
		''' The type initializer creates the instance on first use of this class. The runtime runs
		''' that initializer once, even when the first calls arrive at the same time.
		''' </summary>
		Private Shared _providerInstance As SD.LLBLGen.Pro.ORMSupportClasses.IFieldInfoProvider = New FieldInfoProviderCore()

		''' <summary>CTor</summary>
		Private Sub New()
		End Sub

		''' <summary>Gets the singleton			</summary>
		Public Shared Function GetInstance() As SD.LLBLGen.Pro.ORMSupportClasses.IFieldInfoProvider
			' Every call returns the same instance.
			Return _providerInstance
		End Function
	End Class
End Namespace
