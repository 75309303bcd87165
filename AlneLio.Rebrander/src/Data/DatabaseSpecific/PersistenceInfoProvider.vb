Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports FirebirdSql.Data.FirebirdClient

Namespace Data.DatabaseSpecific
	''' <summary>The one persistence info provider of the brand model, built once by the shared constructor.</summary>
	Friend NotInheritable Class PersistenceInfoProviderSingleton
		Private Shared ReadOnly _providerInstance As IPersistenceInfoProvider = New PersistenceInfoProviderCore()

		Private Sub New()
		End Sub

		Public Shared Function GetInstance() As IPersistenceInfoProvider
			Return _providerInstance
		End Function
	End Class

	''' <summary>Maps each entity of the brand model onto its table of the brand database
	''' (CreateBrand.sql) and each field onto its column.</summary>
	Friend Class PersistenceInfoProviderCore
		Inherits PersistenceInfoProviderBase

		Friend Sub New()
			MyBase.InitClass(3)
			' Entity name, catalog, schema, table name and field count.
			MyBase.AddElementMapping("SoftwareEntity", "BRAND", "Default", "SOFTWARE", 8)
			' After the column name: nullable flag, FbDbType, max length, scale, precision,
			' identity flag, sequence name, type converter, .NET type and field index.
			MyBase.AddElementFieldMapping("SoftwareEntity", "Softwarename", "SOFTWARENAME", False, CInt(FbDbType.VarChar), 100, 0, 0, False, "", Nothing, GetType(String), 0)
			MyBase.AddElementFieldMapping("SoftwareEntity", "Softwareskin", "SOFTWARESKIN", True, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 1)
			MyBase.AddElementFieldMapping("SoftwareEntity", "Iconname", "ICONNAME", True, CInt(FbDbType.VarChar), 200, 0, 0, False, "", Nothing, GetType(String), 2)
			MyBase.AddElementFieldMapping("SoftwareEntity", "Logoimage", "LOGOIMAGE", True, CInt(FbDbType.Binary), 2147483647, 0, 0, False, "", Nothing, GetType(Byte()), 3)
			MyBase.AddElementFieldMapping("SoftwareEntity", "Splashimage", "SPLASHIMAGE", True, CInt(FbDbType.Binary), 2147483647, 0, 0, False, "", Nothing, GetType(Byte()), 4)
			MyBase.AddElementFieldMapping("SoftwareEntity", "Activation", "ACTIVATION", True, CInt(FbDbType.VarChar), 100, 0, 0, False, "", Nothing, GetType(String), 5)
			MyBase.AddElementFieldMapping("SoftwareEntity", "Optinhtml", "OPTINHTML", True, CInt(FbDbType.Text), 2147483647, 0, 0, False, "", Nothing, GetType(String), 6)
			MyBase.AddElementFieldMapping("SoftwareEntity", "Mainwebsite", "MAINWEBSITE", True, CInt(FbDbType.VarChar), 200, 0, 0, False, "", Nothing, GetType(String), 7)
			MyBase.AddElementMapping("BannerEntity", "BRAND", "Default", "BANNER", 4)
			MyBase.AddElementFieldMapping("BannerEntity", "Bannerid", "BANNERID", False, CInt(FbDbType.Integer), 0, 0, 10, False, "", Nothing, GetType(Integer), 0)
			MyBase.AddElementFieldMapping("BannerEntity", "Softwarename", "SOFTWARENAME", False, CInt(FbDbType.VarChar), 100, 0, 0, False, "", Nothing, GetType(String), 1)
			MyBase.AddElementFieldMapping("BannerEntity", "Bannerimage", "BANNERIMAGE", True, CInt(FbDbType.Binary), 2147483647, 0, 0, False, "", Nothing, GetType(Byte()), 2)
			MyBase.AddElementFieldMapping("BannerEntity", "Bannerurl", "BANNERURL", True, CInt(FbDbType.VarChar), 200, 0, 0, False, "", Nothing, GetType(String), 3)
			MyBase.AddElementMapping("AppinfoEntity", "BRAND", "Default", "APPINFO", 2)
			MyBase.AddElementFieldMapping("AppinfoEntity", "Apppropertyname", "APPPROPERTYNAME", False, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 0)
			MyBase.AddElementFieldMapping("AppinfoEntity", "Propertyvalue", "PROPERTYVALUE", True, CInt(FbDbType.VarChar), 75, 0, 0, False, "", Nothing, GetType(String), 1)
		End Sub
	End Class
End Namespace
