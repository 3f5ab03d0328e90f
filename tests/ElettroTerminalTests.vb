Public Class ElettroTerminalTests

    Private Function Start(ParamArray args As String()) As Running(Of ElettroTerminal.Form1)
        Return New Running(Of ElettroTerminal.Form1)(Sub() ElettroTerminal.My.MyApplication.Main(args))
    End Function

    <Fact>
    Public Sub StartsWithPrintableLogAndAboutBox()
        Using app = Start()
            Assert.IsType(Of ElettroTerminal.RichTextBoxPrintCtrl)(app.Form.RichTextBoxPrintCtrl1)
            app.Post(Sub(f) f.InformazionisuToolStripMenuItem.PerformClick())
            Dim about As ElettroTerminal.AboutBox1 = Nothing
            Assert.True(Running(Of ElettroTerminal.Form1).Wait(Function()
                                                                   about = Application.OpenForms.OfType(Of ElettroTerminal.AboutBox1)().FirstOrDefault()
                                                                   Return about IsNot Nothing AndAlso about.Visible
                                                               End Function))
            Assert.Equal("Informazioni su ElettroTerminal", about.Text)
            about.Invoke(Sub() about.OKButton.PerformClick())
            Assert.True(Running(Of ElettroTerminal.Form1).Wait(Function() about.IsDisposed))
        End Using
    End Sub
End Class
