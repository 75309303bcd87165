Imports System
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports GarbeBex.HelperClasses


Namespace FactoryClasses


	''' <summary>
	''' Factory class for EntityFields objects. This class should be used to get an instance of an EntityFields object.
	''' </summary>
	Public Class EntityFieldsFactory
		''' <summary>Private ctor, no instantiation possible outside this class</summary>
		Private Sub New()
		End Sub

		''' <summary>Creates a new IEntityFields object which has the right amount of fields for the related entity type passed in.</summary>
		''' <param name="relatedEntityType">Entity for which the collection has to be build for</param>
		Public Shared Function CreateEntityFieldsObject(ByVal relatedEntityType As EntityType) As IEntityFields2
			Dim toReturn As IEntityFields2 = Nothing
			Dim infoProvider As IInheritanceInfoProvider = InheritanceInfoProviderSingleton.GetInstance()
			Dim fieldInfoProvider As IFieldInfoProvider = FieldInfoProviderSingleton.GetInstance()

			' Any other EntityType leaves toReturn Nothing.
			Select Case relatedEntityType
				Case EntityType.CustomerEntity
					' 12 is the CustomerEntity field count. It must equal the number of
					' AddElementFieldInfo calls for the entity and the loop bound in
					' CreateCustomerEntityFields.
					toReturn = new EntityFields2(12, infoProvider, fieldInfoProvider.GetFieldIndexes("CustomerEntity"))
					CreateCustomerEntityFields(toReturn)
				Case EntityType.ModuleEntity
					toReturn = new EntityFields2(12, infoProvider, fieldInfoProvider.GetFieldIndexes("ModuleEntity"))
					CreateModuleEntityFields(toReturn)
			End Select
			return toReturn
		End Function
		
		''' <summary>Create an array of all fields of the entity specified. This to create a fields array for prefetchpath steps.</summary>
		Friend Shared Function CreateFields(ByVal entityName As String) As IEntityFieldCore()
			Dim toReturn As IEntityFieldCore() = Nothing
			Select Case entityName
				' Every name falls to Case Else, so this always returns Nothing.
				Case Else
					toReturn = Nothing
			End Select
			return toReturn
		End Function
		
		

		''' <summary>Fills the IEntityFields object passed in with the fields of the entity type CustomerEntity.</summary>
		''' <param name="fieldsToFill">IEntityFields implementation to fill with field objects.</param>
		Private Shared Sub CreateCustomerEntityFields(ByVal fieldsToFill As IEntityFields2)
			Dim fieldsFactory As IFieldInfoProvider = FieldInfoProviderSingleton.GetInstance()
			Dim fieldInfoArray() As IFieldInfo = fieldsFactory.GetFieldInfos("CustomerEntity")
			' Copies field infos by position, so the field indexes 0 to 11 in
			' InitCustomerEntityInfos must be contiguous and in CustomerFieldIndex order.
			For i As Integer = 0 To 11
				fieldsToFill(i) = new EntityField2(fieldInfoArray(i))
			Next
		End Sub
		
		''' <summary>Fills the IEntityFields object passed in with the fields of the entity type ModuleEntity.</summary>
		''' <param name="fieldsToFill">IEntityFields implementation to fill with field objects.</param>
		Private Shared Sub CreateModuleEntityFields(ByVal fieldsToFill As IEntityFields2)
			Dim fieldsFactory As IFieldInfoProvider = FieldInfoProviderSingleton.GetInstance()
			Dim fieldInfoArray() As IFieldInfo = fieldsFactory.GetFieldInfos("ModuleEntity")
			' Same positional copy; the ModuleEntity indexes must run 0 to 11 without gaps.
			For i As Integer = 0 To 11
				fieldsToFill(i) = new EntityField2(fieldInfoArray(i))
			Next
		End Sub
		
	End Class

End Namespace
