' Stand-in for the TX Text Control tables (Table, rows, columns, cells and their collections),
' written from the project's callers. A table is held as an object; its cells are written into
' the text as rows of tab-separated cells, so the rows and columns asked for are there.
Imports System.ComponentModel

Namespace TXTextControl

    Public Enum TableAddPosition
        BeforeCurrentCell
        AfterCurrentCell
    End Enum

    Public Class TableCollection
        Inherits PartCollection(Of Table)
        Friend Sub New(ByVal owner As TextControl)
            MyBase.New(owner)
        End Sub

        ''' <summary>Whether cell borders are to be shown; a RichTextBox draws none, so it is only held.</summary>
        Public Property GridLines As Boolean = True

        ''' <summary>Inserts an empty table on its own line at the input position.</summary>
        Public Function Add(ByVal rows As Integer, ByVal columns As Integer) As Boolean
            If rows < 1 OrElse columns < 1 OrElse Owner.CurrentOf(Of Table)() IsNot Nothing Then Return False
            Dim c As Integer = Owner.SelectionStart, t As String = Owner.Text
            Dim lead As String = If(c > 0 AndAlso t(c - 1) <> ControlChars.Lf, ControlChars.Lf, "")
            Owner.ReplaceText(c, 0, lead & ControlChars.Lf)
            Dim tb As New Table(Owner)
            Owner.Insert(tb, c + lead.Length, Table.Join(Enumerable.Range(0, rows).Select(Function(r) New List(Of String)(New String(columns - 1) {})).ToList()))
            Owner.Select(c + lead.Length, 0)
            Return True
        End Function

        ''' <summary>Removes the table at the input position with its text.</summary>
        Public Overloads Function Remove() As Boolean
            Dim tb As Table = GetItem()
            Return tb IsNot Nothing AndAlso Remove(tb)
        End Function
    End Class

    Public Class Table
        Friend ReadOnly Doc As TextControl
        Friend Sub New(ByVal doc As TextControl)
            Me.Doc = doc
        End Sub

        <Browsable(False)> Public ReadOnly Property Rows As New TableRowCollection(Me)
        <Browsable(False)> Public ReadOnly Property Columns As New TableColumnCollection(Me)
        <Browsable(False)> Public ReadOnly Property Cells As New TableCellCollection(Me)

        Public ReadOnly Property RowCount As Integer
            Get
                Return Grid().Count
            End Get
        End Property

        Public ReadOnly Property ColumnCount As Integer
            Get
                Return Grid().Max(Function(r) r.Count)
            End Get
        End Property

        Friend Shared Function Join(ByVal g As List(Of List(Of String))) As String
            Dim w As Integer = g.Max(Function(r) r.Count)
            Return String.Join(ControlChars.Lf, g.Select(Function(r) String.Join(ControlChars.Tab, r.Concat(Enumerable.Repeat("", w - r.Count)))))
        End Function

        ''' <summary>The cells as they now stand in the text.</summary>
        Friend Function Grid() As List(Of List(Of String))
            Dim sp = Doc.SpanOf(Me)
            Return Doc.Text.Substring(sp.Pos, sp.Len).Split(ControlChars.Lf).Select(Function(r) r.Split(ControlChars.Tab).ToList()).ToList()
        End Function

        ''' <summary>Writes the cells back into the text; with no rows left the table goes.</summary>
        Friend Sub SetGrid(ByVal g As List(Of List(Of String)))
            Dim sp = Doc.SpanOf(Me)
            If g.Count = 0 OrElse g.All(Function(r) r.Count = 0) Then
                Doc.Remove(Me)
            Else
                ' The input position stays in the same cell (or the nearest one left).
                Dim cur As Point = Current()
                Doc.ReplaceText(sp.Pos, sp.Len, Join(g))
                Dim r As Integer = Math.Min(cur.Y, g.Count - 1)
                SelectCells(r, Math.Min(cur.X, Math.Max(0, g.Max(Function(x) x.Count) - 1)), False)
                Doc.Select(Doc.SelectionStart, 0)
            End If
        End Sub

        ''' <summary>Row and column (from 0) of the input position.</summary>
        Friend Function Current() As Point
            Dim sp = Doc.SpanOf(Me)
            Dim pre As String = Doc.Text.Substring(sp.Pos, Math.Max(0, Math.Min(Doc.SelectionStart - sp.Pos, sp.Len)))
            Dim ls As Integer = pre.LastIndexOf(ControlChars.Lf)
            Return New Point(pre.Substring(ls + 1).Count(Function(ch) ch = ControlChars.Tab), pre.Count(Function(ch) ch = ControlChars.Lf))
        End Function

        ''' <summary>Selects the cells from (row, col) over rows x cols cells of the text.</summary>
        Friend Sub SelectCells(ByVal row As Integer, ByVal col As Integer, ByVal wholeRow As Boolean)
            Dim g = Grid(), sp = Doc.SpanOf(Me), p As Integer = sp.Pos
            For r As Integer = 0 To row - 1 : p += String.Join(ControlChars.Tab, g(r)).Length + 1 : Next
            If wholeRow Then Doc.Select(p, String.Join(ControlChars.Tab, g(row)).Length) : Return
            For c As Integer = 0 To col - 1 : p += g(row)(c).Length + 1 : Next
            Doc.Select(p, g(row)(col).Length)
        End Sub

        Public Sub [Select]()
            Dim sp = Doc.SpanOf(Me)
            Doc.Select(sp.Pos, sp.Len)
        End Sub

        ''' <summary>Splits the table above (Before) or below (After) the current row into two tables.</summary>
        Public Function Split(ByVal position As TableAddPosition) As Boolean
            Dim g = Grid(), at As Integer = Current().Y + If(position = TableAddPosition.AfterCurrentCell, 1, 0)
            If at <= 0 OrElse at >= g.Count Then Return False
            SetGrid(g.Take(at).ToList())
            Dim sp = Doc.SpanOf(Me), en As Integer = sp.Pos + sp.Len
            Doc.ReplaceText(en, 0, ControlChars.Lf & ControlChars.Lf)
            sp.Len = en - sp.Pos
            Doc.Insert(New Table(Doc), en + 2, Join(g.Skip(at).ToList()))
            ' The input position stays in the current row: the new table's first, or this one's last.
            If position = TableAddPosition.BeforeCurrentCell Then Doc.Select(en + 2, 0) Else SelectCells(at - 1, 0, False) : Doc.Select(Doc.SelectionStart, 0)
            Return True
        End Function
    End Class

    Public Class TableRow
        Private ReadOnly tb As Table
        Friend Sub New(ByVal tb As Table, ByVal row As Integer)
            Me.tb = tb : Me.Row = row + 1
        End Sub
        ''' <summary>Counted from 1.</summary>
        Public ReadOnly Property Row As Integer
        Public Sub [Select]()
            tb.SelectCells(Row - 1, 0, True)
        End Sub
    End Class

    Public Class TableCell
        Private ReadOnly tb As Table
        Friend Sub New(ByVal tb As Table, ByVal row As Integer, ByVal column As Integer)
            Me.tb = tb : Me.Row = row + 1 : Me.Column = column + 1
        End Sub
        ''' <summary>Counted from 1.</summary>
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public Sub [Select]()
            tb.SelectCells(Row - 1, Column - 1, False)
        End Sub
    End Class

    Public Class TableRowCollection
        Private ReadOnly tb As Table
        Friend Sub New(ByVal tb As Table)
            Me.tb = tb
        End Sub
        Public Function GetItem() As TableRow
            Return New TableRow(tb, tb.Current().Y)
        End Function
        ''' <summary>Adds count empty rows above or below the current row.</summary>
        Public Function Add(ByVal position As TableAddPosition, ByVal count As Integer) As Boolean
            Dim g = tb.Grid(), w As Integer = g.Max(Function(r) r.Count)
            g.InsertRange(tb.Current().Y + If(position = TableAddPosition.AfterCurrentCell, 1, 0), Enumerable.Range(0, count).Select(Function(i) Enumerable.Repeat("", w).ToList()))
            tb.SetGrid(g)
            Return True
        End Function
        Public Function Remove() As Boolean
            Dim g = tb.Grid()
            g.RemoveAt(tb.Current().Y)
            tb.SetGrid(g)
            Return True
        End Function
    End Class

    Public Class TableColumnCollection
        Private ReadOnly tb As Table
        Friend Sub New(ByVal tb As Table)
            Me.tb = tb
        End Sub
        ''' <summary>Adds an empty column left (Before) or right (After) of the current cell.</summary>
        Public Function Add(ByVal position As TableAddPosition) As Boolean
            Dim g = tb.Grid(), c As Integer = tb.Current().X + If(position = TableAddPosition.AfterCurrentCell, 1, 0)
            For Each r In g : r.Insert(Math.Min(c, r.Count), "") : Next
            tb.SetGrid(g)
            Return True
        End Function
        Public Function Remove() As Boolean
            Dim g = tb.Grid(), c As Integer = tb.Current().X
            For Each r In g : If c < r.Count Then r.RemoveAt(c)
            Next
            tb.SetGrid(g)
            Return True
        End Function
    End Class

    Public Class TableCellCollection
        Private ReadOnly tb As Table
        Friend Sub New(ByVal tb As Table)
            Me.tb = tb
        End Sub
        ''' <summary>The cell at the input position.</summary>
        Public Function GetItem() As TableCell
            Dim p As Point = tb.Current()
            Return New TableCell(tb, p.Y, p.X)
        End Function
    End Class

End Namespace
