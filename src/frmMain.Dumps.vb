Option Strict Off
Option Explicit On
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    'Read Back USER EEPROM
    Private Sub REEPROM_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles REEPROM.Click
        ' Dumps 256 bytes, read with the RD29EE selector from offset 0, into ListBox1 as a header
        ' line plus one row per offset, each row showing the offset and the byte in hex and
        ' decimal. RRegisters_Click and RUSRAM_Click repeat the same clear, find, read and print
        ' sequence with a different selector and labels. Unlike RRegisters_Click, this handler
        ' leaves UpdateT running during the dump.
        Dim index, Count As Integer
        Dim StatusByte() As Byte
        Count = 256
        ' ReDim with Count makes 257 zero bytes. If no device is found, readpacket is skipped and
        ' the list shows 256 rows of zeros.
        ReDim StatusByte(Count)

        ' Clearing happens before the device check, so the previous dump disappears even when no
        ' device can be found.
        ListBox1.Items.Clear()
        ' MyDeviceDetected is form-level state shared by every handler here. Once FindTheHid has
        ' returned True, later clicks skip the search and go straight to the read.
        If MyDeviceDetected = False Then
            MyDeviceDetected = FindTheHid()
        End If
        If MyDeviceDetected = True Then
            ' The array returned by readpacket replaces the zero-filled one from ReDim, so the
            ' zeros show only when this line is skipped.
            StatusByte = readpacket(RD29EE, &H0, Count)
        End If
        ListBox1.Items.Add("Add Hex(Dec)/Data Hex(Dec)")

        ' readpacket must return at least Count bytes, or this loop throws, and this handler has
        ' no Try.
        For index = 0 To Count - 1
            ' Hex adds no leading zero, so rows change width with the value. For example, offset
            ' 26 holding 200 prints as 1A(26) then C8(200), while offset 5 holding 7 prints as
            ' 5(5) then 7(7).
            ListBox1.Items.Add("          " & Hex(index) & "(" & index & "):       " & Hex(StatusByte(index)) & "(" & StatusByte(index) & ")")
        Next index
    End Sub

    'Read Back RAM Registers
    Private Sub RRegisters_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RRegisters.Click
        ' Dumps 256 bytes, read with the RD29Reg selector from offset 0, and puts the name held in
        ' TextID at the same offset in front of each row. If readpacket throws or returns fewer
        ' than 256 bytes, the exception leaves the handler before its last line, and this handler
        ' does not switch the timer back on.
        Dim index, Count As Integer
        Dim StatusByte() As Byte
        ' The timer stays off for the whole dump and is turned back on only after the last row is
        ' added.
        UpdateT.Enabled = False
        ListBox1.Items.Clear()
        Count = 256
        ' StatusByte and TextID are both sized from Count, but the assignments below cover only
        ' offsets 0 to 255. Any higher offset read after raising Count would print with an empty
        ' name, since concatenating Nothing gives an empty string.
        ReDim StatusByte(Count)
        Dim TextID(Count) As String

        ' Each TextID entry labels the byte at the same offset in the dump, so entries must stay
        ' in address order; a shift mislabels every later row. TextID(256) exists only because Dim
        ' with Count makes 257 slots, and it is never printed.
        TextID(0) = "R0         ="
        TextID(1) = "R1         ="
        TextID(2) = "R2         ="
        TextID(3) = "R3         ="
        TextID(4) = "R4         ="
        TextID(5) = "R5         ="
        TextID(6) = "R6         ="
        TextID(7) = "R7         ="
        TextID(8) = "R8         ="
        TextID(9) = "R9         ="
        TextID(10) = "R10       ="
        TextID(11) = "R11       ="
        TextID(12) = "R12       ="
        TextID(13) = "R13       ="
        TextID(14) = "R14       ="
        TextID(15) = "R15       ="
        TextID(16) = "R16       ="
        TextID(17) = "R17       ="
        TextID(18) = "R18       ="
        TextID(19) = "R19       ="
        TextID(20) = "R20       ="
        TextID(21) = "R21       ="
        TextID(22) = "R22       ="
        TextID(23) = "R23       ="
        TextID(24) = "R24       ="
        TextID(25) = "R25       ="
        TextID(26) = "R26       ="
        TextID(27) = "R27       ="
        TextID(28) = "R28       ="
        TextID(29) = "R29       ="
        TextID(30) = "R30       ="
        TextID(31) = "R31       ="
        TextID(32) = "Reserved  ="
        TextID(33) = "Reserved  ="
        TextID(34) = "Reserved  ="
        TextID(35) = "PINB      ="
        TextID(36) = "DDRB      ="
        TextID(37) = "PORTB     ="
        TextID(38) = "PINC      ="
        TextID(39) = "DDRC      ="
        TextID(40) = "PORTC     ="
        TextID(41) = "PIND      ="
        TextID(42) = "DDRD      ="
        TextID(43) = "PORTD     ="
        TextID(44) = "Reserved  ="
        TextID(45) = "Reserved  ="
        TextID(46) = "Reserved  ="
        TextID(47) = "Reserved  ="
        TextID(48) = "Reserved  ="
        TextID(49) = "Reserved  ="
        TextID(50) = "Reserved  ="
        TextID(51) = "Reserved  ="
        TextID(52) = "Reserved  ="
        TextID(53) = "TIFR0     ="
        TextID(54) = "TIFR1     ="
        TextID(55) = "TIFR2     ="
        TextID(56) = "Reserved  ="
        TextID(57) = "Reserved  ="
        TextID(58) = "Reserved  ="
        TextID(59) = "PCIFR     ="
        TextID(60) = "EIFR      ="
        TextID(61) = "EIMSK     ="
        TextID(62) = "GPIOR0    ="
        TextID(63) = "EECR      ="
        TextID(64) = "EEDR      ="
        TextID(65) = "EEARL     ="
        TextID(66) = "EEARH     ="
        TextID(67) = "GTCCR     ="
        TextID(68) = "TCCR0A    ="
        TextID(69) = "TCCR0B    ="
        TextID(70) = "TCNT0     ="
        TextID(71) = "OCR0A     ="
        TextID(72) = "OCR0B     ="
        TextID(73) = "Reserved  ="
        TextID(74) = "GPIOR1    ="
        TextID(75) = "GPIOR2    ="
        TextID(76) = "SPCR      ="
        TextID(77) = "SPSR      ="
        TextID(78) = "SPDR      ="
        TextID(79) = "Reserved  ="
        TextID(80) = "ACSR      ="
        TextID(81) = "Reserved  ="
        TextID(82) = "Reserved  ="
        TextID(83) = "SMCR      ="
        TextID(84) = "MCUSR     ="
        TextID(85) = "MCUCR     ="
        TextID(86) = "Reserved  ="
        TextID(87) = "SPMCSR    ="
        TextID(88) = "Reserved  ="
        TextID(89) = "Reserved  ="
        TextID(90) = "Reserved  ="
        TextID(91) = "Reserved  ="
        TextID(92) = "Reserved  ="
        ' Offsets 140 to 175, and 199 to 255 further down, are runs of Reserved. A name for one of
        ' those offsets must replace the entry at that offset rather than be inserted.
        TextID(93) = "SPL       ="
        TextID(94) = "SPH       ="
        TextID(95) = "SREG      ="
        TextID(96) = "WDTCSR    ="
        TextID(97) = "CLKPR     ="
        TextID(98) = "Reserved  ="
        TextID(99) = "Reserved  ="
        TextID(100) = "PRR       ="
        TextID(101) = "Reserved  ="
        TextID(102) = "OSCCAL    ="
        TextID(103) = "Reserved  ="
        TextID(104) = "PCICR     ="
        TextID(105) = "EICRA     ="
        TextID(106) = "Reserved  ="
        TextID(107) = "PCMSK0    ="
        TextID(108) = "PCMSK1    ="
        TextID(109) = "PCMSK2    ="
        TextID(110) = "TIMSK0    ="
        TextID(111) = "TIMSK1    ="
        TextID(112) = "TIMSK2    ="
        TextID(113) = "Reserved  ="
        TextID(114) = "Reserved  ="
        TextID(115) = "Reserved  ="
        TextID(116) = "Reserved  ="
        TextID(117) = "Reserved  ="
        TextID(118) = "Reserved  ="
        TextID(119) = "Reserved  ="
        TextID(120) = "ADCL      ="
        TextID(121) = "ADCH      ="
        TextID(122) = "ADCSRA    ="
        TextID(123) = "ADCSRB    ="
        TextID(124) = "ADMUX     ="
        TextID(125) = "Reserved  ="
        TextID(126) = "DIDR0     ="
        TextID(127) = "DIDR1     ="
        TextID(128) = "TCCR1A    ="
        TextID(129) = "TCCR1B    ="
        TextID(130) = "TCCR1C    ="
        TextID(131) = "Reserved  ="
        TextID(132) = "TCNT1L    ="
        TextID(133) = "TCNT1H    ="
        TextID(134) = "ICR1L     ="
        TextID(135) = "ICR1H     ="
        TextID(136) = "OCR1AL    ="
        TextID(137) = "OCR1AH    ="
        TextID(138) = "OCR1BL    ="
        TextID(139) = "OCR1BH    ="
        TextID(140) = "Reserved  ="
        TextID(141) = "Reserved  ="
        TextID(142) = "Reserved  ="
        TextID(143) = "Reserved  ="
        TextID(144) = "Reserved  ="
        TextID(145) = "Reserved  ="
        TextID(146) = "Reserved  ="
        TextID(147) = "Reserved  ="
        TextID(148) = "Reserved  ="
        TextID(149) = "Reserved  ="
        TextID(150) = "Reserved  ="
        TextID(151) = "Reserved  ="
        TextID(152) = "Reserved  ="
        TextID(153) = "Reserved  ="
        TextID(154) = "Reserved  ="
        TextID(155) = "Reserved  ="
        TextID(156) = "Reserved  ="
        TextID(157) = "Reserved  ="
        TextID(158) = "Reserved  ="
        TextID(159) = "Reserved  ="
        TextID(160) = "Reserved  ="
        TextID(161) = "Reserved  ="
        TextID(162) = "Reserved  ="
        TextID(163) = "Reserved  ="
        TextID(164) = "Reserved  ="
        TextID(165) = "Reserved  ="
        TextID(166) = "Reserved  ="
        TextID(167) = "Reserved  ="
        TextID(168) = "Reserved  ="
        TextID(169) = "Reserved  ="
        TextID(170) = "Reserved  ="
        TextID(171) = "Reserved  ="
        TextID(172) = "Reserved  ="
        TextID(173) = "Reserved  ="
        TextID(174) = "Reserved  ="
        TextID(175) = "Reserved  ="
        TextID(176) = "TCCR2A    ="
        TextID(177) = "TCCR2B    ="
        TextID(178) = "TCNT2     ="
        TextID(179) = "OCR2A     ="
        TextID(180) = "OCR2B     ="
        TextID(181) = "Reserved  ="
        TextID(182) = "ASSR      ="
        TextID(183) = "Reserved  ="
        TextID(184) = "TWBR      ="
        TextID(185) = "TWSR      ="
        TextID(186) = "TWAR      ="
        TextID(187) = "TWDR      ="
        TextID(188) = "TWCR      ="
        TextID(189) = "TWAMR     ="
        TextID(190) = "Reserved  ="
        TextID(191) = "Reserved  ="
        TextID(192) = "UCSR0A    ="
        TextID(193) = "UCSR0B    ="
        TextID(194) = "UCSR0C    ="
        TextID(195) = "Reserved  ="
        TextID(196) = "UBRR0L    ="
        TextID(197) = "UBRR0H    ="
        TextID(198) = "UDR0      ="
        TextID(199) = "Reserved  ="
        TextID(200) = "Reserved  ="
        TextID(201) = "Reserved  ="
        TextID(202) = "Reserved  ="
        TextID(203) = "Reserved  ="
        TextID(204) = "Reserved  ="
        TextID(205) = "Reserved  ="
        TextID(206) = "Reserved  ="
        TextID(207) = "Reserved  ="
        TextID(208) = "Reserved  ="
        TextID(209) = "Reserved  ="
        TextID(210) = "Reserved  ="
        TextID(211) = "Reserved  ="
        TextID(212) = "Reserved  ="
        TextID(213) = "Reserved  ="
        TextID(214) = "Reserved  ="
        TextID(215) = "Reserved  ="
        TextID(216) = "Reserved  ="
        TextID(217) = "Reserved  ="
        TextID(218) = "Reserved  ="
        TextID(219) = "Reserved  ="
        TextID(220) = "Reserved  ="
        TextID(221) = "Reserved  ="
        TextID(222) = "Reserved  ="
        TextID(223) = "Reserved  ="
        TextID(224) = "Reserved  ="
        TextID(225) = "Reserved  ="
        TextID(226) = "Reserved  ="
        TextID(227) = "Reserved  ="
        TextID(228) = "Reserved  ="
        TextID(229) = "Reserved  ="
        TextID(230) = "Reserved  ="
        TextID(231) = "Reserved  ="
        TextID(232) = "Reserved  ="
        TextID(233) = "Reserved  ="
        TextID(234) = "Reserved  ="
        TextID(235) = "Reserved  ="
        TextID(236) = "Reserved  ="
        TextID(237) = "Reserved  ="
        TextID(238) = "Reserved  ="
        TextID(239) = "Reserved  ="
        TextID(240) = "Reserved  ="
        TextID(241) = "Reserved  ="
        TextID(242) = "Reserved  ="
        TextID(243) = "Reserved  ="
        TextID(244) = "Reserved  ="
        TextID(245) = "Reserved  ="
        TextID(246) = "Reserved  ="
        TextID(247) = "Reserved  ="
        TextID(248) = "Reserved  ="
        TextID(249) = "Reserved  ="
        TextID(250) = "Reserved  ="
        TextID(251) = "Reserved  ="
        TextID(252) = "Reserved  ="
        TextID(253) = "Reserved  ="
        TextID(254) = "Reserved  ="
        TextID(255) = "Reserved  ="

        ' The label table is filled before the device check, so the names are ready even when the
        ' read is skipped and every row shows zero data.
        If MyDeviceDetected = False Then
            MyDeviceDetected = FindTheHid()
        End If
        If MyDeviceDetected = True Then
            StatusByte = readpacket(RD29Reg, &H0, Count)
        End If

        ListBox1.Items.Add("Name/Add Hex(Dec)/Data Hex(Dec)")
        For index = 0 To Count - 1
            ' For example, offset 95 holding 130 prints as the SREG label, then 5F(95), then
            ' 82(130).
            ListBox1.Items.Add(TextID(index) & "      " & Hex(index) & "(" & index & "):         " & Hex(StatusByte(index)) & "(" & StatusByte(index) & ")")
        Next index
        ' This is the only place the handler turns UpdateT back on, after the whole list has been
        ' added.
        UpdateT.Enabled = True
    End Sub

    'Micro_Controller_Reset
    Public Sub uCReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles uCReset.Click
        ' Drives RESETPIN through two WriteToPIC calls one second apart while UpdateT is off. It
        ' then calls ReadPIC and compares ReadData(1) with donebyte. A mismatch hands over to
        ' ReInit; a match, or no device found, re-enables the timer. This is the only Public
        ' handler among those shown.
        Dim pauseTime As Double
        UpdateT.Enabled = False
        Try
            If MyDeviceDetected = False Then
                MyDeviceDetected = FindTheHid()
            End If
            If MyDeviceDetected = True Then
                uCReset.BackColor = System.Drawing.Color.LightCoral
                Call WriteToPIC(doportbcontrol, RESETPIN, 0, 0, 0, 0, 0, 0)
                ' DoEvents lets the LightCoral colour paint before the one-second wait. The loop
                ' below keeps the form responsive between the two &H60 writes.
                System.Windows.Forms.Application.DoEvents()
                ' Microsoft.VisualBasic.Timer gives seconds since midnight with a fractional part,
                ' so adding 1 sets a deadline one second ahead. For example, a reading of 3600.25
                ' gives 3601.25, and the loop spins until Timer reaches it.
                pauseTime = Microsoft.VisualBasic.Timer + 1 ' Set duration.
                Do While Microsoft.VisualBasic.Timer < pauseTime
                    System.Windows.Forms.Application.DoEvents() ' Yield to other processes.
                Loop
                ' This is sent one second after the first &H60 write, with 255 in place of 0 and 2
                ' as the last argument. The colour returns to LightGray only after it is sent.
                Call WriteToPIC(doportbcontrol, RESETPIN, 255, 0, 0, 0, 0, dodone)
                uCReset.BackColor = System.Drawing.Color.LightGray

                ' The donebyte test comes after the second write and this ReadPIC call, so it
                ' follows the whole reset sequence rather than the first write alone.
                ReadPIC()
                ' Exit Sub here skips the UpdateT.Enabled = True at the end, so the timer is left
                ' however ReInit leaves it.
                If ReadData(1) <> donebyte Then
                    ReInit()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ' An exception from FindTheHid, WriteToPIC, ReadPIC or ReInit ends up here with the
            ' form's Name. The handler then continues to the line after End Try.
            HandleException(Name, ex)
        End Try
        ' This line is also reached after HandleException, so the timer is re-enabled when the
        ' exchange throws, but not on the ReInit path.
        UpdateT.Enabled = True
    End Sub

    'Program Enable
    Private Sub PROG_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PROG.Click
        ' Toggles between two modes using the button's caption. After a half-second wait it writes
        ' ENVALUE to PROGPIN and checks ReadData(1) against donebyte, as uCReset_Click does. From
        ' the "Program" caption it calls Init. From any other caption it writes RESETPIN and
        ' TXENPIN, refreshes through UpdateEVKits, disables the reset, RS and TXENABLE controls,
        ' stops UpdateT, selects index 1 of StatusWin and hides five group boxes.
        Dim ENVALUE As Byte
        Dim pauseTime As Double
        Try

            If MyDeviceDetected = False Then
                MyDeviceDetected = FindTheHid()
            End If
            If MyDeviceDetected = True Then
                ' The caption is the mode flag. "Program" sends &HFF below and flips the caption
                ' to "Normal"; any other caption sends 0 and restores "Program". Renaming either
                ' string breaks the toggle.
                If PROG.Text = "Program" Then
                    ENVALUE = &HFF
                    PROG.Text = "Normal"
                    PROG.BackColor = System.Drawing.Color.LightGreen
                    ' Init runs before the wait and the PROGPIN write. This branch sets no control
                    ' or timer state itself beyond the caption and colour.
                    Init()
                Else
                    ENVALUE = &H0
                    PROG.Text = "Program"
                    PROG.BackColor = System.Drawing.Color.LightCoral
                    ' doportbcontrol appears twice in one call, once followed by RESETPIN and &HFF
                    ' and once by TXENPIN and &HFF. The last argument here is 0, while the PROGPIN
                    ' write below ends with dodone.
                    Call WriteToPIC(doportbcontrol, RESETPIN, &HFF, doportbcontrol, TXENPIN, &HFF, 0, 0)
                    ' UpdateEVKits runs here before the PROGPIN write and again at the end of the
                    ' handler if the donebyte check passes, so on this path it can run twice.
                    UpdateEVKits()
                    RS0.Enabled = False
                    RS1.Enabled = False
                    TXENABLE.Enabled = False
                    uCReset.Enabled = False
                    ' Nothing in this handler turns UpdateT on again. uCReset, which does
                    ' re-enable it, is itself disabled on the line above.
                    UpdateT.Enabled = False
                    StatusWin.SelectedIndex = 1
                    GroupBox1.Visible = False
                    GroupBox2.Visible = False
                    GroupBox3.Visible = False
                    GroupBox10.Visible = False
                    GroupBox9.Visible = False
                End If
                ' This DoEvents lets the new caption and colour paint before the busy wait below
                ' blocks the form.
                System.Windows.Forms.Application.DoEvents()
                ' As in uCReset_Click, Timer plus 0.5 sets a deadline half a second ahead, so a
                ' reading of 100.0 gives 100.5.
                pauseTime = Microsoft.VisualBasic.Timer + 0.5 ' Set duration.
                ' This wait has no DoEvents, so the form does not respond for the half second.
                Do While Microsoft.VisualBasic.Timer < pauseTime
                Loop
                System.Windows.Forms.Application.DoEvents()
                ' ENVALUE is &HFF or 0 from the branch above. ReadData(1) must read &HDD after
                ' this write, or the board is reinitialised.
                Call WriteToPIC(doportacontrol, PROGPIN, ENVALUE, 0, 0, 0, 0, dodone)
                ' ReadPIC follows the PROGPIN write, so the donebyte check covers this write in
                ' either direction of the toggle.
                ReadPIC()
                ' On this path the caption, colour and control changes above are already applied,
                ' and the UpdateEVKits call at the end is skipped.
                If ReadData(1) <> donebyte Then
                    ReInit()
                    Exit Sub
                End If
                ' This line is reached only when ReadData(1) equals donebyte. On the path from the
                ' "Program" caption it is the only UpdateEVKits call.
                UpdateEVKits()
            End If
        Catch ex As Exception
            HandleException(Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes a byte built by binarytodec from ByteData to RD29 at &amp;H80, then always shows the
    ''' reset message. ByteData(8) declares nine Integer elements, indexes 0 to 8. None of
    ''' Button1_Click, Button2_Click and Button3_Click carries a Handles clause.
    ''' </summary>
    Private Sub Button2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim I As Integer
        Dim ByteData(8) As Integer
        For I = 0 To 7
        Next I
        Dim bintodec As Byte
        bintodec = binarytodec(ByteData)
        If MyDeviceDetected = True Then
            ' The write happens only when MyDeviceDetected is already True. There is no FindTheHid
            ' call here, so before another handler has found the device nothing is written and the
            ' message box still appears.
            Call Writebyte(RD29, &H80, bintodec)
        End If
        MsgBox("You must press reset or cycle power for settings to take effect")
    End Sub

    Private Sub Button3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' This writes only when a device was already detected, since there is no FindTheHid call
        ' here. The message box appears either way.
        If MyDeviceDetected = True Then
            ' 24 goes to the same RD29 and &H80 location that Button2_Click writes and
            ' Button1_Click reads.
            Call Writebyte(RD29, &H80, 24)
        End If
        MsgBox("You must press reset or cycle power for settings to take effect")
    End Sub

    ''' <summary>
    ''' Reads the byte at RD29 and &amp;H80, the location the other two buttons write, and passes it
    ''' to dectobinary. Unlike those handlers, it calls Readbyte without testing MyDeviceDetected.
    ''' </summary>
    Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim bytedata As Integer
        Dim convbyte() As Integer
        Dim index As Integer
        bytedata = Readbyte(RD29, &H80)
        convbyte = dectobinary(bytedata)
        For index = 0 To UBound(convbyte)
        Next index
    End Sub

    ''' <summary>
    ''' Follows the same clear, find, read and print sequence as REEPROM_Click, but reads with RD29,
    ''' the selector the button handlers also pass to Writebyte and Readbyte. No timer is touched
    ''' here.
    ''' </summary>
    Private Sub RUSRAM_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RUSRAM.Click
        Dim index, Count As Integer
        Dim StatusByte() As Byte
        Count = 256
        ReDim StatusByte(Count)

        ListBox1.Items.Clear()
        If MyDeviceDetected = False Then
            MyDeviceDetected = FindTheHid()
        End If
        If MyDeviceDetected = True Then
            ' &HA2 selects the block for this dump. The EEPROM and register dumps use &HA0 and
            ' &HA4 with the same offset and count.
            StatusByte = readpacket(RD29, &H0, Count)
        End If
        ListBox1.Items.Add("Add Hex(Dec)/Data Hex(Dec)")

        ' The last row is offset 255; holding 0, it prints as FF(255) then 0(0). StatusByte(256),
        ' the extra slot from ReDim, is never printed.
        For index = 0 To Count - 1
            ListBox1.Items.Add("          " & Hex(index) & "(" & index & "):       " & Hex(StatusByte(index)) & "(" & StatusByte(index) & ")")
        Next index
    End Sub

    ''' <summary>
    ''' Maps the selected item of Registers to a register address and names the eight bit positions
    ''' for that register in both the read and write columns. It shows the address in hex and
    ''' decimal and disables the bit boxes whose name is blank. It then calls Update_Registers and
    ''' copies the read-side values into the write fields.
    ''' </summary>
    Private Sub Registers_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Registers.SelectedIndexChanged
        Dim Selection, RADDRESS As Integer
        Selection = Registers.SelectedIndex
        ' RADDRESS equals the list index for items 0 to 15; only cases 16 to 18 add an offset.
        RADDRESS = Selection
        Try
            Cbox1.Visible = False
            Cbox2.Visible = False
            CLabel2.Visible = False
            Clabel1.Visible = False
            ' An index outside 0 to 18, including -1 when nothing is selected, matches no case.
            ' The labels then keep the previous register's names while the address boxes show the
            ' raw index.
            Select Case Selection
                ' Each case assigns all eight RBDL labels, so within cases 0 to 18 no name from
                ' the previously selected register survives.
                Case 0
                    RBDL7.Text = ""
                    RBDL6.Text = ""
                    RBDL5.Text = ""
                    RBDL4.Text = ""
                    RBDL3.Text = "CAZX"
                    RBDL2.Text = "GM EN"
                    RBDL1.Text = "RATE_SEL"
                    RBDL0.Text = "SLEW_RATE"
                Case 1
                    RBDL7.Text = ""
                    RBDL6.Text = "LOS_EN"
                    RBDL5.Text = "LOS_POL"
                    RBDL4.Text = "RX_POL"
                    RBDL3.Text = "SQ_EN"
                    RBDL2.Text = "RX_EN"
                    RBDL1.Text = "RX_PE"
                    RBDL0.Text = "AZ_EN"
                Case 2
                    RBDL7.Text = ""
                    RBDL6.Text = ""
                    RBDL5.Text = ""
                    RBDL4.Text = ""
                    RBDL3.Text = ""
                    RBDL2.Text = ""
                    RBDL1.Text = ""
                    RBDL0.Text = "LOS_2d"
                Case 3
                    RBDL7.Text = ""
                    RBDL6.Text = "SET_CM L[6]"
                    RBDL5.Text = "SET_CM L[5]"
                    RBDL4.Text = "SET_CM L[4]"
                    RBDL3.Text = "SET_CM L[3]"
                    RBDL2.Text = "SET_CM L[2]"
                    RBDL1.Text = "SET_CM L[1]"
                    RBDL0.Text = "SET_CM L[0]"
                Case 4
                    RBDL7.Text = ""
                    RBDL6.Text = ""
                    RBDL5.Text = "SET_LOS[5]"
                    RBDL4.Text = "SET_LOS[4]"
                    RBDL3.Text = "SET_LOS[3]"
                    RBDL2.Text = "SET_LOS[2]"
                    RBDL1.Text = "SET_LOS[1]"
                    RBDL0.Text = "SET_LOS[0]"
                Case 5
                    RBDL7.Text = ""
                    RBDL6.Text = ""
                    RBDL5.Text = ""
                    RBDL4.Text = ""
                    RBDL3.Text = ""
                    RBDL2.Text = "SOFTRES"
                    RBDL1.Text = "TX_POL"
                    RBDL0.Text = "TX_EN"
                Case 6
                    RBDL7.Text = "FST_2d[7]"
                    RBDL6.Text = "FST_2d[6]"
                    RBDL5.Text = "FST_2d[5]"
                    RBDL4.Text = "FST_2d[4]"
                    RBDL3.Text = "FST_2d[3]"
                    RBDL2.Text = "FST_2d[2]"
                    RBDL1.Text = "FST_2d[1]"
                    RBDL0.Text = "TX_FAULT_2d"
                Case 7
                    RBDL7.Text = ""
                    RBDL6.Text = ""
                    RBDL5.Text = ""
                    RBDL4.Text = ""
                    RBDL3.Text = "IMODERR"
                    RBDL2.Text = "IBIASERR"
                    RBDL1.Text = "TXDC_2d"
                    RBDL0.Text = "TOUTCM_2d"
                Case 8
                    ' Cases 8 to 11 are the only ones that show Cbox1, Cbox2 and their labels; the
                    ' lines above hide them for every other selection.
                    Cbox1.Visible = True
                    Cbox2.Visible = True
                    CLabel2.Visible = True
                    Clabel1.Visible = True
                    ' Here the name index is one above the bit position: bit 7 carries IBIAS[8]
                    ' and bit 0 carries IBIAS[1]. Cases 10 and 11 number from 0 instead.
                    RBDL7.Text = "IBIAS[8]"
                    RBDL6.Text = "IBIAS[7]"
                    RBDL5.Text = "IBIAS[6]"
                    RBDL4.Text = "IBIAS[5]"
                    RBDL3.Text = "IBIAS[4]"
                    RBDL2.Text = "IBIAS[3]"
                    RBDL1.Text = "IBIAS[2]"
                    RBDL0.Text = "IBIAS[1]"
                Case 9
                    Cbox1.Visible = True
                    Cbox2.Visible = True
                    CLabel2.Visible = True
                    Clabel1.Visible = True
                    ' This case uses the same one-above numbering as case 8, from IMOD[8] down to
                    ' IMOD[1].
                    RBDL7.Text = "IMOD[8]"
                    RBDL6.Text = "IMOD[7]"
                    RBDL5.Text = "IMOD[6]"
                    RBDL4.Text = "IMOD[5]"
                    RBDL3.Text = "IMOD[4]"
                    RBDL2.Text = "IMOD[3]"
                    RBDL1.Text = "IMOD[2]"
                    RBDL0.Text = "IMOD[1]"
                Case 10
                    Cbox1.Visible = True
                    Cbox2.Visible = True
                    CLabel2.Visible = True
                    Clabel1.Visible = True
                    RBDL7.Text = "IMODM[7]"
                    RBDL6.Text = "IMODM[6]"
                    RBDL5.Text = "IMODM[5]"
                    RBDL4.Text = "IMODM[4]"
                    RBDL3.Text = "IMODM[3]"
                    RBDL2.Text = "IMODM[2]"
                    RBDL1.Text = "IMODM[1]"
                    RBDL0.Text = "IMODM[0]"
                Case 11
                    Cbox1.Visible = True
                    Cbox2.Visible = True
                    CLabel2.Visible = True
                    Clabel1.Visible = True
                    RBDL7.Text = "IBIASM[7]"
                    RBDL6.Text = "IBIASM[6]"
                    RBDL5.Text = "IBIASM[5]"
                    RBDL4.Text = "IBIASM[4]"
                    RBDL3.Text = "IBIASM[3]"
                    RBDL2.Text = "IBIASM[2]"
                    RBDL1.Text = "IBIASM[1]"
                    RBDL0.Text = "IBIASM[0]"
                Case 12
                    ' The "static 0" labels are not empty, so the checks below leave the boxes for
                    ' bits 6 and 5 enabled.
                    RBDL7.Text = "SET_IMOD[0]"
                    RBDL6.Text = "static 0"
                    RBDL5.Text = "static 0"
                    RBDL4.Text = "MODINC[4]"
                    RBDL3.Text = "MODINC[3]"
                    RBDL2.Text = "MODINC[2]"
                    RBDL1.Text = "MODINC[1]"
                    RBDL0.Text = "MODINC[0]"
                Case 13
                    RBDL7.Text = "SET_IBIAS[0]"
                    RBDL6.Text = "static 0"
                    RBDL5.Text = "static 0"
                    RBDL4.Text = "BIASINC[4]"
                    RBDL3.Text = "BIASINC[3]"
                    RBDL2.Text = "BIASINC[2]"
                    RBDL1.Text = "BIASINC[1]"
                    RBDL0.Text = "BIASINC[0]"
                Case 14
                    RBDL7.Text = "MODECTRL[7]"
                    RBDL6.Text = "MODECTRL[6]"
                    RBDL5.Text = "MODECTRL[5]"
                    RBDL4.Text = "MODECTRL[4]"
                    RBDL3.Text = "MODECTRL[3]"
                    RBDL2.Text = "MODECTRL[2]"
                    RBDL1.Text = "MODECTRL[1]"
                    RBDL0.Text = "MODECTRL[0]"
                Case 15
                    RBDL7.Text = "SET_PWRCTRL[7]"
                    RBDL6.Text = "SET_PWRCTRL[6]"
                    RBDL5.Text = "SET_PWRCTRL[5]"
                    RBDL4.Text = "SET_PWRCTRL[4]"
                    RBDL3.Text = "SET_PWRCTRL[3]"
                    RBDL2.Text = "SET_PWRCTRL[2]"
                    RBDL1.Text = "SET_PWRCTRL[1]"
                    RBDL0.Text = "SET_PWRCTRL[0]"
                Case 16
                    ' List items 16 to 18 map to addresses 20 to 22, so addresses 16 to 19 have no
                    ' entry. Item 17 shows 15 in the hex box, which is 21.
                    RADDRESS = RADDRESS + 4
                    RBDL7.Text = "TXTM(7)"
                    RBDL6.Text = "TXTM(6)"
                    RBDL5.Text = "TXTM(5)"
                    RBDL4.Text = "TXTM(4)"
                    RBDL3.Text = "TXTM(3)"
                    RBDL2.Text = "TXTM(2)"
                    RBDL1.Text = "TXTM(1)"
                    RBDL0.Text = "TXTM(0)"
                Case 17
                    RADDRESS = RADDRESS + 4
                    RBDL7.Text = "RXTM1(7)"
                    RBDL6.Text = "RXTM1(6)"
                    RBDL5.Text = "RXTM1(5)"
                    RBDL4.Text = "RXTM1(4)"
                    RBDL3.Text = "RXTM1(3)"
                    RBDL2.Text = "RXTM1(2)"
                    RBDL1.Text = "RXTM1(1)"
                    RBDL0.Text = "RXTM1(0)"
                Case 18
                    RADDRESS = RADDRESS + 4
                    RBDL7.Text = "RXTM2(7)"
                    RBDL6.Text = "RXTM2(6)"
                    RBDL5.Text = "RXTM2(5)"
                    RBDL4.Text = "RXTM2(4)"
                    RBDL3.Text = "RXTM2(3)"
                    RBDL2.Text = "RXTM2(2)"
                    RBDL1.Text = "RXTM2(1)"
                    RBDL0.Text = "RXTM2(0)"
            End Select

            ' The write labels copy the read labels so both columns name the same bits.
            WBDL7.Text = RBDL7.Text
            WBDL6.Text = RBDL6.Text
            WBDL5.Text = RBDL5.Text
            WBDL4.Text = RBDL4.Text
            WBDL3.Text = RBDL3.Text
            WBDL2.Text = RBDL2.Text
            WBDL1.Text = RBDL1.Text
            WBDL0.Text = RBDL0.Text

            ' For example, item 5 gives Hex "5" with no leading zero, and item 18 gives address
            ' 22, shown as "16".
            RADDH.Text = Hex(RADDRESS)
            ' Str puts a leading space before a non-negative number, so RADDD shows " 20" rather
            ' than "20".
            RADDD.Text = Str(RADDRESS)

            ' Every bit is enabled first so that bits disabled for the previous register come back
            ' before the blank-label checks below. An empty label marks a bit the register does
            ' not use.
            WV7.Enabled = True
            WV6.Enabled = True
            WV5.Enabled = True
            WV4.Enabled = True
            WV3.Enabled = True
            WV2.Enabled = True
            WV1.Enabled = True
            WV0.Enabled = True
            RV7.Enabled = True
            RV6.Enabled = True
            RV5.Enabled = True
            RV4.Enabled = True
            RV3.Enabled = True
            RV2.Enabled = True
            RV1.Enabled = True
            RV0.Enabled = True

            ' For example, case 2 blanks bits 7 to 1, so every box except WV0 and RV0 ends up
            ' disabled. Case 6 names all eight bits and leaves all sixteen boxes enabled.
            If RBDL7.Text = "" Then
                WV7.Enabled = False
                RV7.Enabled = False
            End If

            If RBDL6.Text = "" Then
                WV6.Enabled = False
                RV6.Enabled = False
            End If


            If RBDL5.Text = "" Then
                WV5.Enabled = False
                RV5.Enabled = False
            End If

            If RBDL4.Text = "" Then
                WV4.Enabled = False
                RV4.Enabled = False
            End If

            If RBDL3.Text = "" Then
                WV3.Enabled = False
                RV3.Enabled = False
            End If

            If RBDL2.Text = "" Then
                WV2.Enabled = False
                RV2.Enabled = False
            End If

            ' No check follows for bit 0. Every case gives RBDL0 a name, so WV0 and RV0 always
            ' stay enabled.
            If RBDL1.Text = "" Then
                WV1.Enabled = False
                RV1.Enabled = False
            End If
            ' Update_Registers runs only after the address boxes, labels and enables are set for
            ' the new selection, and the three copies below follow it.
            Update_Registers()
            ' The write fields start from the value that Update_Registers has just put in the read
            ' fields.
            HexVal.Text = RHexVal.Text
            DecVal.Text = RDecVal.Text
            ' Cbox1 takes Cbox2's text as it stands after Update_Registers. WV_TextChanged also
            ' rewrites Cbox2 whenever a write bit changes.
            Cbox1.Text = Cbox2.Text
        Catch ex As Exception
            HandleException(Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The eight write-bit boxes share this handler, which uses eventSender to find the clicked
    ''' box. The cast requires every handled control to be a TextBox, or CType throws
    ''' InvalidCastException. A box disabled by Registers_SelectedIndexChanged receives no clicks,
    ''' so an unused bit cannot be toggled this way.
    ''' </summary>
    Private Sub WV_click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles WV0.Click, WV1.Click, WV2.Click, WV3.Click, WV4.Click, WV5.Click, WV6.Click, WV7.Click

        ' Any text other than "0", including an empty box, becomes "0". Setting Text raises
        ' WV_TextChanged.
        If CType(eventSender, System.Windows.Forms.TextBox).Text = "0" Then
            CType(eventSender, System.Windows.Forms.TextBox).Text = "1"
        Else
            CType(eventSender, System.Windows.Forms.TextBox).Text = "0"
        End If

    End Sub

    ''' <summary>
    ''' Recomputes the write value after any bit box changes. Calbv gives a Byte, UpdateHV and
    ''' UpdateDV receive it, and Cbox2 gets a figure derived from it. Second is form-level state and
    ''' there is no Try here, so if Calbv, UpdateHV or UpdateDV throws, Second stays True and every
    ''' later TextChanged is ignored.
    ''' </summary>
    Private Sub WV_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles WV0.TextChanged, WV1.TextChanged, WV2.TextChanged, WV3.TextChanged, WV4.TextChanged, WV5.TextChanged, WV6.TextChanged, WV7.TextChanged
        ' Second blocks re-entry while this handler runs, including events raised during the
        ' DoEvents call below. A TextChanged that arrives then is dropped, not queued.
        If Second = False Then
            Second = True
            Dim CURRENT As Byte
            ' Calbv gets no arguments and eventSender is not used, so the result does not depend
            ' on which box raised the event.
            CURRENT = Calbv()
            UpdateHV(CURRENT)
            UpdateDV(CURRENT)

            ' 2 * CURRENT widens to Integer, so a Byte of 255 does not overflow. For example,
            ' 0.036 * (2 * 100 + 20) = 7.92, and the range runs from 0.72 at 0 to 19.08 at 255.
            Cbox2.Text = Format(0.036 * (2 * CURRENT + 20), "0.00")
            System.Windows.Forms.Application.DoEvents()
            ' Second is cleared only after DoEvents returns, so events handled during DoEvents
            ' still find it set.
            Second = False
        End If
    End Sub

End Class
