''' <summary>
''' Drives the FwUpdate form in-process, with a plugged bootloader being a line in the devices file
''' named by HIDLIBRARY_DEVICES. Each test instance gets a fresh temp folder as working directory,
''' holding that devices file and any hex image, so writing or emptying the file plugs or unplugs
''' the board while the form watches it. settings.ini next to the assembly is read at construction
''' and written back in Dispose, so tests may delete or rewrite it freely. Flash tests drop an Intel
''' HEX file named as the form expects into the working folder, click a Flash button and read the
''' flasher's output in the log, ending when the reset unplugs the board. The working directory is
''' restored in Dispose as well.
''' </summary>
Public Class FwUpdateTests
    Implements IDisposable

    ''' <summary>
    ''' Vendor 04D8, product 003C and version 0102, all hex, then manufacturer and product strings
    ''' split at "|".
    ''' </summary>
    Const Bootloader As String = "04D8 003C 0102 Microchip Technology Inc.|HID USB Bootloader"
    ''' <summary>
    ''' One data record of 16 bytes, 00 to 0F, at address 0, then the end-of-file record. Its bytes
    ''' sum to 0x10+120=136, and checksum 0x78=120 brings that to 256, 0 mod 256; the flasher
    ''' reports "1 records, 16 bytes, from 0x00000000 to 0x0000000F."
    ''' </summary>
    Const Image As String = ":10000000000102030405060708090A0B0C0D0E0F78" & vbCrLf & ":00000001FF" & vbCrLf

    Private Shared ReadOnly folder As String = Path.GetDirectoryName(GetType(FwUpdate.Form1).Assembly.Location)
    Private Shared ReadOnly settings As String = Path.Combine(folder, "settings.ini")
    ''' <summary>
    ''' The shipped settings are read per instance, before the test can change them, and written
    ''' back in Dispose.
    ''' </summary>
    Private ReadOnly shipped As Byte() = File.ReadAllBytes(settings)
    Private ReadOnly startFolder As String = Environment.CurrentDirectory
    Private ReadOnly work As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly devices As String = Path.Combine(work, "devices.txt")

    Public Sub New()
        Directory.CreateDirectory(work)
        ' Relative names such as B242.hex and devices.txt resolve in this test's own folder.
        Environment.CurrentDirectory = work
        Environment.SetEnvironmentVariable("HIDLIBRARY_DEVICES", devices)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        File.WriteAllBytes(settings, shipped)
        Environment.CurrentDirectory = startFolder
    End Sub

    Private Function Start() As Running(Of FwUpdate.Form1)
        Return New Running(Of FwUpdate.Form1)(Sub() FwUpdate.My.MyApplication.Main(New String() {}))
    End Function

    Private Shared Function Log(ByVal app As Running(Of FwUpdate.Form1)) As String
        Return app.Get(Function(f) f.TextBox1.Text)
    End Function

    Private Shared Function WaitForLog(ByVal app As Running(Of FwUpdate.Form1), ByVal text As String) As Boolean
        Return app.WaitFor(Function(f) f.TextBox1.Text.Contains(text), 20)
    End Function

    ' The bootloader is plugged, found, and the Flash buttons are enabled.
    Private Function StartWithBootloader() As Running(Of FwUpdate.Form1)
        ' The file is written before Start so the bootloader is present at the watcher's first
        ' look.
        File.WriteAllText(devices, Bootloader & vbLf)
        Dim app = Start()
        app.Check(app.WaitFor(Function(f) f.Button1.Enabled AndAlso f.TextBox1.Text.Contains("Version:"), 20), Log(app))
        Return app
    End Function

    <Fact>
    Public Sub StartsWithDefaultTitleWithoutSettings()
        File.Delete(settings)
        Using app = Start()
            Assert.Equal("Firmware updater", app.Get(Function(f) f.Text))
        End Using
    End Sub

    <Fact>
    Public Sub SettingsGiveTitleAndReleaseNotes()
        Using app = Start()
            Assert.Equal("Firmware update for B242 - version: v1.0.0", app.Get(Function(f) f.Text))
            Assert.Equal("Firmware 1.0.0 for the B242 board." & vbCrLf, app.Get(Function(f) f.Label2.Text))
        End Using
    End Sub

    <Fact>
    Public Sub SettingsWithoutVersionKeepDefaults()
        File.WriteAllText(settings, "DEVICE=B242" & vbCrLf & "RELEASE=Notes")
        Using app = Start()
            Assert.Equal("Firmware updater", app.Get(Function(f) f.Text))
            Assert.NotEqual("Notes", app.Get(Function(f) f.Label2.Text))
        End Using
    End Sub

    <Fact>
    Public Sub DetectsBootloaderAndItsRemoval()
        Using app = StartWithBootloader()
            Dim text As String = Log(app)
            Assert.Contains("Device:HID USB Bootloader", text)
            ' GetTextString keeps letters and digits only.
            Assert.Contains("Manufacturer:.....MicrochipTechnologyInc" & vbCrLf, text)
            Assert.Contains("ProductID:........HIDUSBBootloader" & vbCrLf, text)
            ' Version 0x0102 is shown as 102, leading zero dropped.
            Assert.Contains("Version:..........102" & vbCrLf, text)
            Assert.True(app.Get(Function(f) f.Button2.Enabled))

            ' Emptying the file unplugs the board; the watcher polls every 250 ms and raises
            ' Removed.
            File.WriteAllText(devices, "")
            Assert.True(WaitForLog(app, "device detached!"))
        End Using
    End Sub

    <Fact>
    Public Sub OtherProductLeavesFlashDisabled()
        ' Same vendor and product ids but another product name: the version is still logged, yet
        ' there is no "Device:" line and both Flash buttons stay off.
        File.WriteAllText(devices, "04D8 003C 0100 Microchip Technology Inc.|Custom Device" & vbLf)
        Using app = Start()
            Assert.True(WaitForLog(app, "Version:..........100"), Log(app))
            Assert.DoesNotContain("Device:", Log(app))
            Assert.False(app.Get(Function(f) f.Button1.Enabled OrElse f.Button2.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub FlashWritesTheSettingsFileAndResetsTheBoard()
        File.WriteAllText("B242.hex", Image)
        Using app = StartWithBootloader()
            app.Do(Sub(f) f.Button1.PerformClick())
            Assert.True(WaitForLog(app, "done -enjoy :)"), Log(app))
            ' The flasher's -r removes the bootloader line, so detachment confirms the reset.
            Assert.True(WaitForLog(app, "device detached!"), Log(app))
            Dim text As String = Log(app)
            Assert.Contains("ROM:B242.hex", text)
            Assert.Contains("1 records, 16 bytes, from 0x00000000 to 0x0000000F.", text)
            Assert.Contains("time elapsed: ", text)
            Assert.False(app.Get(Function(f) f.Button1.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub BadHexShowsTheFlasherError()
        File.WriteAllText("B242.hex", Image.Replace("0F78", "0F79"))
        Using app = StartWithBootloader()
            app.Do(Sub(f) f.Button1.PerformClick())
            Assert.True(WaitForLog(app, "time elapsed: "), Log(app))
            Assert.Contains("Error: bad checksum at line 1", Log(app))
            Assert.DoesNotContain("records", Log(app))
        End Using
    End Sub

    <Fact>
    Public Sub CtrlQShowsAndHidesTheHiddenButtons()
        Using app = Start()
            ' ChrW(17) is Ctrl+Q; each press toggles Button2 and Button3 together.
            app.Type(app.Form.TextBox1, ChrW(17))
            Assert.True(app.Get(Function(f) f.Button2.Visible AndAlso f.Button3.Visible))
            app.Type(app.Form.TextBox1, ChrW(17))
            Assert.False(app.Get(Function(f) f.Button2.Visible OrElse f.Button3.Visible))
        End Using
    End Sub

    <Fact>
    Public Sub FlashEmulatorWritesTheEmulatorImage()
        File.WriteAllText("SerialEmulator_SMSB110T.hex", Image)
        Using app = StartWithBootloader()
            app.Type(app.Form.TextBox1, ChrW(17))
            app.Do(Sub(f) f.Button2.PerformClick())
            Assert.True(WaitForLog(app, "done -enjoy :)"), Log(app))
            Assert.True(WaitForLog(app, "device detached!"), Log(app))
            Assert.Contains("Writing hex file 'SerialEmulator_SMSB110T.hex':", Log(app))
        End Using
    End Sub

    <Fact>
    Public Sub TerminalStartsElettroTerminal()
        ' The working folder is the assembly's, where ElettroTerminal.exe sits next to FwUpdate.
        Environment.CurrentDirectory = folder
        Using app = Start()
            app.Type(app.Form.TextBox1, ChrW(17))
            app.Do(Sub(f) f.Button3.PerformClick())
            ' Under Mono the new process runs as mono, with ElettroTerminal.exe on its command line.
            Dim pgrep As New ProcessStartInfo("pgrep", "-f ElettroTerminal.exe")
            pgrep.UseShellExecute = False
            pgrep.RedirectStandardOutput = True
            Dim pid As String = ""
            Assert.True(Running(Of FwUpdate.Form1).Wait(Function()
                                                            pid = Process.Start(pgrep).StandardOutput.ReadToEnd().Trim()
                                                            Return pid <> ""
                                                        End Function))
            ' pgrep may list several ids, one per line; the first is killed so no terminal
            ' outlives the test.
            Process.GetProcessById(CInt(pid.Split(ChrW(10))(0))).Kill()
        End Using
    End Sub
End Class
