Option Explicit On
Option Strict On

Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace HelperClasses
	''' <summary>
	''' The one shared inheritance info provider, built once by the shared constructor.
	''' </summary>
	Public NotInheritable Class InheritanceInfoProviderSingleton
		Private Shared ReadOnly _providerInstance As IInheritanceInfoProvider

		#Region "CTor"
		''' <summary>Private CTor to prevent instantiation.</summary>
		Private Sub New()
		End Sub

		''' <summary>Static CTor to initialize all static members prior to first use.</summary>
		Shared Sub New()
			_providerInstance = New InheritanceInfoProviderCore()
		End Sub
		
		#End Region

		''' <summary>Returns an instance of the actual provider core.</summary>
		Public Shared Function GetInstance() As IInheritanceInfoProvider
			return _providerInstance
		End Function
	End Class

	Friend Class InheritanceInfoProviderCore
		Inherits InheritanceInfoProviderBase		

		#Region "CTor"
		''' <summary>CTor</summary>
		Friend Sub New()
			Init()
		End Sub

		Private Sub Init()
			'
			' InitClass Hierarchy Info
			'
			BuildHierarchyInfoStore()
		End Sub

		#End Region

		''' <summary>Creates an array with the fields which correspond to the entityName specified.</summary>
		Public Overrides Function GetEntityFields(ByVal entityName As String) As IEntityFieldCore()
			' CreateFields returns Nothing for every name, so this does too.
			return GarbeBex.FactoryClasses.EntityFieldsFactory.CreateFields(entityName)
		End Function
	End Class
End Namespace
