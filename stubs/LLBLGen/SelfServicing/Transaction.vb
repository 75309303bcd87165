' Stand-in for the vendor's O/R mapper runtime (self-servicing style: the transaction that enlisted
' entities and collections share), written from the project's callers.

Namespace SD.LLBLGen.Pro.ORMSupportClasses

    ''' <summary>Opens a connection and a physical transaction; enlisted elements run their statements in it until Commit or Rollback.</summary>
    Public Class TransactionBase
        Implements ITransaction, IDisposable
        Private ReadOnly _level As IsolationLevel, _name As String
        Private _connection As IDbConnection, _physical As IDbTransaction
        Private ReadOnly _members As New List(Of ITransactionalElement)

        Public Sub New(level As IsolationLevel, name As String)
            _level = level : _name = name
            Start(CreateConnection())
        End Sub
        Public Sub New(level As IsolationLevel, name As String, connectionString As String)
            _level = level : _name = name
            Start(CreateConnection(connectionString))
        End Sub
        Private Sub Start(connection As IDbConnection)
            _connection = connection
            _connection.Open()
            _physical = CreatePhysicalTransaction()
        End Sub
        Public ReadOnly Property ConnectionToUse As IDbConnection Implements ITransaction.ConnectionToUse
            Get
                Return _connection
            End Get
        End Property
        Public ReadOnly Property PhysicalTransaction As IDbTransaction Implements ITransaction.PhysicalTransaction
            Get
                Return _physical
            End Get
        End Property
        Public ReadOnly Property TransactionIsolationLevel As IsolationLevel
            Get
                Return _level
            End Get
        End Property
        Public ReadOnly Property Name As String
            Get
                Return _name
            End Get
        End Property
        Public Sub Add(element As ITransactionalElement) Implements ITransaction.Add
            If element Is Nothing OrElse _members.Contains(element) Then Return
            _members.Add(element)
            element.Transaction = Me
        End Sub
        Public Sub Remove(element As ITransactionalElement) Implements ITransaction.Remove
            If element Is Nothing OrElse Not _members.Remove(element) Then Return
            element.Transaction = Nothing
        End Sub
        Public Sub Commit() Implements ITransaction.Commit
            If _physical IsNot Nothing Then _physical.Commit()
            Finish()
        End Sub
        Public Sub Rollback() Implements ITransaction.Rollback
            If _physical IsNot Nothing Then _physical.Rollback()
            Finish()
        End Sub
        ''' <summary>Ends the transaction: members leave it and the connection closes.</summary>
        Private Sub Finish()
            For Each m In _members.ToList()
                Remove(m)
            Next
            _physical = Nothing
            If _connection IsNot Nothing Then _connection.Dispose()
            _connection = Nothing
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            If _connection IsNot Nothing Then Rollback()
        End Sub
        Protected Overridable Function CreateConnection() As IDbConnection
            Return Nothing
        End Function
        Protected Overridable Function CreateConnection(connectionString As String) As IDbConnection
            Return Nothing
        End Function
        Protected Overridable Function CreatePhysicalTransaction() As IDbTransaction
            Return _connection.BeginTransaction(_level)
        End Function
    End Class

    ''' <summary>The variant for distributed (COM+) transactions: the connection comes from the caller, no physical transaction of its own.</summary>
    Public Class TransactionComPlusBase
        Inherits TransactionBase
        ''' <summary>
        ''' In this stub the object opens a local connection and physical transaction through
        ''' TransactionBase at ReadCommitted. LLBLGen Pro's TransactionComPlusBase instead enlists
        ''' in a COM+ distributed transaction.
        ''' </summary>
        Public Sub New()
            MyBase.New(IsolationLevel.ReadCommitted, "ComPlus")
        End Sub
    End Class
End Namespace
