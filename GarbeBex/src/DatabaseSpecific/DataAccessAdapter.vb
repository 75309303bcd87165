Imports System
Imports System.CodeDom.Compiler
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.DQE.SqlServer
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Collections.Generic
Imports GarbeBex.HelperClasses
Imports GarbeBex.FactoryClasses

Namespace DatabaseSpecific
	''' <summary>
	''' SQL Server adapter. It creates the SqlClient connection, transaction and data adapter
	''' objects and completes stored procedure names. It also hands its catalog and schema overwrite
	''' tables to each query engine it creates.
	''' </summary>
	Public Class DataAccessAdapter
		Inherits DataAccessAdapterBase

		#Region "Private Members"
		''' <summary>
		''' InitClass always assigns a table here. Only the CatalogNameOverwrites setter can make it
		''' Nothing, which is why the catalog properties check for Nothing.
		''' </summary>
		Private _catalogNameOverwrites As CatalogNameOverwriteHashtable
		''' <summary>
		''' May stay Nothing: every constructor except the overwrite-table one passes Nothing, and
		''' nothing reads schema names from config.
		''' </summary>
		Private _schemaNameOverwrites As SchemaNameOverwriteHashtable
		#End Region

		''' <summary>The name of the connectionStringsSettings section in the .config file.</summary>
		Public Shared ConnectionStringKeyName As String = "Main.ConnectionString"

		''' <summary>CTor, a connection string is read from the config file with the key name: ConnectionStringKeyName</summary>
		Public Sub New()
			MyBase.New(PersistenceInfoProviderSingleton.GetInstance())
			' Because the usage is Default, InitClass reads CatalogNameUsageSetting and
			' CatalogNameToUse from appSettings, and the empty catalog name passed here is unused.
			InitClass(ReadConnectionStringFromConfig(), False, CatalogNameUsage.Default, String.Empty, Nothing, Nothing)
		End Sub
		
		#Region "COM+ Constructors"

		''' <summary>CTor, a connection string is read from the config file with the key name: ConnectionStringKeyName</summary>
		''' <param name="comPlusContextHost">context object, used in a COM+ services object (serviced component) which derives from this adapter</param>
		Public Sub New(ByVal comPlusContextHost As IComPlusAdapterContext)
			' The COM+ host is handed to the base class; the connection string still comes from
			' config.
			MyBase.New(comPlusContextHost, PersistenceInfoProviderSingleton.GetInstance())
			InitClass(ReadConnectionStringFromConfig(), False, CatalogNameUsage.Default, String.Empty, Nothing, Nothing)
		End Sub

		''' <summary>CTor, the connection string (connectionString) is passed to the adapter</summary>
		''' <param name="comPlusContextHost">context object, used in a COM+ services object (serviced component) which derives from this adapter</param>
		''' <param name="connectionString">Connectionstring to be used for this Adapter</param>
		Public Sub New(ByVal comPlusContextHost As IComPlusAdapterContext, ByVal connectionString As String)
			MyBase.New(comPlusContextHost, PersistenceInfoProviderSingleton.GetInstance())
			InitClass(connectionString, False, CatalogNameUsage.Default, String.Empty, Nothing, Nothing)
		End Sub

		#End Region

		#Region "Normal Constructors"

		''' <summary>CTor, a connection string is read from the config file with the key name: ConnectionStringKeyName</summary>
		''' <param name="keepConnectionOpen">When set to true the adapter will keep the connection to the database opened, otherwise it will not.</param>
		Public Sub New(ByVal keepConnectionOpen As Boolean)
			MyBase.New(PersistenceInfoProviderSingleton.GetInstance())
			InitClass(ReadConnectionStringFromConfig(), keepConnectionOpen, CatalogNameUsage.Default, String.Empty, Nothing, Nothing)
		End Sub
	
		''' <summary>CTor, the connection string (connectionString) is passed to the adapter.</summary>
		''' <param name="connectionString">Connectionstring to be used for this Adapter</param>
		Public Sub New(ByVal connectionString As String)
			MyBase.New(PersistenceInfoProviderSingleton.GetInstance())
			InitClass(connectionString, False, CatalogNameUsage.Default, String.Empty, Nothing, Nothing)
		End Sub

		''' <summary>CTor, the connection string (connectionString) is passed to the adapter.</summary>
		''' <param name="connectionString">Connectionstring to be used for this Adapter</param>
		''' <param name="keepConnectionOpen">When set to true the adapter will keep the connection to the database opened, otherwise it will not.</param>
		Public Sub New(ByVal connectionString As String, ByVal keepConnectionOpen As Boolean)
			MyBase.New(PersistenceInfoProviderSingleton.GetInstance())
			InitClass(connectionString, keepConnectionOpen, CatalogNameUsage.Default, String.Empty, Nothing, Nothing)
		End Sub

		''' <summary>CTor, the connection string (connectionString) is passed to the adapter.</summary>
		''' <param name="connectionString">Connectionstring to be used for this Adapter</param>
		''' <param name="keepConnectionOpen">When set to true the adapter will keep the connection to the database opened, otherwise it will not.</param>
		''' <param name="catalogNameUsageSetting">The catalog name usage setting to use</param>
		''' <param name="catalogNameToUse">The catalog name to use in the queries</param>
		Public Sub New(ByVal connectionString As String, ByVal keepConnectionOpen As Boolean, ByVal catalogNameUsageSetting As CatalogNameUsage, ByVal catalogNameToUse As String)
			MyBase.New(PersistenceInfoProviderSingleton.GetInstance())
			' With any setting other than Default, catalogNameToUse becomes the "*" entry for all
			' entities. With Default, config is read instead and catalogNameToUse is ignored.
			InitClass(connectionString, keepConnectionOpen, catalogNameUsageSetting, catalogNameToUse, Nothing, Nothing)
		End Sub
		
		''' <summary>CTor, the connection string (connectionString) is passed to the adapter.</summary>
		''' <param name="connectionString">Connectionstring to be used for this Adapter</param>
		''' <param name="keepConnectionOpen">When set to true the adapter will keep the connection to the database opened, otherwise it will not.</param>
		''' <param name="catalogNameOverwrites">The catalog name overwrites to use</param>
		''' <param name="schemaNameOverwrites">The schema name overwrites to use</param>
		Public Sub New(connectionString As String, keepConnectionOpen As Boolean, catalogNameOverwrites As CatalogNameOverwriteHashtable, schemaNameOverwrites As SchemaNameOverwriteHashtable)
			MyBase.New(PersistenceInfoProviderSingleton.GetInstance())
			' A non-Nothing catalogNameOverwrites is kept as the caller's own table, so later
			' changes the caller makes to it affect this adapter; config is not read.
			Me.InitClass(connectionString, keepConnectionOpen, CatalogNameUsage.Default, String.Empty, catalogNameOverwrites, schemaNameOverwrites)
		End Sub

		#End Region
	
		''' <summary>Calls an action stored procedure. Doesn't support dynamic list creation or multiple / future result queues.</summary>
		''' <param name="storedProcedureToCall">Name of the stored procedure to call</param>
		''' <param name="parameters">List of parameters needed for this stored procedure</param>
		''' <returns>whatever the execute non query returns.</returns>
		Public Overridable Function CallActionStoredProcedure(storedProcedureToCall As String, parameters As SqlParameter()) As Integer
			' The name is rewritten with this adapter's catalog and schema overwrites before the
			' command is built.
			Dim cmd As New SqlCommand(CreateCorrectStoredProcedureName(storedProcedureToCall))
			cmd.Connection = DirectCast(GetActiveConnection(),SqlConnection)
			If IsTransactionInProgress Then
				' SqlClient refuses to run a command on a connection with a pending transaction
				' unless the command is enlisted in it.
				cmd.Transaction = DirectCast(Me.PhysicalTransaction, SqlTransaction)
			End If
			cmd.CommandType = CommandType.StoredProcedure
			' The timeout is in seconds and comes from the base adapter.
			cmd.CommandTimeout = CommandTimeOut

			' On failure the exception propagates, so -1 is returned only when ExecuteNonQuery
			' itself reports -1, as it does when the procedure sets NOCOUNT ON.
			Dim toReturn As Integer = -1
			Try
				' A Nothing parameters array throws here, inside the Try, so the Finally block
				' still runs. An empty array adds no parameters.
				For i As Integer = 0 To parameters.Length - 1
					cmd.Parameters.Add(parameters(i))
				Next
				' The connection is opened only after the command is fully built, so the Finally
				' block below covers every open.
				Me.OpenConnection()
				toReturn = cmd.ExecuteNonQuery()
			Finally
				cmd.Dispose()
				' The connection is left open when KeepConnectionOpen is set or a transaction is
				' running; closing it mid-transaction would end that transaction.
				If(Not (KeepConnectionOpen Or IsTransactionInProgress)) Then
					Me.CloseConnection()
				End If
			End Try

			Return toReturn
		End Function
		
		''' <summary>Calls a retrieval stored procedure. Results are returned in tableToFill. Doesn't support dynamic list creation or multiple / future result queues.</summary>
		''' <param name="storedProcedureToCall">Name of the stored procedure to call</param>
		''' <param name="parameters">List of parameters needed for this stored procedure</param>
		''' <param name="tableToFill">Table to fill.</param>
		''' <returns>true if succeeded</returns>
		Public Overridable Function CallRetrievalStoredProcedure(storedProcedureToCall As String, parameters As SqlParameter(), tableToFill As DataTable) As Boolean
			' There is no explicit open or close here: SqlDataAdapter.Fill opens a closed
			' connection and closes it afterwards, and leaves an already open one open.
			Dim cmd As New SqlCommand(CreateCorrectStoredProcedureName(storedProcedureToCall))
			cmd.Connection = DirectCast(GetActiveConnection(),SqlConnection)
			If IsTransactionInProgress Then
				cmd.Transaction = DirectCast(Me.PhysicalTransaction, SqlTransaction)
			End If
			cmd.CommandType = CommandType.StoredProcedure
			cmd.CommandTimeout = CommandTimeOut
		
			Try
				Dim toUse As SqlDataAdapter = DirectCast(CreateNewPhysicalDataAdapter(), SqlDataAdapter)

				toUse.SelectCommand = cmd
				For i As Integer = 0 To parameters.Length - 1
					cmd.Parameters.Add(parameters(i))
				Next
				' Fill adds to any rows already in tableToFill; it does not clear the table first.
				toUse.Fill(tableToFill)

				toUse.Dispose()
			Finally
				cmd.Dispose()
			End Try
			' Returns True on every path that returns; failures arrive as exceptions rather than
			' False.
			Return True
		End Function

		''' <summary>Calls a retrieval stored procedure. Results are returned in dataSetToFill, which should be a typed or untyped DataSet. Doesn't support dynamic list creation or multiple / future result queues.</summary>
		''' <param name="storedProcedureToCall">Name of the stored procedure to call</param>
		''' <param name="parameters">List of parameters needed for this stored procedure</param>
		''' <param name="dataSetToFill">DataSet to fill</param>
		''' <returns>true if succeeded</returns>
		Public Overridable Function CallRetrievalStoredProcedure(storedProcedureToCall As String, parameters As SqlParameter(), dataSetToFill As DataSet) As Boolean
			Dim cmd As New SqlCommand(CreateCorrectStoredProcedureName(storedProcedureToCall))
			cmd.Connection = DirectCast(GetActiveConnection(),SqlConnection)
			If IsTransactionInProgress Then
				cmd.Transaction = DirectCast(Me.PhysicalTransaction, SqlTransaction)
			End If
			cmd.CommandType = CommandType.StoredProcedure
			cmd.CommandTimeout = CommandTimeOut

			Try
				Dim toUse As SqlDataAdapter = DirectCast(CreateNewPhysicalDataAdapter(), SqlDataAdapter)

				toUse.SelectCommand = cmd
				For i As Integer = 0 To parameters.Length - 1
					cmd.Parameters.Add(parameters(i))
				Next
				' Without table mappings, the result sets land in tables named Table, Table1 and
				' so on.
				toUse.Fill(dataSetToFill)

				toUse.Dispose()
			Finally
				cmd.Dispose()
			End Try
			' Returns True on every path that returns; failures arrive as exceptions.
			Return True
		End Function

		''' <summary>[CAN BE USED BEFORE APPLICATIONSTARTUP] Sets the ArithAbort flag on the DynamicQueryEngine class, to the value specified by 'value'.
		''' Set this flag to true if you experience issues with databases which have compatibility mode set to 80 (SQL Server 2000)
		''' and you have indexed views on sql-server.
		''' </summary>
		Public Shared Sub SetArithAbortFlag(value As Boolean)
			' This is shared state on the query engine, so it affects queries built by every
			' adapter in the process.
			DynamicQueryEngine.ArithAbortOn = value
		End Sub
		
		''' <summary>[CAN BE USED BEFORE APPLICATIONSTARTUP] Sets the Sql Server Compatibility Level setting to compatibility level. This affects what SQL dialect the Dynamic Query Engine will produce.
		''' This should always be set before application startup.
		''' </summary>
		Public Shared Sub SetSqlServerCompatibilityLevel(compatibilityLevel As SqlServerCompatibilityLevel)
			' This is shared state that shapes the SQL every adapter generates afterwards, so it
			' should be set before the first query.
			DynamicQueryEngine.CompatibilityLevel = compatibilityLevel
		End Sub
	
		''' <summary>Fetches data from the persistent storage using a datareader. The query is passed in a RetrievalQuery instance.</summary>
		''' <param name="queryToExecute">The RetrievalQuery to execute.</param>
		''' <param name="readerBehavior">Behavioral options for the datareader to be fetched.</param>
		''' <remarks>The datareader returned is completely unbound; it's just a forward only datareader.</remarks>
		''' <returns>a datareader with the requested data in it.</returns>
		Public Overrides Function FetchDataReader(queryToExecute As IRetrievalQuery, readerBehavior As CommandBehavior) As IDataReader
			' Only stored procedure commands are renamed, and the rename changes the query's own
			' command in place; text commands pass through unchanged.
			If(queryToExecute.Command.CommandType = CommandType.StoredProcedure) Then
				' complete the stored procedure name.
				queryToExecute.Command.CommandText = CreateCorrectStoredProcedureName(queryToExecute.Command.CommandText)
			End If
			return MyBase.FetchDataReader(queryToExecute, readerBehavior)
		End Function

		
		#Region "Expression Visiting code, used for FieldPersistenceInfo objects in expressions"
		''' <summary>Fills the FieldPersistenceInfo of the passed on expression or it's subelements, recursively</summary>
		''' <param name="expression">Expression to fill for</param>
		Protected Overrides Sub InsertPersistenceInfoObjects(expression As IPredicateExpression)
			' Nothing returns at once, so callers and the recursive calls below can pass absent
			' sub-parts without checking.
			If expression Is Nothing Then
				Return
			End If
			' Elements whose Type is not Predicate are skipped.
			For elementToVisit As Integer = 0 To expression.Count - 1
				If(expression(elementToVisit).Type = PredicateExpressionElementType.Predicate) Then
					Dim element As IPredicate = DirectCast(expression(elementToVisit).Contents, IPredicate)
					Select Case element.InstanceType
						Case PredicateType.PredicateExpression
							' Nested predicate expressions are visited recursively, depth-first.
							InsertPersistenceInfoObjects(DirectCast(expression(elementToVisit).Contents, IPredicateExpression))
						Case PredicateType.FieldBetweenPredicate
							Dim castedElement As FieldBetweenPredicate = DirectCast(element, FieldBetweenPredicate)
							' Persistence info is filled only when it is absent, so info already
							' set on a predicate is kept and repeated visits do no extra lookups.
							If castedElement.PersistenceInfo Is Nothing Then
								castedElement.PersistenceInfo = GetFieldPersistenceInfo(castedElement.FieldCore)
							End If
							' The BETWEEN bounds are looked up only when they are fields; value
							' bounds carry no persistence info.
							If castedElement.BeginIsField AndAlso castedElement.PersistenceInfoBegin Is Nothing Then
								castedElement.PersistenceInfoBegin = GetFieldPersistenceInfo(castedElement.FieldBeginCore)
							End If
							If castedElement.EndIsField AndAlso castedElement.PersistenceInfoEnd Is Nothing Then
								castedElement.PersistenceInfoEnd = GetFieldPersistenceInfo(castedElement.FieldEndCore)
							End If
						Case PredicateType.FieldCompareNullPredicate
							Dim castedElement As FieldCompareNullPredicate = DirectCast(element, FieldCompareNullPredicate)
							If castedElement.PersistenceInfo Is Nothing Then
								castedElement.PersistenceInfo = GetFieldPersistenceInfo(castedElement.FieldCore)
							End If
						Case PredicateType.FieldCompareValuePredicate
							Dim castedElement As FieldCompareValuePredicate = DirectCast(element, FieldCompareValuePredicate)
							If castedElement.PersistenceInfo Is Nothing Then
								castedElement.PersistenceInfo = GetFieldPersistenceInfo(castedElement.FieldCore)
							End If
						Case PredicateType.FieldLikePredicate
							Dim castedElement As FieldLikePredicate = DirectCast(element, FieldLikePredicate)
							If castedElement.PersistenceInfo Is Nothing Then
								castedElement.PersistenceInfo = GetFieldPersistenceInfo(castedElement.FieldCore)
							End If
						Case PredicateType.FieldCompareRangePredicate
							Dim castedElement As FieldCompareRangePredicate = DirectCast(element, FieldCompareRangePredicate)
							If castedElement.PersistenceInfo Is Nothing Then
								castedElement.PersistenceInfo = GetFieldPersistenceInfo(castedElement.FieldCore)
							End If
						Case PredicateType.FieldCompareExpressionPredicate
							Dim castedElement As FieldCompareExpressionPredicate = DirectCast(element, FieldCompareExpressionPredicate)
							If castedElement.PersistenceInfo Is Nothing Then
								castedElement.PersistenceInfo = GetFieldPersistenceInfo(castedElement.FieldCore)
							End If
							If castedElement.ExpressionToCompareWith IsNot Nothing Then
								InsertPersistenceInfoObjects(castedElement.ExpressionToCompareWith)
							End If
						Case PredicateType.FieldFullTextSearchPredicate
							Dim castedElement As FieldFullTextSearchPredicate = DirectCast(element, FieldFullTextSearchPredicate)
							If castedElement.PersistenceInfo Is Nothing Then
								castedElement.PersistenceInfo = GetFieldPersistenceInfo(castedElement.FieldCore)
							End If
						Case PredicateType.FieldCompareSetPredicate
							Dim castedElement As FieldCompareSetPredicate = DirectCast(element, FieldCompareSetPredicate)
							' FieldCore may be Nothing for a set predicate, so it is checked,
							' unlike SetFieldCore, which is always looked up.
							If castedElement.PersistenceInfoField Is Nothing AndAlso castedElement.FieldCore IsNot Nothing Then
								castedElement.PersistenceInfoField = GetFieldPersistenceInfo(castedElement.FieldCore)
							End If
							If castedElement.PersistenceInfoSetField Is Nothing Then
								castedElement.PersistenceInfoSetField = GetFieldPersistenceInfo(castedElement.SetFieldCore)
							End If
							' The subquery's filter, relations, sorter and group-by clause can all
							' reference fields, so each is visited too.
							InsertPersistenceInfoObjects(castedElement.SetFilterAsPredicateExpression)
							InsertPersistenceInfoObjects(castedElement.SetRelations)
							InsertPersistenceInfoObjects(castedElement.SetSorter)
							InsertPersistenceInfoObjects(castedElement.GroupByClause)
						Case Else
							' Predicate types not listed above go to the
							' OnInsertPersistenceObjects hook.
							OnInsertPersistenceObjects(element)
					End Select
				End If
			Next
		End Sub
	
		#End Region


		''' <summary>Creates a new <see cref="DynamicQueryEngineBase"/> implementation which will generate queries for
		''' the database type this adapter targets.</summary>
		''' <returns>Ready to use adapter specific DynamicQueryEngine instance.</returns>
		Protected Overrides Function CreateDynamicQueryEngine() As DynamicQueryEngineBase
			' A new engine is created for each call. It gets references to this adapter's
			' overwrite tables, so changes made through the properties apply to later queries.
			Dim toReturn As New DynamicQueryEngine()
			toReturn.PerCallCatalogNameOverwrites = _catalogNameOverwrites
			toReturn.PerCallSchemaNameOverwrites = _schemaNameOverwrites
			return toReturn
		End Function

		''' <summary>Creates a new physical database connection</summary>
		''' <param name="connectionString">The connectionstring to use.</param>
		''' <returns>Ready to use Connection instance</returns>
		Protected Overrides Function CreateNewPhysicalConnection(connectionString As String) As IDbConnection
			return New SqlConnection(connectionString)
		End Function

		''' <summary>Creates a new physical transaction on the active connection.</summary>
		''' <returns>Ready to use transaction object instance.</returns>
		Protected Overrides Function CreateNewPhysicalTransaction() As IDbTransaction
			' SqlConnection.BeginTransaction throws on a closed connection, so the active
			' connection must already be open here.
			Return DirectCast(MyBase.GetActiveConnection(), SqlConnection).BeginTransaction(Me.TransactionIsolationLevel, Me.TransactionName)
		End Function
		
		''' <summary>Creates a new dataadapter of the type the adapter uses.</summary>
		''' <returns>Ready to use dataadapter instance</returns>
		Protected Overrides Function CreateNewPhysicalDataAdapter() As DbDataAdapter
			Return New SqlDataAdapter()
		End Function 

		''' <summary>Initializes the class by setting the connection and catalogname overwrites to use</summary>
		''' <param name="connectionString">Connection string or connection string name to use</param>
		''' <param name="keepConnectionOpen">When set to true the adapter will keep the connection to the database opened, otherwise it will not.</param>
		''' <param name="catalogNameUsageSetting">The catalog name usage setting to use</param>
		''' <param name="catalogNameToUse">The catalog name to use in the queries</param>
		''' <param name="catalogNameOverwrites">The catalog name overwrites to use</param>
		''' <param name="schemaNameOverwrites">The schema name overwrites to use</param>
		Private Sub InitClass(connectionString As String, keepConnectionOpen As Boolean, catalogNameUsageSetting As CatalogNameUsage, catalogNameToUse As String, catalogNameOverwrites As CatalogNameOverwriteHashtable, schemaNameOverwrites As SchemaNameOverwriteHashtable)
			Me.ConnectionString = connectionString			
			Me.KeepConnectionOpen = keepConnectionOpen 
			' Precedence: an explicit table wins. Otherwise, a setting other than Default together
			' with "Sales" gives the single entry "*" = "Sales". Otherwise the values come from
			' config.
			If(catalogNameOverwrites Is Nothing) Then 
				Me._catalogNameOverwrites = New CatalogNameOverwriteHashtable(catalogNameUsageSetting)
				If(catalogNameUsageSetting<> CatalogNameUsage.Default) Then
					_catalogNameOverwrites.Add("*", catalogNameToUse)
				Else
					ReadHandleCatalogNameSettingFromConfig()
				End If
			Else
				Me._catalogNameOverwrites = catalogNameOverwrites
			End If
			' Schema overwrites are never read from config; Nothing stays Nothing.
			Me._schemaNameOverwrites = schemaNameOverwrites
		End Sub

		''' <summary>Helper function to read the connection string from the config file.</summary>
		''' <returns>the connection string read from the config file</returns>
		Private Function ReadConnectionStringFromConfig() As String
			' This is read at construction time using the current value of
			' ConnectionStringKeyName.
			return SD.LLBLGen.Pro.ORMSupportClasses.ConfigFileHelper.ReadConnectionStringFromConfig(ConnectionStringKeyName)
		End Function
		
		''' <summary>Helper function, Reads from AppSettings section the keys: CatalogNameUsageSetting and CatalogNameToUse and initializes the class's overwrite hash collection</summary>
		Private Sub ReadHandleCatalogNameSettingFromConfig()
			Try
				' AppSettingsReader.GetValue throws InvalidOperationException when a key is
				' missing or cannot be converted. That includes CatalogNameToUse being absent
				' while the setting is not Default.
				Dim appSettings As New System.Configuration.AppSettingsReader()
				' The setting is stored in config as the integer value of the CatalogNameUsage
				' enum.
				Dim _catalogNameUsageSetting As CatalogNameUsage = CType(appSettings.GetValue("CatalogNameUsageSetting", GetType(Int32)), CatalogNameUsage)
				If(_catalogNameUsageSetting <> CatalogNameUsage.Default) Then
					Dim _catalogNameToUse As String = appSettings.GetValue("CatalogNameToUse", GetType(String)).ToString()
					' The key is checked first because Add throws on a duplicate key.
					If _catalogNameOverwrites.ContainsKey("*") Then
						_catalogNameOverwrites("*") = _catalogNameToUse
					Else
						_catalogNameOverwrites.Add("*", _catalogNameToUse)
					End If
				End If
				' The setting read from config is applied even when it is Default.
				Me._catalogNameOverwrites.CatalogNameUsageSetting = _catalogNameUsageSetting
			Catch ex2 As InvalidOperationException
				' Any config failure falls back to a new, empty table with the Default setting,
				' which discards the entry added above.
				Me._catalogNameOverwrites = New CatalogNameOverwriteHashtable(CatalogNameUsage.Default)
			End Try
		End Sub

		''' <summary>Helper method which creates a new stored procedure name, which is correct to this adapter's connection.</summary>
		''' <param name="storedProcedureName">the stored procedure name to convert to the correct name</param>
		''' <returns>the correct stored procedure name</returns>
		Private Function CreateCorrectStoredProcedureName(storedProcedureName As String) As String
			' A fresh engine carrying this adapter's overwrites produces the per-call name. The
			' shared GetNewStoredProcedureName then converts that name again without access to
			' this adapter's tables.
			Dim dqe As DynamicQueryEngine = DirectCast(CreateDynamicQueryEngine(), DynamicQueryEngine)
			Dim newSpName As String = dqe.GetNewPerCallStoredProcedureName(storedProcedureName)
			Return DynamicQueryEngine.GetNewStoredProcedureName(newSpName)
		End Function
		#Region "Class Property Declarations"
		''' <summary>Property to get or set the catalog name usage setting. Forwards the call to the property of the same name of the CatalogNameOverwrites dictionary.</summary>
		Public Property CatalogNameUsageSetting() As CatalogNameUsage
			Get
				' A Nothing table reads as Default, and the setter below then does nothing.
				If Me._catalogNameOverwrites IsNot Nothing Then
					Return Me._catalogNameOverwrites.CatalogNameUsageSetting
				End If
				Return CatalogNameUsage.Default
			End Get
			Set(value As CatalogNameUsage)
				If Me._catalogNameOverwrites IsNot Nothing Then
					Me._catalogNameOverwrites.CatalogNameUsageSetting = Value
				End If
			End Set
		End Property
		''' <summary>Property to get or set the catalogname to use in the queries. Reads from and sets values to the CatalogNameOverwrites dictionary.</summary>
		''' <remarks>If the content already holds a value for "*" the current value is overwritten.</remarks>
		Public Property CatalogNameToUse() As String
			Get
				' The "*" entry applies to every entity that has no entry of its own.
				If Me._catalogNameOverwrites IsNot Nothing AndAlso Me._catalogNameOverwrites.ContainsKey("*") Then
					Return Me._catalogNameOverwrites("*")
				End If
				Return String.Empty
			End Get
			Set(value As String)
				' When the table is Nothing, the value is silently dropped.
				If Me._catalogNameOverwrites IsNot Nothing Then
					If Me._catalogNameOverwrites.ContainsKey("*") Then
						Me._catalogNameOverwrites("*") = value
					Else
						Me._catalogNameOverwrites.Add("*", value)
					End If
				End If
			End Set
		End Property
		''' <summary>Dictionary which stores per entity name the overwrite value for the catalog name. If a key "*" is used, that value is used for all entities not listed in the Dictionary</summary>
		Public Property CatalogNameOverwrites() As SD.LLBLGen.Pro.ORMSupportClasses.CatalogNameOverwriteHashtable
			Get
				' Returns the live table, so changes made to it affect this adapter's later
				' queries.
				Return Me._catalogNameOverwrites
			End Get
			Set(value As SD.LLBLGen.Pro.ORMSupportClasses.CatalogNameOverwriteHashtable)
				Me._catalogNameOverwrites = value
			End Set
		End Property
		''' <summary>Dictionary which stores per entity name the overwrite value for the schema name. If a key "*" is used, that value is used for all entities not listed in the Dictionary</summary>
		Public Property SchemaNameOverwrites() As SchemaNameOverwriteHashtable
			Get
				Return Me._schemaNameOverwrites
			End Get
			Set(value As SchemaNameOverwriteHashtable)
				Me._schemaNameOverwrites = value
			End Set
		End Property

		#End Region
	End Class
End namespace
