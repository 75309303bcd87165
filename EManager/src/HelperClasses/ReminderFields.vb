Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.FactoryClasses
Imports EManager.HelperClasses

Namespace HelperClasses
	''' <summary>Field Creation Class for entity ReminderEntity</summary>
	Public Class ReminderFields
		''' <summary>Creates a new ReminderEntity.Id field instance</summary>
		Public Shared ReadOnly Property Id() As EntityField
			Get
				' Each read calls the factory again and caches nothing. DirectCast throws
				' InvalidCastException if the result is not an EntityField.
				Return DirectCast(EntityFieldFactory.Create(ReminderFieldIndex.Id), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ReminderEntity.Enddate field instance</summary>
		Public Shared ReadOnly Property Enddate() As EntityField
			Get
				' Enddate and Startdate map to separate index members. Swapping them compiles but
				' inverts any date range filter built from them.
				Return DirectCast(EntityFieldFactory.Create(ReminderFieldIndex.Enddate), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ReminderEntity.Description field instance</summary>
		Public Shared ReadOnly Property Description() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ReminderFieldIndex.Description), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ReminderEntity.Subject field instance</summary>
		Public Shared ReadOnly Property Subject() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ReminderFieldIndex.Subject), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ReminderEntity.Recurrencepattern field instance</summary>
		Public Shared ReadOnly Property Recurrencepattern() As EntityField
			Get
				' The ReminderFieldIndex member selects the column. Renaming this property changes
				' nothing in the generated query.
				Return DirectCast(EntityFieldFactory.Create(ReminderFieldIndex.Recurrencepattern), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ReminderEntity.Remindertype field instance</summary>
		Public Shared ReadOnly Property Remindertype() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ReminderFieldIndex.Remindertype), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ReminderEntity.Startdate field instance</summary>
		Public Shared ReadOnly Property Startdate() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ReminderFieldIndex.Startdate), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ReminderEntity.Reminderinfo field instance</summary>
		Public Shared ReadOnly Property Reminderinfo() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ReminderFieldIndex.Reminderinfo), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ReminderEntity.Status field instance</summary>
		Public Shared ReadOnly Property Status() As EntityField
			Get
				' Status comes from ReminderFieldIndex. ProjectoutsourceFields.Status is a
				' different column with its own index enum.
				Return DirectCast(EntityFieldFactory.Create(ReminderFieldIndex.Status), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ReminderEntity.Label field instance</summary>
		Public Shared ReadOnly Property Label() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ReminderFieldIndex.Label), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ReminderEntity.Location field instance</summary>
		Public Shared ReadOnly Property Location() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ReminderFieldIndex.Location), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ReminderEntity.Eventtype field instance</summary>
		Public Shared ReadOnly Property Eventtype() As EntityField
			Get
				Return DirectCast(EntityFieldFactory.Create(ReminderFieldIndex.Eventtype), EntityField)
			End Get 
		End Property
		''' <summary>Creates a new ReminderEntity.Allday field instance</summary>
		Public Shared ReadOnly Property Allday() As EntityField
			Get
				' Only a descriptor for the column is returned here. The accessor reads no stored
				' value and applies no default.
				Return DirectCast(EntityFieldFactory.Create(ReminderFieldIndex.Allday), EntityField)
			End Get 
		End Property
	End Class
End Namespace
