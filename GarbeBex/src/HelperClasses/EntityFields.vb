Imports System.ComponentModel
Imports System.Xml.Schema
Imports System.Xml.Serialization
Imports System.IO


Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace HelperClasses

	''' <summary>Field Creation Class for entity CustomerEntity</summary>
	Public Class CustomerFields
		''' <summary>Creates a new CustomerEntity.Name field instance</summary>
		Public Shared ReadOnly Property Name() As EntityField2
			Get
				' Each read builds a new field object, so a change made to it, such as an alias,
				' stays local to that instance. The cast holds because the factory builds
				' EntityField2 for every known index.
				Return CType(GarbeBex.FactoryClasses.EntityFieldFactory.Create(CustomerFieldIndex.Name), EntityField2)
			End Get
		End Property
		''' <summary>Creates a new CustomerEntity.Address field instance</summary>
		Public Shared ReadOnly Property Address() As EntityField2
			Get
				Return CType(GarbeBex.FactoryClasses.EntityFieldFactory.Create(CustomerFieldIndex.Address), EntityField2)
			End Get
		End Property
		''' <summary>Creates a new CustomerEntity.City field instance</summary>
		Public Shared ReadOnly Property City() As EntityField2
			Get
				Return CType(GarbeBex.FactoryClasses.EntityFieldFactory.Create(CustomerFieldIndex.City), EntityField2)
			End Get
		End Property
		''' <summary>Creates a new CustomerEntity.Zip field instance</summary>
		Public Shared ReadOnly Property Zip() As EntityField2
			Get
				Return CType(GarbeBex.FactoryClasses.EntityFieldFactory.Create(CustomerFieldIndex.Zip), EntityField2)
			End Get
		End Property
		''' <summary>Creates a new CustomerEntity.State field instance</summary>
		Public Shared ReadOnly Property State() As EntityField2
			Get
				Return CType(GarbeBex.FactoryClasses.EntityFieldFactory.Create(CustomerFieldIndex.State), EntityField2)
			End Get
		End Property
		''' <summary>Creates a new CustomerEntity.County field instance</summary>
		Public Shared ReadOnly Property County() As EntityField2
			Get
				Return CType(GarbeBex.FactoryClasses.EntityFieldFactory.Create(CustomerFieldIndex.County), EntityField2)
			End Get
		End Property
		''' <summary>Creates a new CustomerEntity.Country field instance</summary>
		Public Shared ReadOnly Property Country() As EntityField2
			Get
				Return CType(GarbeBex.FactoryClasses.EntityFieldFactory.Create(CustomerFieldIndex.Country), EntityField2)
			End Get
		End Property
		''' <summary>Creates a new CustomerEntity.Email field instance</summary>
		Public Shared ReadOnly Property Email() As EntityField2
			Get
				' CustomerFields.Email and ModuleFields.Email are separate fields of two entities;
				' use the class that matches the entity being queried.
				Return CType(GarbeBex.FactoryClasses.EntityFieldFactory.Create(CustomerFieldIndex.Email), EntityField2)
			End Get
		End Property
		''' <summary>Creates a new CustomerEntity.Password field instance</summary>
		Public Shared ReadOnly Property Password() As EntityField2
			Get
				Return CType(GarbeBex.FactoryClasses.EntityFieldFactory.Create(CustomerFieldIndex.Password), EntityField2)
			End Get
		End Property
		''' <summary>Creates a new CustomerEntity.Ftp field instance</summary>
		Public Shared ReadOnly Property Ftp() As EntityField2
			Get
				Return CType(GarbeBex.FactoryClasses.EntityFieldFactory.Create(CustomerFieldIndex.Ftp), EntityField2)
			End Get
		End Property
		''' <summary>Creates a new CustomerEntity.Ftppassword field instance</summary>
		Public Shared ReadOnly Property Ftppassword() As EntityField2
			Get
				Return CType(GarbeBex.FactoryClasses.EntityFieldFactory.Create(CustomerFieldIndex.Ftppassword), EntityField2)
			End Get
		End Property
		''' <summary>Creates a new CustomerEntity.CreatedDate field instance</summary>
		Public Shared ReadOnly Property CreatedDate() As EntityField2
			Get
				' CreatedDate is the only DateTime field of CustomerEntity; all the others are
				' strings.
				Return CType(GarbeBex.FactoryClasses.EntityFieldFactory.Create(CustomerFieldIndex.CreatedDate), EntityField2)
			End Get
		End Property
	End Class

	''' <summary>Field Creation Class for entity ModuleEntity</summary>
	Public Class ModuleFields
		''' <summary>Creates a new ModuleEntity.ModuleName field instance</summary>
		Public Shared ReadOnly Property ModuleName() As EntityField2
			Get
				' Same pattern for ModuleEntity. A ModuleFieldIndex with no Case in the factory
				' would give Nothing here, since CType of Nothing does not throw.
				Return CType(GarbeBex.FactoryClasses.EntityFieldFactory.Create(ModuleFieldIndex.ModuleName), EntityField2)
			End Get
		End Property
		''' <summary>Creates a new ModuleEntity.InstallAmount field instance</summary>
		Public Shared ReadOnly Property InstallAmount() As EntityField2
			Get
				' InstallAmount is an Int32 field with precision 10.
				Return CType(GarbeBex.FactoryClasses.EntityFieldFactory.Create(ModuleFieldIndex.InstallAmount), EntityField2)
			End Get
		End Property
		''' <summary>Creates a new ModuleEntity.RegisterDate field instance</summary>
		Public Shared ReadOnly Property RegisterDate() As EntityField2
			Get
				Return CType(GarbeBex.FactoryClasses.EntityFieldFactory.Create(ModuleFieldIndex.RegisterDate), EntityField2)
			End Get
		End Property
		''' <summary>Creates a new ModuleEntity.LastInstallDate field instance</summary>
		Public Shared ReadOnly Property LastInstallDate() As EntityField2
			Get
				Return CType(GarbeBex.FactoryClasses.EntityFieldFactory.Create(ModuleFieldIndex.LastInstallDate), EntityField2)
			End Get
		End Property
		''' <summary>Creates a new ModuleEntity.Email field instance</summary>
		Public Shared ReadOnly Property Email() As EntityField2
			Get
				Return CType(GarbeBex.FactoryClasses.EntityFieldFactory.Create(ModuleFieldIndex.Email), EntityField2)
			End Get
		End Property
		''' <summary>Creates a new ModuleEntity.NextPayment field instance</summary>
		Public Shared ReadOnly Property NextPayment() As EntityField2
			Get
				Return CType(GarbeBex.FactoryClasses.EntityFieldFactory.Create(ModuleFieldIndex.NextPayment), EntityField2)
			End Get
		End Property
		''' <summary>Creates a new ModuleEntity.PurchaseType field instance</summary>
		Public Shared ReadOnly Property PurchaseType() As EntityField2
			Get
				Return CType(GarbeBex.FactoryClasses.EntityFieldFactory.Create(ModuleFieldIndex.PurchaseType), EntityField2)
			End Get
		End Property
		''' <summary>Creates a new ModuleEntity.PurchasePrice field instance</summary>
		Public Shared ReadOnly Property PurchasePrice() As EntityField2
			Get
				' PurchasePrice and MonthlyPurchaseOwed are Decimal with precision 19 and scale 4.
				Return CType(GarbeBex.FactoryClasses.EntityFieldFactory.Create(ModuleFieldIndex.PurchasePrice), EntityField2)
			End Get
		End Property
		''' <summary>Creates a new ModuleEntity.MonthlyPurchaseOwed field instance</summary>
		Public Shared ReadOnly Property MonthlyPurchaseOwed() As EntityField2
			Get
				Return CType(GarbeBex.FactoryClasses.EntityFieldFactory.Create(ModuleFieldIndex.MonthlyPurchaseOwed), EntityField2)
			End Get
		End Property
		''' <summary>Creates a new ModuleEntity.DatabaseServer field instance</summary>
		Public Shared ReadOnly Property DatabaseServer() As EntityField2
			Get
				Return CType(GarbeBex.FactoryClasses.EntityFieldFactory.Create(ModuleFieldIndex.DatabaseServer), EntityField2)
			End Get
		End Property
		''' <summary>Creates a new ModuleEntity.Website field instance</summary>
		Public Shared ReadOnly Property Website() As EntityField2
			Get
				Return CType(GarbeBex.FactoryClasses.EntityFieldFactory.Create(ModuleFieldIndex.Website), EntityField2)
			End Get
		End Property
		''' <summary>Creates a new ModuleEntity.ModId field instance</summary>
		Public Shared ReadOnly Property ModId() As EntityField2
			Get
				' ModId is the key of ModuleEntity.
				Return CType(GarbeBex.FactoryClasses.EntityFieldFactory.Create(ModuleFieldIndex.ModId), EntityField2)
			End Get
		End Property
	End Class

End Namespace
