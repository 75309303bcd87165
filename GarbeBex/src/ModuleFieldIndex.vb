''' <summary>Enum definition for field index elements of Module, used internally by entities and typed views.</summary>
Public Enum ModuleFieldIndex As Integer
	''' <summary>EntityField index for Field ModuleName</summary>
	ModuleName = 0
	''' <summary>EntityField index for Field InstallAmount</summary>  
	InstallAmount = 1
	''' <summary>EntityField index for Field RegisterDate</summary>  
	RegisterDate = 2
	''' <summary>EntityField index for Field LastInstallDate</summary>  
	LastInstallDate = 3
	''' <summary>EntityField index for Field Email</summary>  
	Email = 4
	''' <summary>EntityField index for Field NextPayment</summary>  
	NextPayment = 5
	''' <summary>EntityField index for Field PurchaseType</summary>  
	PurchaseType = 6
	''' <summary>EntityField index for Field PurchasePrice</summary>  
	PurchasePrice = 7
	''' <summary>EntityField index for Field MonthlyPurchaseOwed</summary>  
	MonthlyPurchaseOwed = 8
	''' <summary>EntityField index for Field DatabaseServer</summary>  
	DatabaseServer = 9
	''' <summary>EntityField index for Field Website</summary>  
	Website = 10
	''' <summary>EntityField index for Field ModId</summary>  
	ModId = 11
	''' <summary>Number of fields in this entity.</summary>
	AmountOfFields = 12
End Enum
