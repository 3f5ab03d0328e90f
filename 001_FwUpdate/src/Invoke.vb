Imports System.ComponentModel

Public Module Invoke
    Public Sub Raise(ByVal [event] As [Delegate], ByVal data As Object())
        If [event] Is Nothing Then Exit Sub

        For Each obj As [Delegate] In [event].GetInvocationList()
            Dim sync As ISynchronizeInvoke = TryCast(obj.Target, ISynchronizeInvoke)
            ' Handlers whose target needs another thread are queued with BeginInvoke; the rest run
            ' synchronously here.
            If sync IsNot Nothing AndAlso sync.InvokeRequired Then
                sync.BeginInvoke(obj, data)
            Else
                obj.DynamicInvoke(data)
            End If
        Next
    End Sub
End Module
