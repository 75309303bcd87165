Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.FactoryClasses
Imports EManager.HelperClasses

Namespace HelperClasses
	''' <summary>Field Creation Class for entity ProjectsEntity</summary>
	Public Class ProjectsFields
		''' <summary>Creates a new ProjectsEntity.Id field instance</summary>
		Public Shared ReadOnly Property Id() As EntityField
			Get
				' Each read calls the factory anew. ProjectsFieldIndex members, not property
				' names, select the columns.
				Return DirectCast(EntityFieldFactory.Create(ProjectsFieldIndex.Id), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ProjectsEntity.Description field instance</summary>
		Public Shared ReadOnly Property Description() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ProjectsFieldIndex.Description), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ProjectsEntity.Projectname field instance</summary>
		Public Shared ReadOnly Property Projectname() As EntityField
			Get
				' A fresh factory call happens on every read, so nothing here is shared between
				' callers.
				Return DirectCast(EntityFieldFactory.Create(ProjectsFieldIndex.Projectname), EntityField)
			End Get 
		End Property
	End Class
End Namespace
