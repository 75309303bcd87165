Imports System
Imports System.Collections
Imports System.Runtime.Serialization
Imports System.Xml.Schema
Imports System.Xml.Serialization
Imports System.IO


Imports SD.LLBLGen.Pro.ORMSupportClasses


Namespace HelperClasses
	''' <summary>Resultset definition class for Fields passed to Adapter.FetchFields methods or Selection.GetScalar and related methods</summary>
	<Serializable()> _
	public class ResultsetFields
		Inherits EntityFields2
		Implements ISerializable

		#Region "Class Member Declarations"
		#End Region

		''' <summary>CTor. Creates a new ResultsetFields object with the amount of fields specified.</summary>
		''' <param name="amountFields">Amount of fields.</param>
		Public Sub New(ByVal amountFields As Integer)
			' No field index map is passed, because a resultset may mix fields of several
			' entities; each slot is filled later with DefineField.
			MyBase.New(amountFields, 			 GarbeBex.HelperClasses.InheritanceInfoProviderSingleton.GetInstance(), Nothing)
		End Sub
		
		#Region "Class Property Declarations"
		#End Region
	
		''' <summary> CTor. Used by deserialization.</summary>
		Protected Sub New(info As SerializationInfo,  context As StreamingContext)
			' The keys "_amountFields" and "_fields" must match those written in GetObjectData.
			' The base is sized from the stored count before the loop fills the slots, so the list
			' must not be longer than that count. Example: three defined fields store 3 and a list
			' of three fields.
			MyBase.New(info.GetInt32("_amountFields"),				 GarbeBex.HelperClasses.InheritanceInfoProviderSingleton.GetInstance(), Nothing)
			Dim infoEnum = Info.GetValue("_fields", GetType(ArrayList))
			Dim infoList As ArrayList = CType(infoEnum, ArrayList)
			For i As Integer = 0 To infoList.Count - 1
				Me(i) = CType(infoList(i), IEntityField2)
			Next
		End Sub
		
		''' <summary>Adds the needed object information to the serializationinfo object passed to GetObjectData.</summary>
		Public Sub GetObjectData(ByVal info As SerializationInfo, context As StreamingContext) Implements ISerializable.GetObjectData
			' The count is stored so the deserialization constructor can size the base before
			' assigning fields.
			info.AddValue("_amountFields", Me.Count)
			Dim fieldsList As ArrayList = New ArrayList(Me.Count)
			For i As Integer = 0 To Me.Count - 1
				fieldsList.Add(Me(i))
			Next
			info.AddValue("_fields", fieldsList, GetType(ArrayList))
		End Sub

		''' <summary>Defines/overwrites the field to be set/defined in the fields collection as the value defined in the parameters, overwriting the original definition there.</summary>
		''' <param name="fieldToDefine">Field to define.</param>
		''' <param name="indexInResultset">The index of the field in the resultset to apply</param>
		''' <param name="fieldAlias">Alias of the field to define</param>
		Public Sub DefineField(ByVal fieldToDefine As CustomerFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Uses an empty entity alias and no aggregate, passed on to the full overload.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, string.Empty, AggregateFunction.None)
		End Sub
		
		''' <summary>Defines/overwrites the field to be set/defined in the fields collection as the value defined in the parameters, overwriting the original definition there.</summary>
		''' <param name="fieldToDefine">Field to define.</param>
		''' <param name="indexInResultset">The index of the field in the resultset to apply</param>
		''' <param name="fieldAlias">Alias of the field to define</param>
		''' <param name="entityAlias">Alias of the entityname</param>
		Public Sub DefineField(ByVal fieldToDefine As CustomerFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines/overwrites the field to be set/defined in the fields collection as the value defined in the parameters, overwriting the original definition there.</summary>
		''' <param name="fieldToDefine">Field to define.</param>
		''' <param name="indexInResultset">The index of the field in the resultset to apply</param>
		''' <param name="fieldAlias">Alias of the field to define</param>
		''' <param name="entityAlias">Alias of the entityname</param>
		''' <param name="aggregateFunctionToApply">New AggregateFunction to apply</param>
		Public Sub DefineField(ByVal fieldToDefine As CustomerFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' Builds a new field for the index, then places it at indexInResultset under the given
			' aliases and aggregate.
			MyBase.DefineField(GarbeBex.FactoryClasses.EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines/overwrites the field to be set/defined in the fields collection as the value defined in the parameters, overwriting the original definition there.</summary>
		''' <param name="fieldToDefine">Field to define.</param>
		''' <param name="indexInResultset">The index of the field in the resultset to apply</param>
		''' <param name="fieldAlias">Alias of the field to define</param>
		Public Sub DefineField(ByVal fieldToDefine As ModuleFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			DefineField(fieldToDefine, indexInResultset, fieldAlias, string.Empty, AggregateFunction.None)
		End Sub
		
		''' <summary>Defines/overwrites the field to be set/defined in the fields collection as the value defined in the parameters, overwriting the original definition there.</summary>
		''' <param name="fieldToDefine">Field to define.</param>
		''' <param name="indexInResultset">The index of the field in the resultset to apply</param>
		''' <param name="fieldAlias">Alias of the field to define</param>
		''' <param name="entityAlias">Alias of the entityname</param>
		Public Sub DefineField(ByVal fieldToDefine As ModuleFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines/overwrites the field to be set/defined in the fields collection as the value defined in the parameters, overwriting the original definition there.</summary>
		''' <param name="fieldToDefine">Field to define.</param>
		''' <param name="indexInResultset">The index of the field in the resultset to apply</param>
		''' <param name="fieldAlias">Alias of the field to define</param>
		''' <param name="entityAlias">Alias of the entityname</param>
		''' <param name="aggregateFunctionToApply">New AggregateFunction to apply</param>
		Public Sub DefineField(ByVal fieldToDefine As ModuleFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' Same as the CustomerFieldIndex overload, for ModuleEntity fields.
			MyBase.DefineField(GarbeBex.FactoryClasses.EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		
	End Class
End Namespace
