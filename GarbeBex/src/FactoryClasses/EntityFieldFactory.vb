' Turns a typed field index, or an entity name and field name, into a new EntityField2 built from
' the shared field-info provider. The two enum overloads map each CustomerFieldIndex or
' ModuleFieldIndex member to the name pair it was registered under in FieldInfoProviderCore. The
' third overload passes the two strings straight through to the provider. Every call looks up the
' same provider instance and wraps the IFieldInfo it returns in a new EntityField2. CustomerFields
' and ModuleFields read all their properties through these methods.
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports GarbeBex.HelperClasses


Namespace FactoryClasses

	''' <summary>
	''' Factory for EntityField objects.
	''' </summary>
	Public Class EntityFieldFactory
		''' <summary>ctor. Hidden</summary>
		Private Sub New()
		End Sub

		''' <summary>Creates a new IEntityField object implementation for the fieldIndex passed in</summary>
		''' <param name="fieldIndex">Index in fieldinfo array of the field to create.</param>
		Public Shared Function Create(ByVal fieldIndex As CustomerFieldIndex) As IEntityField2
			' Stays Nothing when fieldIndex matches no Case below, for example an integer cast to
			' the enum that is outside its members; CustomerFields then passes Nothing on through
			' its CType.
			Dim toReturn As IEntityField2 = Nothing
			' The provider is the one instance created by FieldInfoProviderSingleton's shared
			' constructor, so every call reads the same registered metadata.
			Dim _fieldsFactory As IFieldInfoProvider = GarbeBex.HelperClasses.FieldInfoProviderSingleton.GetInstance()
			' Each name string must equal the one registered in InitCustomerEntityInfos. For
			' example, CustomerFieldIndex.Zip looks up "CustomerEntity"/"Zip", which was
			' registered at index 3 with 20 in its length slot.
			Select Case fieldIndex
				Case CustomerFieldIndex.Name
					toReturn = New EntityField2(_fieldsFactory.GetFieldInfo("CustomerEntity", "Name"))
				Case CustomerFieldIndex.Address
					toReturn = New EntityField2(_fieldsFactory.GetFieldInfo("CustomerEntity", "Address"))
				Case CustomerFieldIndex.City
					toReturn = New EntityField2(_fieldsFactory.GetFieldInfo("CustomerEntity", "City"))
				Case CustomerFieldIndex.Zip
					toReturn = New EntityField2(_fieldsFactory.GetFieldInfo("CustomerEntity", "Zip"))
				Case CustomerFieldIndex.State
					toReturn = New EntityField2(_fieldsFactory.GetFieldInfo("CustomerEntity", "State"))
				Case CustomerFieldIndex.County
					toReturn = New EntityField2(_fieldsFactory.GetFieldInfo("CustomerEntity", "County"))
				Case CustomerFieldIndex.Country
					toReturn = New EntityField2(_fieldsFactory.GetFieldInfo("CustomerEntity", "Country"))
				Case CustomerFieldIndex.Email
					toReturn = New EntityField2(_fieldsFactory.GetFieldInfo("CustomerEntity", "Email"))
				Case CustomerFieldIndex.Password
					toReturn = New EntityField2(_fieldsFactory.GetFieldInfo("CustomerEntity", "Password"))
				Case CustomerFieldIndex.Ftp
					toReturn = New EntityField2(_fieldsFactory.GetFieldInfo("CustomerEntity", "Ftp"))
				Case CustomerFieldIndex.Ftppassword
					toReturn = New EntityField2(_fieldsFactory.GetFieldInfo("CustomerEntity", "Ftppassword"))
				Case CustomerFieldIndex.CreatedDate
					toReturn = New EntityField2(_fieldsFactory.GetFieldInfo("CustomerEntity", "CreatedDate"))
			End Select
			' Every matched case creates its own EntityField2 object, so two calls for the same
			' index return two distinct field objects.
			return toReturn
		End Function
	
		''' <summary>Creates a new IEntityField object implementation for the fieldIndex passed in</summary>
		''' <param name="fieldIndex">Index in fieldinfo array of the field to create.</param>
		Public Shared Function Create(ByVal fieldIndex As ModuleFieldIndex) As IEntityField2
			' Stays Nothing for any ModuleFieldIndex value without a Case below.
			Dim toReturn As IEntityField2 = Nothing
			Dim _fieldsFactory As IFieldInfoProvider = GarbeBex.HelperClasses.FieldInfoProviderSingleton.GetInstance()
			' The names here must match InitModuleEntityInfos. For example, ModuleFieldIndex.ModId
			' looks up "ModuleEntity"/"ModId", which was registered as a Guid at index 11.
			Select Case fieldIndex
				Case ModuleFieldIndex.ModuleName
					toReturn = New EntityField2(_fieldsFactory.GetFieldInfo("ModuleEntity", "ModuleName"))
				Case ModuleFieldIndex.InstallAmount
					toReturn = New EntityField2(_fieldsFactory.GetFieldInfo("ModuleEntity", "InstallAmount"))
				Case ModuleFieldIndex.RegisterDate
					toReturn = New EntityField2(_fieldsFactory.GetFieldInfo("ModuleEntity", "RegisterDate"))
				Case ModuleFieldIndex.LastInstallDate
					toReturn = New EntityField2(_fieldsFactory.GetFieldInfo("ModuleEntity", "LastInstallDate"))
				Case ModuleFieldIndex.Email
					toReturn = New EntityField2(_fieldsFactory.GetFieldInfo("ModuleEntity", "Email"))
				Case ModuleFieldIndex.NextPayment
					toReturn = New EntityField2(_fieldsFactory.GetFieldInfo("ModuleEntity", "NextPayment"))
				Case ModuleFieldIndex.PurchaseType
					toReturn = New EntityField2(_fieldsFactory.GetFieldInfo("ModuleEntity", "PurchaseType"))
				Case ModuleFieldIndex.PurchasePrice
					toReturn = New EntityField2(_fieldsFactory.GetFieldInfo("ModuleEntity", "PurchasePrice"))
				Case ModuleFieldIndex.MonthlyPurchaseOwed
					toReturn = New EntityField2(_fieldsFactory.GetFieldInfo("ModuleEntity", "MonthlyPurchaseOwed"))
				Case ModuleFieldIndex.DatabaseServer
					toReturn = New EntityField2(_fieldsFactory.GetFieldInfo("ModuleEntity", "DatabaseServer"))
				Case ModuleFieldIndex.Website
					toReturn = New EntityField2(_fieldsFactory.GetFieldInfo("ModuleEntity", "Website"))
				Case ModuleFieldIndex.ModId
					toReturn = New EntityField2(_fieldsFactory.GetFieldInfo("ModuleEntity", "ModId"))
			End Select
			return toReturn
		End Function
	
		
		''' <summary>Creates a new IEntityField object implementation of the field specified by the parameters</summary>
		Public Shared Function Create(ByVal objectName As String, ByVal fieldName As String) As IEntityField2
			' No enum narrows these strings. What happens for a pair that was never registered
			' depends on the provider's GetFieldInfo, not on this method.
			Dim fieldsFactory As IFieldInfoProvider = FieldInfoProviderSingleton.GetInstance()
			return New EntityField2(fieldsFactory.GetFieldInfo(objectName, fieldName))
		End Function
		

	End Class

End Namespace
