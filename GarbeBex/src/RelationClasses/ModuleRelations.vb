' Describes the module-to-customer direction of the Email link, in which each module row leads to
' a single customer. The getter builds a new relation on each access.
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports GarbeBex.FactoryClasses
Imports GarbeBex.HelperClasses
Imports GarbeBex.RelationClasses
Namespace RelationClasses
	Public Class ModuleRelations
		#Region "CustomerEntityUsingEmail"
		Public Overridable ReadOnly Property CustomerEntityUsingEmail() As IEntityRelation
			Get
				' The start entity is the foreign-key side, and the customer primary-key field
				' stays first in the pair, as in the one-to-many form.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.ManyToOne)
				relation.StartEntityIsPkSide = false 
				relation.AddEntityFieldPair(EntityFieldFactory.Create(CustomerFieldIndex.Email), EntityFieldFactory.Create(ModuleFieldIndex.Email))
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("CustomerEntity", false)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ModuleEntity", true)
				return relation
			End Get
		End Property
		
		#End Region

		''' <summary>
		''' Returns Nothing for any name, as GetSuperTypeRelation does, so modules have no
		''' inheritance relations.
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
