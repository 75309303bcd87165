' Stand-in for the vendor's O/R mapper runtime (Adapter part): catalog/schema name overwrites, COM+ context,
' TypeContainedAttribute; written from the project's callers.
Imports System.Data

Namespace SD.LLBLGen.Pro.ORMSupportClasses
	''' <summary>How the query engine names a table's catalog: Default (mapped name, or the overwrite), ForceName ("*"), Clear (none).</summary>
	Public Enum CatalogNameUsage
		[Default] = 0
		ForceName = 1
		Clear = 2
	End Enum

	''' <summary>Catalog name overwrites: key = mapped catalog name or "*" for all.</summary>
	<Serializable()> Public Class CatalogNameOverwriteHashtable
		Inherits Dictionary(Of String, String)
		Public Property CatalogNameUsageSetting As CatalogNameUsage
		Public Sub New()
		End Sub
		Public Sub New(setting As CatalogNameUsage)
			CatalogNameUsageSetting = setting
		End Sub
		Protected Sub New(info As Runtime.Serialization.SerializationInfo, context As Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class

	''' <summary>Schema name overwrites: key = mapped schema name or "*" for all.</summary>
	<Serializable()> Public Class SchemaNameOverwriteHashtable
		Inherits Dictionary(Of String, String)
		Public Sub New()
		End Sub
		Protected Sub New(info As Runtime.Serialization.SerializationInfo, context As Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class

	''' <summary>Names the entity type a collection navigator holds.</summary>
	<AttributeUsage(AttributeTargets.Property)> Public Class TypeContainedAttribute
		Inherits Attribute
		Public ReadOnly Property TypeContainedInCollection As Type
		Public Sub New(typeContained As Type)
			TypeContainedInCollection = typeContained
		End Sub
	End Class

	''' <summary>A COM+ host that hands an adapter its database connections.</summary>
	Public Interface IComPlusAdapterContext
		Function CreateConnection(connectionString As String) As IDbConnection
	End Interface

	''' <summary>Serviced-component base that passes itself as COM+ context to its adapter; the COM+ transaction is then used instead of local ones.</summary>
	Public MustInherit Class ComPlusAdapterContextBase
		Inherits System.EnterpriseServices.ServicedComponent
		Implements IComPlusAdapterContext
		Protected Property Adapter As DataAccessAdapterBase
		Protected Sub SetAdapter(adapterToUse As DataAccessAdapterBase)
			Adapter = adapterToUse
		End Sub
		Protected MustOverride Function CreateDatabaseConnection(connectionString As String) As IDbConnection
		Private Function CreateConnection(connectionString As String) As IDbConnection Implements IComPlusAdapterContext.CreateConnection
			Return CreateDatabaseConnection(connectionString)
		End Function
	End Class
End Namespace
