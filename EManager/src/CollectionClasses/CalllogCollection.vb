Imports EManager.EntityClasses
Imports EManager.FactoryClasses
Imports EManager.HelperClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace CollectionClasses
	''' <summary>Collection of Entities of the type 'CalllogEntity'</summary>
	<Serializable()> _
	Public Class CalllogCollection
		Inherits EntityCollectionBase(Of CalllogEntity)

		''' <summary>CTor</summary>
		Public Sub New()
			MyBase.New(New CalllogEntityFactory())
		End Sub

		''' <summary>CTor</summary>
		''' <param name="entityFactoryToUse">the Factory to use throughout the lifetime of this collection</param>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			MyBase.New(entityFactoryToUse)
		End Sub

		''' <summary>CTor. Used for deserialization of this collection object</summary>
		Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub

		''' <summary>Retrieves in this collection the CalllogEntity objects related to the passed in ProjectoutsourceEntity, limited by Filter.</summary>
		''' <remarks>Uses the active transaction if any.</remarks>
		Public Function GetMultiManyToOne(ByVal projectoutsourceInstance As IEntity, ByVal Filter As IPredicateExpression) As Boolean
			If Not Me.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			Return DAOFactory.CreateCalllogDAO().GetMulti(Me.Transaction, Me, Me.MaxNumberOfItemsToReturn, Me.SortClauses, Me.EntityFactoryToUse, Filter, projectoutsourceInstance, 0, 0)
		End Function

		''' <summary>Creates the DAO instance for this type</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateCalllogDAO()
		End Function

		''' <summary>CreateTransaction() creates a new Transaction object</summary>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction
			Return New Transaction(levelOfIsolation, name)
		End Function
	End Class
End Namespace
