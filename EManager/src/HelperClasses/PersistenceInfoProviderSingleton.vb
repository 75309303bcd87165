Option Explicit On
Option Strict On

Namespace HelperClasses
	''' <summary>Singleton implementation of the PersistenceInfoProvider. This class is thread safe.</summary>
	Friend NotInheritable Class PersistenceInfoProviderSingleton
		''' <summary>
		''' The type initializer creates this once on first use. It is ReadOnly, so the reference
		''' can't be replaced afterwards.
		''' </summary>
		Private Shared ReadOnly _providerInstance As SD.LLBLGen.Pro.ORMSupportClasses.IPersistenceInfoProvider = New PersistenceInfoProviderCore()

		''' <summary>
		''' The private constructor stops other instances from being made. Callers go through
		''' GetInstance.
		''' </summary>
		Private Sub New()
		End Sub

		''' <summary>Gets the singleton.			</summary>
		Public Shared Function GetInstance() As SD.LLBLGen.Pro.ORMSupportClasses.IPersistenceInfoProvider
			Return _providerInstance
		End Function
	End Class
End Namespace
