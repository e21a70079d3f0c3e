''' <summary>
''' Monitors view, memory dumps, module ID: the status window.
''' </summary>
Public Class StatusTests

    ''' <summary>
    ''' Values are written in table 1 from &amp;H24, then one poll tick makes the Monitors panel
    ''' refresh.
    ''' </summary>
    <Fact>
    Public Sub MonitorsShowRawAndScaledReadings()
        Assert.Empty(Initialize(""))
        ' Low byte first: VCC 512, temperature 256, MD 128, bias 512, RSSI 1023.
        WritePairs(1, &H24, 0, 2, 0, 1, &H80, 0, 0, 2, &HFF, 3)
        ' Tab 0 of StatusWin shows the Monitors panel instead of the dump list box.
        Quiet(Sub() Form.StatusWin.SelectedIndex = 0)
        Assert.True(Read(Function() Form.Monitors.Visible AndAlso Not Form.ListBox1.Visible))
        ' Tick calls the timer's OnTick once, so the readings refresh without waiting for the
        ' timer.
        Assert.Empty(Tick())
        ' Each monitor gives its raw reading, then its scaled value.
        Assert.Equal("512 550 256 275 128 138 512 8.80 1023 1099", Read(Function() String.Join(" ",
            Form.VCCTD.Text, Form.VCCTV.Text, Form.TempTD.Text, Form.TempTV.Text, Form.MDTD.Text, Form.MDTV.Text,
            Form.BIASTD.Text, Form.BIASTV.Text, Form.RSSITD.Text, Form.RSSITV.Text)))
    End Sub

    <Fact>
    Public Sub EachDumpListsItsTable()
        Assert.Empty(Initialize(""))
        ' Each table gets its own byte at F0, so each dump can be told apart.
        WriteByteAt(0, "F0", "11")
        WriteByteAt(1, "F0", "22")
        WriteByteAt(2, "F0", "33")
        Quiet(Sub() Form.Writebyte(&HA4, &H23, &H44))
        Quiet(Sub() Form.StatusWin.SelectedIndex = 1)
        For Each dump In {Tuple.Create("REEPROM", "11(17)"), Tuple.Create("RUSRAM", "22(34)"), Tuple.Create("RLSRAM", "33(51)")}
            Quiet(Sub() CType(Form.GroupBox1.Controls(dump.Item1), Button).PerformClick())
            ' 257 items: one item per address 00 to FF, plus one more before them, so address F0
            ' (240) is item 241.
            Assert.Equal(257, Read(Function() Form.ListBox1.Items.Count))
            Assert.Equal("          F0(240):       " & dump.Item2, Read(Function() CStr(Form.ListBox1.Items(241))))
        Next
        Quiet(Sub() Form.RRegisters.PerformClick())
        Assert.Equal(257, Read(Function() Form.ListBox1.Items.Count))
        Assert.Equal("PINB      =      23(35):         44(68)", Read(Function() CStr(Form.ListBox1.Items(36))))
        Assert.True(Read(Function() Form.UpdateT.Enabled))
    End Sub

    <Fact>
    Public Sub ModuleIdComesFromTheEeprom()
        Assert.Empty(Initialize(""))
        WritePairs(0, &H3C, 1, 5, 12, 25, 24, 3, 7, 100, 42, 0)
        ' Setting the tab to 1 first makes sure that choosing tab 2 changes the index and raises
        ' the event.
        Quiet(Sub()
                  Form.StatusWin.SelectedIndex = 1
                  Form.StatusWin.SelectedIndex = 2
              End Sub)
        Assert.True(Read(Function() Form.ModuleID.Visible))
        ' Byte pairs give firmware 1.5, date 12/25 with 24 read as 2024, and serial 100-42.
        Assert.Equal("1.5 12/25/2024 3 7 100-42", Read(Function() String.Join(" ",
            Form.FirmV.Text, Form.PDate.Text, Form.BoardV.Text, Form.BOMV.Text, Form.SerNum.Text)))
    End Sub

End Class
