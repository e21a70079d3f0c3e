''' <summary>
''' Register panel, SPI boot copy, and the hex and decimal entry rules.
''' </summary>
Public Class RegisterTests

    <Fact>
    Public Sub RegisterPanelWritesThroughTheMailboxAndReadsBack()
        Assert.Empty(Initialize(""))
        ' Registers index 8 names the bit labels and puts address 8 in RADDH and RADDD.
        Quiet(Sub() Form.Registers.SelectedIndex = 8)
        Assert.Equal("IBIAS[8] IBIAS[1] 8 8", Read(Function() String.Join(" ", Form.WBDL7.Text, Form.RBDL0.Text, Form.RADDH.Text, Form.RADDD.Text.Trim())))
        Assert.True(Read(Function() Form.Cbox1.Visible AndAlso Form.Cbox2.Visible))

        Quiet(Sub()
                  Form.HexVal.Text = "0"
                  Click(Form.WV0)
                  Click(Form.WV2)
              End Sub)
        ' HexVal 0 plus bits 0 and 2 gives 1 + 4 = 5, and Cbox2 shows 0.036 * (2 * 5 + 20) = 1.08.
        Assert.Equal("5 5 1.08", Read(Function() String.Join(" ", Form.HexVal.Text, Form.DecVal.Text.Trim(), Form.Cbox2.Text)))
        Quiet(Sub()
                  ' Mode index 1 makes BuffWrite write 12h to address 21h, then the address, the
                  ' data and 2Ch; Update_Registers reads back address 8 into the R boxes and
                  ' Cbox1.
                  Form.Mode.SelectedIndex = 1
                  Form.BuffWrite.PerformClick()
              End Sub)
        Assert.Equal("5 5 1 1 1.08", Read(Function() String.Join(" ", Form.RHexVal.Text, Form.RDecVal.Text, Form.RV0.Text, Form.RV2.Text, Form.Cbox1.Text)))
        Assert.Equal("5", ReadByteAt(1, "8"))
        Assert.Equal("12", ReadByteAt(1, "21"))
    End Sub

    <Fact>
    Public Sub HexAndDecimalEntriesFallBackToZero()
        Assert.Empty(Initialize(""))
        Quiet(Sub() Form.HexVal.Text = "1G")
        Assert.Equal("0 0", Read(Function() Form.HexVal.Text & " " & Form.DecVal.Text.Trim()))
        ' Hex 100 has three digits, 300 is above 255, x is not numeric and -1 is below 0; each
        ' falls back to 0 and the other box follows.
        Quiet(Sub() Form.HexVal.Text = "100")
        Assert.Equal("0 0", Read(Function() Form.HexVal.Text & " " & Form.DecVal.Text.Trim()))
        Quiet(Sub() Form.DecVal.Text = "300")
        Assert.Equal("0 0", Read(Function() Form.HexVal.Text & " " & Form.DecVal.Text.Trim()))
        Quiet(Sub() Form.DecVal.Text = "x")
        Assert.Equal("0", Read(Function() Form.DecVal.Text.Trim()))
        Quiet(Sub() Form.DecVal.Text = "-1")
        Assert.Equal("0 0", Read(Function() Form.HexVal.Text & " " & Form.DecVal.Text.Trim()))
    End Sub

    <Fact>
    Public Sub SpiBootCopiesTheUserSramIntoTheEeprom()
        Assert.Empty(Initialize(""))
        For i = 0 To &H16
            ' 23 bytes go to table 1 at 0 to 16h, each 3 + 7 * i, so i = 22 writes 157 as 9D.
            WriteByteAt(1, Hex(i), Hex(3 + 7 * i))
        Next
        Quiet(Sub() Form.SPI_Boot.PerformClick())
        For i = 0 To &H16
            ' SPI_Boot copies byte i to table 0 at 1Ah + i, so 9D lands at 30h.
            Assert.Equal(Hex(3 + 7 * i), ReadByteAt(0, Hex(&H1A + i)))
        Next
        ' With the board gone, the copy has nothing to read and writes nothing.
        SetBoard("noboard")
        DeviceChange(&H8004, BoardPath)
        Quiet(Sub() Form.SPI_Boot.PerformClick())
        ' The board is restored and its arrival sent so later tests find it again.
        SetBoard("")
        DeviceChange(&H8000, BoardPath)
    End Sub

End Class
