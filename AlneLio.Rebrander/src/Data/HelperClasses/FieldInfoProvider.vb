Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace Data.HelperClasses
	''' <summary>Holds the one field info provider of the brand model, built once by the shared constructor.</summary>
	Friend NotInheritable Class FieldInfoProviderSingleton
		Private Shared ReadOnly _providerInstance As IFieldInfoProvider = New FieldInfoProviderCore()

		Private Sub New()
		End Sub

		''' <summary>Returns an instance of the actual provider core.</summary>
		Public Shared Function GetInstance() As IFieldInfoProvider
			Return _providerInstance
		End Function
	End Class

	''' <summary>Field infos of the brand model. Each field's index must equal its value in the entity's field index enum.</summary>
	Friend Class FieldInfoProviderCore
		Inherits FieldInfoProviderBase

		Friend Sub New()
			InitClass(3)
			' Arguments after the type: key, foreign key, read-only, nullable, field index, max
			' length, scale, precision.
			AddElementFieldInfo("SoftwareEntity", "Softwarename", GetType(String), True, False, False, False, 0, 100, 0, 0)
			AddElementFieldInfo("SoftwareEntity", "Softwareskin", GetType(String), False, False, False, True, 1, 75, 0, 0)
			AddElementFieldInfo("SoftwareEntity", "Iconname", GetType(String), False, False, False, True, 2, 200, 0, 0)
			AddElementFieldInfo("SoftwareEntity", "Logoimage", GetType(Byte()), False, False, False, True, 3, 2147483647, 0, 0)
			AddElementFieldInfo("SoftwareEntity", "Splashimage", GetType(Byte()), False, False, False, True, 4, 2147483647, 0, 0)
			AddElementFieldInfo("SoftwareEntity", "Activation", GetType(String), False, False, False, True, 5, 100, 0, 0)
			AddElementFieldInfo("SoftwareEntity", "Optinhtml", GetType(String), False, False, False, True, 6, 2147483647, 0, 0)
			AddElementFieldInfo("SoftwareEntity", "Mainwebsite", GetType(String), False, False, False, True, 7, 200, 0, 0)
			AddElementFieldInfo("BannerEntity", "Bannerid", GetType(Integer), True, False, False, False, 0, 0, 0, 10)
			AddElementFieldInfo("BannerEntity", "Softwarename", GetType(String), False, True, False, False, 1, 100, 0, 0)
			AddElementFieldInfo("BannerEntity", "Bannerimage", GetType(Byte()), False, False, False, True, 2, 2147483647, 0, 0)
			AddElementFieldInfo("BannerEntity", "Bannerurl", GetType(String), False, False, False, True, 3, 200, 0, 0)
			AddElementFieldInfo("AppinfoEntity", "Apppropertyname", GetType(String), True, False, False, False, 0, 75, 0, 0)
			AddElementFieldInfo("AppinfoEntity", "Propertyvalue", GetType(String), False, False, False, True, 1, 75, 0, 0)
			' Must run after every AddElementFieldInfo call: it builds the index lookups.
			ConstructElementFieldIndexesObjects(InheritanceInfoProviderSingleton.GetInstance())
		End Sub
	End Class

	''' <summary>The one inheritance info provider; the brand model has no hierarchies.</summary>
	Public NotInheritable Class InheritanceInfoProviderSingleton
		Private Shared ReadOnly _providerInstance As IInheritanceInfoProvider = New InheritanceInfoProviderCore()

		Private Sub New()
		End Sub

		Public Shared Function GetInstance() As IInheritanceInfoProvider
			Return _providerInstance
		End Function
	End Class

	Friend Class InheritanceInfoProviderCore
		Inherits InheritanceInfoProviderBase

		Friend Sub New()
			BuildHierarchyInfoStore()
		End Sub

		''' <summary>No entity is in a hierarchy, so there are no hierarchy fields.</summary>
		Public Overrides Function GetEntityFields(ByVal entityName As String) As IEntityFieldCore()
			Return Nothing
		End Function
	End Class

	''' <summary>Values a field reads as while it holds no value: empty text and empty bytes.</summary>
	Public Class TypeDefaultValue
		Implements ITypeDefaultValue

		Public Function DefaultValue(ByVal defaultValueType As Type) As Object Implements ITypeDefaultValue.DefaultValue
			Return GetDefaultValue(defaultValueType)
		End Function

		Public Shared Function GetDefaultValue(ByVal defaultValueType As Type) As Object
			Select Case defaultValueType.UnderlyingSystemType.FullName
				Case "System.String"
					Return ""
				Case "System.Int32"
					Return 0
				Case "System.Byte[]"
					Return New Byte() {}
			End Select
			Return Nothing
		End Function
	End Class
End Namespace
