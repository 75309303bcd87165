Imports DevExpress.XtraEditors
Imports EManager.EntityClasses

''' <summary>
''' The projects page: the project tasks along a time scale, one row a task in order of start, each
''' a bar from its start date to the end of its end date. The scale counts days, weeks or months
''' from the unit that holds the earliest start. A click selects a task, a double-click opens it.
''' </summary>
Public Class uiProjectTimeline

    Public Event OpenProject_Clicked()
    Public Event OpenProjectTask_Clicked(ByRef Task As ProjectoutsourceEntity)

    Private Const LabelWidth As Integer = 180, HeaderHeight As Integer = 28, RowHeight As Integer = 24, UnitWidth As Integer = 48
    Private TaskList As New CollectionClasses.ProjectoutsourceCollection
    Private Rows As New List(Of ProjectoutsourceEntity)
    Private Unit As DateInterval = DateInterval.Day
    Private First As Date = Date.Today
    Private Selected As ProjectoutsourceEntity

    ''' <summary>
    ''' Setting Nothing shows an empty time line.
    ''' </summary>
    Public Property Tasks() As CollectionClasses.ProjectoutsourceCollection
        Get
            Return TaskList
        End Get
        Set(ByVal Value As CollectionClasses.ProjectoutsourceCollection)
            If Value Is Nothing Then Value = New CollectionClasses.ProjectoutsourceCollection
            TaskList = Value
            Reshow()
        End Set
    End Property

    Public ReadOnly Property SelectedTask() As ProjectoutsourceEntity
        Get
            Return Selected
        End Get
    End Property

    Public Sub DayView()
        Unit = DateInterval.Day
        Reshow()
    End Sub

    Public Sub WeekView()
        Unit = DateInterval.WeekOfYear
        Reshow()
    End Sub

    Public Sub MonthView()
        Unit = DateInterval.Month
        Reshow()
    End Sub

    ''' <summary>
    ''' Lays the tasks out again after the list or a task's dates changed.
    ''' </summary>
    Public Sub Reshow()
        Rows = TaskList.Cast(Of ProjectoutsourceEntity)().OrderBy(Function(t) t.Startdate).ToList()
        If Not Rows.Contains(Selected) Then Selected = Nothing
        Dim Start As Date = If(Rows.Count = 0, Date.Today, Rows(0).Startdate.Date)
        ' Weeks start on Sunday, months on their first day.
        First = Start
        If Unit = DateInterval.WeekOfYear Then First = Start.AddDays(-Start.DayOfWeek)
        If Unit = DateInterval.Month Then First = New Date(Start.Year, Start.Month, 1)
        Dim Last As Date = If(Rows.Count = 0, Start, Rows.Max(Function(t) t.Enddate).Date)
        AutoScrollMinSize = New Size(CInt(Position(Last.AddDays(1))) + UnitWidth, HeaderHeight + Rows.Count * RowHeight)
        Invalidate()
    End Sub

    ''' <summary>
    ''' Where the day begins on the scale (scrolling aside).
    ''' </summary>
    Private Function Position(ByVal Day As Date) As Single
        Dim Units As Double = (Day.Date - First).TotalDays / If(Unit = DateInterval.WeekOfYear, 7, 1)
        If Unit = DateInterval.Month Then Units = DateDiff(DateInterval.Month, First, Day) + (Day.Day - 1) / Date.DaysInMonth(Day.Year, Day.Month)
        Return CSng(LabelWidth + Units * UnitWidth)
    End Function

    ''' <summary>
    ''' The task's bar (scrolling aside): from its start day to the end of its end day, in its row.
    ''' </summary>
    Private Function BarOf(ByVal Task As ProjectoutsourceEntity) As RectangleF
        Dim X As Single = Position(Task.Startdate)
        Return New RectangleF(X, HeaderHeight + Rows.IndexOf(Task) * RowHeight + 4, Math.Max(Position(Task.Enddate.Date.AddDays(1)) - X, 2), RowHeight - 8)
    End Function

    ''' <summary>
    ''' Draws the scale, one column a unit captioned by its first day, and each task's name and bar
    ''' as far as Width.
    ''' </summary>
    Private Sub Draw(ByVal g As Graphics, ByVal Width As Integer)
        Dim Bottom As Integer = HeaderHeight + Rows.Count * RowHeight
        Dim Day As Date = First
        Do While Position(Day) < Width
            g.DrawLine(Pens.LightGray, Position(Day), 0, Position(Day), Bottom)
            g.DrawString(Day.ToString(If(Unit = DateInterval.Month, "MMM yyyy", "d MMM")), Font, SystemBrushes.ControlText, Position(Day) + 2, 8)
            Day = DateAdd(Unit, 1, Day)
        Loop
        g.DrawLine(Pens.Gray, 0, HeaderHeight - 1, Width, HeaderHeight - 1)
        For Each Task As ProjectoutsourceEntity In Rows
            Dim Bar As RectangleF = BarOf(Task)
            g.DrawString(Task.Task, Font, SystemBrushes.ControlText, New RectangleF(4, Bar.Y, LabelWidth - 8, RowHeight))
            g.FillRectangle(If(Task Is Selected, Brushes.DarkOrange, Brushes.SteelBlue), Bar)
            g.DrawString(Task.Status, Font, Brushes.White, Bar)
        Next
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        e.Graphics.TranslateTransform(AutoScrollPosition.X, AutoScrollPosition.Y)
        Draw(e.Graphics, ClientSize.Width - AutoScrollPosition.X)
    End Sub

    ''' <summary>
    ''' Selects the task of the row clicked, or none below the rows or on the scale.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        Dim Y As Integer = e.Y - AutoScrollPosition.Y - HeaderHeight
        Selected = If(Y >= 0 AndAlso Y \ RowHeight < Rows.Count, Rows(Y \ RowHeight), Nothing)
        Invalidate()
    End Sub

    Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
        MyBase.OnDoubleClick(e)
        OpenItem()
    End Sub

    Public Sub OpenItem()
        If Selected IsNot Nothing Then RaiseEvent OpenProjectTask_Clicked(Selected)
    End Sub

    Public Sub OpenProjects()
        RaiseEvent OpenProject_Clicked()
    End Sub

    Public Sub DeleteSelected()
        If Selected Is Nothing Then Exit Sub
        If XtraMessageBox.Show(Me, "Are you sure you want to delete the Selected Project Task?", "Delete Confirm", MessageBoxButtons.YesNo) <> DialogResult.Yes Then Exit Sub
        Try
            If Not Selected.IsNew Then Selected.Delete()
            TaskList.Remove(Selected)
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, "Deletion Error")
        End Try
        Reshow()
    End Sub

    ''' <summary>
    ''' Prints the time line as shown, on one page, through the print preview.
    ''' </summary>
    Public Sub PrintTimeline()
        Try
            Using Document As New Printing.PrintDocument With {.DocumentName = "Project Timeline"}
                AddHandler Document.PrintPage, Sub(s As Object, e As Printing.PrintPageEventArgs)
                                                   e.Graphics.TranslateTransform(e.MarginBounds.Left, e.MarginBounds.Top)
                                                   Draw(e.Graphics, e.MarginBounds.Width)
                                               End Sub
                Using Preview As New PrintPreviewDialog With {.Document = Document}
                    Preview.ShowDialog(Me)
                End Using
            End Using
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Print Error")
        End Try
    End Sub

End Class
