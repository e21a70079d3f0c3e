''' <summary>
''' TX enable, rate select, reset, program mode.
''' </summary>
Public Class PinTests

    <Fact>
    Public Sub TxEnableTogglesTheTxDisablePin()
        Assert.Empty(Initialize(""))
        ' After one Tick the caption reads TX Disabled.
        Assert.Empty(Tick())
        Assert.Equal("TX Disabled", Read(Function() Form.TXENABLE.Text))
        ' Enabling shows a LightGreen button and the enabled LED only; disabling turns it
        ' LightCoral with the disabled LED shown.
        Quiet(Sub() Form.TXENABLE.PerformClick())
        Assert.Equal("TX Enabled", Read(Function() Form.TXENABLE.Text))
        Assert.Equal(Color.LightGreen, Read(Function() Form.TXENABLE.BackColor))
        Assert.True(Read(Function() Form.TXEnLED.Visible AndAlso Not Form.TXDisLED.Visible))
        Quiet(Sub() Form.TXENABLE.PerformClick())
        Assert.Equal("TX Disabled", Read(Function() Form.TXENABLE.Text))
        Assert.Equal(Color.LightCoral, Read(Function() Form.TXENABLE.BackColor))
        Assert.True(Read(Function() Form.TXDisLED.Visible))
    End Sub

    ''' <summary>
    ''' Two clicks: the caption read back from the pin turns to the other level and back.
    ''' </summary>
    Private Shared Sub TogglesBetween(button As Button, name As String)
        Dim before = Read(Function() button.Text)
        Quiet(Sub() button.PerformClick())
        ' Whichever level the pin starts at, the first click must show the other one and the
        ' second must restore the starting caption.
        Assert.Equal(If(before = name & " - HIGH", name & " - LOW", name & " - HIGH"), Read(Function() button.Text))
        Quiet(Sub() button.PerformClick())
        Assert.Equal(before, Read(Function() button.Text))
    End Sub

    <Fact>
    Public Sub RateSelectButtonsToggleTheirPins()
        Assert.Empty(Initialize(""))
        ' RS1 is hidden for the default board setting and shown with "othermodule", so each pin is
        ' toggled under its own setting.
        Assert.False(Read(Function() Form.RS1.Visible))
        TogglesBetween(Form.RS0, "RS0")
        Assert.Empty(Initialize("othermodule"))
        Assert.True(Read(Function() Form.RS1.Visible))
        TogglesBetween(Form.RS1, "RS1")
    End Sub

    <Fact>
    Public Sub ResetPulseLoadsTheLookUpSramFromTheEeprom()
        Assert.Empty(Initialize(""))
        ' Table 0 holds 5A at E0 and table 2 is cleared there, so only the load done by the reset
        ' can put 5A into table 2.
        WriteByteAt(0, "E0", "5A")
        WriteByteAt(2, "E0", "0")
        ' The reset click runs through Begin because the button turns LightCoral during the pulse,
        ' which the test waits to see, and LightGray after.
        Dim pending = Begin(Sub() Form.uCReset.PerformClick())
        WaitFor(Function() Form.uCReset.BackColor = Color.LightCoral)
        Assert.Empty(Finish(pending))
        Assert.Equal(Color.LightGray, Read(Function() Form.uCReset.BackColor))
        Assert.Equal("5A", ReadByteAt(2, "E0"))
    End Sub

    <Fact>
    Public Sub ProgramModeHidesThePanelsAndNormalModeInitialisesAgain()
        Assert.Empty(Initialize(""))
        Assert.Equal("Normal", Read(Function() Form.PROG.Text))
        ' Program mode hides the four panels, disables the pin buttons, the reset and the poll
        ' timer, and leaves TX disabled.
        Quiet(Sub() Form.PROG.PerformClick())
        Assert.Equal("Program", Read(Function() Form.PROG.Text))
        Assert.Equal(Color.LightCoral, Read(Function() Form.PROG.BackColor))
        Assert.False(Read(Function() Form.GroupBox1.Visible OrElse Form.GroupBox3.Visible OrElse Form.GroupBox9.Visible OrElse Form.GroupBox10.Visible))
        Assert.False(Read(Function() Form.RS0.Enabled OrElse Form.TXENABLE.Enabled OrElse Form.uCReset.Enabled OrElse Form.UpdateT.Enabled))
        Assert.Equal("TX Disabled", Read(Function() Form.TXENABLE.Text))

        ' The second click returns to Normal, showing GroupBox10 again and enabling RS0 and the
        ' timer.
        Quiet(Sub() Form.PROG.PerformClick())
        Assert.Equal("Normal", Read(Function() Form.PROG.Text))
        Assert.Equal(Color.LightGreen, Read(Function() Form.PROG.BackColor))
        Assert.True(Read(Function() Form.GroupBox10.Visible AndAlso Form.RS0.Enabled AndAlso Form.UpdateT.Enabled))
    End Sub

End Class
