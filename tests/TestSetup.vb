' The program keeps its data folder and connection in shared fields, so test classes run one at a time.
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms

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
