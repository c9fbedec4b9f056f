''' <summary>
''' The OptiPAC window as the program makes and shows it, with CYUSB_ROOT at a folder of its own:
''' laid out by stubs/board, or empty for no board.
''' </summary>
Public Class OptiPACTests
    Implements IDisposable

    ''' <summary>
    ''' A new random folder for each test instance keeps one test's device files from another's;
    ''' Dispose deletes it.
    ''' </summary>
    Private ReadOnly root As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private form As Global.Optipac.OptiPAC

    Private Sub Open(ByVal withBoard As Boolean)
        Directory.CreateDirectory(root)
        If withBoard Then
            Dim board As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/board")
            ' Waits for the script to finish so the hidraw layout under root is complete before
            ' the form starts.
            Process.Start("bash", """" & board & """ """ & root & """").WaitForExit()
        End If
        ' Set before the form is created, so any device lookup during its construction or Show
        ' uses this root.
        Environment.SetEnvironmentVariable("CYUSB_ROOT", root)
        form = New Global.Optipac.OptiPAC()
        form.Show()
    End Sub

    Private Function Box(ByVal name As String) As CheckBox
        Return CType(form.Controls(name), CheckBox)
    End Function

    ''' <summary>Presses SEND and gives what the board received.</summary>
    Private Function Send() As Byte()
        CType(form.Controls("Sendbutton"), Button).PerformClick()
        ' SetOutput writes the whole DataBuf, which holds one more byte than the report length, so
        ' the file holds the ID byte and then the report.
        Return File.ReadAllBytes(Path.Combine(root, "dev/hidraw0"))
    End Function

    <Fact>
    Public Sub WithBoard_StatusIsGreenAndSendEnabled()
        Open(True)
        Assert.Equal(Drawing.Color.Green, form.Controls("StatusInd").BackColor)
        Assert.True(form.Controls("Sendbutton").Enabled)
    End Sub

    <Fact>
    Public Sub WithoutBoard_StatusIsRedNoDeviceAndSendDisabled()
        Open(False)
        Assert.Equal(Drawing.Color.Red, form.Controls("StatusInd").BackColor)
        Assert.Equal("NO DEVICE", form.Controls("StatusInd").Text)
        Assert.False(form.Controls("Sendbutton").Enabled)
    End Sub

    <Fact>
    Public Sub Send_WritesChosenActiveHighBitsToBoard()
        Open(True)
        Box("P1track").Checked = True
        Box("P2SpinY").Checked = True
        Assert.Equal(New Byte() {0, &H5A, &HEE, &H21, 0}, Send())
    End Sub

    <Fact>
    Public Sub Send_UncheckingOneBoxClearsJustItsBit()
        Dim names() As String = {"P1track", "P2Track", "P1spinX", "P1SpinY", "P2SpinX", "P2SpinY"}
        Open(True)
        ' Rechecks all six boxes on each pass, so only one bit differs per send.
        For i As Integer = 0 To 5
            For Each name As String In names
                Box(name).Checked = True
            Next
            Box(names(i)).Checked = False
            ' The names map to bits 0 to 5 of byte 3; for i = 2 (P1SpinY) the expected value is
            ' &H3F And Not 4 = &H3B.
            Assert.Equal(&H3F And Not (1 << i), CInt(Send()(3)))
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        Directory.Delete(root, True)
    End Sub
End Class
