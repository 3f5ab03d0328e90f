Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' A program started the way its exe starts it (My.MyApplication.Main) on a UI thread of its own;
' the test works on its main form T from the test's thread.
Public Class Running(Of T As Form)
    Implements IDisposable

    Private ReadOnly thread As Thread
    Private Shared ReadOnly onKeyPress As MethodInfo = GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance)
    Public Form As T

    Public Sub New(ByVal main As Action)
        ' The program's message loop goes idle once its main form has loaded and shown.
        thread = New Thread(Sub()
                                UseThisThreadForPosts()
                                AddHandler Application.Idle, Sub()
                                                                 If Form Is Nothing Then Form = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                                                             End Sub
                                main()
                            End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        Check(Wait(Function() Form IsNot Nothing), "the main form did not open")
    End Sub

    ' An assertion made before the test holds the program in a Using: on a failure the program
    ' ends first, so that it is not left running beside the next one.
    Public Sub Check(ByVal ok As Boolean, ByVal message As String)
        If Not ok Then Dispose()
        Assert.True(ok, message)
    End Sub

    ' Mono's WindowsFormsSynchronizationContext posts (BackgroundWorker's completion, for one)
    ' through one control made on the first UI thread of the process; each program here runs on a
    ' UI thread of its own, so that control is made anew on it.
    Private Shared Sub UseThisThreadForPosts()
        Dim invokeControl As FieldInfo = GetType(WindowsFormsSynchronizationContext).GetField("invoke_control", BindingFlags.NonPublic Or BindingFlags.Static)
        If invokeControl Is Nothing Then Return
        Dim control As New Control()
        control.CreateControl()
        invokeControl.SetValue(Nothing, control)
    End Sub

    ' Polls the condition for up to the given seconds.
    Public Shared Function Wait(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 10) As Boolean
        Dim limit As Date = Now.AddSeconds(seconds)
        Do Until condition()
            If Now > limit Then Return False
            System.Threading.Thread.Sleep(100)
        Loop
        Return True
    End Function

    Public Function [Get](Of R)(ByVal read As Func(Of T, R)) As R
        Return CType(Form.Invoke(read, Form), R)
    End Function

    Public Sub [Do](ByVal action As Action(Of T))
        Form.Invoke(action, Form)
    End Sub

    ' For an action that opens a modal window: it does not wait.
    Public Sub Post(ByVal action As Action(Of T))
        Form.BeginInvoke(action, Form)
    End Sub

    Public Function WaitFor(ByVal condition As Func(Of T, Boolean), Optional ByVal seconds As Integer = 10) As Boolean
        Return Wait(Function() [Get](condition), seconds)
    End Function

    ' A typed key, as the control gets it from the keyboard; True when the program handled it.
    Public Function Key(ByVal control As Control, ByVal c As Char) As Boolean
        Dim e As New KeyPressEventArgs(c)
        [Do](Sub(f) onKeyPress.Invoke(control, New Object() {e}))
        Return e.Handled
    End Function

    Public Sub Type(ByVal control As Control, ByVal keys As String)
        For Each c As Char In keys
            Key(control, c)
        Next
    End Sub

    ' Another window of the program, found by its title.
    Public Shared Function Window(ByVal title As String) As Form
        Dim found As Form = Nothing
        Assert.True(Wait(Function()
                             found = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(w) w.Text = title AndAlso w.Visible)
                             Return found IsNot Nothing
                         End Function, 30), title & " did not open")
        Return found
    End Function

    Public Shared Sub Click(ByVal window As Control, ByVal button As String)
        window.Invoke(Sub() window.Controls.OfType(Of Button)().First(Function(b) b.Text = button).PerformClick())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Windows left open close too, dialogs first.
        For Each window As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
            If window.IsHandleCreated Then window.BeginInvoke(New MethodInvoker(AddressOf window.Close))
        Next
        ' Under Mono the message loop at times runs on after the main form has closed (seen after
        ' a print preview); that thread is then ended, as no other program can start beside it.
        If Not thread.Join(10000) Then thread.Abort()
        Assert.True(thread.Join(10000), "the program did not end")
    End Sub
End Class
