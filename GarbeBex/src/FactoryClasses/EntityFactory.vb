Imports System
Imports SD.LLBLGen.Pro.ORMSupportClasses


Namespace FactoryClasses

	''' <summary>Factory class to produce typed entity classes using their name. Mainly useful for entity code generation. 
	''' </summary>
	<Serializable()> _
	Public Class GeneralEntityFactory
		''' <summary>Creates a new empty typed entity object of the type specified.</summary>
		''' <param name="entityTypeToCreate">The entity type to create.</param>
		''' <returns>A newly created typed empty entity</returns>
		Public Shared Function Create(ByVal entityTypeToCreate As EntityType) As IEntity2
			Dim toReturn As IEntity2 = Nothing
			Dim factoryToUse As IEntityFactory2 = Nothing
			' Only CustomerEntity and ModuleEntity have a Case. Any other value leaves
			' factoryToUse Nothing, and the call below then throws NullReferenceException.
			Select Case entityTypeToCreate
				Case EntityType.CustomerEntity
					factoryToUse = new CustomerEntityFactory()
				Case EntityType.ModuleEntity
					factoryToUse = new ModuleEntityFactory()
			End Select
			
			' Each call makes a new factory and returns a new, empty entity.
			toReturn = factoryToUse.Create()
			return toReturn
		End function
		
		
	End Class

End Namespace
