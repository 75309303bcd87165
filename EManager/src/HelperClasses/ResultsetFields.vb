Imports System
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports EManager.FactoryClasses

Namespace HelperClasses
	''' <summary>Specialized resultsetfields class which is used to support dynamic lists and projections. Most methods are overloaded with typed versions so the output resultset can be changed per call if necessary</summary>
	<Serializable()> _
	Public Class ResultsetFields
		Inherits EntityFields
		Implements System.Runtime.Serialization.ISerializable

		''' <summary>CTor.</summary>
		''' <param name="amountFields">Amount of fields to support in this instance of ResultsetFields</param>
		Public Sub New(ByVal amountFields As Integer)
			' Fixes the number of columns. DefineField indexes must lie in 0 to amountFields -
			' 1, so a resultset of 3 columns uses indexes 0, 1 and 2. Inheritance info comes
			' from the same singleton that the relation classes use.
			MyBase.New(amountFields, InheritanceInfoProviderSingleton.GetInstance(), Nothing)
		End Sub

		''' <summary>CTor for deserialization</summary>
		''' <param name="info"></param>
		''' <param name="context"></param>
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
			' The column count is read first because the base constructor must size the field
			' slots before any field can be put back. The key "_amountFields" must match the
			' one GetObjectData writes.
			MyBase.New(info.GetInt32("_amountFields"), InheritanceInfoProviderSingleton.GetInstance(), Nothing)
			' The key "_fields" and the ArrayList type must both match what GetObjectData
			' writes, or GetValue cannot return the list.
			Dim fieldsList As ArrayList = CType(info.GetValue("_fields", GetType(ArrayList)), System.Collections.ArrayList)
			Dim i As Integer
			' Fields are restored by position, so column i before serialization is column i
			' afterwards. GetObjectData writes exactly Count entries, so every index stays
			' inside the slots sized above.
			For i = 0 To fieldsList.Count - 1
				Me(i) = CType(fieldsList(i), IEntityField)
			Next i
		End Sub

		''' <summary>Stores the amount of fields and the fields themselves in the serialization info.</summary>
		''' <param name="info"></param>
		''' <param name="context"></param>
		Public Sub GetObjectData(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext) Implements System.Runtime.Serialization.ISerializable.GetObjectData
			' This count becomes amountFields in the deserialization constructor. Renaming
			' this key breaks reading of data that is already serialized.
			info.AddValue("_amountFields", Me.Count)
			' Copies the fields in index order into a list sized to Count. For 3 columns the
			' stream holds _amountFields = 3 and _fields = [field 0, field 1, field 2].
			Dim fieldsList As ArrayList = New ArrayList(Me.Count)
			Dim i As Integer
			For i = 0 To Me.Count - 1
				fieldsList.Add(Me(i))
			Next i
			' Stored with the explicit ArrayList type so that the constructor's GetValue call
			' with the same type can read it back.
			info.AddValue("_fields", fieldsList, GetType(ArrayList))
		End Sub
		
		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ActivationFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' This is the shortest form. It uses an empty entity alias and no aggregate, so
			' the column holds the plain Activation field of the unaliased entity.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ActivationFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' Keeps the entity alias but applies no aggregate. Use this when Activation
			' appears more than once in the query and each occurrence has its own alias.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub
		
		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		''' <param name="aggregateFunctionToApply">The aggregate function to apply to the field in the query</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ActivationFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' All Activation overloads end here. EntityFieldFactory turns the enum value into
			' a field, and the base class stores it at indexInResultset under fieldAlias.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As AppinfoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Forwards with String.Empty as entity alias and AggregateFunction.None, so the
			' column is the raw Appinfo field.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As AppinfoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' Same as the full form without an aggregate. The alias names the Appinfo entity
			' in the query, not a property of a containing entity.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub
		
		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		''' <param name="aggregateFunctionToApply">The aggregate function to apply to the field in the query</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As AppinfoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' The AppinfoFieldIndex type of the first argument is what selects these
			' overloads. The created field goes to the base class unchanged.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As CalllogFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Forwards with no entity alias and no aggregate, giving one Calllog value per
			' row.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As CalllogFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' Adds only the entity alias. The column value is not aggregated.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub
		
		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		''' <param name="aggregateFunctionToApply">The aggregate function to apply to the field in the query</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As CalllogFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' Final Calllog form. With an aggregate such as a count, SQL requires the other
			' non-aggregated columns of the query to be grouped.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As CategoryFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Forwards with String.Empty as entity alias and AggregateFunction.None for a
			' plain Category column.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As CategoryFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' Aliased Category column with no aggregate applied.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub
		
		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		''' <param name="aggregateFunctionToApply">The aggregate function to apply to the field in the query</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As CategoryFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' EntityFieldFactory builds the Category field from the enum value before the base
			' class places it at indexInResultset.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ContactFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Plain Contact column. No entity alias and no aggregate are applied.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ContactFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' Use this when Contact is joined under an alias, for example once per role. The
			' column value is not aggregated.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub
		
		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		''' <param name="aggregateFunctionToApply">The aggregate function to apply to the field in the query</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ContactFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' All Contact overloads end here. The factory-made field is stored at
			' indexInResultset, which must be below the count given to the constructor.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ContactreminderFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Forwards with an empty entity alias and AggregateFunction.None for a plain
			' Contactreminder column.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ContactreminderFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' Aliased Contactreminder column with no aggregate applied.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub
		
		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		''' <param name="aggregateFunctionToApply">The aggregate function to apply to the field in the query</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ContactreminderFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' EntityFieldFactory creates the Contactreminder field from the enum value, and
			' the base class does the placement and aliasing.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ContentuseFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Plain Contentuse column. No entity alias and no aggregate are applied.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ContentuseFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' Keeps the entity alias for Contentuse and passes AggregateFunction.None.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub
		
		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		''' <param name="aggregateFunctionToApply">The aggregate function to apply to the field in the query</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ContentuseFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' Final Contentuse form. The aggregate chosen here is applied to this column only.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As DocumentFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Forwards with String.Empty and AggregateFunction.None, so the Document field is
			' read as stored.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As DocumentFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' Aliased Document column with no aggregate applied.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub
		
		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		''' <param name="aggregateFunctionToApply">The aggregate function to apply to the field in the query</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As DocumentFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' The DocumentFieldIndex type selects this overload. The field is built by
			' EntityFieldFactory and then passed to the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As DocumentuseFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Plain Documentuse column. No entity alias and no aggregate are applied.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As DocumentuseFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' Keeps the entity alias for Documentuse and applies no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub
		
		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		''' <param name="aggregateFunctionToApply">The aggregate function to apply to the field in the query</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As DocumentuseFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' All Documentuse overloads end here before the base DefineField call.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As FileattachFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Forwards with no entity alias and no aggregate for a plain Fileattach column.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As FileattachFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' Aliased Fileattach column. The value is not aggregated.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub
		
		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		''' <param name="aggregateFunctionToApply">The aggregate function to apply to the field in the query</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As FileattachFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' EntityFieldFactory builds the Fileattach field. The base class stores it at
			' indexInResultset under fieldAlias.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As NicheFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Plain Niche column. Passes String.Empty and AggregateFunction.None.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As NicheFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' Keeps the entity alias for Niche and applies no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub
		
		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		''' <param name="aggregateFunctionToApply">The aggregate function to apply to the field in the query</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As NicheFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' Final Niche form, which hands the factory-made field to the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As NoteFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Plain Note column. No entity alias and no aggregate are applied.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As NoteFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' Aliased Note column with no aggregate applied.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub
		
		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		''' <param name="aggregateFunctionToApply">The aggregate function to apply to the field in the query</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As NoteFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' All Note overloads end here. The NoteFieldIndex type of the first argument
			' selects them.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As OutsourcetypeFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Forwards with String.Empty and AggregateFunction.None for a plain Outsourcetype
			' column.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As OutsourcetypeFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' Keeps the entity alias for Outsourcetype. The value is not aggregated.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub
		
		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		''' <param name="aggregateFunctionToApply">The aggregate function to apply to the field in the query</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As OutsourcetypeFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' EntityFieldFactory creates the Outsourcetype field before the base class places
			' it.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ProjectoutsourceFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Plain Projectoutsource column. No entity alias and no aggregate are applied.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ProjectoutsourceFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' Aliased Projectoutsource column with no aggregate applied.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub
		
		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		''' <param name="aggregateFunctionToApply">The aggregate function to apply to the field in the query</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ProjectoutsourceFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' Final Projectoutsource form. The index must lie within the column count given to
			' the constructor.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ProjectsFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Forwards with an empty entity alias and AggregateFunction.None for a plain
			' Projects column.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ProjectsFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' Keeps the entity alias for Projects and applies no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub
		
		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		''' <param name="aggregateFunctionToApply">The aggregate function to apply to the field in the query</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ProjectsFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' All Projects overloads end here, with the field built from ProjectsFieldIndex.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ReminderFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Plain Reminder column. No entity alias and no aggregate are applied.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ReminderFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' Aliased Reminder column with no aggregate applied.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub
		
		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		''' <param name="aggregateFunctionToApply">The aggregate function to apply to the field in the query</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ReminderFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' EntityFieldFactory builds the Reminder field. The base class applies the alias
			' and the aggregate.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ResellercontentFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Forwards with String.Empty and AggregateFunction.None for a plain
			' Resellercontent column.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ResellercontentFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' Keeps the entity alias for Resellercontent. The value is not aggregated.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub
		
		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		''' <param name="aggregateFunctionToApply">The aggregate function to apply to the field in the query</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ResellercontentFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' Final Resellercontent form, which passes the created field to the base
			' DefineField.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As WebsiteFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Plain Website column. No entity alias and no aggregate are applied.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As WebsiteFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' Aliased Website column with no aggregate applied.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub
		
		''' <summary>Defines a field which will be used to insert a calculated value into, with the intended index in the resultset</summary>
		''' <param name="fieldToDefine">The field to define</param>
		''' <param name="indexInResultset">the index of this field inside the resultset</param>
		''' <param name="fieldAlias">The alias of this field in the resultset</param>
		''' <param name="entityAlias">The alias of the actual entity in the resultset, not the property name in the containing entity, which is specified in the property 'fieldToDefine'</param>
		''' <param name="aggregateFunctionToApply">The aggregate function to apply to the field in the query</param>
		Public Overloads Sub DefineField(ByVal fieldToDefine As WebsiteFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' All Website overloads end here. WebsiteFieldIndex selects them, and the base
			' class stores the field at indexInResultset.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

	End Class
End Namespace
