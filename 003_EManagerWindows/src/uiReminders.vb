Imports DevExpress.XtraEditors
Imports EManager.EntityClasses

''' <summary>
''' The reminders page: a grid of the reminders that fall in the current day, week, work week or
''' month by their start and end. New and Open edit a reminder in a small form and save it on OK;
''' edits made in the grid are saved by SaveChanges.
''' </summary>
Public Class uiReminders

    Private Reminders As New CollectionClasses.ReminderCollection
    Private RangeStart As Date = Date.Today
    Private RangeEnd As Date = Date.Today.AddDays(1)
    Private RangeCaption As String = "{0:D}"

    Public Property ReminderList() As CollectionClasses.ReminderCollection
        Get
            Return Reminders
        End Get
        Set(ByVal Value As CollectionClasses.ReminderCollection)
            Reminders = Value
            ShowRange(RangeStart, RangeEnd, RangeCaption)
        End Set
    End Property

    Public Sub SetDayView()
        ShowRange(Date.Today, Date.Today.AddDays(1), "{0:D}")
    End Sub

    ''' <summary>
    ''' The week runs from Sunday; the work week from Monday to Friday.
    ''' </summary>
    Public Sub SetWeekView()
        Dim First As Date = Date.Today.AddDays(-Date.Today.DayOfWeek)
        ShowRange(First, First.AddDays(7), "Week of {0:D}")
    End Sub

    Public Sub SetWorkWeekView()
        Dim First As Date = Date.Today.AddDays(-((Date.Today.DayOfWeek + 6) Mod 7))
        ShowRange(First, First.AddDays(5), "Work week of {0:D}")
    End Sub

    Public Sub SetMonthView()
        Dim First As New Date(Date.Today.Year, Date.Today.Month, 1)
        ShowRange(First, First.AddMonths(1), "{0:MMMM yyyy}")
    End Sub

    ''' <summary>
    ''' Shows, by start, the reminders that begin before Till and end at From or later.
    ''' </summary>
    Private Sub ShowRange(ByVal From As Date, ByVal Till As Date, ByVal Caption As String)
        RangeStart = From
        RangeEnd = Till
        RangeCaption = Caption
        Dim Shown As New CollectionClasses.ReminderCollection
        For Each Reminder As ReminderEntity In Reminders.Cast(Of ReminderEntity)().OrderBy(Function(r) r.Startdate)
            If Reminder.Startdate < Till AndAlso Reminder.Enddate >= From Then Shown.Add(Reminder)
        Next
        GridControl1.DataSource = Shown
        lblRange.Text = String.Format(Caption, From)
    End Sub

    Private Sub Reshow()
        ShowRange(RangeStart, RangeEnd, RangeCaption)
    End Sub

    Private Function SelectedReminder() As ReminderEntity
        If GridView1.SelectedRowsCount = 0 Then Return Nothing
        Return DirectCast(GridView1.GetRow(GridView1.FocusedRowHandle), ReminderEntity)
    End Function

    ''' <summary>
    ''' A new reminder starts at the next full hour and lasts an hour.
    ''' </summary>
    Public Sub NewReminder()
        Dim Reminder As New ReminderEntity
        Reminder.Startdate = Date.Today.AddHours(Date.Now.Hour + 1)
        Reminder.Enddate = Reminder.Startdate.AddHours(1)
        If EditReminder(Reminder) Then
            Reminders.Add(Reminder)
            Reshow()
        End If
    End Sub

    Public Sub OpenReminder()
        Dim Reminder As ReminderEntity = SelectedReminder()
        If Reminder IsNot Nothing AndAlso EditReminder(Reminder) Then Reshow()
    End Sub

    Public Sub DeleteReminders()
        If GridView1.SelectedRowsCount = 0 Then Exit Sub
        If XtraMessageBox.Show(Me, "Are you sure you want to delete the Selected Reminders?", "Delete Confirm", MessageBoxButtons.YesNo) <> DialogResult.Yes Then Exit Sub
        ' Entities are copied out first, because removing rows shifts the grid's row handles.
        Dim Selected As List(Of ReminderEntity) = GridView1.GetSelectedRows().Select(Function(h) DirectCast(GridView1.GetRow(h), ReminderEntity)).ToList()
        Try
            For Each Reminder As ReminderEntity In Selected
                If Not Reminder.IsNew Then Reminder.Delete()
                Reminders.Remove(Reminder)
            Next
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, "Deletion Error")
        End Try
        Reshow()
    End Sub

    ''' <summary>
    ''' Saves the edits made in the grid, the cell being edited included.
    ''' </summary>
    Public Sub SaveChanges()
        Try
            GridView1.UpdateCurrentRow()
            Reminders.SaveMulti()
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, "Save Error")
        End Try
        Reshow()
    End Sub

    ''' <summary>
    ''' Shows the reminder in a small form; OK copies the fields back and saves the reminder.
    ''' </summary>
    Private Function EditReminder(ByVal Reminder As ReminderEntity) As Boolean
        Dim Pattern As Globalization.DateTimeFormatInfo = Globalization.CultureInfo.CurrentCulture.DateTimeFormat
        Dim Subject As New TextBox With {.Text = Reminder.Subject}
        Dim Place As New TextBox With {.Text = Reminder.Location}
        Dim Starts As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = Pattern.ShortDatePattern & " " & Pattern.ShortTimePattern, .Value = Reminder.Startdate}
        Dim Ends As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = Starts.CustomFormat, .Value = Reminder.Enddate}
        Dim Description As New TextBox With {.Text = Reminder.Description, .Multiline = True}
        Dim OK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(210, 215)}
        Dim Cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(295, 215)}
        Using Form As New Form With {.Text = "Reminder", .FormBorderStyle = FormBorderStyle.FixedDialog, .MinimizeBox = False, .MaximizeBox = False, .ShowInTaskbar = False, .StartPosition = FormStartPosition.CenterParent, .ClientSize = New Size(380, 250), .AcceptButton = OK, .CancelButton = Cancel}
            Dim Fields() As Control = {Subject, Place, Starts, Ends, Description}
            Dim Captions() As String = {"Subject", "Location", "Start", "End", "Description"}
            For i As Integer = 0 To Fields.Length - 1
                Form.Controls.Add(New Label With {.Text = Captions(i), .Location = New Point(10, 13 + i * 30), .AutoSize = True})
                Fields(i).Name = Captions(i)
                Fields(i).SetBounds(90, 10 + i * 30, 280, If(i = 4, 75, 20))
                Form.Controls.Add(Fields(i))
            Next
            Form.Controls.AddRange(New Control() {OK, Cancel})
            If Form.ShowDialog(Me) <> DialogResult.OK Then Return False
            Reminder.Subject = Subject.Text
            Reminder.Location = Place.Text
            Reminder.Startdate = Starts.Value
            Reminder.Enddate = Ends.Value
            Reminder.Description = Description.Text
        End Using
        Try
            Reminder.Save()
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, "Save Error")
        End Try
        Return True
    End Function

    Private Sub GridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.DoubleClick
        OpenReminder()
    End Sub

End Class
