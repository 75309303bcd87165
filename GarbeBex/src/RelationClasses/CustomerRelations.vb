' Builds relation descriptors that join a customer to modules, and a customer to itself, by
' matching Email values. Each property getter constructs a new relation object on every access, so
' a caller can change what it receives without affecting other callers.
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports GarbeBex.FactoryClasses
Imports GarbeBex.HelperClasses
Imports GarbeBex.RelationClasses
Namespace RelationClasses
	Public Class CustomerRelations
		#Region "CustomerEntityUsingEmail"
		Public Overridable ReadOnly Property ModuleEntityUsingEmail() As IEntityRelation
			Get
				' The customer is both the primary-key side and the start entity, so one
				' customer's Email can match many module rows.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany)
				relation.StartEntityIsPkSide = true 
				relation.AddEntityFieldPair(EntityFieldFactory.Create(CustomerFieldIndex.Email), EntityFieldFactory.Create(ModuleFieldIndex.Email))
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("CustomerEntity", true)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ModuleEntity", false)
				return relation
			End Get
		End Property
		
		Public Overridable ReadOnly Property CustomerEntityUsingEmail() As IEntityRelation
			Get
				' This is a one-to-one self relation that pairs Customer.Email with itself; unlike
				' the module relation, the start entity is the foreign-key side.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToOne)
				relation.AddEntityFieldPair(EntityFieldFactory.Create(CustomerFieldIndex.Email), EntityFieldFactory.Create(CustomerFieldIndex.Email))
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("CustomerEntity", false)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("CustomerEntity", true)
				relation.StartEntityIsPkSide = False 
				return relation
			End Get
		End Property
		
		#End Region

		''' <summary>
		''' Returns Nothing for every name, as GetSuperTypeRelation does, so no inheritance relation
		''' is supplied for customers.
		''' </summary>
		Public Overridable Function GetSubTypeRelation(subTypeEntityName As String) As IEntityRelation
			Return Nothing
		End Function

		Public Overridable Function GetSuperTypeRelation() As IEntityRelation
			Return Nothing
		End Function
		
		#Region "Included Code"

		#End Region
	End Class
	
End Namespace
