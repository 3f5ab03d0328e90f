' Helpers that run code on the thread that owns a UI object. Raise calls each handler of a
' delegate, posting it without waiting when its target needs another thread, and calling it
' directly otherwise. InvokeControl runs an action on a control and waits for it to finish.
Imports System.ComponentModel

Public Module Invoke
    Public Sub Raise(ByVal [event] As [Delegate], ByVal data As Object())
        If [event] Is Nothing Then Exit Sub

        For Each obj As [Delegate] In [event].GetInvocationList()
            Dim sync As ISynchronizeInvoke = TryCast(obj.Target, ISynchronizeInvoke)
            If sync IsNot Nothing AndAlso sync.InvokeRequired Then
                ' Handlers posted here may still be running after Raise returns.
                sync.BeginInvoke(obj, data)
            Else
                obj.DynamicInvoke(data)
            End If
        Next
    End Sub

    ' Runs the action on the control's UI thread, directly when already there.
    Public Sub InvokeControl(Of T As Control)(ByVal control As T, ByVal action As Action(Of T))
        If control.InvokeRequired Then
            control.Invoke(action, control)
        Else
            action(control)
        End If
    End Sub
End Module
