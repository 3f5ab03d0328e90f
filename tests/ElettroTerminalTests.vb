Imports System.Drawing

''' <summary>
''' Each test runs ElettroTerminal's own Main on the form's thread and drives Form1 through Running,
''' reading results back from the log control. The port named by SERIAL_DEVICE echoes every byte, so
''' whatever the form sends comes back and is logged as received.
''' </summary>
Public Class ElettroTerminalTests

    ' The serial board's stand-in, which echoes every byte back.
    Private Shared ReadOnly port As String = Environment.GetEnvironmentVariable("SERIAL_DEVICE")
    ''' <summary>
    ''' A new random folder under the temp path for each test-class instance, holding the missing
    ''' port path and the saved logs so tests never share files.
    ''' </summary>
    Private ReadOnly work As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName

    ''' <summary>
    ''' Arguments go to Main as they would on the command line; with none the form starts
    ''' unconnected, on the port and baud it restores.
    ''' </summary>
    Private Function Start(ParamArray args As String()) As Running(Of ElettroTerminal.Form1)
        Return New Running(Of ElettroTerminal.Form1)(Sub() ElettroTerminal.My.MyApplication.Main(args))
    End Function

    ''' <summary>
    ''' /COM and /BAUD make the form open the port by itself; Check fails the test with the whole
    ''' log as message if "is open." never shows.
    ''' </summary>
    Private Function Connected() As Running(Of ElettroTerminal.Form1)
        Dim app = Start("/COM:" & port, "/BAUD:9600")
        app.Check(WaitForLog(app, "is open."), Log(app))
        Return app
    End Function

    Private Shared Function Log(ByVal app As Running(Of ElettroTerminal.Form1)) As String
        Return app.Get(Function(f) f.RichTextBoxPrintCtrl1.Text)
    End Function

    Private Shared Function WaitForLog(ByVal app As Running(Of ElettroTerminal.Form1), ByVal text As String) As Boolean
        ' Polls the log until it contains the text or WaitFor gives up, returning False instead of
        ' throwing, so callers pass the log as the failure message.
        Return app.WaitFor(Function(f) f.RichTextBoxPrintCtrl1.Text.Contains(text))
    End Function

    ' The colour the log shows the text in.
    Private Shared Function ColorOf(ByVal app As Running(Of ElettroTerminal.Form1), ByVal text As String) As Color
        ' Selects the first occurrence of the text and reads the selection's colour, so only that
        ' occurrence is checked and the control's selection is left changed.
        Return app.Get(Function(f)
                           f.RichTextBoxPrintCtrl1.Select(f.RichTextBoxPrintCtrl1.Text.IndexOf(text), text.Length)
                           Return f.RichTextBoxPrintCtrl1.SelectionColor
                       End Function)
    End Function

    ' The board sends these bytes (written to the port, they come back through its echo).
    Private Shared Sub Board(ByVal bytes As String)
        ' The port is opened as a plain file for writing, not through a serial API; the echo turns
        ' the written bytes into input for the form.
        Using stream As New FileStream(port, FileMode.Open, FileAccess.Write)
            ' ASCII keeps control characters such as ChrW(12) as single bytes; anything above 127
            ' would be sent as '?'.
            Dim data As Byte() = System.Text.Encoding.ASCII.GetBytes(bytes)
            stream.Write(data, 0, data.Length)
        End Using
    End Sub

    Private Shared Function Stty(ByVal device As String) As String
        ' stty prints only the line speed of the device, for example "9600", which checks the real
        ' port setting rather than the form's own state.
        Dim info As New ProcessStartInfo("stty", "-F " & device & " speed")
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Return Process.Start(info).StandardOutput.ReadToEnd().Trim()
    End Function

    <Fact>
    Public Sub StartsWithPrintableLogAndAboutBox()
        Using app = Start()
            Assert.IsType(Of ElettroTerminal.RichTextBoxPrintCtrl)(app.Form.RichTextBoxPrintCtrl1)
            ' Posted rather than done, so the test can go on to find the modal about box and press
            ' its OK button.
            app.Post(Sub(f) f.InformazionisuToolStripMenuItem.PerformClick())
            Dim about As Form = Running(Of ElettroTerminal.Form1).Window("Informazioni su ElettroTerminal")
            Running(Of ElettroTerminal.Form1).Click(about, "&OK")
            Assert.True(Running(Of ElettroTerminal.Form1).Wait(Function() about.IsDisposed))
        End Using
    End Sub

    <Fact>
    Public Sub UsageBoxShowsAndEnds()
        ' Started as a separate mono process because /? shows a modal usage box that would block
        ' an in-process Main.
        Dim terminal = Process.Start("mono", "ElettroTerminal.exe /?")
        ' The box, found by its title, is answered with Return until the program ends.
        Dim answer As New ProcessStartInfo("xdotool", "search --name ^Commands$ key --window %1 Return")
        answer.UseShellExecute = False
        Dim shown As Boolean
        ' Each pass asks xdotool to press Return in a window titled exactly "Commands", then waits
        ' up to a second for the program to end. shown latches True once xdotool finds the window,
        ' exit code 0, so the box is proved shown even if the program ends on that press.
        Assert.True(Running(Of ElettroTerminal.Form1).Wait(Function()
                                                               Dim xdotool = Process.Start(answer)
                                                               xdotool.WaitForExit()
                                                               shown = shown OrElse xdotool.ExitCode = 0
                                                               Return terminal.WaitForExit(1000)
                                                           End Function, 30))
        Assert.True(shown)
        Assert.Equal(0, terminal.ExitCode)
    End Sub

    <Fact>
    Public Sub ConnectsByItselfWithComAndBaud()
        Using app = Connected()
            Assert.Contains("Port " & port & " 9600 is open.", Log(app))
            ' Status messages such as the open notice are drawn in MediumBlue, not in the
            ' received-text colour.
            Assert.Equal(Color.MediumBlue, ColorOf(app, "is open."))
            Assert.Equal("Ready", app.Get(Function(f) f.StatusConnection.Text))
            ' The baud from /BAUD reached the device itself.
            Assert.Equal("9600", Stty(port))
        End Using
    End Sub

    <Fact>
    Public Sub RestoresComAndBaudOfTheLastCloseByEsci()
        Using app = Start()
            ' COM0 is what the form restores here, since no test's close by Esci changes the port
            ' name.
            Assert.Equal("COM0", app.Get(Function(f) f.ComModem.Text))
            app.Do(Sub(f) f.BaudModem.SelectedItem = "19200")
            ' Closing by the Esci menu is what stores the port and baud; the second start must
            ' read them back.
            app.Do(Sub(f) f.EsciToolStripMenuItem.PerformClick())
            Assert.True(Running(Of ElettroTerminal.Form1).Wait(Function() app.Form.IsDisposed))
        End Using
        Using app = Start()
            Assert.Equal("COM0", app.Get(Function(f) f.ComModem.Text))
            Assert.Equal("19200", app.Get(Function(f) f.BaudModem.Text))
        End Using
    End Sub

    <Fact>
    Public Sub ConnettiAndDisconnettiOpenAndClosePort()
        Using app = Start()
            app.Do(Sub(f) f.BaudModem.SelectedItem = "4800")
            app.Do(Sub(f) f.ConnettiToolStripButton.PerformClick())
            Assert.Contains("Port COM0 4800 is open.", Log(app))
            Assert.Equal("Ready", app.Get(Function(f) f.StatusConnection.Text))
            ' While the port is open, both the port box and Connetti are disabled, so the port
            ' cannot be changed or opened twice.
            Assert.False(app.Get(Function(f) f.ComModem.Enabled OrElse f.ConnettiToolStripButton.Enabled))
            ' Choosing a baud while connected reconfigures the open port at once; stty on COM0
            ' reads the new 115200.
            app.Do(Sub(f) f.BaudModem.SelectedItem = "115200")
            Assert.Equal("115200", Stty("COM0"))

            app.Do(Sub(f) f.DisconnettiToolStripButton.PerformClick())
            Assert.Contains("Port closed.", Log(app))
            Assert.Equal(Color.MediumBlue, ColorOf(app, "Port closed."))
            ' After disconnecting, the status reads Busy again and the controls are re-enabled for
            ' a new connection.
            Assert.Equal("Busy", app.Get(Function(f) f.StatusConnection.Text))
            Assert.True(app.Get(Function(f) f.ComModem.Enabled AndAlso f.ConnettiToolStripButton.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub BadPortEndsDisconnectedWithTheErrorInRed()
        ' A path inside the fresh folder that does not exist, so opening the port fails.
        Using app = Start("/COM:" & Path.Combine(work, "none"), "/BAUD:9600")
            Assert.True(WaitForLog(app, "Port closed."), Log(app))
            ' The first line of the log, up to the first LF, is the error message itself.
            Dim errorLine As String = Log(app).Split(ChrW(10))(0)
            Assert.NotEqual("", errorLine)
            Assert.Equal(Color.Crimson, ColorOf(app, errorLine))
            ' After a failure the form is left as if disconnected: Connetti on, Disconnetti off.
            Assert.True(app.Get(Function(f) f.ConnettiToolStripButton.Enabled AndAlso Not f.DisconnettiToolStripButton.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub TypedKeysShowOnlyAsTheBoardEchoesThem()
        Using app = Connected()
            ' Typed keys go to the port only; they reach the log just through the echo.
            app.Type(app.Form.RichTextBoxPrintCtrl1, "hello")
            Assert.True(WaitForLog(app, "hello"), Log(app))
            ' The pause lets any second copy arrive. Splitting on "hello" gives one more piece
            ' than occurrences, so 2 pieces, such as ["", ""], means exactly one copy and no local
            ' echo.
            Threading.Thread.Sleep(500)
            Assert.Equal(1, Log(app).Split(New String() {"hello"}, StringSplitOptions.None).Length - 1)
        End Using
    End Sub

    <Fact>
    Public Sub ReceivingHandlesControlCodes()
        Using app = Connected()
            ' Every change to the log is made on the UI thread, never on the read worker's.
            Dim offThread As Boolean
            ' TextChanged records whether any change ran off the UI thread; OrElse keeps the flag
            ' True once it has been set.
            app.Do(Sub(f) AddHandler f.RichTextBoxPrintCtrl1.TextChanged, Sub() offThread = offThread OrElse f.InvokeRequired)
            ' Traced: FF wipes "old" but stays in the text, giving ChrW(12); then "a"; NUL, BEL
            ' and BS are dropped, and "x" after the backspace too; "bc" follows, LF is dropped and
            ' "d" ends the first line; each CR starts "one", "two", "!".
            Board("old" & ChrW(12) & "a" & ChrW(0) & ChrW(7) & ChrW(8) & "xbc" & ChrW(10) & "d" & vbCr & "one" & vbCr & "two" & vbCr & "!")
            Assert.True(WaitForLog(app, "!"), Log(app))
            ' Form feed cleared the log; NUL, BEL, BS and LF, and the byte after the backspace, are
            ' not shown; a CR starts a new line.
            Assert.Equal(New String() {ChrW(12) & "abcd", "one", "two", "!"}, app.Get(Function(f) f.RichTextBoxPrintCtrl1.Lines))
            Assert.False(offThread)
        End Using
    End Sub

    <Fact>
    Public Sub HexPaneShowsTheBytes()
        Using app = Connected()
            ' The Esa button uncollapses the second split panel, the hex pane.
            app.Do(Sub(f) f.ToolStripEsa.PerformClick())
            Assert.False(app.Get(Function(f) f.SplitContainer1.Panel2Collapsed))
            Board("A" & ChrW(10) & "B")
            Assert.True(app.WaitFor(Function(f) f.RichTextBox1.Text.Contains("42.B")))
            ' Each byte shows as two hex digits, a dot, the character or "." for a control byte,
            ' then three spaces; after the LF byte 0A the pane breaks the line. CRs are removed
            ' before comparing, so only that break counts.
            Assert.Equal("41.A   0A..   " & vbLf & "42.B   ", app.Get(Function(f) f.RichTextBox1.Text.Replace(vbCr, "")))
        End Using
    End Sub

    <Fact>
    Public Sub RepeaterSendsTheTextEveryInterval()
        Using app = Connected()
            app.Do(Sub(f) f.RipetitoreToolStripMenuItem.PerformClick())
            Assert.True(app.Get(Function(f) f.ToolStrip3.Visible))
            ' The bar lies inside the window, and the text box has room to be typed into.
            Assert.True(app.Get(Function(f) f.ToolStrip3.Parent.Bottom <= f.ToolStripContainer1.ClientSize.Height))
            Assert.True(app.Get(Function(f) f.ToolStripTextBox1.Width >= 100))
            ' The interval box's inner control is probed key by key: a letter gets one answer from
            ' Key, while a digit, a comma and a backspace, all needed to type an interval, get the
            ' other.
            Dim box As Control = app.Form.ToolStripTextBox2.Control
            Assert.True(app.Key(box, "a"c))
            Assert.False(app.Key(box, "5"c) OrElse app.Key(box, ","c) OrElse app.Key(box, ChrW(8)))

            ' Nothing starts without text or with a zero interval.
            app.Do(Sub(f) f.ToolStripTextBox2.Text = "1")
            app.Do(Sub(f) f.ToolStripButton1.PerformClick())
            app.Do(Sub(f) f.ToolStripTextBox1.Text = "ping")
            app.Do(Sub(f) f.ToolStripTextBox2.Text = "0")
            app.Do(Sub(f) f.ToolStripButton1.PerformClick())
            Assert.Equal("Start", app.Get(Function(f) f.ToolStripButton1.Text))

            app.Do(Sub(f) f.ToolStripTextBox2.Text = "1")
            app.Do(Sub(f) f.ToolStripButton1.PerformClick())
            Assert.Equal("Stop", app.Get(Function(f) f.ToolStripButton1.Text))
            ' Main placement means the button sits on the bar itself, not in its overflow menu, so
            ' it can be clicked.
            Assert.Equal(ToolStripItemPlacement.Main, app.Get(Function(f) f.ToolStripButton1.Placement))
            ' More than three pieces means at least three "ping"s have come back, so the text is
            ' sent repeatedly, not once.
            Assert.True(app.WaitFor(Function(f) f.RichTextBoxPrintCtrl1.Text.Split(New String() {"ping"}, StringSplitOptions.None).Length > 3), Log(app))
            app.Do(Sub(f) f.ToolStripButton1.PerformClick())
            Assert.Equal("Start", app.Get(Function(f) f.ToolStripButton1.Text))
        End Using
    End Sub

    <Fact>
    Public Sub IncollaSendsTheClipboard()
        Using app = Connected()
            ' Clipboard calls need an STA thread, so they run on the form's UI thread.
            app.Do(Sub(f) Clipboard.SetText("pasted"))
            app.Do(Sub(f) f.IncollaToolStripButton.PerformClick())
            Assert.True(WaitForLog(app, "pasted"), Log(app))
        End Using
    End Sub

    <Fact>
    Public Sub ContextMenuCopiesAllAndNuovoClears()
        Using app = Connected()
            Board("copy me")
            Assert.True(WaitForLog(app, "copy me"))
            app.Do(Sub(f) f.RichTextBoxPrintCtrl1.ContextMenuStrip.Items("ToolStripMenuItem3").PerformClick())
            ' The two context-menu items, clicked in this order, must leave the whole log, exactly
            ' as the control holds it, on the clipboard.
            app.Do(Sub(f) f.RichTextBoxPrintCtrl1.ContextMenuStrip.Items("ToolStripMenuItem1").PerformClick())
            Assert.Equal(Log(app), app.Get(Function(f) Clipboard.GetText()))

            app.Post(Sub(f) f.NuovoToolStripButton.PerformClick())
            ' Nuovo asks for confirmation in a box titled "Nuovo foglio"; only after Yes is the
            ' log emptied.
            Running(Of ElettroTerminal.Form1).Click(Running(Of ElettroTerminal.Form1).Window("Nuovo foglio"), "Yes")
            Assert.True(app.WaitFor(Function(f) f.RichTextBoxPrintCtrl1.TextLength = 0))
        End Using
    End Sub

    <Fact>
    Public Sub SavesRtfOrTextByFilterIndexAndAutosaves()
        Using app = Connected()
            Board("saved line")
            Assert.True(WaitForLog(app, "saved line"))
            Dim rtf As String = Path.Combine(work, "log.rtf")
            Dim txt As String = Path.Combine(work, "log.txt")
            ' No dialog is answered here, so Salva writes straight to the name preset on
            ' SaveFileDialog1.
            app.Do(Sub(f) f.SaveFileDialog1.FileName = rtf)
            app.Do(Sub(f) f.SalvaToolStripButton.PerformClick())
            Assert.StartsWith("{\rtf", File.ReadAllText(rtf))
            Assert.Contains("saved line", File.ReadAllText(rtf))
            app.Do(Sub(f) f.SaveFileDialog1.FileName = txt)
            ' FilterIndex 1, the starting one, saves RTF; 2 saves plain text, read back as UTF-16
            ' because that is how the file is written.
            app.Do(Sub(f) f.SaveFileDialog1.FilterIndex = 2)
            app.Do(Sub(f) f.SalvaToolStripButton.PerformClick())
            Dim text As String = File.ReadAllText(txt, System.Text.Encoding.Unicode)
            Assert.Contains("saved line", text)
            Assert.DoesNotContain("{\rtf", text)

            ' Strumenti > Scrivi direttamente su file: the dialog's choice, then a save at each new line.
            Dim auto As String = Path.Combine(work, "auto.txt")
            app.Post(Sub(f) f.PersonalizzaToolStripMenuItem.PerformClick())
            Dim dialog As Form = Running(Of ElettroTerminal.Form1).Window("Save As")
            ' The file-name box is taken to be the one ComboBox of exactly that type with no items
            ' in its list.
            dialog.Invoke(Sub() dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.Items.Count = 0).Text = auto)
            Running(Of ElettroTerminal.Form1).Click(dialog, "Save")
            ' Autosave turning True and the file appearing show the dialog's choice was taken.
            Assert.True(app.WaitFor(Function(f) f.Autosave AndAlso File.Exists(auto)))
            ' The CRLF ends a line, which triggers the save to the chosen file.
            Board("auto line" & vbCrLf)
            Assert.True(app.WaitFor(Function(f) File.ReadAllText(auto, System.Text.Encoding.Unicode).Contains("auto line")))
        End Using
    End Sub

    <Fact>
    Public Sub PrintsAndPreviewsALongLogOnSeveralPages()
        Using app = Connected()
            For i As Integer = 1 To 5
                ' Batch i sends the 20 numbers from i*20 to i*20+19, each ended by a CR; i=1 gives
                ' 20 to 39, so five batches make 100 log lines.
                Board(String.Join(vbCr, Enumerable.Range(i * 20, 20)) & vbCr)
                Assert.True(WaitForLog(app, CStr(i * 20 + 19)))
            Next
            Dim pages As Integer
            ' Counts PrintPage events so the page count can be checked without a printer's output.
            app.Do(Sub(f) AddHandler f.PrintDocument1.PrintPage, Sub(s, e) pages += 1)

            app.Post(Sub(f) f.StampaToolStripButton.PerformClick())
            Running(Of ElettroTerminal.Form1).Click(Running(Of ElettroTerminal.Form1).Window("Print"), "OK")
            ' More than one page was printed and the form is still shown, so printing did not end
            ' the application.
            Assert.True(Running(Of ElettroTerminal.Form1).Wait(Function() pages > 1 AndAlso app.Get(Function(f) f.Visible)))

            pages = 0
            app.Post(Sub(f) f.AnteprimadistampaToolStripMenuItem.PerformClick())
            Assert.True(Running(Of ElettroTerminal.Form1).Wait(Function() app.Form.PrintPreviewDialog1.Visible))
            ' The preview lays out the same 100 lines on exactly two pages at the default font and
            ' page size.
            Assert.Equal(2, pages)
            Dim preview As Form = app.Form.PrintPreviewDialog1
            ' The preview's Close button is looked up in its first child control.
            Running(Of ElettroTerminal.Form1).Click(preview.Controls(0), "Close")
            Assert.True(Running(Of ElettroTerminal.Form1).Wait(Function() Not app.Form.PrintPreviewDialog1.Visible))
        End Using
    End Sub

    <Fact>
    Public Sub FontAndBackgroundColourButtons()
        Using app = Start()
            app.Post(Sub(f) f.ToolStripButton3.PerformClick())
            Dim dialog As Form = Running(Of ElettroTerminal.Form1).Window("Font")
            dialog.Invoke(Sub()
                              ' The first ListBox in the font dialog is taken as the size list;
                              ' picking "14" there is what OK must apply.
                              Dim sizes As ListBox = dialog.Controls.OfType(Of ListBox)().First()
                              sizes.SelectedIndex = sizes.FindStringExact("14")
                          End Sub)
            Running(Of ElettroTerminal.Form1).Click(dialog, "OK")
            Assert.True(app.WaitFor(Function(f) f.RichTextBoxPrintCtrl1.Font.Size = 14))

            app.Post(Sub(f) f.SfondoToolStripButton.PerformClick())
            dialog = Running(Of ElettroTerminal.Form1).Window("Color")
            ' Red is picked in the dialog.
            dialog.Invoke(Sub() app.Form.ColorDialog1.Color = Color.Red)
            Running(Of ElettroTerminal.Form1).Click(dialog, "OK")
            ' Compared as ARGB, since a named Color.Red and an unnamed red of the same value are
            ' not equal as Color structures.
            Assert.True(app.WaitFor(Function(f) f.RichTextBoxPrintCtrl1.BackColor.ToArgb() = Color.Red.ToArgb()))
        End Using
    End Sub

    <Fact>
    Public Sub MaiuscShowsCapsLock()
        Using app = Start()
            ' Sunken is forced first, so the wait below shows the form resetting the indicator by
            ' itself.
            app.Do(Sub(f) f.StatusMaiusc.BorderStyle = Border3DStyle.Sunken)
            ' Caps Lock is off.
            Assert.True(app.WaitFor(Function(f) f.StatusMaiusc.BorderStyle = Border3DStyle.Raised))
        End Using
    End Sub
End Class
