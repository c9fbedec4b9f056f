' Stand-in for Cypress's CyUSB library, with only the members that OptiPAC calls. It finds HID
' devices through Linux's hidraw under <root>/sys/class/hidraw and writes their output reports to
' <root>/dev/hidrawN; <root> is / unless the environment variable CYUSB_ROOT names another folder.
' On Windows with a real board, Cypress's CyUSB.dll takes its place. Its namespace CyUSB is the
' project's root namespace.

Public Class CyConst
    Public Const DEVICES_HID As Byte = &H4
End Class

Public Class USBDeviceList
    Private devices As New List(Of CyHidDevice)

    Public Sub New(ByVal deviceMask As Byte)
        Dim root As String = Environment.GetEnvironmentVariable("CYUSB_ROOT")
        If String.IsNullOrEmpty(root) Then root = "/"
        Dim classDir As String = Path.Combine(root, "sys/class/hidraw")
        If (deviceMask And CyConst.DEVICES_HID) = 0 OrElse Not Directory.Exists(classDir) Then Return
        For Each nodeDir As String In Directory.GetDirectories(classDir)
            devices.Add(New CyHidDevice(Path.Combine(nodeDir, "device"), Path.Combine(root, "dev", Path.GetFileName(nodeDir))))
        Next
    End Sub

    ''' <summary>The device with these vendor and product ids, or Nothing.</summary>
    Default Public ReadOnly Property Item(ByVal VID As Integer, ByVal PID As Integer) As CyHidDevice
        Get
            Return devices.Find(Function(d) d.VendorID = VID AndAlso d.ProductID = PID)
        End Get
    End Property
End Class

Public Class CyHidReport
    Public ID As Byte
    ''' <summary>Byte 0 holds the report ID, the report's bytes follow.</summary>
    Public DataBuf() As Byte

    Public Sub New(ByVal id As Byte, ByVal length As Integer)
        Me.ID = id
        ReDim DataBuf(length)
    End Sub
End Class

Public Class CyHidDevice
    Public ReadOnly VendorID As Integer
    Public ReadOnly ProductID As Integer
    Public ReadOnly Outputs As CyHidReport
    Private node As String

    Public Sub New(ByVal deviceDir As String, ByVal node As String)
        Me.node = node
        For Each line As String In File.ReadAllLines(Path.Combine(deviceDir, "uevent"))
            If line.StartsWith("HID_ID=") Then
                ' HID_ID=bus:vendor:product, in hex
                Dim ids() As String = line.Substring(7).Split(":"c)
                VendorID = Convert.ToInt32(ids(1), 16)
                ProductID = Convert.ToInt32(ids(2), 16)
            End If
        Next
        Outputs = OutputReport(File.ReadAllBytes(Path.Combine(deviceDir, "report_descriptor")))
    End Sub

    ''' <summary>
    ''' The first output report of a HID report descriptor: its Report ID (0 where there is
    ''' none) and its length in bytes, from the Report Size and Report Count in force at each of
    ''' its Output items.
    ''' </summary>
    Private Shared Function OutputReport(ByVal descriptor() As Byte) As CyHidReport
        Dim reportId, reportSize, reportCount, bits As Integer
        Dim outputId As Integer = -1
        Dim i As Integer = 0
        While i < descriptor.Length
            Dim prefix As Byte = descriptor(i)
            If prefix = &HFE Then
                ' Long item: its data size is in the next byte, then a tag byte.
                i += 3 + descriptor(i + 1)
                Continue While
            End If
            Dim size As Integer = If((prefix And 3) = 3, 4, prefix And 3)
            Dim value As Integer = 0
            For b As Integer = size To 1 Step -1
                value = (value << 8) Or descriptor(i + b)
            Next
            Select Case prefix And &HFC
                Case &H84 : reportId = value
                Case &H74 : reportSize = value
                Case &H94 : reportCount = value
                Case &H90
                    If outputId = -1 Then outputId = reportId
                    If reportId = outputId Then bits += reportSize * reportCount
            End Select
            i += 1 + size
        End While
        Return New CyHidReport(CByte(Math.Max(outputId, 0)), (bits + 7) \ 8)
    End Function

    ''' <summary>Writes Outputs.DataBuf to the device's hidraw node; says whether it was written.</summary>
    Public Function SetOutput(ByVal id As Byte) As Boolean
        Try
            Using stream As New FileStream(node, FileMode.Open, FileAccess.Write)
                stream.Write(Outputs.DataBuf, 0, Outputs.DataBuf.Length)
            End Using
            Return True
        Catch ex As IOException
            Return False
        Catch ex As UnauthorizedAccessException
            Return False
        End Try
    End Function
End Class
