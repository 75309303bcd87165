Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.FactoryClasses
Imports EManager.HelperClasses

Namespace HelperClasses
	''' <summary>Field Creation Class for entity WebsiteEntity</summary>
	Public Class WebsiteFields
		''' <summary>Creates a new WebsiteEntity.Websiteid field instance</summary>
		Public Shared ReadOnly Property Websiteid() As EntityField
			Get
				' Each read calls the factory again and caches nothing. DirectCast throws
				' InvalidCastException if the result is not an EntityField.
				Return DirectCast(EntityFieldFactory.Create(WebsiteFieldIndex.Websiteid), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new WebsiteEntity.Websitename field instance</summary>
		Public Shared ReadOnly Property Websitename() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(WebsiteFieldIndex.Websitename), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new WebsiteEntity.Companyname field instance</summary>
		Public Shared ReadOnly Property Companyname() As EntityField
			Get
				' Companyname comes from WebsiteFieldIndex. ContactFields.Companyname is a
				' different column with its own index enum.
				Return DirectCast(EntityFieldFactory.Create(WebsiteFieldIndex.Companyname), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new WebsiteEntity.Contactemail field instance</summary>
		Public Shared ReadOnly Property Contactemail() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(WebsiteFieldIndex.Contactemail), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new WebsiteEntity.Aboutus field instance</summary>
		Public Shared ReadOnly Property Aboutus() As EntityField
			Get
				' The WebsiteFieldIndex member, not the property name, decides the column this
				' field stands for.
				Return DirectCast(EntityFieldFactory.Create(WebsiteFieldIndex.Aboutus), EntityField)
			End Get 
		End Property
	End Class
End Namespace
