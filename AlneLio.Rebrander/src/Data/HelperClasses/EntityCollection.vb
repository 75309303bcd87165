Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace Data.HelperClasses
	''' <summary>EntityCollection class which is used to store entities of type TEntity in.</summary>
	<Serializable()> Public Class EntityCollection(Of TEntity As {EntityBase2, IEntity2})
		Inherits EntityCollectionBase2(Of TEntity)

		''' <summary>CTor. Will create a collection which uses no EntityFactory.</summary>
		Public Sub New()
			MyBase.New(CType(Nothing, IEntityFactory2))
		End Sub

		''' <summary>CTor. Will create a collection which uses the passed factory for element creation.</summary>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory2)
			MyBase.New(entityFactoryToUse)
		End Sub

		''' <summary>Returns the default view of this collection.</summary>
		Protected Overrides Function GetDefaultView() As EntityView2(Of TEntity)
			Return New EntityView2(Of TEntity)(Me)
		End Function
	End Class
End Namespace
