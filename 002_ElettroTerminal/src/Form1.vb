' Runs a serial terminal window. The port and baud rate come from command-line arguments or from
' the saved settings, and Connessione opens the port and starts TimerRS232. Each tick of that
' timer runs BackRS232, whose work is sent back to the UI thread. There every waiting byte is
' drained, control codes are acted on, and the rest is appended to the log box and, when enabled,
' to the hex pane. Typed keys, pasted clipboard text and the repeater's line on each TimerRIP tick
' go straight to the port, not to the log, so text appears only when the device sends it. The log
' can be saved, auto-saved, printed page by page or previewed, and the chosen port and rate are
' stored on close and restored on the next start.
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.Threading
Imports System.DirectoryServices



Public Class Form1

    ''' <summary>
    ''' Shared by the connect, receive and send paths: opened by Connessione, closed by
    ''' Disconnessione and on form close, read by BackRS232, and written by typing, paste and the
    ''' repeater.
    ''' </summary>
    Private WithEvents SerialPort As New SerialPort
    Private myString As New System.Text.StringBuilder
    ''' <summary>
    ''' Port name that Connessione opens; set from /COM: or whenever a port is picked in ComModem.
    ''' </summary>
    Public COM As String
    ''' <summary>
    ''' Baud rate text from /BAUD:, used only at load to fill BaudModem before auto-connecting.
    ''' </summary>
    Public BAUD As String
    Public Autosave As Boolean
    ''' <summary>
    ''' Line count of the log at the last automatic save; the log is saved again only when the count
    ''' differs from it.
    ''' </summary>
    Public line As Integer
    ''' <summary>
    ''' Index of the next log character to print; reset to zero when a print job begins and advanced
    ''' by each page.
    ''' </summary>
    Private checkPrint As Integer
    ''' <summary>
    ''' Last byte read from the port, reused on each pass of the receive loop.
    ''' </summary>
    Private c As Byte
    Private myhex As String
    ''' <summary>
    ''' Character code, stored as text, of the last key typed or byte received; written by KeyPress
    ''' and by the receive loop.
    ''' </summary>
    Private mykeys As String

    ''' <summary>
    ''' Reads the command-line arguments before the form is built. Each argument is checked against
    ''' all three switches, so a later /COM: or /BAUD: replaces an earlier one. /? shows the usage
    ''' text and ends the program before any window appears.
    ''' </summary>
    Sub New()                                           ' Operazioni da eseguire all'avvio del programma e piu' in generale leggere parametri inseriti dalla linea di comando

        Dim str As String

        For Each str In My.Application.CommandLineArgs
            If str.StartsWith("/COM:") Then

                ' Keeps the text after the five-character switch, so "/COM:COM3" gives COM3.
                COM = str.Remove(0, 5)

            End If


            If str.StartsWith("/BAUD:") Then

                ' Keeps the text after the six-character switch, so "/BAUD:9600" gives 9600.
                BAUD = str.Remove(0, 6)

            End If

            If str = "/?" Then

                MsgBox("ElettroTerminal.exe /COM: <COM_PORT>  /BAUD: <BAUDRATE>", , "Commands")
                End

            End If
        Next
        InitializeComponent()
        ' The repeater's boxes keep the designer's widths, which Mono would size from their text.
        ToolStripTextBox1.TextBox.MinimumSize = New Size(100, 0)
        ToolStripTextBox2.TextBox.MinimumSize = New Size(60, 0)


    End Sub

    ''' <summary>
    ''' Closes the port first, then stores the combo texts that Load reads back on the next start.
    ''' </summary>
    Private Sub ElettroTerminal_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If SerialPort.IsOpen Then
            SerialPort.Close()
        End If

        My.Settings.BAUD = BaudModem.Text
        My.Settings.COM = ComModem.Text
        My.Settings.Save()

    End Sub

    ''' <summary>
    ''' Starts with the hex pane and the repeater bar hidden and both text boxes using the font
    ''' dialog's current font, then fills the port list.
    ''' </summary>
    Private Sub ElettroTerminal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        SplitContainer1.Panel2Collapsed = True
        ToolStrip3.Visible = False
        RichTextBox1.SelectionIndent = 5
        RichTextBoxPrintCtrl1.SelectionIndent = 10
        TimerMAIUS.Start()

        AddPort()                               ' Carica i parametri di accesso (seriale e baudrate) 

        RichTextBoxPrintCtrl1.Font = FontDialog1.Font
        RichTextBox1.Font = FontDialog1.Font

        ' Auto-connect happens only when both arguments were given. The port opens on the UI
        ' thread once Load is done.
        If COM <> "" And BAUD <> "" Then

            ComModem.Text = COM
            BaudModem.Text = BAUD

            Me.BeginInvoke(New MethodInvoker(AddressOf Connessione))

        Else                                        'se i parametri non vengono passati dalla linea di comando

            ' Without arguments the port stays closed and the controls are set up for a manual
            ' connect.
            Thread.Sleep(100)
            SerialPort.Close()

            ConnettiToolStripButton.Enabled = True
            DisconnettiToolStripButton.Enabled = False
            StatusConnection.Text = "Busy"
            StatusConnection.BorderStyle = Border3DStyle.Raised
            ComModem.Enabled = True
            BaudModem.Enabled = True

            If ComModem.Items.Count > 0 Then
                ' Restores the port saved on the last close, or else picks the first entry.
                Dim ix As Integer = Me.ComModem.FindStringExact(My.Settings.COM)
                If ix <> -1 Then
                    ComModem.SelectedIndex = ix
                Else
                    ComModem.SelectedIndex = 0
                End If
            End If

            If BaudModem.Items.Count > 0 Then
                ' FindString takes the first item that begins with the saved text, while the port
                ' above needs an exact match. With no match the first rate is chosen.
                Dim ix As Integer = Me.BaudModem.FindString(My.Settings.BAUD)
                If ix <> -1 Then
                    BaudModem.SelectedIndex = ix
                Else
                    BaudModem.SelectedIndex = 0
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Appends text in the given colour, then resets the selection colour to black so that bytes
    ''' appended later by the receive loop are not tinted.
    ''' </summary>
    Private Sub NewLine(ByVal c As Drawing.Color, ByVal Text As String)

        With RichTextBoxPrintCtrl1
            .SelectionColor = c
            .AppendText(Text)
            .SelectionColor = Color.Black
        End With
    End Sub

    ''' <summary>
    ''' Stops polling before closing, so that no tick starts a read on a closed port, then returns
    ''' the controls to their disconnected state. Connessione also calls it on failure, so a failed
    ''' open still logs a closed line.
    ''' </summary>
    Private Sub Disconnessione()

        TimerRS232.Stop()

        SerialPort.Close()
        ConnettiToolStripButton.Enabled = True
        DisconnettiToolStripButton.Enabled = False

        NewLine(Color.MediumBlue, vbCrLf & Now() & vbTab & "Port closed. " & vbCrLf & vbCrLf)

        StatusConnection.Text = "Busy"
        StatusConnection.BorderStyle = Border3DStyle.Raised

        ComModem.Enabled = True
        BaudModem.Enabled = True
    End Sub

    ''' <summary>
    ''' Rebuilds the port list from the names the system reports. Each name loses its first three
    ''' characters and Val reads the number that follows, so COM3 becomes 3 and is added back as
    ''' COM3.
    ''' </summary>
    Private Sub AddPort()
        Dim ComX As String
        Dim ComNumber As Integer

        ComModem.Items.Clear()

        For Each ComX In My.Computer.Ports.SerialPortNames

            'Prende solo i numeri delle Port-names 

            ComNumber = Val(ComX.Remove(0, 3))

            ComModem.Items.Add("COM" & CStr(ComNumber))
        Next
        ' Sorting is by text, so COM10 is listed before COM2.
        ComModem.Sorted = True

    End Sub

    ''' <summary>
    ''' Opens the port named by COM at the rate shown in BaudModem, with DTR and RTS raised, then
    ''' updates the title, the log and the status bar and starts the polling timer. Any failure,
    ''' such as a busy port or a rate that is not a number, is written to the log in crimson, and
    ''' Disconnessione resets the controls.
    ''' </summary>
    Private Sub Connessione()

        Try
            RichTextBoxPrintCtrl1.Focus()
            ' Turns off, for the whole application, the check on control access from other
            ' threads.
            Control.CheckForIllegalCrossThreadCalls = False

            Thread.Sleep(100)
            SerialPort.PortName = COM
            SerialPort.BaudRate = BaudModem.Text
            SerialPort.DtrEnable = True
            SerialPort.RtsEnable = True
            SerialPort.Open()
            ConnettiToolStripButton.Enabled = False
            DisconnettiToolStripButton.Enabled = True
            Me.Text = SerialPort.PortName & " " & SerialPort.BaudRate & " - " & My.Application.Info.AssemblyName

            NewLine(Color.MediumBlue, Now() & vbTab & "Port " & SerialPort.PortName & " " & SerialPort.BaudRate & " is open." & vbCrLf & vbCrLf)


            StatusConnection.Text = "Ready"
            StatusConnection.BorderStyle = Border3DStyle.Sunken
            ComModem.Enabled = False

            ' Polling starts only after the port is open; each tick then hands the read to
            ' BackRS232.
            TimerRS232.Start()


        Catch ex As Exception
            NewLine(Color.Crimson, ex.Message & vbCrLf)
            Disconnessione()

        End Try

    End Sub

    ''' <summary>
    ''' Marks every key as handled, so the box does not process it. Backspace alone is passed
    ''' through, and only while the text from the start of the caret's line to the end is longer
    ''' than two characters. Example: a line starting at index 100 allows Backspace at a length of
    ''' 103 but not at 102.
    ''' </summary>
    Private Sub RichTextBoxPrintCtrl1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RichTextBoxPrintCtrl1.KeyDown

        e.Handled = True

        If e.KeyCode = Keys.Back Then

            If RichTextBoxPrintCtrl1.TextLength > RichTextBoxPrintCtrl1.GetFirstCharIndexOfCurrentLine + 2 Then

                e.Handled = False

            End If

        End If

    End Sub

    ''' <summary>
    ''' Sends each typed character to the open port and records its code in mykeys. The key is then
    ''' marked handled, so nothing is echoed locally, whether or not the port is open.
    ''' </summary>
    Private Sub RichTextBoxPrintCtrl1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RichTextBoxPrintCtrl1.KeyPress


        If SerialPort.IsOpen Then
            mykeys = Asc(e.KeyChar)
            SerialPort.Write(e.KeyChar)

        End If

        e.Handled = True

    End Sub

    ''' <summary>
    ''' Runs on every change to the log, including each received byte. It enables the save, new and
    ''' print commands only while the log has text.
    ''' </summary>
    Private Sub RichTextBoxPrintCtrl1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBoxPrintCtrl1.TextChanged

        StatusStrip1.Focus()
        RichTextBoxPrintCtrl1.DeselectAll()

        If RichTextBoxPrintCtrl1.TextLength > 0 Then
            'rendo attivi i pulsanti di selezione
            SalvaconnomeToolStripMenuItem.Enabled = True
            SalvaToolStripMenuItem.Enabled = True
            SalvaToolStripButton.Enabled = True
            NuovoToolStripButton.Enabled = True
            NuovoToolStripMenuItem.Enabled = True
            StampaToolStripButton.Enabled = True
            StampaToolStripMenuItem.Enabled = True

        Else
            'rendo inattivi i pulsanti di selezione
            SalvaconnomeToolStripMenuItem.Enabled = False
            SalvaToolStripMenuItem.Enabled = False
            SalvaToolStripButton.Enabled = False
            NuovoToolStripButton.Enabled = False
            NuovoToolStripMenuItem.Enabled = False
            StampaToolStripButton.Enabled = False
            StampaToolStripMenuItem.Enabled = False
        End If

        'salvataggio automatico 
        If Autosave = True Then

            ' With autosave on, a save happens each time the number of lines changes. If the last
            ' save saw 5 lines and a received CR LF makes 6, the file is written and line becomes
            ' 6.
            If line <> RichTextBoxPrintCtrl1.Lines.Length Then

                Save()
                line = RichTextBoxPrintCtrl1.Lines.Length

            End If

        End If

        RichTextBoxPrintCtrl1.Focus()
    End Sub

    ''' <summary>
    ''' Keeps the hex pane scrolled to its newest output.
    ''' </summary>
    Private Sub RichTextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox1.TextChanged

        RichTextBox1.ScrollToCaret()
    End Sub



    ''' <summary>
    ''' If a file name is already chosen, the log is written straight to it in the format of the
    ''' filter last picked: 1 for RTF and 2 for plain Unicode text. Otherwise the save dialog opens
    ''' and its FileOk handler does the writing.
    ''' </summary>
    Private Sub SalvaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvaToolStripMenuItem.Click, SalvaToolStripButton.Click

        If SaveFileDialog1.FileName <> "" Then

            Select Case SaveFileDialog1.FilterIndex
                Case 1  'Rich Text Format (RTF) 
                    RichTextBoxPrintCtrl1.SaveFile(SaveFileDialog1.FileName, RichTextBoxStreamType.RichText)
                Case 2  'Documento di testo 
                    RichTextBoxPrintCtrl1.SaveFile(SaveFileDialog1.FileName, RichTextBoxStreamType.UnicodePlainText)

            End Select

        Else

            SaveFileDialog1.ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' Always asks for a file; the writing happens in the FileOk handler.
    ''' </summary>
    Private Sub SalvaconnomeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvaconnomeToolStripMenuItem.Click
        SaveFileDialog1.ShowDialog()

    End Sub

    ''' <summary>
    ''' Runs when the dialog is confirmed, whether it was opened by a save command or by enabling
    ''' autosave, so the file is written at once.
    ''' </summary>
    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk

        Save()

    End Sub

    ''' <summary>
    ''' Shared by FileOk and autosave. It writes with the dialog's current name and filter, and a
    ''' filter index other than 1 or 2 writes nothing. Errors are shown in a message box and the
    ''' terminal keeps running.
    ''' </summary>
    Private Sub Save()

        Try
            Select Case SaveFileDialog1.FilterIndex
                Case 1  'Rich Text Format (RTF) 
                    RichTextBoxPrintCtrl1.SaveFile(SaveFileDialog1.FileName, RichTextBoxStreamType.RichText)
                Case 2  'Documento di testo 
                    RichTextBoxPrintCtrl1.SaveFile(SaveFileDialog1.FileName, RichTextBoxStreamType.UnicodePlainText)

            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Prints only after the print dialog is confirmed, with margins of 40 hundredths of an inch on
    ''' every side and the chosen printer. The pages come from the BeginPrint and PrintPage
    ''' handlers.
    ''' </summary>
    Private Sub StampaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StampaToolStripMenuItem.Click, StampaToolStripButton.Click

        Try
            Dim Ris As DialogResult
            Ris = PrintDialog1.ShowDialog
            If Ris = Windows.Forms.DialogResult.OK Then
                Dim MyMargin As New System.Drawing.Printing.Margins(40, 40, 40, 40)
                PrintDocument1.DefaultPageSettings.Margins = MyMargin
                PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
                PrintDocument1.Print()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Attenzione!")
        End Try

    End Sub

    ''' <summary>
    ''' Uses the print dialog's printer settings without showing the dialog, then lets the preview
    ''' run the same page handlers.
    ''' </summary>
    Private Sub AnteprimadistampaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnteprimadistampaToolStripMenuItem.Click

        Try


            Dim MyMargin As New System.Drawing.Printing.Margins(40, 40, 40, 40)
            PrintDocument1.DefaultPageSettings.Margins = MyMargin
                PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings

                PrintPreviewDialog1.Document = PrintDocument1
                PrintPreviewDialog1.ShowDialog()
            
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Attenzione!")
        End Try

    End Sub

    ''' <summary>
    ''' Resets the start index so that each print or preview begins at the first character.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        checkPrint = 0
    End Sub


    ''' <summary>
    ''' Renders the log from checkPrint onward and keeps the returned index as the start of the next
    ''' page. While that index is below the text length, another page is requested.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        checkPrint = RichTextBoxPrintCtrl1.Print(checkPrint, RichTextBoxPrintCtrl1.TextLength, e)
        If checkPrint < RichTextBoxPrintCtrl1.TextLength Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
    End Sub


    ''' <summary>
    ''' Opens the font dialog on the log's current font and colour. A confirmed font is given to
    ''' both the log and the hex pane, and the colour to the log only.
    ''' </summary>
    Private Sub CarattereToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click


        FontDialog1.Font = RichTextBoxPrintCtrl1.Font

        FontDialog1.Color = RichTextBoxPrintCtrl1.ForeColor

        If FontDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            With FontDialog1.Font
                RichTextBoxPrintCtrl1.Font = New Font(.FontFamily, .Size, .Style, .Unit, 255)
                RichTextBox1.Font = New Font(.FontFamily, .Size, .Style, .Unit, 255)
            End With
            RichTextBoxPrintCtrl1.ForeColor = FontDialog1.Color

        End If
    End Sub

    ''' <summary>
    ''' Changes only the log's background; the hex pane keeps its own.
    ''' </summary>
    Private Sub SfondoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SfondoToolStripButton.Click

        ColorDialog1.Color = RichTextBoxPrintCtrl1.BackColor

        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            RichTextBoxPrintCtrl1.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' The copy commands are enabled only while some log text is selected.
    ''' </summary>
    Private Sub RichTextBoxPrintCtrl1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBoxPrintCtrl1.SelectionChanged

        If RichTextBoxPrintCtrl1.SelectedText <> "" Then
            CopiaToolStripButton.Enabled = True
            CopiaToolStripMenuItem.Enabled = True
            ToolStripMenuItem1.Enabled = True
        Else
            CopiaToolStripButton.Enabled = False
            CopiaToolStripMenuItem.Enabled = False
            ToolStripMenuItem1.Enabled = False

        End If
    End Sub

    Private Sub CopiaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopiaToolStripButton.Click

        My.Computer.Clipboard.SetText(RichTextBoxPrintCtrl1.SelectedText)

    End Sub

    ''' <summary>
    ''' Paste sends the clipboard text to the open port rather than into the log; with the port
    ''' closed it does nothing.
    ''' </summary>
    Private Sub IncollaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IncollaToolStripButton.Click, IncollaToolStripMenuItem.Click
        If SerialPort.IsOpen Then
            SerialPort.Write(My.Computer.Clipboard.GetText)
        End If
    End Sub

    ''' <summary>
    ''' Clears both the log and the hex pane, and only after a Yes answer.
    ''' </summary>
    Private Sub NuovoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuovoToolStripButton.Click, NuovoToolStripMenuItem.Click

        If MsgBox("Sei sicuro di voler pulire la finestra?", MsgBoxStyle.YesNo, "Nuovo foglio") = MsgBoxResult.Yes Then
            RichTextBoxPrintCtrl1.Clear()
            RichTextBox1.Clear()
        End If

    End Sub

    Private Sub ConnettiToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnettiToolStripButton.Click
        Connessione()
    End Sub

    Private Sub DisconnettiToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisconnettiToolStripButton.Click
        Disconnessione()
    End Sub

    Private Sub EsciToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EsciToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SelezionatuttoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelezionatuttoToolStripMenuItem.Click
        RichTextBoxPrintCtrl1.SelectAll()


    End Sub

   
    Private Sub InformazionisuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformazionisuToolStripMenuItem.Click, ToolStripButton.Click
        Using AboutBox1 As New AboutBox1
            AboutBox1.ShowDialog()
        End Using
    End Sub
   
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        RichTextBoxPrintCtrl1.Copy()
    End Sub

    ''' <summary>
    ''' Works like paste: the clipboard text goes to the open port.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        If SerialPort.IsOpen Then
            SerialPort.Write(My.Computer.Clipboard.GetText)
        End If
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        RichTextBoxPrintCtrl1.SelectAll()
    End Sub

    ''' <summary>
    ''' Shows or hides the hex pane. The checked state also tells the receive loop whether to write
    ''' hex output.
    ''' </summary>
    Private Sub ToolStripEsa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripEsa.Click
        If ToolStripEsa.Checked = True Then
            ToolStripEsa.Checked = False
            SplitContainer1.Panel2Collapsed = True
        Else
            ToolStripEsa.Checked = True
            SplitContainer1.Panel2Collapsed = False
        End If
    End Sub

    ''' <summary>
    ''' Turning autosave on asks for a target file. It is enabled only if the dialog is confirmed,
    ''' and FileOk then saves once right away. Turning it off stops the saves but keeps the file
    ''' name.
    ''' </summary>
    Private Sub PersonalizzaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PersonalizzaToolStripMenuItem.Click
        If PersonalizzaToolStripMenuItem.Checked = True Then

            PersonalizzaToolStripMenuItem.Checked = False
            Autosave = False

        Else

            PersonalizzaToolStripMenuItem.Checked = True

            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

                Autosave = True

            Else

                Autosave = False

            End If

        End If

    End Sub

    Private Sub CopiaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopiaToolStripMenuItem.Click
        RichTextBoxPrintCtrl1.Copy()
    End Sub

    Private Sub RipetitoreToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RipetitoreToolStripMenuItem.Click

        If RipetitoreToolStripMenuItem.Checked = True Then
            RipetitoreToolStripMenuItem.Checked = False
            ToolStrip3.Visible = False
        Else
            RipetitoreToolStripMenuItem.Checked = True
            ToolStrip3.Visible = True
        End If
        ' The bottom panel shows or hides the bar only once the container lays out again.
        ToolStripContainer1.PerformLayout()

    End Sub

    ''' <summary>
    ''' Starts or stops the repeater, which sends the first box's text plus CR LF every given number
    ''' of seconds. Text that cannot be read as a number becomes 0. Nothing toggles unless the
    ''' interval is above zero and the text box is not empty. Example: 2 seconds gives an interval
    ''' of 2000 ms.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim myseconds As Single

        Try
            myseconds = CSng(ToolStripTextBox2.Text)
        Catch ex As Exception
            myseconds = 0
            ToolStripTextBox2.Text = myseconds
        End Try

        If myseconds > 0 And ToolStripTextBox1.TextLength > 0 Then

            If ToolStripButton1.Checked = True Then
                ToolStripButton1.Checked = False
                ToolStripButton1.Text = "Start"
                TimerRIP.Stop()
                ToolStripTextBox1.Enabled = True
                ToolStripTextBox2.Enabled = True

            Else
                ToolStripButton1.Checked = True
                ToolStripButton1.Text = "Stop"
                ' Both boxes are locked while the repeater runs, so the text and interval cannot
                ' change under the timer.
                ToolStripTextBox1.Enabled = False
                ToolStripTextBox2.Enabled = False
                TimerRIP.Interval = CInt(myseconds * 1000)
                TimerRIP.Start()

            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies the chosen rate to the port object straight away, whether or not the port is open.
    ''' </summary>
    Private Sub BaudModem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BaudModem.SelectedIndexChanged
        SerialPort.BaudRate = CInt(BaudModem.Text)
    End Sub

    ''' <summary>
    ''' Keeps COM in step with the list, since Connessione reads the port name from COM rather than
    ''' from the box.
    ''' </summary>
    Private Sub ComModem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComModem.SelectedIndexChanged
        COM = ComModem.Text
    End Sub

    ''' <summary>
    ''' Lets only digits, the comma and control keys such as Backspace into the interval box.
    ''' </summary>
    Private Sub ToolStripTextBox2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ToolStripTextBox2.KeyPress

        If Char.IsNumber(e.KeyChar) Or CStr(e.KeyChar) = "," Or Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Drains every byte currently waiting on the port in one pass. The whole body runs through
    ''' Invoke on the UI thread, so the worker thread waits until the pass ends and stays busy. As a
    ''' result, TimerRS232 cannot start an overlapping pass.
    ''' </summary>
    Private Sub BackRS232_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackRS232.DoWork

        ' The log and the hex pane are written on the UI thread.
        If Me.InvokeRequired Then
            Me.Invoke(New DoWorkEventHandler(AddressOf BackRS232_DoWork), sender, e)
            Exit Sub
        End If

        Try
            While SerialPort.BytesToRead <> 0
                c = CByte(SerialPort.ReadByte())

                'adesso gestiamo i codici di controllo
                If c = 12 Then 'FF = form feed
                    ' A form feed clears the log. The byte itself is not filtered out below, so it
                    ' is then appended to the emptied log.
                    RichTextBoxPrintCtrl1.Clear()
                End If
                If c = 7 Then 'BEL = beep
                    ' BEL plays three tones. They run on the UI thread and hold it until they end.
                    myBeep()
                End If
                ' NUL, BEL, BS and LF are never shown. A byte that directly follows a backspace,
                ' whether received or typed, is also not shown, because mykeys still holds the
                ' previous code. A CR is shown as CR LF, so that it starts a new line under Mono too.
                If (c <> 0 AndAlso c <> 7 AndAlso c <> 8 AndAlso mykeys <> 8 AndAlso c <> 10) Then
                    'tutto il resto scritto sullo schermo
                    RichTextBoxPrintCtrl1.AppendText(If(c = 13, vbCrLf, Chr(c)))
                End If
                ' Stored after the filter, so the check above always sees the code of the byte or
                ' key that came before this one.
                mykeys = CStr(c)

                'Visualizza esadec. 
                If ToolStripEsa.Checked = True Then
                    ' Hex gives a single digit below 16, so a zero is added in front: byte 10
                    ' gives 0A. Each byte becomes its hex code, a dot and the character padded to
                    ' four places, so byte 65 appears as 41.A followed by three spaces.
                    myhex = Hex(c)
                    If myhex.Length = 1 Then
                        myhex = myhex.Insert(0, "0")
                    End If
                    RichTextBox1.SelectionColor = Color.MediumBlue
                    RichTextBox1.AppendText(myhex)
                    RichTextBox1.SelectionColor = Color.Black
                    RichTextBox1.AppendText(".")
                    RichTextBox1.SelectionColor = Color.Crimson
                    ' Codes below 32 are shown as a dot, so control characters do not break the
                    ' hex layout.
                    If c > 31 Then
                        RichTextBox1.AppendText(CStr(Chr(c)).PadRight(4)) 'caratteri da stampare
                    Else
                        RichTextBox1.AppendText(".".PadRight(4))
                    End If
                    ' The hex output starts a new line after each LF byte.
                    If c = 10 Then
                        RichTextBox1.AppendText(vbCrLf)
                    End If

                End If
            End While
        Catch ex As Exception
            ' A read error ends this pass and is logged in crimson; the next tick starts a new
            ' pass.
            NewLine(Color.Crimson, ex.Message & vbCrLf)

        End Try

    End Sub


    ''' <summary>
    ''' Polls the port on each tick, starting a read pass only when none is running.
    ''' </summary>
    Private Sub TimerRS232_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRS232.Tick
        If BackRS232.IsBusy = False Then
            BackRS232.RunWorkerAsync()
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the Caps Lock state on the status label by polling it.
    ''' </summary>
    Private Sub TimerMAIUS_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerMAIUS.Tick
        Select Case My.Computer.Keyboard.CapsLock
            Case False 'CapsLock si è disattivato
                StatusMaiusc.BorderStyle = Border3DStyle.Raised
            Case True 'CapsLock si è attivato
                StatusMaiusc.BorderStyle = Border3DStyle.Sunken
        End Select
    End Sub

    ''' <summary>
    ''' Each tick sends the repeater text followed by CR LF, but only while the port is open. When
    ''' the port is closed, the tick is skipped and the timer keeps running.
    ''' </summary>
    Private Sub TimerRIPET_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRIP.Tick
        If SerialPort.IsOpen Then
            SerialPort.Write(ToolStripTextBox1.Text & vbCrLf)
        End If
    End Sub

    ''' <summary>
    ''' Plays high, low and high tones lasting 100, 200 and 100 ms. Console.Beep blocks until each
    ''' tone ends.
    ''' </summary>
    Private Sub myBeep()
        Console.Beep(1000, 100)
        Console.Beep(500, 200)
        Console.Beep(1000, 100)
    End Sub


End Class
