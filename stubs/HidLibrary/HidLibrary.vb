' Stand-in for the HidLibrary package, which no registry serves here, and for the board's USB HID
' bootloader, which is not on this machine. It has only the members FwUpdate calls.
' The devices are lines of the text file named by the environment variable HIDLIBRARY_DEVICES, one
' plugged device a line: "VID PID VERSION Manufacturer|Product", the numbers in hex, for example
' "04D8 003C 0102 Microchip Technology Inc.|HID USB Bootloader". A device is plugged while its line
' is in the file; no variable or no file means no device.
Imports System.IO
Imports System.Text
Imports System.Threading

Public Class HidDevices

    Public Shared Function Enumerate(ByVal vendorId As Integer, ByVal ParamArray productIds As Integer()) As IEnumerable(Of HidDevice)
        Return HidDevice.ReadAll(Environment.GetEnvironmentVariable("HIDLIBRARY_DEVICES")).Where(
            Function(d) d.VendorId = vendorId AndAlso productIds.Contains(d.ProductId)).ToList()
    End Function

End Class

Public Class HidDeviceAttributes
    Public Property Version As Integer
End Class

Public Class HidDevice

    Public Event Inserted()
    Public Event Removed()

    Friend VendorId As Integer
    Friend ProductId As Integer
    Private ReadOnly devicesFile As String
    Private manufacturer As String
    Private product As String
    Private monitoring As Boolean
    Private monitor As Thread

    Public ReadOnly Property Attributes As New HidDeviceAttributes

    Private Sub New(ByVal devicesFile As String, ByVal line As String)
        Dim fields As String() = line.Split(New Char() {" "c}, 4)
        Dim names As String() = fields(3).Split("|"c)
        Me.devicesFile = devicesFile
        VendorId = Convert.ToInt32(fields(0), 16)
        ProductId = Convert.ToInt32(fields(1), 16)
        Attributes.Version = Convert.ToInt32(fields(2), 16)
        manufacturer = names(0)
        product = names(1)
    End Sub

    Friend Shared Function ReadAll(ByVal devicesFile As String) As List(Of HidDevice)
        Dim devices As New List(Of HidDevice)
        If Not String.IsNullOrEmpty(devicesFile) AndAlso File.Exists(devicesFile) Then
            For Each line As String In File.ReadAllLines(devicesFile)
                If line.Trim() <> "" Then devices.Add(New HidDevice(devicesFile, line.Trim()))
            Next
        End If
        Return devices
    End Function

    ' This device's line as the file holds it now, or Nothing while it is unplugged.
    Private Function Current() As HidDevice
        Return ReadAll(devicesFile).FirstOrDefault(Function(d) d.VendorId = VendorId AndAlso d.ProductId = ProductId)
    End Function

    ' Setting it True starts watching: Inserted when the device is present (also at the first
    ' look), Removed when it goes away, Inserted again when it comes back.
    Public Property MonitorDeviceEvents As Boolean
        Get
            Return monitoring
        End Get
        Set(ByVal value As Boolean)
            monitoring = value
            If value AndAlso monitor Is Nothing Then
                monitor = New Thread(AddressOf Watch)
                monitor.IsBackground = True
                monitor.Start()
            End If
        End Set
    End Property

    Private Sub Watch()
        Dim present As Boolean = False
        While monitoring
            Dim found As HidDevice = Current()
            If found IsNot Nothing AndAlso Not present Then
                present = True
                manufacturer = found.manufacturer
                product = found.product
                Attributes.Version = found.Attributes.Version
                RaiseEvent Inserted()
            ElseIf found Is Nothing AndAlso present Then
                present = False
                RaiseEvent Removed()
            End If
            Thread.Sleep(250)
        End While
        monitor = Nothing
    End Sub

    ' The strings come as a USB string descriptor holds them: UTF-16LE.
    Public Function ReadManufacturer(ByRef data As Byte()) As Boolean
        Return ReadString(manufacturer, data)
    End Function

    Public Function ReadProduct(ByRef data As Byte()) As Boolean
        Return ReadString(product, data)
    End Function

    Private Function ReadString(ByVal value As String, ByRef data As Byte()) As Boolean
        If Current() Is Nothing Then Return False
        data = Encoding.Unicode.GetBytes(value)
        Return True
    End Function

End Class
