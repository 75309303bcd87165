''' <summary>Enum which specifies all available entity types, including their Typed View counterpart, if present</summary>
Public Enum EntityType As Integer
	''' <summary>Member for entity CustomerEntity</summary>
	CustomerEntity = 0
	''' <summary>Member for entity ModuleEntity</summary>
	ModuleEntity = 1
End Enum
