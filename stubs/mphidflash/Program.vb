' Stand-in for mphidflash.exe, the outside flasher that FwUpdate starts, which no registry serves
' here. It flashes the stand-in bootloader of stubs/HidLibrary, a line "04D8 003C ..." of the file
' named by HIDLIBRARY_DEVICES:
' "-w FILE" reads an Intel HEX file and prints what it writes, "-s" is accepted, and "-r" resets the
' device, so the bootloader leaves and its line goes from the devices file. Everything it prints goes
' to standard output; any failure ends it with exit code 1.
Imports System.IO

Module Program

    Const VendorId As Integer = &H4D8
    Const ProductId As Integer = &H3C

    Function Main(ByVal args As String()) As Integer
        Dim hexFile As String = Nothing
        Dim reset As Boolean = False
        For i As Integer = 0 To args.Length - 1
            Select Case args(i)
                Case "-w"
                    i += 1
                    hexFile = args(i)
                Case "-r"
                    reset = True
            End Select
        Next

        Dim devicesFile As String = Environment.GetEnvironmentVariable("HIDLIBRARY_DEVICES")
        If String.IsNullOrEmpty(devicesFile) OrElse Not File.Exists(devicesFile) OrElse Not File.ReadAllLines(devicesFile).Any(AddressOf IsBootloader) Then
            Console.WriteLine("No USB HID bootloader found (04D8:003C).")
            Return 1
        End If
        Console.WriteLine("USB HID bootloader found.")

        If hexFile IsNot Nothing AndAlso Not WriteHex(hexFile) Then Return 1

        If reset Then
            Console.WriteLine("Resetting device.")
            File.WriteAllLines(devicesFile, File.ReadAllLines(devicesFile).Where(Function(l) Not IsBootloader(l)).ToArray())
        End If
        Return 0
    End Function

    Private Function IsBootloader(ByVal line As String) As Boolean
        Dim fields As String() = line.Trim().Split(" "c)
        Return fields.Length > 1 AndAlso Convert.ToInt32(fields(0), 16) = VendorId AndAlso Convert.ToInt32(fields(1), 16) = ProductId
    End Function

    ' Reads data (00), end-of-file (01) and extended segment (02) or linear (04) address records.
    Private Function WriteHex(ByVal hexFile As String) As Boolean
        If Not File.Exists(hexFile) Then
            Console.WriteLine("Error: cannot open hex file '" & hexFile & "'.")
            Return False
        End If
        Console.WriteLine("Writing hex file '" & hexFile & "':")

        Dim base, low, high As Long
        Dim records, bytes, number As Integer
        low = Long.MaxValue
        For Each line As String In File.ReadAllLines(hexFile)
            number += 1
            line = line.Trim()
            If line = "" Then Continue For
            Dim record As Byte() = ParseRecord(line)
            If record Is Nothing Then
                Console.WriteLine("Error: malformed record at line " & number & ": " & line)
                Return False
            End If
            If record.Sum(Function(b) CInt(b)) Mod 256 <> 0 Then
                Console.WriteLine("Error: bad checksum at line " & number & ": " & line)
                Return False
            End If
            Dim address As Long = base + (CLng(record(1)) << 8 Or record(2))
            Select Case record(3)
                Case 0
                    records += 1
                    bytes += record(0)
                    low = Math.Min(low, address)
                    high = Math.Max(high, address + record(0) - 1)
                Case 1
                    Exit For
                Case 2
                    base = (CLng(record(4)) << 8 Or record(5)) << 4
                Case 4
                    base = (CLng(record(4)) << 8 Or record(5)) << 16
            End Select
        Next

        If records = 0 Then low = 0
        Console.WriteLine(String.Format("{0} records, {1} bytes, from 0x{2:X8} to 0x{3:X8}.", records, bytes, low, high))
        Return True
    End Function

    ' The record's bytes, or Nothing when the line is not ":" and hex pairs of the length it gives.
    Private Function ParseRecord(ByVal line As String) As Byte()
        If Not line.StartsWith(":") OrElse line.Length Mod 2 = 0 OrElse line.Length < 11 Then Return Nothing
        Dim record((line.Length - 1) \ 2 - 1) As Byte
        For k As Integer = 0 To record.Length - 1
            If Not Byte.TryParse(line.Substring(1 + 2 * k, 2), Globalization.NumberStyles.HexNumber, Nothing, record(k)) Then Return Nothing
        Next
        If record.Length <> record(0) + 5 Then Return Nothing
        Return record
    End Function

End Module
