' Builds the field metadata for CustomerEntity and ModuleEntity once and hands out that single
' provider to the factories. FieldInfoProviderSingleton creates FieldInfoProviderCore in its
' shared constructor. That constructor sizes the store for two entities and registers twelve field
' infos per entity, each with an explicit index from 0 to 11. Only after all of these are
' registered does it build the field-index objects, using InheritanceInfoProviderSingleton.
' EntityFieldFactory reads the result by name, and EntityFieldsFactory reads it by position.
Option Explicit On
Option Strict On

Imports System

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.DQE.SqlServer


Namespace HelperClasses

	''' <summary>
	''' The .NET runtime runs the shared constructor once, before first access, so every caller sees
	''' the same fully built provider.
	''' </summary>
	Friend NotInheritable Class FieldInfoProviderSingleton
		Private Shared ReadOnly _providerInstance As IFieldInfoProvider

		#Region "CTor"
		''' <summary>Private CTor to prevent instantiation.</summary>
		Private Sub New()
		End Sub

		''' <summary>Static CTor to initialize all static members prior to first use.</summary>
		Shared Sub New()
			' All registration work runs here; if it throws, the runtime reports a
			' TypeInitializationException and the type cannot be used afterwards.
			_providerInstance = New FieldInfoProviderCore()
		End Sub
		
		#End Region

		''' <summary>Returns an instance of the actual provider core.</summary>
		Public Shared Function GetInstance() As IFieldInfoProvider
			' No lazy creation here: the field is already set by the shared constructor, and the
			' same reference is returned each time.
			return _providerInstance
		End Function
	End Class

	Friend Class FieldInfoProviderCore
		Inherits FieldInfoProviderBase

		#Region "Class Member Declarations"
		#End Region

		#Region "Class Property Declarations"
		#End Region

		#Region "CTor"
		''' <summary>CTor</summary>
		Friend Sub New()
			Init()
		End Sub

		Private Sub Init()
			' The 2 matches the two entities registered below.
			InitClass(2)
			'
			' InitMappers
			'
			InitCustomerEntityInfos()
			' The explicit index arguments decide slot positions. EntityFieldsFactory copies
			' GetFieldInfos positions 0 through 11 straight into its fields object, so renumbering
			' a field moves its slot there.
			InitModuleEntityInfos()

			' This step must come last because it works from the field infos registered above.
			ConstructElementFieldIndexesObjects( InheritanceInfoProviderSingleton.GetInstance() )
		End Sub

		#End Region

		#Region "Init for Entity 'CustomerEntity'"
		''' <summary>Inits all fieldinfo objects for the Entity 'CustomerEntity'</summary>
		Private Sub InitCustomerEntityInfos()
			' After the type come four flags, the field index (0 here), and three numbers; string
			' fields put their size (75) in the first number.
			AddElementFieldInfo( _
						 "CustomerEntity", _
						 "Name", _
						 GetType(System.String), _
						 False, _
						    False, False, 		 True,  0, _
						    75, _
						    0, _
						    0)
			AddElementFieldInfo( _
						 "CustomerEntity", _
						 "Address", _
						 GetType(System.String), _
						 False, _
						    False, False, 		 True,  1, _
						    75, _
						    0, _
						    0)
			AddElementFieldInfo( _
						 "CustomerEntity", _
						 "City", _
						 GetType(System.String), _
						 False, _
						    False, False, 		 True,  2, _
						    75, _
						    0, _
						    0)
			AddElementFieldInfo( _
						 "CustomerEntity", _
						 "Zip", _
						 GetType(System.String), _
						 False, _
						    False, False, 		 True,  3, _
						    20, _
						    0, _
						    0)
			AddElementFieldInfo( _
						 "CustomerEntity", _
						 "State", _
						 GetType(System.String), _
						 False, _
						    False, False, 		 True,  4, _
						    75, _
						    0, _
						    0)
			AddElementFieldInfo( _
						 "CustomerEntity", _
						 "County", _
						 GetType(System.String), _
						 False, _
						    False, False, 		 True,  5, _
						    50, _
						    0, _
						    0)
			AddElementFieldInfo( _
						 "CustomerEntity", _
						 "Country", _
						 GetType(System.String), _
						 False, _
						    False, False, 		 True,  6, _
						    50, _
						    0, _
						    0)
			' Email is the only CustomerEntity field with the first two flags set and the fourth
			' flag cleared.
			AddElementFieldInfo( _
						 "CustomerEntity", _
						 "Email", _
						 GetType(System.String), _
						 True, _
						    True, False, 		 False,  7, _
						    75, _
						    0, _
						    0)
			AddElementFieldInfo( _
						 "CustomerEntity", _
						 "Password", _
						 GetType(System.String), _
						 False, _
						    False, False, 		 True,  8, _
						    50, _
						    0, _
						    0)
			AddElementFieldInfo( _
						 "CustomerEntity", _
						 "Ftp", _
						 GetType(System.String), _
						 False, _
						    False, False, 		 True,  9, _
						    75, _
						    0, _
						    0)
			AddElementFieldInfo( _
						 "CustomerEntity", _
						 "Ftppassword", _
						 GetType(System.String), _
						 False, _
						    False, False, 		 True,  10, _
						    75, _
						    0, _
						    0)
			AddElementFieldInfo( _
						 "CustomerEntity", _
						 "CreatedDate", _
						 GetType(System.DateTime), _
						 False, _
						    False, False, 		 True,  11, _
						    0, _
						    0, _
						    0)
		End Sub

		#End Region

		#Region "Init for Entity 'ModuleEntity'"
		''' <summary>Inits all fieldinfo objects for the Entity 'ModuleEntity'</summary>
		Private Sub InitModuleEntityInfos()
			AddElementFieldInfo( _
						 "ModuleEntity", _
						 "ModuleName", _
						 GetType(System.String), _
						 False, _
						    False, False, 		 True,  0, _
						    75, _
						    0, _
						    0)
			' InstallAmount is an Int32, so its first number is 0 and its last number is 10.
			AddElementFieldInfo( _
						 "ModuleEntity", _
						 "InstallAmount", _
						 GetType(System.Int32), _
						 False, _
						    False, False, 		 True,  1, _
						    0, _
						    0, _
						    10)
			AddElementFieldInfo( _
						 "ModuleEntity", _
						 "RegisterDate", _
						 GetType(System.DateTime), _
						 False, _
						    False, False, 		 True,  2, _
						    0, _
						    0, _
						    0)
			AddElementFieldInfo( _
						 "ModuleEntity", _
						 "LastInstallDate", _
						 GetType(System.DateTime), _
						 False, _
						    False, False, 		 True,  3, _
						    0, _
						    0, _
						    0)
			' Unlike CustomerEntity's Email, only the second flag is set here, and the fourth flag
			' stays True.
			AddElementFieldInfo( _
						 "ModuleEntity", _
						 "Email", _
						 GetType(System.String), _
						 False, _
						    True, False, 		 True,  4, _
						    75, _
						    0, _
						    0)
			AddElementFieldInfo( _
						 "ModuleEntity", _
						 "NextPayment", _
						 GetType(System.DateTime), _
						 False, _
						    False, False, 		 True,  5, _
						    0, _
						    0, _
						    0)
			AddElementFieldInfo( _
						 "ModuleEntity", _
						 "PurchaseType", _
						 GetType(System.String), _
						 False, _
						    False, False, 		 True,  6, _
						    75, _
						    0, _
						    0)
			' Both decimal fields carry 0, 4, 19 in the three number slots, where string fields
			' carry only a size in the first slot.
			AddElementFieldInfo( _
						 "ModuleEntity", _
						 "PurchasePrice", _
						 GetType(System.Decimal), _
						 False, _
						    False, False, 		 True,  7, _
						    0, _
						    4, _
						    19)
			AddElementFieldInfo( _
						 "ModuleEntity", _
						 "MonthlyPurchaseOwed", _
						 GetType(System.Decimal), _
						 False, _
						    False, False, 		 True,  8, _
						    0, _
						    4, _
						    19)
			AddElementFieldInfo( _
						 "ModuleEntity", _
						 "DatabaseServer", _
						 GetType(System.String), _
						 False, _
						    False, False, 		 True,  9, _
						    200, _
						    0, _
						    0)
			AddElementFieldInfo( _
						 "ModuleEntity", _
						 "Website", _
						 GetType(System.String), _
						 False, _
						    False, False, 		 True,  10, _
						    200, _
						    0, _
						    0)
			' ModId takes index 11, the last slot, making twelve fields in total; this matches the
			' 12 that EntityFieldsFactory passes to EntityFields2 and the loop it runs from 0 to
			' 11.
			AddElementFieldInfo( _
						 "ModuleEntity", _
						 "ModId", _
						 GetType(System.Guid), _
						 True, _
						    False, False, 		 False,  11, _
						    0, _
						    0, _
						    0)
		End Sub

		#End Region

	End Class
End Namespace
