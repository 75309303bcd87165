Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.FactoryClasses
Imports EManager.HelperClasses

Namespace HelperClasses
	''' <summary>Field Creation Class for entity ProjectoutsourceEntity</summary>
	Public Class ProjectoutsourceFields
		''' <summary>Creates a new ProjectoutsourceEntity.Id field instance</summary>
		Public Shared ReadOnly Property Id() As EntityField
			Get
				' Each read calls the factory again and caches nothing. DirectCast throws
				' InvalidCastException if the result is not an EntityField.
				Return DirectCast(EntityFieldFactory.Create(ProjectoutsourceFieldIndex.Id), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ProjectoutsourceEntity.Enddate field instance</summary>
		Public Shared ReadOnly Property Enddate() As EntityField
			Get
				' The ProjectoutsourceFieldIndex member picks the column. Renaming this property
				' leaves any query built from it unchanged.
				Return DirectCast(EntityFieldFactory.Create(ProjectoutsourceFieldIndex.Enddate), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ProjectoutsourceEntity.Description field instance</summary>
		Public Shared ReadOnly Property Description() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ProjectoutsourceFieldIndex.Description), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ProjectoutsourceEntity.Status field instance</summary>
		Public Shared ReadOnly Property Status() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ProjectoutsourceFieldIndex.Status), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ProjectoutsourceEntity.Startdate field instance</summary>
		Public Shared ReadOnly Property Startdate() As EntityField
			Get
				' Startdate and Enddate map to separate index members. Swapping them still
				' compiles but reverses any range filter built from them.
				Return DirectCast(EntityFieldFactory.Create(ProjectoutsourceFieldIndex.Startdate), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ProjectoutsourceEntity.Cost field instance</summary>
		Public Shared ReadOnly Property Cost() As EntityField
			Get
				' Only a field descriptor is returned here. No cost value is read, converted or
				' checked by this accessor.
				Return DirectCast(EntityFieldFactory.Create(ProjectoutsourceFieldIndex.Cost), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ProjectoutsourceEntity.Projectid field instance</summary>
		Public Shared ReadOnly Property Projectid() As EntityField
			Get
				' Projectid and Outsourceid come from ProjectoutsourceFieldIndex. Fields from
				' ProjectsFields carry their own, separate index.
				Return DirectCast(EntityFieldFactory.Create(ProjectoutsourceFieldIndex.Projectid), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ProjectoutsourceEntity.Outsourceid field instance</summary>
		Public Shared ReadOnly Property Outsourceid() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ProjectoutsourceFieldIndex.Outsourceid), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ProjectoutsourceEntity.Task field instance</summary>
		Public Shared ReadOnly Property Task() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ProjectoutsourceFieldIndex.Task), EntityField)
			End Get 
		End Property
	End Class
End Namespace
