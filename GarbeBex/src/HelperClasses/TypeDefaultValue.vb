Imports System

Namespace HelperClasses
	''' <summary>
	''' Class which holds 'initial' values for types which are used by the objects. By using the default values
	''' as defined inside this class for every type ever used in the frontend, there's no chance of 'invalid' values
	''' inside ordinary fields. By changing the
	''' initial values for these types here, you can adjust the defaults for all these types. 
	''' </summary>
	Public Class TypeDefaultValue
		Implements SD.LLBLGen.Pro.ORMSupportClasses.ITypeDefaultValue
		#Region "Class Member Declarations"
		#End Region

		''' <summary>
		''' Gets the default value for the type specified
		''' </summary>
		''' <param name="defaultValueType">Type to get default value for.</param>
		''' <returns>the default value for the type specified, or null if not initialized value found.</returns>
		Public Function DefaultValue(defaultValueType As Type) As Object Implements SD.LLBLGen.Pro.ORMSupportClasses.ITypeDefaultValue.DefaultValue
			' Delegates to the shared GetDefaultValue so both entry points give identical results.
			Return GetDefaultValue(defaultValueType)
		End Function

		''' <summary>
		''' Gets the default value for the type specified
		''' </summary>
		''' <param name="defaultValueType">Type to get default value for.</param>
		''' <returns>the default value for the type specified, or null if not initialized value found.</returns>
		Public Shared Function GetDefaultValue(defaultValueType As Type) As Object
			' Any type not listed below gets Nothing, for example GetType(Integer?), whose full
			' name is the Nullable generic name, not System.Int32.
			Dim toReturn As Object = Nothing
			' A Nothing defaultValueType throws here; matching is on the exact full name of the
			' underlying system type.
			Select Case defaultValueType.UnderlyingSystemType.FullName
				Case "System.String"
					toReturn = ""
				Case "System.Int32"
					toReturn = CInt(0)
				Case "System.Int16"
					toReturn = CShort(0)
				Case "System.Byte"
					toReturn = CByte(0)
				Case "System.Int64"
					toReturn = CLng(0)
				Case "System.DateTime"
					' DateTime.MinValue lies below the range of the SQL Server datetime type, so a
					' field left at this default cannot be stored in such a column unchanged.
					toReturn = DateTime.MinValue
				Case "System.Decimal"
					toReturn = 0.0D
				Case "System.Double"
					toReturn = CDbl(0)
				Case "System.Single"
					toReturn = CSng(0)
				Case "System.Boolean"
					toReturn = False
				Case "System.Byte[]"
					' Each call returns a new zero-length array rather than Nothing.
					toReturn = New Byte(){}
				Case "System.Guid"
					toReturn = Guid.Empty
			End Select			
			Return toReturn
		End Function

	End Class
End Namespace
