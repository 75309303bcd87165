Imports System.IO
Imports FirebirdSql.Data.FirebirdClient
Imports FirebirdSql.Data.Isql
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports AlneLio.Rebrander.Data.DatabaseSpecific
Imports AlneLio.Rebrander.Data.EntityClasses

Namespace Data
	''' <summary>
	''' The brand database: Brand.fdb (embedded Firebird) in BrandSetting.StartPath(). When the file
	''' is missing, the first use makes it from the embedded CreateBrand.sql.
	''' </summary>
	Public Class Database
		Public Const FileName As String = "Brand.fdb"

		''' <summary>Connection string of the brand database; makes the database when its file is missing.</summary>
		Public Shared Function GetConnection() As String
			Dim cs As New FbConnectionStringBuilder()
			cs.ServerType = FbServerType.Embedded
			cs.Database = Path.Combine(BrandSetting.StartPath(), FileName)
			cs.UserID = "SYSDBA"
			cs.Password = "masterkey"
			cs.Charset = "UTF8"
			If Not File.Exists(cs.Database) Then CreateDatabase(cs.ToString())
			Return cs.ToString()
		End Function

		Private Shared Sub CreateDatabase(ByVal connectionString As String)
			Dim script As FbScript
			Using sr As New StreamReader(GetType(Database).Assembly.GetManifestResourceStream("AlneLio.Rebrander.CreateBrand.sql"))
				script = New FbScript(sr.ReadToEnd())
			End Using
			script.Parse()
			FbConnection.CreateDatabase(connectionString)
			Try
				Using conn As New FbConnection(connectionString)
					Dim batch As New FbBatchExecution(conn)
					batch.AppendSqlStatements(script)
					batch.Execute()
				End Using
			Catch
				' A half-made file would be taken for the brand database on the next start.
				FbConnection.ClearAllPools()
				FbConnection.DropDatabase(connectionString)
				Throw
			End Try
		End Sub

		Friend Shared Function CreateAdapter() As DataAccessAdapter
			Return New DataAccessAdapter(GetConnection())
		End Function

		''' <summary>Fills the collection with every row of its entity's table.</summary>
		Public Shared Sub GetCollection(ByVal collection As IEntityCollection2)
			Using adapter As DataAccessAdapter = CreateAdapter()
				adapter.FetchEntityCollection(collection, Nothing)
			End Using
		End Sub

		''' <summary>Fetches the entity by its key. Without a row it returns False and the entity stays new.</summary>
		Public Shared Function GetEntity(ByVal entity As IEntity2) As Boolean
			Using adapter As DataAccessAdapter = CreateAdapter()
				Return adapter.FetchEntity(entity)
			End Using
		End Function

		''' <summary>Inserts a new entity or updates the changed fields of a fetched one.</summary>
		Public Shared Function SaveEntity(ByVal entity As IEntity2) As Boolean
			Using adapter As DataAccessAdapter = CreateAdapter()
				Return adapter.SaveEntity(entity, True)
			End Using
		End Function
	End Class

	''' <summary>Loads entities together with their related entities.</summary>
	Public Class Builder
		''' <summary>Refetches the software and fills its Banner collection.</summary>
		Public Shared Sub GetSoftware(ByVal software As SoftwareEntity)
			Dim path As IPrefetchPath2 = New PrefetchPath2(CInt(EntityType.SoftwareEntity))
			path.Add(SoftwareEntity.PrefetchPathBanner)
			Using adapter As DataAccessAdapter = Database.CreateAdapter()
				adapter.FetchEntity(software, path)
			End Using
		End Sub
	End Class
End Namespace
