Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports GarbeBex.HelperClasses

Namespace DatabaseSpecific
	''' <summary>
	''' There is one provider per application domain. The runtime runs the shared constructor
	''' exactly once, thread-safely, before GetInstance first returns.
	''' </summary>
	Friend NotInheritable Class PersistenceInfoProviderSingleton
		#Region "Class Member Declarations"
		Private Shared ReadOnly _providerInstance As IPersistenceInfoProvider
		#End Region


		''' <summary> private ctor of class</summary>
		Private Sub New()
		End Sub

		''' <summary>static ctor</summary>
		Shared Sub New()
			_providerInstance = New PersistenceInfoProviderCore()
		End Sub

		''' <summary>Gets the singleton instance of the PersistenceInfoProviderCore</summary>
		''' <returns>the persistence info provider instance</returns>
		Public Shared Function GetInstance() As IPersistenceInfoProvider
			' Every adapter receives this same instance through its base constructor.
			Return _providerInstance
		End Function
	End Class
End Namespace
