' The program keeps its data folder and connection in shared fields, so test classes run one at a time.
Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports System.Windows.Forms
Imports Xunit

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

Friend Module UiThread
    ''' <summary>
    ''' Mono's Windows Forms hands every background worker's report to the first UI thread of the
    ''' process, so all windows of these tests live on one UI thread that keeps running and takes
    ''' over that role.
    ''' </summary>
    Friend ReadOnly Host As Form = StartUiThread()

    Private Function StartUiThread() As Form
        Dim Host As Form = Nothing
        Dim Ready As New ManualResetEventSlim()
        Dim T As New Thread(Sub()
                                Host = New Form
                                Dim Handle As IntPtr = Host.Handle
                                ' Mono keeps that thread's control in a shared field: it is made anew on this thread.
                                For Each F As FieldInfo In GetType(WindowsFormsSynchronizationContext).GetFields(BindingFlags.Static Or BindingFlags.NonPublic).Where(Function(x) x.FieldType Is GetType(Control))
                                    Dim Marshal As New Control
                                    Marshal.CreateControl()
                                    F.SetValue(Nothing, Marshal)
                                Next
                                Ready.Set()
                                Application.Run()
                            End Sub) With {.IsBackground = True}
        T.SetApartmentState(ApartmentState.STA)
        T.Start()
        Ready.Wait()
        Return Host
    End Function
End Module

Friend Module TestData
    ''' <summary>
    ''' Points the program's shared data folder and connection at the folder; the Database returned
    ''' makes the database there (SetupDatabase), as the program's start does.
    ''' </summary>
    Friend Function UseData(ByVal Folder As String) As EManager.Windows.Database
        EManager.Windows.Database.DirectoryPath = Folder
        EManager.Windows.Database.DataPath = Path.Combine(Folder, "ETIGERCONTENT.EZC")
        Dim Data As New EManager.Windows.Database
        EManager.HelperClasses.DbUtils.ActualConnectionString = Data.GetConnection
        Return Data
    End Function
End Module

''' <summary>
''' What the window tests share: a job run on the UI thread while a timer answers each modal window
''' (progress aside) with the next queued answer, as a user would, and clicks on the windows.
''' </summary>
Public MustInherit Class WindowTests
    Implements IDisposable
    ''' <summary>The test's own data folder; files named after it (archives) go with it.</summary>
    Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "window-" & Guid.NewGuid().ToString("N"))
    Protected ReadOnly Answers As New Queue(Of Action(Of Form))
    ''' <summary>The captions of the windows answered.</summary>
    Protected ReadOnly Seen As New List(Of String)

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        Try
            Directory.Delete(Folder, True)
            For Each Archive As String In Directory.GetFiles(Path.GetTempPath(), Path.GetFileName(Folder) & ".*")
                File.Delete(Archive)
            Next
        Catch
        End Try
    End Sub

    ''' <summary>Runs the job on the UI thread; every window is closed afterwards.</summary>
    Protected Sub RunUi(ByVal Job As Action)
        Dim Failure As ExceptionDispatchInfo = Nothing
        Dim Done As New ManualResetEventSlim()
        UiThread.Host.BeginInvoke(New MethodInvoker(Sub()
                                                        Dim Answering As New System.Windows.Forms.Timer With {.Interval = 50}
                                                        Dim Last As Form = Nothing
                                                        AddHandler Answering.Tick, Sub()
                                                                                       Dim Top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not TypeOf f Is EManager.Windows.dlgProgress)
                                                                                       If Top Is Nothing OrElse Top Is Last OrElse Answers.Count = 0 Then Return
                                                                                       Last = Top
                                                                                       Seen.Add(Top.Text)
                                                                                       Try
                                                                                           Answers.Dequeue()(Top)
                                                                                       Catch ex As Exception
                                                                                           If Failure Is Nothing Then Failure = ExceptionDispatchInfo.Capture(ex)
                                                                                           Top.Close()
                                                                                       End Try
                                                                                   End Sub
                                                        Answering.Start()
                                                        Try
                                                            Job()
                                                        Catch ex As Exception
                                                            Failure = ExceptionDispatchInfo.Capture(ex)
                                                        Finally
                                                            For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(w) w IsNot UiThread.Host).ToList()
                                                                f.Close()
                                                            Next
                                                            Answering.Dispose()
                                                            Done.Set()
                                                        End Try
                                                    End Sub))
        Assert.True(Done.Wait(TimeSpan.FromMinutes(3)), "the window hung after: " & String.Join(", ", Seen))
        If Failure IsNot Nothing Then Failure.Throw()
    End Sub

    ''' <summary>Lets the windows work for a moment.</summary>
    Protected Shared Sub Pump()
        For i As Integer = 1 To 20
            Application.DoEvents()
            Thread.Sleep(10)
        Next
    End Sub

    ''' <summary>A property or field of the window or control, public or not.</summary>
    Protected Shared Function Member(ByVal Owner As Object, ByVal Name As String) As Object
        Dim Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        Dim P As PropertyInfo = Owner.GetType().GetProperty(Name, Flags)
        Return If(P IsNot Nothing, P.GetValue(Owner, Nothing), Owner.GetType().GetField(Name, Flags).GetValue(Owner))
    End Function

    ''' <summary>
    ''' Clicks a ribbon or bar item of the window (or selects a ribbon page) and lets the window work.
    ''' </summary>
    Protected Shared Sub Click(ByVal Window As Form, ByVal Item As String)
        Dim Target As Object = Member(Window, Item)
        If TypeOf Target Is DevExpress.XtraBars.Ribbon.RibbonPage Then
            DirectCast(Member(Window, "RibbonControl"), DevExpress.XtraBars.Ribbon.RibbonControl).SelectedPage = Target
        Else
            GetType(DevExpress.XtraBars.BarItem).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Target, {Nothing})
        End If
        Pump()
    End Sub

    Protected Shared Function All(ByVal Parent As Control) As IEnumerable(Of Control)
        Return Parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(All(c)))
    End Function

    ''' <summary>Presses the button with that caption (its access key and case aside).</summary>
    Protected Shared Sub Press(ByVal Window As Control, ByVal Caption As String)
        All(Window).OfType(Of Button)().First(Function(b) String.Equals(b.Text.Replace("&", ""), Caption, StringComparison.OrdinalIgnoreCase)).PerformClick()
        Pump()
    End Sub

    ''' <summary>Types the file name into a file dialog and presses its Save/Open button.</summary>
    Protected Shared Sub ChooseFile(ByVal Window As Form, ByVal FileName As String)
        Window.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = FileName
        Window.AcceptButton.PerformClick()
    End Sub

    ''' <summary>The grid of a list view.</summary>
    Protected Shared Function Grid(ByVal View As Control) As DataGridView
        Return DirectCast(Member(View, "GridControl1"), DataGridView)
    End Function

    Protected Shared Function Saved(Of T As EManager.EntityClasses.DocumentEntity)(ByVal Document As T, ByVal Name As String) As T
        Document.Name = Name
        Document.Save()
        Return Document
    End Function

    Protected Shared Function Rows(Of T)(ByVal View As Control) As List(Of T)
        Return Grid(View).Rows.Cast(Of DataGridViewRow)().Select(Function(r) CType(r.DataBoundItem, T)).ToList()
    End Function

    ''' <summary>Focuses the first of the rows and selects them all.</summary>
    Protected Shared Sub SelectRows(ByVal View As Control, ByVal ParamArray Indexes() As Integer)
        Grid(View).CurrentCell = Grid(View).Rows(Indexes(0)).Cells(0)
        For Each i As Integer In Indexes
            Grid(View).Rows(i).Selected = True
        Next
    End Sub
End Class
