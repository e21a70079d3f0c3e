''' <summary>
''' Start and initialise, through the program's own start.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartFindsTheBoardAndShowsItsPins()
        Assert.True(Read(Function() Form.Visible))
        ' Port B starts low: TX enabled, RS0 and RS1 low; no message box.
        Assert.Equal("TX Enabled|RS0 - LOW|RS1 - LOW|0|0|0|1|True|", AtStart)
    End Sub

    <Fact>
    Public Sub InitializeRecognisesTheModuleOrSaysWhatIsMissing()
        Assert.Empty(Initialize(""))
        Assert.Equal("HFRD-29.0 850nm, 8.5Gbps SFP+ Module", Read(Function() Items(Form.List1)))
        Assert.True(Read(Function() Form.GroupBox1.Visible AndAlso Form.GroupBox3.Visible AndAlso Form.GroupBox10.Visible AndAlso Form.GroupBox9.Visible))
        Assert.False(Read(Function() Form.GroupBox2.Visible))
        Assert.True(Read(Function() Form.UpdateT.Enabled AndAlso Form.PROG.Visible AndAlso Form.uCReset.Visible))

        Assert.Empty(Initialize("nomodule"))
        Assert.Equal("No Module Present" & vbLf & "Insert a Module and Press 'Initialize'", Read(Function() Items(Form.List1)))
        Assert.False(Read(Function() Form.UpdateT.Enabled))

        ' The board found at start is unplugged: Initialize loses it. Once Windows tells of its
        ' arrival, Initialize is offered again; pressed when it is gone again, it says so.
        Assert.Empty(Initialize("noboard"))
        Assert.Contains("HFRD-30.1 Board Not Found", Read(Function() Items(Form.List1)))
        DeviceChange(&H8000, BoardPath)
        Assert.Empty(Initialize("noboard"))
        Assert.Equal("No USB Evaluation Board Connected", Read(Function() Items(Form.List1)))
        Assert.Empty(Initialize(""))
        Assert.StartsWith("HFRD-29.0", Read(Function() Items(Form.List1)))
    End Sub

End Class
