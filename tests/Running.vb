Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' A program started the way its exe starts it (My.MyApplication.Main) on a UI thread of its own;
' the test works on its main form T from the test's thread.
Public Class Running(Of T As Form)
    Implements IDisposable

    Private ReadOnly thread As Thread
    Public ReadOnly Form As T

    Public Sub New(ByVal main As Action)
        thread = New Thread(Sub() main())
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        Dim found As T = Nothing
        Assert.True(Wait(Function()
                             found = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                             Return found IsNot Nothing AndAlso found.IsHandleCreated AndAlso found.Visible
                         End Function), "the main form did not open")
        Form = found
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

    ' A typed key, as the control gets it from the keyboard.
    Public Sub Type(ByVal control As Control, ByVal keys As String)
        Dim onKeyPress As MethodInfo = GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each key As Char In keys
            [Do](Sub(f) onKeyPress.Invoke(control, New Object() {New KeyPressEventArgs(key)}))
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Form.IsDisposed Then Post(Sub(f) f.Close())
        Assert.True(thread.Join(15000), "the program did not end")
    End Sub
End Class
