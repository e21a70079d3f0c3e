''' <summary>
''' Look-up table, and the dialog's checks.
''' </summary>
Public Class LookUpTableTests

    ''' <summary>
    ''' The dialog is reached through the project's default LUTSetting instance, which is the one
    ''' the LUTChange click shows, as Open waits on its Visible flag.
    ''' </summary>
    Private Shared ReadOnly Property Lut As SFP_.LUTSetting
        Get
            Return SFP_.My.MyProject.Forms.LUTSetting
        End Get
    End Property

    ''' <summary>
    ''' Each row's text holds temperature, address and value separated by tabs; row 0 is -40C and
    ''' row 1 is -36C, so the rows step by 4 degrees across indices 0 to 255.
    ''' </summary>
    Private Shared Function Row(index As Integer) As String
        Return Read(Function() CStr(Lut.values.Items(index)))
    End Function

    ''' <summary>
    ''' The click is started through Begin and its pending result is returned, since the dialog
    ''' keeps it from finishing until Close; Finish collects it at the end of each test.
    ''' </summary>
    Private Shared Function Open() As IAsyncResult
        Dim pending = Begin(Sub() Form.LUTChange.PerformClick())
        WaitFor(Function() Lut.Visible AndAlso Messages.Count > 0)
        Assert.Equal({"The GUI will force a reset after any values are written in order to load the SRAM with the new values"}, Messages)
        Return pending
    End Function

    <Fact>
    Public Sub TableIsShownFilledAndComputed()
        Assert.Empty(Initialize(""))
        ' Byte AB at address 1 of table 0 must appear in row 1 once the dialog has read the table.
        WriteByteAt(0, "1", "AB")
        Dim dialog = Open()
        Assert.Equal(256, Read(Function() Lut.values.Items.Count))
        Assert.Equal("  -36C" & vbTab & "1h" & vbTab & "ABh", Row(1))
        ' ComboBox1 index 1 switches address and value to decimal with a leading space, so AB
        ' shows as 171; index 0 shows hex with an h suffix.
        Quiet(Sub() Lut.ComboBox1.SelectedIndex = 1)
        Assert.Equal("  -36C" & vbTab & " 1" & vbTab & " 171", Row(1))
        Quiet(Sub() Lut.ComboBox1.SelectedIndex = 0)

        ' After Button1, Button2 writes TextBox1's 7E to both row 0 and row 255.
        Quiet(Sub()
                  Lut.Button1.PerformClick()
                  Lut.TextBox1.Text = "7E"
                  Lut.Button2.PerformClick()
              End Sub)
        Assert.Equal("  -40C" & vbTab & "0h" & vbTab & "7Eh", Row(0))
        Assert.Equal("7Eh", Row(255).Split(vbTab)(2))

        ' Linear: 100 - 5 * X at -40 to -24 C; the first three are clamped to 255.
        Dim clamped = Run(Sub()
                              For i = 0 To 4
                                  Lut.values.SetSelected(i, True)
                              Next
                              ' ComboBox2 index 0 takes AVAL and BVAL; rows 0 to 4 give 300, 280,
                              ' 260, 240 and 220, so only the first three exceed 255.
                              Lut.ComboBox2.SelectedIndex = 0
                              Lut.AVAL.Text = "100"
                              Lut.BVAL.Text = "-5"
                              Lut.EQCAL.PerformClick()
                          End Sub)
        Assert.Equal({"Highlighted values were forced within the range: 0 to 255"}, clamped)
        Assert.Equal("-40" & vbTab & " 255" & vbTab & "FFh", Read(Function() CStr(Lut.CALVAL.Items(0))))
        ' The clamped rows stay highlighted in CALVAL, so the clamped ones can be seen.
        Assert.Equal({0, 1, 2}, Read(Function() Lut.CALVAL.SelectedIndices.Cast(Of Integer).ToArray()))
        Quiet(Sub() Lut.EQFILL.PerformClick())
        ' The fill writes the calculated values: 255 three times, then 240 as F0 and 220 as DC,
        ' while row 5 keeps the earlier 7E.
        Assert.Equal("FFh FFh FFh F0h DCh 7Eh", String.Join(" ", Enumerable.Range(0, 6).Select(Function(i) Row(i).Split(vbTab)(2))))
        ' Rows chosen after a calculation wait for a new one: its values are not written to them.
        Quiet(Sub()
                  Lut.values.SetSelected(8, True)
                  Lut.EQCAL.PerformClick()
                  Lut.values.SetSelected(9, True)
                  Lut.EQFILL.PerformClick()
              End Sub)
        Assert.Equal("7Eh 7Eh", Row(8).Split(vbTab)(2) & " " & Row(9).Split(vbTab)(2))

        Quiet(Sub() Lut.Close())
        ' With the dialog closed, the pending click must finish with nothing left over.
        Assert.Empty(Finish(dialog))
        ' The reset after the fill has loaded the look-up SRAM.
        Assert.Equal("F0", ReadByteAt(2, "3"))
    End Sub

    <Fact>
    Public Sub CalculationAndFillRefuseWhatIsMissing()
        Assert.Empty(Initialize(""))
        Dim dialog = Open()
        ' The poll timer is off while the dialog is open and back on once it closes.
        Assert.False(Read(Function() Form.UpdateT.Enabled))
        Quiet(Sub() Lut.EQCAL.PerformClick())
        ' With no rows selected, EQCAL reports its refusal inside CALVAL, while Button2 raises a
        ' message instead.
        Assert.Equal("No Items Are Selected", Read(Function() Items(Lut.CALVAL)))
        Assert.Equal({"No Memory Locations were Selected"}, Run(Sub() Lut.Button2.PerformClick()))

        Quiet(Sub()
                  Lut.values.SetSelected(3, True)
                  Lut.AVAL.Text = ""
                  Lut.BVAL.Text = "2"
                  Lut.EQCAL.PerformClick()
              End Sub)
        ' An empty AVAL is refused in CALVAL even with a row selected and BVAL given.
        Assert.Equal("No Input Values Provided", Read(Function() Items(Lut.CALVAL)))
        ' ComboBox2 index 1 uses CVAL; a negative CVAL raises the message and the box is emptied.
        Assert.Equal({"Negative Values Are Not Allowed in Power Functions"}, Run(Sub()
                                                                                     Lut.ComboBox2.SelectedIndex = 1
                                                                                     Lut.CVAL.Text = "-2"
                                                                                 End Sub))
        Assert.Equal("", Read(Function() Lut.CVAL.Text))

        Quiet(Sub() Lut.Close())
        Assert.Empty(Finish(dialog))
        Assert.True(Read(Function() Form.UpdateT.Enabled))
    End Sub

End Class
