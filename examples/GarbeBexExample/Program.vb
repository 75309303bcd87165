Imports GarbeBex.DatabaseSpecific
Imports GarbeBex.EntityClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses

''' <summary>Looks a customer up, saves an eContent module for it, lists all customers with their modules, deletes the module.</summary>
Module Program
	Function Main() As Integer
		' The key name is looked up on DataAccessAdapter, and the connection string is read from
		' the program's config file under that key.
		Dim connStr As String = ConfigFileHelper.ReadConnectionStringFromConfig(DataAccessAdapter.ConnectionStringKeyName)
		Dim email As String = "customer@example.com"
		Console.WriteLine("Database: " & connStr)
		Try
			Dim customer As CustomerEntity = CustomerEntity.GetCustomer(email, connStr)
			' Only a customer not yet in the database is named, dated and saved; an existing one
			' keeps its stored values and is not saved again.
			If Not CustomerEntity.CustomerExist(email, connStr) Then
				customer.Name = "Example Customer"
				customer.CreatedDate = Date.Now
				customer.Save(connStr)
			End If

			' The module gets a new Guid on each run.
			Dim eContent As New ModuleEntity(Guid.NewGuid())
			eContent.ModuleName = ModuleEntity.GetModuleName(ModuleEntity.ModuleTypes.TigerEContent)
			eContent.Email = customer.Email
			eContent.RegisterDate = Date.Now
			eContent.Save(connStr)

			For Each c As CustomerEntity In CustomerEntity.GetAll(connStr)
				' Each module's stored name is turned into its type and then into its display
				' name, so the listing shows display names instead of the stored names.
				Console.WriteLine(c.Email & ": " & String.Join(", ", c.Module.Select(Function(m) ModuleEntity.GetModuleDisplayName(ModuleEntity.GetModuleType(m.ModuleName)))))
			Next
			' When any earlier step throws, this delete is skipped and the saved module stays in
			' the database.
			eContent.DeleteEntity(connStr)
			Return 0
		Catch ex As Exception
			' Every exception ends up here under the same message, whatever its type, and the exit
			' code 1 marks the failure.
			Console.WriteLine("The database server is not there: " & ex.GetType().Name & ": " & ex.Message)
			Return 1
		End Try
	End Function
End Module
