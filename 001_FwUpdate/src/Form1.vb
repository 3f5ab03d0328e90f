' Reads the device name, firmware version, image file and release text from settings.ini next to
' the executable, then polls for a matching HID device on a background thread and subscribes to
' its insert and remove events. When an inserted device reports the product "HIDUSBBootloader",
' both flash buttons are enabled. Either button runs FlashRoutine on a pool thread, which starts
' the external flashing tool on the chosen hex file and waits for it to exit. Tool output, device
' details and progress all go to TextBox1 through Printlog, which marshals each write to the UI
' thread because most callers run on other threads.
Imports System
Imports System.IO.Ports
Imports System.IO
Imports System.Threading

Imports HidLibrary

Public Class Form1

    'USB device
    Const PID1 As Integer = &H3C
    Private WithEvents mphidflashProcess As Process
    Private WithEvents myDevice As HidDevice

    Private HidSearchThread As Thread
    Private ProductID As String
    Private ManufacturerID As String

    Private FwVersion As String
    Private DeviceVersion As String
    Private Filename As String
    Private Release As String

    Private flashemu As Boolean

    ''' <summary>
    ''' Both paths are fixed to the executable's folder, so the tool and the settings file must sit
    ''' beside it.
    ''' </summary>
    Private mphidflash_path As String = My.Application.Info.DirectoryPath & "\mphidflash.exe"
    Private settings_path As String = My.Application.Info.DirectoryPath & "\settings.ini"

    Private P1B242_is_connected


    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'read settings.ini and update form
        If My.Computer.FileSystem.FileExists(settings_path) Then
            Dim html As String = My.Computer.FileSystem.ReadAllText(settings_path)
            If html.Contains("VERSION=") Then
                ' Each value is the text after its key up to the next CRLF, so "DEVICE=Foo"
                ' followed by CRLF gives "Foo". Once VERSION= is found, DEVICE=, FILE= and
                ' RELEASE= must also be present, or index (1) is out of range. RELEASE takes
                ' everything to the end of the file, so it may span lines and must come last.
                DeviceVersion = Split(Split(html, "DEVICE=")(1), vbCrLf)(0)
                FwVersion = Split(Split(html, "VERSION=")(1), vbCrLf)(0)
                Filename = Split(Split(html, "FILE=")(1), vbCrLf)(0)
                Release = Split(html, "RELEASE=")(1)
                Me.Text = "Firmware update for " + DeviceVersion + " - version: v" + FwVersion
                Label2.Text = Release
            End If
        End If

        'create hid search thread
        HidSearchThread = New Thread(New ThreadStart(AddressOf SearchUsbLoop))
        HidSearchThread.Name = "HidSearchThread"
        ' A background thread does not keep the process alive after the form closes.
        HidSearchThread.IsBackground = True
        HidSearchThread.Priority = ThreadPriority.BelowNormal
        HidSearchThread.Start()

    End Sub

    'Search for HID device
    Private Sub SearchUsbLoop()

        myDevice = Nothing
        ' FirstOrDefault returns Nothing until a device with this vendor and product ID is
        ' attached, so the loop polls twice a second. After the first match the thread ends, and
        ' later detach and attach events come only through MonitorDeviceEvents.
        Do
            Thread.Sleep(500)
            'find mydevice
            myDevice = HidDevices.Enumerate(
                &H4D8,
                {PID1}).FirstOrDefault
        Loop Until myDevice IsNot Nothing
        'monitor device events
        myDevice.MonitorDeviceEvents = True
    End Sub

    'Flash file
    Private Sub FlashFile(filename As String)

        'call mphidflash.exe
        Me.mphidflashProcess?.Dispose()
        Me.mphidflashProcess = New Process()
        With Me.mphidflashProcess
            .StartInfo.FileName = mphidflash_path
            ' Quotes are stripped from the name before it is wrapped in quotes, so the path stays
            ' a single argument.
            .StartInfo.Arguments = "-w """ + Replace(filename, """", "") + """ -s -r"
            .StartInfo.UseShellExecute = False
            ' Needed for OutputDataReceived and ErrorDataReceived; line reading can only begin
            ' after Start.
            .StartInfo.RedirectStandardOutput = True
            .StartInfo.RedirectStandardError = True
            .StartInfo.CreateNoWindow = True
            ' Without this, the Exited event is not raised.
            .EnableRaisingEvents = True
            .Start()
            .BeginOutputReadLine()
            .BeginErrorReadLine()
        End With

    End Sub

    Private Sub FlashRoutine()
        'elapsed time
        Dim StopWatch As New Stopwatch
        StopWatch.Start()
        'flash
        Printlog("Flashing processor .....")
        Printlog("....keep calm and be happy...")
        'flash file 

        'HID Flash
        If Me.flashemu = True Then
            Printlog("ROM: SerialEmulator_SMSB110T.hex")
            FlashFile("SerialEmulator_SMSB110T.hex")
        Else
            Printlog("ROM:" + Me.Filename)
            FlashFile(Me.Filename)
        End If
        'wait for flash complete
        Me.mphidflashProcess.WaitForExit()
        ' FlashFile returns right after Start, so the elapsed time covers the tool's full run only
        ' because of the wait above. That wait blocks this pool thread, not the form.
        Printlog("time elapsed: " + StopWatch.Elapsed.ToString())
        Thread.Sleep(1000)
        Printlog("done -enjoy :)")
        Thread.Sleep(1000)
        Printlog("")

    End Sub

    'On insert search for compatible device
    Private Sub myDevice_Inserted() Handles myDevice.Inserted

        Dim data As Byte()
        Dim text As String

        Thread.Sleep(1000)
        Printlog("")

        ' If a read fails, the field keeps its value from the previous insertion.
        If myDevice.ReadManufacturer(data) Then
            ManufacturerID = GetTextString(data)
        End If

        ' Read product
        If myDevice.ReadProduct(data) Then
            ' GetTextString keeps only letters and digits, so a UTF-16 name with zero bytes
            ' between its characters still matches the Case below.
            ProductID = GetTextString(data)
        End If

        'detecting B242 hid device
        Select Case ProductID

            ' Only this product enables flashing; any other device is just listed below.
            Case "HIDUSBBootloader"

                'detect version
                Dim read As Byte()
                ' Read product
                If myDevice.ReadProduct(read) Then
                    ' Unlike GetTextString, this decodes the bytes as UTF-16 and drops only NULs,
                    ' so spaces and punctuation stay in the logged name.
                    text = System.Text.Encoding.Unicode.GetString(read)
                    text = text.Replace(ChrW(0), "").Trim()
                    Printlog("Device:" + text)
                End If

                'enable flash button
                FwUpdate.Invoke.InvokeControl(Of Button)(Button1, Sub(x) x.Enabled = True)
                FwUpdate.Invoke.InvokeControl(Of Button)(Button2, Sub(x) x.Enabled = True)
        End Select

        Printlog("")
        Printlog("Manufacturer:".PadRight(18, "."c) + ManufacturerID)
        Printlog("ProductID:".PadRight(18, "."c) + ProductID)
        ' The device's version attribute is shown in hexadecimal.
        Printlog("Version:".PadRight(18, "."c) + Hex(myDevice.Attributes.Version))
        Printlog("")


    End Sub

    'On remove
    Private Sub myDevice_Removed() Handles myDevice.Removed

        Thread.Sleep(1000)
        Printlog("device detached!")

    End Sub

    'stop thread and closes form
    Private Sub Form1_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Me.HidSearchThread IsNot Nothing Then
            Me.HidSearchThread.Abort()
        End If
    End Sub

    'Write text in TextBox
    Private Sub Printlog(txt As String)

        'remove extra CRLF
        If txt IsNot Nothing Then
            ' Collapses each run of three CRLFs into one, so "a" followed by three CRLFs and "b"
            ' becomes "a", one CRLF, "b". Pairs of CRLFs are left as they are.
            txt = txt.Replace(vbCrLf + vbCrLf + vbCrLf, vbCrLf)
        End If

        FwUpdate.Invoke.InvokeControl(Of TextBox)(TextBox1, Sub(x) x.AppendText(txt + vbCrLf))
        FwUpdate.Invoke.InvokeControl(Of TextBox)(TextBox1, Sub(x) x.ScrollToCaret())

    End Sub

    'Output on flash process
    Private Sub mphidflashProcess_OutputDataReceived(ByVal sender As Object, ByVal e As System.Diagnostics.DataReceivedEventArgs) Handles mphidflashProcess.OutputDataReceived

        ' When the output stream closes, e.Data is Nothing, and Printlog then writes an empty
        ' line.
        Printlog(e.Data)

    End Sub

    'Error on flash
    Private Sub mphidflashProcess_ErrorDataReceived(ByVal sender As Object, ByVal e As System.Diagnostics.DataReceivedEventArgs) Handles mphidflashProcess.ErrorDataReceived

        ' e.Data is Nothing when the error stream closes, which is no error.
        If e.Data IsNot Nothing Then Printlog("error!!")

    End Sub

    'flash exited
    Private Sub mphidflashProcess_Exited(ByVal sender As Object, ByVal e As System.EventArgs) Handles mphidflashProcess.Exited

    End Sub

    'Build clean string
    Private Function GetTextString(data As Byte()) As String

        GetTextString = ""
        For Each v As Byte In data
            ' Each byte becomes a character on its own, so bytes 72, 0, 73, 0 give "HI".
            If Char.IsLetterOrDigit(ChrW(v)) Then
                GetTextString &= ChrW(v)
            End If
        Next v

    End Function

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

    End Sub

    'Show or hide flash button
    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress

        ' Character 17 is what Ctrl+Q produces, so this key toggles the emulator-flash and
        ' terminal buttons.
        If e.KeyChar = ChrW(17) Then
            Button2.Visible = Not Button2.Visible
            Button3.Visible = Not Button3.Visible
        End If
    End Sub

    'terminal emulator
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' The relative name is resolved against the working directory.
        Process.Start("ElettroTerminal.exe")
    End Sub

    Private Async Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        flashemu = False
        Button1.Enabled = False
        Button2.Enabled = False
        ' Running on the thread pool keeps the form responsive during WaitForExit. Both buttons
        ' stay disabled until the next insertion enables them again.
        Await Task.Run(AddressOf Me.FlashRoutine)
    End Sub

    'Flash only emulator firmware
    Private Async Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        flashemu = True
        Button1.Enabled = False
        Button2.Enabled = False
        Await Task.Run(AddressOf Me.FlashRoutine)

    End Sub
End Class
