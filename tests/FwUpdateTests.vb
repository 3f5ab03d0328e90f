Public Class FwUpdateTests
    Implements IDisposable

    Private Shared ReadOnly folder As String = Path.GetDirectoryName(GetType(FwUpdate.Form1).Assembly.Location)
    Private Shared ReadOnly settings As String = Path.Combine(folder, "settings.ini")
    Private ReadOnly shipped As Byte() = File.ReadAllBytes(settings)

    Private Function Start() As Running(Of FwUpdate.Form1)
        Return New Running(Of FwUpdate.Form1)(Sub() FwUpdate.My.MyApplication.Main(New String() {}))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        File.WriteAllBytes(settings, shipped)
    End Sub

    <Fact>
    Public Sub StartsWithDefaultTitleWithoutSettings()
        File.Delete(settings)
        Using app = Start()
            Assert.Equal("Firmware updater", app.Get(Function(f) f.Text))
        End Using
    End Sub
End Class
