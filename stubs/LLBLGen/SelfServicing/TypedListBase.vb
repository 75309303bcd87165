' Stand-in for the vendor's O/R mapper runtime (self-servicing style: the base of the generated typed
' lists, data tables filled from a field list over relations), written from the project's callers.
Imports System.Runtime.Serialization

Namespace SD.LLBLGen.Pro.ORMSupportClasses

    <Serializable()> Public Class TypedListBase
        Inherits DataTable
        Public Property ObeyWeakRelations As Boolean
        Public Sub New(name As String)
            MyBase.New(name)
        End Sub
        Protected Sub New(info As SerializationInfo, context As StreamingContext)
            MyBase.New(info, context)
        End Sub
        Protected Overridable Sub InitClass(toObeyWeakRelations As Boolean)
            ObeyWeakRelations = toObeyWeakRelations
        End Sub
        Public Overridable ReadOnly Property Count As Integer
            Get
                Return Rows.Count
            End Get
        End Property
        Protected Overridable Sub OnRelationSetBuilt(relations As IRelationCollection)
        End Sub
        Protected Overridable Sub OnResultsetBuilt(fields As IEntityFields)
        End Sub
        Protected Overridable Sub OnInitialized()
        End Sub
    End Class
End Namespace
