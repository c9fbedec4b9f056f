' On load, the form looks up a HID device by vendor and product ID through the CyUSB device list
' and shows whether it was found. Six checkboxes each set or clear one bit of a shared
' configuration byte. The send button writes that byte, after two fixed header bytes, into the
' device's output report and sends it. FindDevice must run first, because sending uses the device
' handle it stores.
Imports CyUSB

Public Class OptiPAC

    Private USBDevices As USBDeviceList
    Public Shared mydev As CyUSB.CyHidDevice
    Private myPID As Integer = &H1582
    Private myVID As Integer = &HD209
    ''' <summary>
    ''' Bits 0 to 5 follow the checkboxes in order: P1track, P2Track, P1spinX, P1SpinY, P2SpinX,
    ''' P2SpinY. It starts at 0, so every option is off until a box changes.
    ''' </summary>
    Private databyte As Integer
    Private devicefound As Boolean
    Private OutDataBuf(5) As Integer



    Private Sub P1track_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P1track.CheckedChanged
        If P1track.Checked = True Then
            databyte = databyte Or &H1
        Else
            ' Each handler's mask keeps every other low bit, so toggling one box never disturbs
            ' the others; for example &H05 becomes &H04 when P1track is unchecked.
            databyte = databyte And &HFE
        End If

    End Sub

    Private Sub P2Track_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P2Track.CheckedChanged
        If P2Track.Checked = True Then
            databyte = databyte Or &H2
        Else
            databyte = databyte And &HFD
        End If
    End Sub

    Private Sub P1spinX_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P1spinX.CheckedChanged
        If P1spinX.Checked = True Then
            databyte = databyte Or &H4
        Else
            databyte = databyte And &HFB
        End If
    End Sub

    Private Sub P1SpinY_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P1SpinY.CheckedChanged
        If P1SpinY.Checked = True Then
            databyte = databyte Or &H8
        Else
            databyte = databyte And &HF7
        End If
    End Sub

    Private Sub P2SpinX_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P2SpinX.CheckedChanged
        If P2SpinX.Checked = True Then
            databyte = databyte Or &H10
        Else
            databyte = databyte And &HEF
        End If
    End Sub

    Private Sub P2SpinY_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P2SpinY.CheckedChanged
        If P2SpinY.Checked = True Then
            databyte = databyte Or &H20
        Else
            databyte = databyte And &HDF
        End If
    End Sub

    Private Sub Sendbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sendbutton.Click
        SendConfigData()
    End Sub

    Sub FindDevice()
        USBDevices = New USBDeviceList(CyConst.DEVICES_HID)
        mydev = USBDevices(myVID, myPID)

        If mydev Is Nothing Then
            devicefound = False
            StatusInd.BackColor = Color.Red
            StatusInd.Text = "NO DEVICE"
            Sendbutton.Enabled = False
        Else
            ' A match whose vendor ID reads 0 is handled the same as no match at all.
            If mydev.VendorID = 0 Then
                devicefound = False
                StatusInd.BackColor = Color.Red
                StatusInd.Text = "NO DEVICE"

                Sendbutton.Enabled = False
            Else
                devicefound = True
                StatusInd.BackColor = Color.Green
            End If

        End If

    End Sub


    Private Sub SendConfigData()
        OutDataBuf(0) = &H5A
        OutDataBuf(1) = &HEE
        ' OutDataBuf(3) is never assigned in this class, so its default of 0 goes out as report
        ' byte 4.
        OutDataBuf(2) = databyte

        mydev.Outputs.DataBuf(0) = mydev.Outputs.ID  ' First Byte is Report ID
        'DataBuf(1)   is first usable byte, so start with 1
        mydev.Outputs.DataBuf(1) = OutDataBuf(0)
        mydev.Outputs.DataBuf(2) = OutDataBuf(1)
        mydev.Outputs.DataBuf(3) = OutDataBuf(2)
        mydev.Outputs.DataBuf(4) = OutDataBuf(3)

        ' Transmits the filled buffer as the output report named by the device's own report ID.
        mydev.SetOutput(mydev.Outputs.ID)
    End Sub

    Private Sub OptiPAC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs the device lookup once when the form opens; the status box and send button reflect
        ' only that single check.
        FindDevice()
    End Sub
End Class
