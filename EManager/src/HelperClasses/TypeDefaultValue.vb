Imports System
Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace HelperClasses
       ''' <summary>Type default value provider. When a field is requested with a default value it will ask this object for a default value for the
       ''' particular type. It will receive the field's datatype and will return the default value for that type. If your preferred default value for
       ''' a particular type is different from the value set in this class, you can add this class to your project and adjust it to your needs. Because 
       ''' the LLBLGen Pro runtime framework will prefer your implementation over the default one in the framework, the class will be picked up automatically
       ''' and will be used when a default value is requested.
       ''' </summary>
       <Serializable()> _
       Public Class TypeDefaultValue
           Implements ITypeDefaultValue
           
           ''' <summary>CTor</summary>
           Public Sub New()
           End Sub
           
           ''' <summary>Returns the default value for the type specified.</summary>
           ''' <param name="defaultValueType">Type to return the default value for</param>
           ''' <returns>the default value for the type specified.</returns>
           Public Function DefaultValue(defaultValueType As System.Type) As Object Implements ITypeDefaultValue.DefaultValue
               ' Delegates to the shared method so that instance and shared callers get identical
               ' defaults.
               Return GetDefaultValue(defaultValueType)
           End Function

           ''' <summary>Gets the default value for the type specified. If it is a value type, it will return
           ''' the value 'emptied' (e.g. for integer, the value 0). 
           ''' For strings, returns String.Empty. For byte[] arrays, returns an empty array. For other types, returns Nothing which will be preserved as System.DBNull.Value.
           ''' May be overruled by a descendent class to produce another set of default values for types.</summary>
           ''' <param name="defaultValueType">the type to get the default value for</param>
           ''' <returns>default value for the type</returns>
           Public Overloads Shared Function GetDefaultValue(defaultValueType As System.Type) As Object
               Dim defaultValue As Object = Nothing
		
               ' An enum reports its underlying type code, so it gets a boxed numeric 0 rather
               ' than an enum value. A Nullable(Of T) reports Object and gets Nothing.
               Select Case System.Type.GetTypeCode(defaultValueType)
                   Case TypeCode.Boolean : defaultValue = False
                   Case TypeCode.Byte : defaultValue = CByte(0)
                   ' Uses DateTime.MinValue rather than Nothing, so a default date is never null.
                   Case TypeCode.DateTime: defaultValue = DateTime.MinValue
                   Case TypeCode.Decimal : defaultValue = 0.0D
                   Case TypeCode.Double : defaultValue = CDbl(0)
                   Case TypeCode.Int16 : defaultValue = CShort(0)
                   Case TypeCode.Int32 : defaultValue = CInt(0)
                   Case TypeCode.Int64 : defaultValue = CLng(0)
                   Case TypeCode.Object
			        ' Only byte arrays and Guid receive a value in the Object branch. Every
			        ' other reference type falls through to Nothing.
			        Select Case defaultValueType.UnderlyingSystemType.FullName
				        Case "System.Byte[]"
					        ' An upper bound of -1 gives a zero-length array, which is empty
					        ' but not Nothing.
					        defaultValue = New Byte(-1) {}
				
				        Case "System.Guid"
					        defaultValue = System.Guid.Empty
				
			        End Select
                   ' Strings default to String.Empty, not Nothing.
                   Case TypeCode.String : defaultValue = String.Empty
                   Case TypeCode.Single : defaultValue = CSng(0)
			
               End Select
		
               ' Char, SByte, the unsigned types and unmatched Object types all return Nothing
               ' here.
               Return defaultValue
           End Function
		
       End Class
   End Namespace
