Imports EManager.EntityClasses
Imports EManager.FactoryClasses
Imports EManager.HelperClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace CollectionClasses
	''' <summary>Collection of Entities of the type 'ActivationEntity'</summary>
	<Serializable()> _
	Public Class ActivationCollection
		Inherits EntityCollectionBase(Of ActivationEntity)

		''' <summary>CTor</summary>
		Public Sub New()
			MyBase.New(New ActivationEntityFactory())
		End Sub

		''' <summary>Creates the DAO instance for this type</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateActivationDAO()
		End Function

		''' <summary>CreateTransaction() creates a new Transaction object</summary>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction
			Return New Transaction(levelOfIsolation, name)
		End Function
	End Class
End Namespace
