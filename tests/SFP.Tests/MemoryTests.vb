''' <summary>
''' J8 module memory, J9 other devices, J16 transfer type, and the panels' refusals.
''' </summary>
Public Class MemoryTests

    <Fact>
    Public Sub ModuleMemoryTakesBytesAndPairsPerTable()
        Assert.Empty(Initialize(""))
        WriteByteAt(1, "90", "A5")
        WriteByteAt(0, "90", "5A")
        Assert.Equal("A5", ReadByteAt(1, "90"))
        Assert.Equal("5A", ReadByteAt(0, "90"))

        Quiet(Sub()
                  Form.MemCom.SelectedIndex = 1
                  Form.Add2Byte.Text = "91"
                  Form.Data2ByteH.Text = "12"
                  Form.Data2ByteL.Text = "34"
                  Form.cmdWrByte2.PerformClick()
                  Form.Data2ByteH.Text = ""
                  Form.Data2ByteL.Text = ""
                  Form.cmdRdByte2.PerformClick()
              End Sub)
        Assert.Equal("12 34", Read(Function() Form.Data2ByteH.Text & " " & Form.Data2ByteL.Text))
        Assert.Equal("34", ReadByteAt(1, "92"))

        Quiet(Sub() Form.MemCom.SelectedIndex = 2)
        Assert.True(Read(Function() Form.cmdWRByte.Enabled AndAlso Not Form.cmdWrByte2.Enabled))
        Quiet(Sub() Form.MemCom.SelectedIndex = 3)
        Assert.False(Read(Function() Form.cmdWRByte.Enabled OrElse Form.cmdWrByte2.Enabled))
    End Sub

    <Fact>
    Public Sub OtherDevicesFoundByTheScanTakeBytesAndPairs()
        Assert.Empty(Initialize("othermodule"))
        Assert.Equal("Checking for I2C Addresses:" & vbLf & "Module I2C Device(s): A0 A2", Read(Function() Items(Form.List1)))
        Assert.Equal("A0 A2", Read(Function() String.Join(" ", Form.MemCom2.Items.Cast(Of Object))))
        Assert.True(Read(Function() Form.GroupBox2.Visible))

        Quiet(Sub()
                  Form.MemCom2.SelectedIndex = 1
                  Form.ByteAdd2.Text = "50"
                  Form.ByteData2.Text = "C3"
                  Form.cmdWR2Byte.PerformClick()
                  Form.Add2Byte2.Text = "51"
                  Form.Data2ByteH2.Text = "DE"
                  Form.Data2ByteL2.Text = "AD"
                  Form.cmdWR2Byte2.PerformClick()
                  Form.MemCom2.SelectedIndex = 0
                  Form.ByteAdd2.Text = "50"
                  Form.ByteData2.Text = "3C"
                  Form.cmdWR2Byte.PerformClick()
                  Form.MemCom2.SelectedIndex = 1
                  Form.ByteAdd2.Text = "50"
                  Form.ByteData2.Text = ""
                  Form.cmdRD2Byte.PerformClick()
                  Form.Add2Byte2.Text = "51"
                  Form.Data2ByteH2.Text = ""
                  Form.Data2ByteL2.Text = ""
                  Form.cmdRd2Byte2.PerformClick()
              End Sub)
        Assert.Equal("C3 DE AD", Read(Function() Form.ByteData2.Text & " " & Form.Data2ByteH2.Text & " " & Form.Data2ByteL2.Text))
        Quiet(Sub()
                  Form.MemCom2.SelectedIndex = 0
                  Form.ByteAdd2.Text = "50"
                  Form.cmdRD2Byte.PerformClick()
              End Sub)
        Assert.Equal("3C", Read(Function() Form.ByteData2.Text))
    End Sub

    <Fact>
    Public Sub ControlTransfersGiveTheSameResults()
        Assert.Empty(Initialize(""))
        Quiet(Sub() Form.chkUseControlTransfersOnly.Checked = True)
        Try
            WriteByteAt(1, "93", "6B")
            Assert.Equal("6B", ReadByteAt(1, "93"))
        Finally
            Quiet(Sub() Form.chkUseControlTransfersOnly.Checked = False)
        End Try
        Assert.Equal("6B", ReadByteAt(1, "93"))
    End Sub

    <Fact>
    Public Sub AnAddressOutsideTheTableOrDataThatIsNotHexIsRefused()
        Assert.Empty(Initialize(""))
        WriteByteAt(1, "94", "11")
        Dim refused = Run(Sub()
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
