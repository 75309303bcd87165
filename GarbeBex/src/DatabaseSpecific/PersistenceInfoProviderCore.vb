' Registers the database mapping metadata for the two entities, Customer and Module, with the
' LLBLGen Pro persistence info base class. The constructor runs Init, which first sizes the base's
' internal storage and then adds one element mapping and twelve field mappings per entity. Each
' field mapping ties an entity field name to its source column, SQL type, length, scale and
' precision, nullability and .NET type. The last argument of each mapping is taken from the
' matching field index enum.
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.DQE.SqlServer

Namespace DatabaseSpecific
''' <summary>
''' PersistenceInfoProvider instance containing the persistence meta data of the elements in the currently used model.
''' </summary>
Friend Class PersistenceInfoProviderCore
	Inherits PersistenceInfoProviderBase
	
	''' <summary> CTor</summary>
	Friend Sub New()
		' All mappings are registered inside the constructor, so a new instance already holds the
		' complete metadata.
		Init()
	End Sub


	''' <summary>Method which initializes the PersistenceInfoProvider instance with the information of the database.</summary>
	Private Sub Init()
		' Pass the number of entities in the model to the base. The number passed will size the arrays of the internal objects
		' inside the base.
		MyBase.InitClass(2)

		' Every entity and all meta-data of that entity is defined in the method below.
		InitCustomerEntityMappings()
		' InitClass must run before these calls because it sizes the base's arrays. Its argument
		' of 2 equals the number of EntityType members, so adding an entity here also means
		' raising that count.
		InitModuleEntityMappings()
	End Sub
	

	''' <summary>Inits CustomerEntity's mappings</summary>
	Private Sub InitCustomerEntityMappings()
		' Create entity and table mapping
		MyBase.AddElementMapping("CustomerEntity", "PrivaRo", "solnenix", "Customer", 12)

		' Create field mappings		
		MyBase.AddElementFieldMapping("CustomerEntity", "Name", "Name", True, CInt(SqlDbType.VarChar), 75, 0, 0, False, String.Empty, Nothing, GetType(System.String), CInt(CustomerFieldIndex.Name))
		' The arguments follow the same order on every line: field name, column name, nullable,
		' SQL type, max length, scale, precision, identity flag, sequence name, type converter,
		' .NET type and field index. For example, the Address field maps to a nullable VarChar(75)
		' column named Address and takes slot 1 in CustomerFieldIndex.
		MyBase.AddElementFieldMapping("CustomerEntity", "Address", "Address", True, CInt(SqlDbType.VarChar), 75, 0, 0, False, String.Empty, Nothing, GetType(System.String), CInt(CustomerFieldIndex.Address))
		MyBase.AddElementFieldMapping("CustomerEntity", "City", "City", True, CInt(SqlDbType.VarChar), 75, 0, 0, False, String.Empty, Nothing, GetType(System.String), CInt(CustomerFieldIndex.City))
		MyBase.AddElementFieldMapping("CustomerEntity", "Zip", "Zip", True, CInt(SqlDbType.VarChar), 20, 0, 0, False, String.Empty, Nothing, GetType(System.String), CInt(CustomerFieldIndex.Zip))
		MyBase.AddElementFieldMapping("CustomerEntity", "State", "State", True, CInt(SqlDbType.VarChar), 75, 0, 0, False, String.Empty, Nothing, GetType(System.String), CInt(CustomerFieldIndex.State))
		MyBase.AddElementFieldMapping("CustomerEntity", "County", "County", True, CInt(SqlDbType.VarChar), 50, 0, 0, False, String.Empty, Nothing, GetType(System.String), CInt(CustomerFieldIndex.County))
		MyBase.AddElementFieldMapping("CustomerEntity", "Country", "Country", True, CInt(SqlDbType.VarChar), 50, 0, 0, False, String.Empty, Nothing, GetType(System.String), CInt(CustomerFieldIndex.Country))
		' Email is the only Customer column passed False for nullability, so it is the only one
		' declared non-nullable.
		MyBase.AddElementFieldMapping("CustomerEntity", "Email", "Email", False, CInt(SqlDbType.VarChar), 75, 0, 0, False, String.Empty, Nothing, GetType(System.String), CInt(CustomerFieldIndex.Email))
		MyBase.AddElementFieldMapping("CustomerEntity", "Password", "Password", True, CInt(SqlDbType.VarChar), 50, 0, 0, False, String.Empty, Nothing, GetType(System.String), CInt(CustomerFieldIndex.Password))
		' The column name differs from the field name here, FTP rather than Ftp, and the same
		' holds for FTPPassword on the next line. Changing the column string changes which
		' database column is read and written.
		MyBase.AddElementFieldMapping("CustomerEntity", "Ftp", "FTP", True, CInt(SqlDbType.VarChar), 75, 0, 0, False, String.Empty, Nothing, GetType(System.String), CInt(CustomerFieldIndex.Ftp))
		MyBase.AddElementFieldMapping("CustomerEntity", "Ftppassword", "FTPPassword", True, CInt(SqlDbType.VarChar), 75, 0, 0, False, String.Empty, Nothing, GetType(System.String), CInt(CustomerFieldIndex.Ftppassword))
		' Date and numeric columns pass 0 as max length, because length applies only to VarChar
		' columns.
		MyBase.AddElementFieldMapping("CustomerEntity", "CreatedDate", "CreatedDate", True, CInt(SqlDbType.DateTime), 0, 0, 0, False, String.Empty, Nothing, GetType(System.DateTime), CInt(CustomerFieldIndex.CreatedDate))
	End Sub
			
	''' <summary>Inits ModuleEntity's mappings</summary>
	Private Sub InitModuleEntityMappings()
		' Create entity and table mapping
		MyBase.AddElementMapping("ModuleEntity", "PrivaRo", "solnenix", "Module", 12)

		' Create field mappings		
		MyBase.AddElementFieldMapping("ModuleEntity", "ModuleName", "ModuleName", True, CInt(SqlDbType.VarChar), 75, 0, 0, False, String.Empty, Nothing, GetType(System.String), CInt(ModuleFieldIndex.ModuleName))
		' Int columns pass precision 10 with scale 0 and map to Int32.
		MyBase.AddElementFieldMapping("ModuleEntity", "InstallAmount", "InstallAmount", True, CInt(SqlDbType.Int), 0, 0, 10, False, String.Empty, Nothing, GetType(System.Int32), CInt(ModuleFieldIndex.InstallAmount))
		MyBase.AddElementFieldMapping("ModuleEntity", "RegisterDate", "RegisterDate", True, CInt(SqlDbType.DateTime), 0, 0, 0, False, String.Empty, Nothing, GetType(System.DateTime), CInt(ModuleFieldIndex.RegisterDate))
		MyBase.AddElementFieldMapping("ModuleEntity", "LastInstallDate", "LastInstallDate", True, CInt(SqlDbType.DateTime), 0, 0, 0, False, String.Empty, Nothing, GetType(System.DateTime), CInt(ModuleFieldIndex.LastInstallDate))
		MyBase.AddElementFieldMapping("ModuleEntity", "Email", "Email", True, CInt(SqlDbType.VarChar), 75, 0, 0, False, String.Empty, Nothing, GetType(System.String), CInt(ModuleFieldIndex.Email))
		MyBase.AddElementFieldMapping("ModuleEntity", "NextPayment", "NextPayment", True, CInt(SqlDbType.DateTime), 0, 0, 0, False, String.Empty, Nothing, GetType(System.DateTime), CInt(ModuleFieldIndex.NextPayment))
		MyBase.AddElementFieldMapping("ModuleEntity", "PurchaseType", "PurchaseType", True, CInt(SqlDbType.VarChar), 75, 0, 0, False, String.Empty, Nothing, GetType(System.String), CInt(ModuleFieldIndex.PurchaseType))
		' Money columns pass scale 4 and precision 19 and map to Decimal. The same settings are
		' used for MonthlyPurchaseOwed on the next line.
		MyBase.AddElementFieldMapping("ModuleEntity", "PurchasePrice", "PurchasePrice", True, CInt(SqlDbType.Money), 0, 4, 19, False, String.Empty, Nothing, GetType(System.Decimal), CInt(ModuleFieldIndex.PurchasePrice))
		MyBase.AddElementFieldMapping("ModuleEntity", "MonthlyPurchaseOwed", "MonthlyPurchaseOwed", True, CInt(SqlDbType.Money), 0, 4, 19, False, String.Empty, Nothing, GetType(System.Decimal), CInt(ModuleFieldIndex.MonthlyPurchaseOwed))
		MyBase.AddElementFieldMapping("ModuleEntity", "DatabaseServer", "DatabaseServer", True, CInt(SqlDbType.VarChar), 200, 0, 0, False, String.Empty, Nothing, GetType(System.String), CInt(ModuleFieldIndex.DatabaseServer))
		MyBase.AddElementFieldMapping("ModuleEntity", "Website", "Website", True, CInt(SqlDbType.VarChar), 200, 0, 0, False, String.Empty, Nothing, GetType(System.String), CInt(ModuleFieldIndex.Website))
		' ModId maps to the ModID uniqueidentifier column as a Guid. It is the only Module column
		' passed False for nullability, and its identity flag is False.
		MyBase.AddElementFieldMapping("ModuleEntity", "ModId", "ModID", False, CInt(SqlDbType.UniqueIdentifier), 0, 0, 0, False, String.Empty, Nothing, GetType(System.Guid), CInt(ModuleFieldIndex.ModId))
	End Sub
	


End Class

End Namespace
