Imports EManager.EntityClasses
Imports EManager.FactoryClasses
Imports EManager.HelperClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace CollectionClasses
	''' <summary>Collection of Entities of the type 'AppinfoEntity'</summary>
	<Serializable()> _
	Public Class AppinfoCollection
		Inherits EntityCollectionBase(Of AppinfoEntity)

		''' <summary>CTor</summary>
		Public Sub New()
			MyBase.New(New AppinfoEntityFactory())
		End Sub

		''' <summary>Creates the DAO instance for this type</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateAppinfoDAO()
		End Function

		''' <summary>CreateTransaction() creates a new Transaction object</summary>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction
			Return New Transaction(levelOfIsolation, name)
		End Function
	End Class
End Namespace
