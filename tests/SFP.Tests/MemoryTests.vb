''' <summary>
''' Module memory, other devices, transfer type, and the panels' refusals.
''' </summary>
Public Class MemoryTests

    <Fact>
    Public Sub ModuleMemoryTakesBytesAndPairsPerTable()
        Assert.Empty(Initialize(""))
        WriteByteAt(1, "90", "A5")
        WriteByteAt(0, "90", "5A")
        ' Tables 1 and 0 keep separate bytes at the same address 90.
        Assert.Equal("A5", ReadByteAt(1, "90"))
        Assert.Equal("5A", ReadByteAt(0, "90"))

        ' The pair 12, 34 written at 91 reads back whole, and its low byte sits alone at 92, so
        ' the high byte takes the lower address.
        WritePairs(1, &H91, &H12, &H34)
        Quiet(Sub()
                  ' The boxes are emptied first so a value left from earlier cannot satisfy the
                  ' check.
                  Form.Data2ByteH.Text = ""
                  Form.Data2ByteL.Text = ""
                  Form.cmdRdByte2.PerformClick()
              End Sub)
        Assert.Equal("12 34", Read(Function() Form.Data2ByteH.Text & " " & Form.Data2ByteL.Text))
        Assert.Equal("34", ReadByteAt(1, "92"))

        ' MemCom index 2 enables only the single-byte write; index 3 enables neither write.
        Quiet(Sub() Form.MemCom.SelectedIndex = 2)
        Assert.True(Read(Function() Form.cmdWRByte.Enabled AndAlso Not Form.cmdWrByte2.Enabled))
        Quiet(Sub() Form.MemCom.SelectedIndex = 3)
        Assert.False(Read(Function() Form.cmdWRByte.Enabled OrElse Form.cmdWrByte2.Enabled))
    End Sub

    ''' <summary>
    ''' One byte at address 50h and a pair at 51h through the other devices' panel, written
    ''' when data is given, else read; device is MemCom2's index.
    ''' </summary>
    Private Shared Function OtherDevice(device As Integer, ParamArray data() As String) As String
        Quiet(Sub()
                  ' The index is set before the addresses because MemCom2_SelectedIndexChanged
                  ' resets ByteAdd2 and Add2Byte2 to 00; the device address comes from the
                  ' selected item's text read as hex.
                  Form.MemCom2.SelectedIndex = device
                  Form.ByteAdd2.Text = "50"
                  Form.Add2Byte2.Text = "51"
                  If data.Length = 0 Then
                      Form.cmdRD2Byte.PerformClick()
                      Form.cmdRd2Byte2.PerformClick()
                  Else
                      Form.ByteData2.Text = data(0)
                      Form.Data2ByteH2.Text = data(1)
                      Form.Data2ByteL2.Text = data(2)
                      Form.cmdWR2Byte.PerformClick()
                      Form.cmdWR2Byte2.PerformClick()
                      ' The boxes are emptied after writing so a later read can show only what the
                      ' device returned.
                      Form.ByteData2.Text = ""
                      Form.Data2ByteH2.Text = ""
                      Form.Data2ByteL2.Text = ""
                  End If
              End Sub)
        ' The result joins the single byte, then the pair's high and low bytes.
        Return Read(Function() Form.ByteData2.Text & " " & Form.Data2ByteH2.Text & " " & Form.Data2ByteL2.Text)
    End Function

    <Fact>
    Public Sub OtherDevicesFoundByTheScanTakeBytesAndPairs()
        ' With the "othermodule" board setting the scan finds devices A0 and A2, which fill
        ' MemCom2 in that order.
        Assert.Empty(Initialize("othermodule"))
        Assert.Equal("Checking for I2C Addresses:" & vbLf & "Module I2C Device(s): A0 A2", Read(Function() Items(Form.List1)))
        Assert.Equal("A0 A2", Read(Function() String.Join(" ", Form.MemCom2.Items.Cast(Of Object))))
        Assert.True(Read(Function() Form.GroupBox2.Visible))
        ' Both devices are written before either is read, so one device answering from the other's
        ' memory would fail the checks.
        OtherDevice(1, "C3", "DE", "AD")
        OtherDevice(0, "3C", "BE", "EF")
        Assert.Equal("C3 DE AD", OtherDevice(1))
        Assert.Equal("3C BE EF", OtherDevice(0))
    End Sub

    <Fact>
    Public Sub ControlTransfersGiveTheSameResults()
        Assert.Empty(Initialize(""))
        ' The Finally restores the default transfers even if an assertion fails, so later tests
        ' are unaffected.
        Quiet(Sub() Form.chkUseControlTransfersOnly.Checked = True)
        Try
            WriteByteAt(1, "93", "6B")
            Assert.Equal("6B", ReadByteAt(1, "93"))
        Finally
            Quiet(Sub() Form.chkUseControlTransfersOnly.Checked = False)
        End Try
        ' A byte written with control transfers reads the same through the default transfers.
        Assert.Equal("6B", ReadByteAt(1, "93"))
    End Sub

    <Fact>
    Public Sub AnAddressOutsideTheTableOrDataThatIsNotHexIsRefused()
        Assert.Empty(Initialize(""))
        WriteByteAt(1, "94", "11")
        Dim refused = Run(Sub()
                              ' Address 194 lies outside the table and 2G is not hex; each write
                              ' must raise one message starting with "Exception:" and leave 11 at
                              ' 94.
                              Form.ByteAdd.Text = "194"
                              Form.ByteData.Text = "22"
                              Form.cmdWRByte.PerformClick()
                              Form.ByteAdd.Text = "94"
                              Form.ByteData.Text = "2G"
                              Form.cmdWRByte.PerformClick()
                          End Sub)
        Assert.Equal(2, refused.Count)
        Assert.All(refused, Sub(text) Assert.StartsWith("Exception:", text))
        Assert.Equal("11", ReadByteAt(1, "94"))
    End Sub

End Class
