Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.FactoryClasses
Imports EManager.HelperClasses

Namespace HelperClasses
	''' <summary>Field Creation Class for entity CalllogEntity</summary>
	Public Class CalllogFields
		''' <summary>Creates a new CalllogEntity.Callid field instance</summary>
		Public Shared ReadOnly Property Callid() As EntityField
			Get
				' Each read calls the factory again and caches nothing. DirectCast throws
				' InvalidCastException if the result is not an EntityField, and passes Nothing
				' through unchanged.
				Return DirectCast(EntityFieldFactory.Create(CalllogFieldIndex.Callid), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new CalllogEntity.Calldate field instance</summary>
		Public Shared ReadOnly Property Calldate() As EntityField
			Get
				' The CalllogFieldIndex member passed here, not the property name, selects the
				' column, so renaming this property does not change the query.
				Return DirectCast(EntityFieldFactory.Create(CalllogFieldIndex.Calldate), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new CalllogEntity.Callnote field instance</summary>
		Public Shared ReadOnly Property Callnote() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(CalllogFieldIndex.Callnote), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new CalllogEntity.Projectoutsourceid field instance</summary>
		Public Shared ReadOnly Property Projectoutsourceid() As EntityField
			Get
				' Keep this index in step with the entity's field index enum. A wrong member still
				' compiles but points the field at another column.
				Return DirectCast(EntityFieldFactory.Create(CalllogFieldIndex.Projectoutsourceid), EntityField)
			End Get 
		End Property
	End Class
End Namespace
