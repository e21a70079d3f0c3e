''' <summary>
''' Poll, device arrival and removal, recovery.
''' </summary>
Public Class PollTests

    <Fact>
    Public Sub PollShowsTheSuppliesAndFollowsTheModuleOutAndIn()
        Assert.Empty(Initialize(""))
        Assert.Empty(Tick())
        ' Both supply readings must lie between 3.2 and 3.4, and IRX keeps its leading space.
        Assert.InRange(Read(Function() CDbl(Form.VRX.Text)), 3.2, 3.4)
        Assert.InRange(Read(Function() CDbl(Form.VTX.Text)), 3.2, 3.4)
        Assert.Equal(" 100", Read(Function() Form.IRX.Text))
        Assert.Equal(Color.Black, Read(Function() Form.VRX.ForeColor))
        Assert.Equal(Color.Black, Read(Function() Form.IRX.ForeColor))

        ' Without a module the poll turns both currents red, shows the module-absent LED, hides
        ' the panels and says so in List1.
        SetBoard("nomodule")
        Assert.Empty(Tick())
        Assert.Equal(Color.Red, Read(Function() Form.IRX.ForeColor))
        Assert.Equal(Color.Red, Read(Function() Form.ITX.ForeColor))
        Assert.True(Read(Function() Form.MODABSLED.Visible))
        Assert.False(Read(Function() Form.GroupBox10.Visible OrElse Form.GroupBox3.Visible OrElse Form.GroupBox1.Visible))
        Assert.Equal("No Module Present", Read(Function() Items(Form.List1)))

        ' With the module back, one Tick restores the panels and the module's name.
        SetBoard("")
        Assert.Empty(Tick())
        Assert.False(Read(Function() Form.MODABSLED.Visible))
        Assert.True(Read(Function() Form.GroupBox10.Visible AndAlso Form.GroupBox3.Visible AndAlso Form.GroupBox1.Visible))
        Assert.StartsWith("HFRD-29.0", Read(Function() Items(Form.List1)))
    End Sub

    <Fact>
    Public Sub DeviceChangeMessagesForTheBoardAreShown()
        Assert.Empty(Initialize(""))
        SetBoard("noboard")
        ' 8004h is the Windows device-removal notice; the path is upper-cased, so the board is
        ' matched whatever the case.
        Assert.Empty(DeviceChange(&H8004, BoardPath.ToUpper()))
        Assert.Equal("The USB Device was disconnected", Read(Function() Items(Form.List1)))
        Assert.False(Read(Function() Form.UpdateT.Enabled OrElse Form.InitPCB.Enabled))
        ' The board is no longer taken as found: a button looks for it and starts no reset.
        Quiet(Sub() Form.TXENABLE.PerformClick())
        Assert.Equal("The USB Device was disconnected", Read(Function() Items(Form.List1)))
        Assert.False(Read(Function() Form.InitPCB.Enabled))

        ' An arrival (8000h) whose path differs from the board's leaves the list unchanged and
        ' InitPCB disabled.
        Assert.Empty(DeviceChange(&H8000, BoardPath.Replace("0f22", "0f23")))
        Assert.Equal("The USB Device was disconnected", Read(Function() Items(Form.List1)))
        Assert.False(Read(Function() Form.InitPCB.Enabled))

        SetBoard("")
        ' The board's own arrival enables InitPCB and asks for initialising, which then succeeds.
        Assert.Empty(DeviceChange(&H8000, BoardPath))
        Assert.Equal("USB Device Detected" & vbLf & "Press Initialize / Test Communications", Read(Function() Items(Form.List1)))
        Assert.True(Read(Function() Form.InitPCB.Enabled))
        Assert.Empty(Initialize(""))
        Assert.StartsWith("HFRD-29.0", Read(Function() Items(Form.List1)))
    End Sub

    <Fact>
    Public Sub ANackedReadResetsTheBoardAndInitialisesAgain()
        Assert.Empty(Initialize(""))
        ' The read runs through Begin because, once it fails, a reset and a new initialise follow;
        ' the board is restored after Communication Error appears so they can succeed.
        Dim pending = Begin(Sub()
                                SetBoard("nomodule")
                                Form.MemCom.SelectedIndex = 0
                                Form.ByteAdd.Text = "10"
                                Form.cmdRDByte.PerformClick()
                            End Sub)
        WaitFor(Function() Items(Form.List1).StartsWith("Communication Error"))
        SetBoard("")
        Assert.Empty(Finish(pending))
        Assert.StartsWith("HFRD-29.0", Read(Function() Items(Form.List1)))
        Assert.True(Read(Function() Form.UpdateT.Enabled AndAlso Form.InitPCB.Enabled AndAlso Form.GroupBox10.Visible))
    End Sub

End Class
