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
        Dim Reminder As ReminderEntity = GridRows.Focused(Of ReminderEntity)(GridView1)
        If Reminder IsNot Nothing AndAlso EditReminder(Reminder) Then Reshow()
    End Sub

    Public Sub DeleteReminders()
        GridRows.DeleteSelected(Me, GridView1, Reminders, "Reminders")
        Reshow()
    End Sub

    ''' <summary>
    ''' Saves the edits made in the grid, the cell being edited included.
    ''' </summary>
    Public Sub SaveChanges()
        GridRows.SaveAll(GridView1, Reminders)
        Reshow()
    End Sub

    ''' <summary>
    ''' Shows the reminder in a small form; OK copies the fields back and saves the reminder.
    ''' True when it was saved.
    ''' </summary>
    Private Function EditReminder(ByVal Reminder As ReminderEntity) As Boolean
        Dim Pattern As Globalization.DateTimeFormatInfo = Globalization.CultureInfo.CurrentCulture.DateTimeFormat
        Dim Subject As New TextBox With {.Text = Reminder.Subject}
        Dim Place As New TextBox With {.Text = Reminder.Location}
        Dim Starts As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = Pattern.ShortDatePattern & " " & Pattern.ShortTimePattern, .Value = Reminder.Startdate}
        Dim Ends As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = Starts.CustomFormat, .Value = Reminder.Enddate}
        Dim Description As New TextBox With {.Text = Reminder.Description, .Multiline = True}
        If Not dlgFields.Ask(Me, "Reminder", {"Subject", "Location", "Start", "End", "Description"}, {Subject, Place, Starts, Ends, Description}) Then Return False
        Reminder.Subject = Subject.Text
        Reminder.Location = Place.Text
        Reminder.Startdate = Starts.Value
        Reminder.Enddate = Ends.Value
        Reminder.Description = Description.Text
        Try
            Reminder.Save()
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, "Save Error")
            Return False
        End Try
        Return True
    End Function

    Private Sub GridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.DoubleClick
        OpenReminder()
    End Sub

End Class
