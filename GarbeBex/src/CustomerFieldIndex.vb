''' <summary>Enum definition for field index elements of Customer, used internally by entities and typed views.</summary>
Public Enum CustomerFieldIndex As Integer
	''' <summary>EntityField index for Field Name</summary>
	Name = 0
	''' <summary>EntityField index for Field Address</summary>  
	Address = 1
	''' <summary>EntityField index for Field City</summary>  
	City = 2
	''' <summary>EntityField index for Field Zip</summary>  
	Zip = 3
	''' <summary>EntityField index for Field State</summary>  
	State = 4
	''' <summary>EntityField index for Field County</summary>  
	County = 5
	''' <summary>EntityField index for Field Country</summary>  
	Country = 6
	''' <summary>EntityField index for Field Email</summary>  
	Email = 7
	''' <summary>EntityField index for Field Password</summary>  
	Password = 8
	''' <summary>EntityField index for Field Ftp</summary>  
	Ftp = 9
	''' <summary>EntityField index for Field Ftppassword</summary>  
	Ftppassword = 10
	''' <summary>EntityField index for Field CreatedDate</summary>  
	CreatedDate = 11
	''' <summary>Number of fields in this entity.</summary>
	AmountOfFields = 12
End Enum
