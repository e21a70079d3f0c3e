' Drives a two-wire bus through a HID-attached PIC bridge. Each transaction is sent with
' WriteToPIC as groups of eight command or data bytes, built from start, transmit, receive,
' ack/nack and stop codes, and is answered through ReadPIC into ReadData. Every routine lazily
' sets MyDeviceDetected through FindTheHid. After the closing dodone code, it reads one more reply
' whose first byte must equal donebyte, and calls ReInit otherwise. The button and combo handlers
' parse hex text, pick a device address from MemCom through SetDevAd, check the register against
' the Fadd..Ladd range set by MemCom_SelectedIndexChanged, and then call the shared read and write
' routines.
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the current monitor at IMONIC first and the voltage monitor at VMONIC second, each
    ''' with one 8-byte read; currents must come first because each voltage is corrected by 0.000576
    ''' times its matching current.
    ''' </summary>
    Private Sub UpdateSupply()

        Dim IMON(2) As Byte
        Dim IL, VL As Double
        Dim [IN], VN As Double
        ' IMONIC + 1 sets the read bit on the device address; the first ReadPIC returns the data
        ' and the second returns the completion status.
        WriteToPIC(dotwstart, dotwtx8, IMONIC + 1, dotwread8bytes, 0, 0, dotwstop, dodone)
        ReadPIC()
        ' The first byte of each pair is reduced by CutTo2 after binary conversion before
        ' MonToDec2 joins it with the second byte.
        IMON(0) = CutTo2(dectobinary(ReadData(1)))
        IMON(1) = ReadData(2)
        ' 0.004 × value × 1000 / 10 equals 0.4 × value, so a combined value of 250 gives IL = 100,
        ' shown as a rounded integer.
        IL = (0.004 * MonToDec2(IMON(0), IMON(1)) * 1000) / 10
        IRX.Text = Str(CInt(IL))

        IMON(0) = CutTo2(dectobinary(ReadData(3)))
        IMON(1) = ReadData(4)
        [IN] = (0.004 * MonToDec2(IMON(0), IMON(1)) * 1000) / 10
        ITX.Text = Str(CInt([IN]))
        ReadPIC()
        ' On a bad completion byte ReInit runs and the voltage read is skipped, leaving the
        ' voltage boxes unchanged.
        If ReadData(1) <> donebyte Then
            ReInit()
            Exit Sub
        End If

        WriteToPIC(dotwstart, dotwtx8, VMONIC + 1, dotwread8bytes, 0, 0, dotwstop, dodone)
        ReadPIC()
        IMON(0) = CutTo2(dectobinary(ReadData(1)))
        IMON(1) = ReadData(2)
        ' Example: a combined value of 1000 with IL = 100 gives 4 − 0.0576 = 3.9424.
        VL = (0.004 * MonToDec2(IMON(0), IMON(1))) - (0.000576 * IL)
        VRX.Text = Format(Str(VL), "fixed")

        IMON(0) = CutTo2(dectobinary(ReadData(3)))
        IMON(1) = ReadData(4)
        VN = (0.004 * MonToDec2(IMON(0), IMON(1))) - (0.000576 * [IN])
        VTX.Text = Format(Str(VN), "fixed")
        ReadPIC()
        If ReadData(1) <> donebyte Then
            ReInit()
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Random register read: start, device address, register, repeated start, then device address +
    ''' 1 to switch to reading; the second packet clocks in one byte, answers it with nack and
    ''' stops. Returns 0 when no device is found, when the completion byte is wrong (Exit Function
    ''' leaves the Byte default) or after a reported exception.
    ''' </summary>
    Public Function Readbyte(ByRef DevAdd As Byte, ByRef DataAdd As Byte) As Byte

        Try

            If MyDeviceDetected = False Then MyDeviceDetected = FindTheHid()

            If MyDeviceDetected = True Then

                WriteToPIC(dotwstart, dotwtx8, DevAdd, dotwtx8, DataAdd, dotwstart, dotwtx8, DevAdd + 1)
                WriteToPIC(dotwrx8, dotwnack, dotwstop, 0, 0, 0, 0, dodone)
                ReadPIC()
                ' ReadData(1) must be captured here because the next ReadPIC overwrites it with
                ' the completion reply.
                Dim rdta As Byte = ReadData(1)

                ReadPIC()
                If ReadData(1) <> donebyte Then
                    ReInit()
                    Exit Function
                End If
                Return rdta
            End If

        Catch ex As Exception

            HandleException(Me.Name, ex)

        End Try

    End Function
    ''' <summary>
    ''' Same bus sequence and return rules as Readbyte; the single-byte read button uses this one.
    ''' </summary>
    Public Function ReadbyteTurbo(ByRef DevAdd As Byte, ByRef DataAdd As Byte) As Byte

        Try

            If MyDeviceDetected = False Then MyDeviceDetected = FindTheHid()

            If MyDeviceDetected = True Then

                WriteToPIC(dotwstart, dotwtx8, DevAdd, dotwtx8, DataAdd, dotwstart, dotwtx8, DevAdd + 1)
                WriteToPIC(dotwrx8, dotwnack, dotwstop, 0, 0, 0, 0, dodone)
                ReadPIC()
                Dim rdta As Byte = ReadData(1)

                ReadPIC()
                If ReadData(1) <> donebyte Then
                    ReInit()
                    Exit Function
                End If
                Return rdta
            End If

        Catch ex As Exception

            HandleException(Me.Name, ex)

        End Try

    End Function

    ''' <summary>
    ''' Writes one byte in a single packet (start, device address, register, data, stop); the next
    ''' packet carries only dodone so the bridge reports completion, checked by one ReadPIC.
    ''' </summary>
    Public Sub Writebyte(ByRef DevAdd As Byte, ByRef DataAdd As Byte, ByRef Data As Byte)

        Try

            If MyDeviceDetected = False Then MyDeviceDetected = FindTheHid()

            If MyDeviceDetected = True Then

                WriteToPIC(dotwstart, dotwtx8, DevAdd, dotwtx8, DataAdd, dotwtx8, Data, dotwstop)
                WriteToPIC(0, 0, 0, 0, 0, 0, 0, dodone)
                ReadPIC()
                If ReadData(1) <> donebyte Then
                    ReInit()
                    Exit Sub
                End If
                Exit Sub
            End If

        Catch ex As Exception

            HandleException(Me.Name, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Same sequence as Writebyte; called by the single-byte write button.
    ''' </summary>
    Public Sub WritebyteTurbo(ByRef DevAdd As Byte, ByRef DataAdd As Byte, ByRef Data As Byte)

        Try

            If MyDeviceDetected = False Then MyDeviceDetected = FindTheHid()

            If MyDeviceDetected = True Then

                WriteToPIC(dotwstart, dotwtx8, DevAdd, dotwtx8, DataAdd, dotwtx8, Data, dotwstop)
                WriteToPIC(0, 0, 0, 0, 0, 0, 0, dodone)
                ReadPIC()
                If ReadData(1) <> donebyte Then
                    ReInit()
                    Exit Sub
                End If
                Exit Sub
            End If

        Catch ex As Exception

            HandleException(Me.Name, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Writes eight bytes as two four-byte packet writes, the second at DataAdd + 4, each in its
    ''' own start/stop transaction with its own completion check; a failed first half skips the
    ''' second. Data needs at least eight elements, otherwise the exception goes to HandleException.
    ''' </summary>
    Public Sub WritePacket(ByRef DevAdd As Byte, ByRef DataAdd As Byte, ByRef Data() As Byte)

        Try
            If MyDeviceDetected = False Then MyDeviceDetected = FindTheHid()
            If MyDeviceDetected = True Then

                WriteToPIC(dotwstart, dotwtx8, DevAdd, dotwtx8, DataAdd, 0, 0, 0)
                WriteToPIC(dotwpacketwrite, &H4, Data(0), Data(1), Data(2), Data(3), dotwstop, dodone)
                ReadPIC()
                If ReadData(1) <> donebyte Then
                    ReInit()
                    Exit Sub
                End If

                WriteToPIC(dotwstart, dotwtx8, DevAdd, dotwtx8, DataAdd + 4, 0, 0, 0)
                WriteToPIC(dotwpacketwrite, &H4, Data(4), Data(5), Data(6), Data(7), dotwstop, dodone)
                ReadPIC()
                If ReadData(1) <> donebyte Then
                    ReInit()
                    Exit Sub
                End If

            End If
        Catch ex As Exception

            HandleException(Me.Name, ex)

        End Try

    End Sub
    ''' <summary>
    ''' Sequential read after one address setup: 8-byte blocks are read with ack while more than
    ''' eight remain, then the last block ends with nack and stop. Example: num = 11 reads bytes 0–7
    ''' in the loop, leaves intnum = 3 and packet-reads 8–10; num = 16 loops once and reads the last
    ''' 8 through the intnum = 8 branch.
    ''' </summary>
    Public Function readpacket(ByRef DevAdd As Byte, ByRef DataAdd As Byte, ByRef num As Integer) As Byte()

        Dim RemInbyte As Integer
        Dim intnum As Integer
        ' VB sizes arrays by upper bound, so the result holds num + 1 bytes and the last is never
        ' filled; it is returned even on failure, with unread entries left 0.
        Dim RdByte(num) As Byte
        Dim count, i, j As Integer

        Try

            ' After the loop intnum is 1 to 8 for num of 1 or more, so whenever it is not 8 it
            ' equals num Mod 8.
            RemInbyte = num Mod 8
            count = 0
            intnum = num
            If MyDeviceDetected = False Then MyDeviceDetected = FindTheHid()
            If MyDeviceDetected = True Then

                WriteToPIC(dotwstart, dotwtx8, DevAdd, dotwtx8, DataAdd, dotwstart, dotwtx8, DevAdd + 1)
                While (intnum > 8)
                    WriteToPIC(dotwread8ack, 0, 0, 0, 0, 0, 0, 0)
                    ReadPIC()
                    j = 1
                    For i = count To count + 7
                        RdByte(i) = ReadData(j)
                        j = j + 1
                    Next
                    count = count + 8
                    intnum = intnum - 8
                End While
                If intnum = 8 Then
                    WriteToPIC(dotwread8bytes, dotwnack, dotwstop, 0, 0, 0, 0, dodone)
                    ReadPIC()
                    j = 1
                    For i = count To count + 7
                        RdByte(i) = ReadData(j)
                        j = j + 1
                    Next
                Else
                    WriteToPIC(dotwpacketread, RemInbyte, 0, dotwstop, 0, 0, 0, dodone)
                    ReadPIC()
                    j = 1
                    For i = count To count + (RemInbyte) - 1
                        RdByte(i) = ReadData(j)
                        j = j + 1
                    Next


                End If

                ' One more reply carries the completion byte for the whole transaction.
                ReadPIC()
                If ReadData(1) <> donebyte Then
                    ReInit()
                    Return RdByte
                End If

            End If

        Catch ex As Exception
            HandleException(Me.Name, ex)

        End Try

        Return RdByte

    End Function

    ''' <summary>
    ''' The caption holds the current state: from "TX Disabled" it writes 0 to TXENPIN and shows
    ''' enabled, otherwise it writes &amp;HFF and shows disabled.
    ''' </summary>
    Private Sub TXENABLE_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXENABLE.Click

        Dim En As Byte

        Try

            If MyDeviceDetected = False Then MyDeviceDetected = FindTheHid()
            If MyDeviceDetected = True Then

                If TXENABLE.Text = "TX Disabled" Then
                    En = &H0
                    TXENABLE.Text = "TX Enabled"
                    TXENABLE.BackColor = Color.LightGreen
                Else

                    En = &HFF
                    TXENABLE.Text = "TX Disabled"
                    TXENABLE.BackColor = Color.LightCoral

                End If

                ' Port B control packet: pin selector, then level, with dodone in the last slot so
                ' a completion reply follows.
                WriteToPIC(doportbcontrol, TXENPIN, En, 0, 0, 0, 0, dodone)

                ReadPIC()
                If ReadData(1) <> donebyte Then
                    ReInit()
                    Exit Sub
                End If
                UpdateEVKits()

            End If

        Catch ex As Exception

            HandleException(Me.Name, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Inverts RS1 on port B based on its caption: "RS1 - HIGH" writes 0, any other caption writes
    ''' &amp;HFF. The caption is not changed here, and UpdateEVKits runs only after a good
    ''' completion byte.
    ''' </summary>
    Private Sub RS1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RS1.Click

        Dim En As Byte

        Try

            If MyDeviceDetected = False Then MyDeviceDetected = FindTheHid()
            If MyDeviceDetected = True Then

                If RS1.Text = "RS1 - HIGH" Then
                    En = &H0
                Else

                    En = &HFF

                End If

                WriteToPIC(doportbcontrol, RS1PIN, En, 0, 0, 0, 0, dodone)

                ReadPIC()
                If ReadData(1) <> donebyte Then
                    ReInit()
                    Exit Sub
                End If
                UpdateEVKits()

            End If

        Catch ex As Exception

            HandleException(Me.Name, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Same as RS1_Click but drives RS0PIN through the port A control code.
    ''' </summary>
    Private Sub RS0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RS0.Click

        Dim En As Byte

        Try

            If MyDeviceDetected = False Then MyDeviceDetected = FindTheHid()
            If MyDeviceDetected = True Then

                If RS0.Text = "RS0 - HIGH" Then
                    En = &H0
                Else

                    En = &HFF

                End If

                WriteToPIC(doportacontrol, RS0PIN, En, 0, 0, 0, 0, dodone)

                ReadPIC()
                If ReadData(1) <> donebyte Then
                    ReInit()
                    Exit Sub
                End If
                UpdateEVKits()

            End If

        Catch ex As Exception

            HandleException(Me.Name, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Splits an integer into two bytes from its dectobinary digits: with more than eight digits,
    ''' digits 0–7 fill the high array and 8–15 the low one; otherwise only the high array is filled
    ''' and the low byte stays 0. Returns the low byte at index 0 and the high byte at index 1.
    ''' </summary>
    Private Function MONTOBYTE(ByRef D As Integer) As Byte()

        Dim Bin() As Integer
        Dim MonByte(2) As Byte
        Dim i As Integer
        Dim MSNarray(8) As Integer
        Dim LSNarray(8) As Integer

        Dim Bin2(16) As Integer
        Try

            Bin = dectobinary(D)
            If UBound(Bin) > 7 Then

                For i = 0 To 7

                    MSNarray(i) = Bin(i)
                    LSNarray(i) = Bin(i + 8)

                Next

            Else

                For i = 0 To 7

                    MSNarray(i) = Bin(i)

                Next

            End If

            ' Clearing the first four entries leaves only the remaining four digits in the high
            ' byte.
            For i = 0 To 3

                MSNarray(i) = 0

            Next

            MonByte(0) = CByte(binarytodec(LSNarray))
            MonByte(1) = CByte(binarytodec(MSNarray))

        Catch ex As Exception

            HandleException(Me.Name, ex)

        End Try

        Return (MonByte)

    End Function
    ''' <summary>
    ''' Reads 11 consecutive bytes from RD29 at register &amp;HE, plus one byte at 88 plus the
    ''' eleventh byte (a value of 3 reads register 91). BiasDAC is &amp;HFF minus that byte, so a
    ''' failed read returning 0 gives 255. Adjacent bytes are combined in pairs by MonToDec, and
    ''' exceptions are caught and ignored.
    ''' </summary>
    Private Sub uCUpdate()

        Dim PwrCMD(13) As Byte
        Dim VTX, ITX, IRX, RSSI, Temperature, IBias, VTXMon, Volt, TempB, BiasDAC As Byte
        Dim ITXdec, VDD3, TempC, VTXMond, IBiasd As Double
        Dim Current, default3 As Integer

        Try

            If MyDeviceDetected = False Then MyDeviceDetected = FindTheHid()
            If MyDeviceDetected = True Then

                PwrCMD = readpacket(RD29, &HE, 11)
                TempB = PwrCMD(0)
                Temperature = PwrCMD(1)
                IRX = PwrCMD(2)
                RSSI = PwrCMD(3)
                ITX = PwrCMD(4)
                VTX = PwrCMD(5)
                Volt = PwrCMD(6)
                VTXMon = PwrCMD(7)
                IBias = PwrCMD(8)
                Current = PwrCMD(9)
                default3 = PwrCMD(10)

                BiasDAC = &HFF - Readbyte(RD29, 88 + PwrCMD(10))

                ITXdec = MonToDec(IRX, RSSI)
                VDD3 = MonToDec(ITX, VTX)
                VTXMond = MonToDec(0, Volt)
                IBiasd = MonToDec(VTXMon, IBias)
                TempC = MonToDec(TempB, Temperature)
            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Setting MemCom to index 1 raises MemCom_SelectedIndexChanged, which selects the RD29 table
    ''' and its address range before any bus traffic.
    ''' </summary>
    Private Sub HFRD25r2Init()
        Dim i As Integer
        Dim x As Integer
        Dim Myread() As Integer
        Try
            GroupBox1.Visible = True

            ' DoEvents lets the form repaint and handle the selection change before the device is
            ' touched.
            System.Windows.Forms.Application.DoEvents()
            MemCom.SelectedIndex = 1
            System.Windows.Forms.Application.DoEvents()

            If MyDeviceDetected = False Then MyDeviceDetected = FindTheHid()
            If MyDeviceDetected = True Then

                ' This port A packet has no dodone, so no completion reply is read for it.
                WriteToPIC(doportacontrol, 4, 0, 0, 0, 0, 0, 0)
                x = Readbyte(RD29, &H80)

                Myread = dectobinary(x)
                For i = 0 To UBound(Myread)
                    If Myread(i) <> 1 Then

                    End If
                Next
            End If

        Catch ex As Exception
            HandleException(Me.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Inclusive range test: true when FA ≤ BM ≤ LA; with FA = 0 and LA = &amp;HFF every byte
    ''' passes.
    ''' </summary>
    Public Function CheckAdd(ByRef BM As Byte, ByRef LA As Byte, ByRef FA As Byte) As Boolean

        If BM > LA Or BM < FA Then
            CheckAdd = False
        Else
            CheckAdd = True
        End If

    End Function

    Private Sub cmdRdByte_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRDByte.Click

        Dim DevAdd As Byte

        Try
            InitSupplyMon()
            PWRCHECK()
            ' "&h" makes CInt parse the box as hex, so "1A" gives 26; non-hex text throws and goes
            ' to HandleException.
            HexAdd = CInt("&h" + ByteAdd.Text)
            DevAdd = SetDevAd()

            If CheckAdd(HexAdd, Ladd, Fadd) = False Then

                MsgBox("Error: Invalid Address for the selected table")
                Exit Sub
            End If
            ByteData.Text = Hex(ReadbyteTurbo(DevAdd, HexAdd))

        Catch ex As Exception
            HandleException(Me.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Maps the MemCom selection to a device address; any other index, including -1 with nothing
    ''' selected, falls through and returns 0.
    ''' </summary>
    Private Function SetDevAd() As Byte
        Select Case MemCom.SelectedIndex

            Case Is = 0 'read
                Return RD29EE
            Case Is = 1 'write
                Return RD29
            Case Is = 2 'lookup table1
                Return RD29LRAM
            Case Is = 3 'lookup table2
                Return RD29Reg
        End Select
    End Function
    Private Sub cmdWrByte_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWRByte.Click

        Dim DevAdd As Byte

        Try

            HexAdd = CInt("&h" + ByteAdd.Text)
            HexData = CInt("&h" + ByteData.Text)
            DevAdd = SetDevAd()

            If CheckAdd(HexAdd, Ladd, Fadd) = False Then

                MsgBox("Error: Invalid Address for the selected table")
                Exit Sub
            End If
            WritebyteTurbo(DevAdd, HexAdd, HexData)

        Catch ex As Exception
            HandleException(Me.Name, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Re-enables the UpdateT timer that LUTChange_Click turns off, even if the address check then
    ''' fails.
    ''' </summary>
    Private Sub cmdRdByte2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRdByte2.Click

        Dim DevAdd As Byte
        Dim RDByte(2) As Byte
        UpdateT.Enabled = True
        Try

            HexAdd = CInt("&h" + Add2Byte.Text)
            DevAdd = SetDevAd()
            If CheckAdd(HexAdd, Ladd, Fadd) = False Then

                MsgBox("Error: Invalid Address for the selected table")
                Exit Sub
            End If

            ' num = 2 skips the 8-byte loop and uses a packet read of 2; byte 0, from the lower
            ' address, is shown as the high byte.
            RDByte = readpacket(DevAdd, HexAdd, 2)
            Data2ByteH.Text = Hex(RDByte(0))
            Data2ByteL.Text = Hex(RDByte(1))


        Catch ex As Exception
            HandleException(Me.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the high box first in one packet write of count 2; unlike the shared routines, it
    ''' does not call FindTheHid first.
    ''' </summary>
    Private Sub cmdWrByte2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWrByte2.Click

        Dim DevAdd As Byte
        Dim WByte(2) As Byte

        Try

            DevAdd = SetDevAd()
            HexAdd = CInt("&h" + Add2Byte.Text)
            WByte(0) = CInt("&h" + Data2ByteH.Text)
            WByte(1) = CInt("&h" + Data2ByteL.Text)

            If CheckAdd(HexAdd, Ladd, Fadd) = False Then

                MsgBox("Error: Invalid Address for the selected table")
                Exit Sub
            End If
            WriteToPIC(dotwstart, dotwtx8, DevAdd, dotwtx8, HexAdd, 0, 0, 0)
            WriteToPIC(dotwpacketwrite, &H2, WByte(0), WByte(1), 0, 0, dotwstop, dodone)
            ReadPIC()
            If ReadData(1) <> donebyte Then
                ReInit()
                Exit Sub
            End If

        Catch ex As Exception
            HandleException(Me.Name, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Resets the address boxes and sets Fadd/Ladd, the range CheckAdd enforces (0 to FF for every
    ''' table). Index 2 allows only single-byte writes and index 3 disables both write buttons; any
    ''' other index leaves the boxes at "0".
    ''' </summary>
    Private Sub MemCom_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MemCom.SelectedIndexChanged

        Dim DevAdd As Byte
        Try
            ByteAdd.Text = "0"
            Add2Byte.Text = "0"
            Select Case MemCom.SelectedIndex

                Case Is = 0 'read
                    DevAdd = RD29EE
                    Fadd = &H0
                    Ladd = &HFF
                    ADDSpace.Text = "0h to FFh"
                    ByteAdd.Text = "00"
                    Add2Byte.Text = "00"
                    cmdWRByte.Enabled = True
                    cmdWrByte2.Enabled = True

                Case Is = 1 'write
                    DevAdd = RD29
                    Fadd = &H0
                    Ladd = &HFF
                    ADDSpace.Text = "0h to FFh"
                    ByteAdd.Text = "00"
                    Add2Byte.Text = "00"
                    cmdWRByte.Enabled = True
                    cmdWrByte2.Enabled = True

                Case Is = 2 'lookup table1
                    DevAdd = RD29LRAM
                    Fadd = &H0
                    Ladd = &HFF
                    ADDSpace.Text = "0h to FFh"
                    ByteAdd.Text = "00"
                    Add2Byte.Text = "00"
                    cmdWRByte.Enabled = True
                    cmdWrByte2.Enabled = False

                Case Is = 3 'lookup table2
                    DevAdd = RD29Reg
                    Fadd = &H0
                    Ladd = &HFF
                    ADDSpace.Text = "0h to FFh"
                    ByteAdd.Text = "00"
                    Add2Byte.Text = "00"
                    cmdWRByte.Enabled = False
                    cmdWrByte2.Enabled = False
            End Select
        Catch ex As Exception
            HandleException(Me.Name, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Stops UpdateT before the modal dialog; ShowDialog blocks until it closes, and the timer is
    ''' not restarted here.
    ''' </summary>
    Private Sub LUTChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LUTChange.Click

        UpdateT.Enabled = False
        LUTSetting.ShowDialog()

    End Sub

    ''' <summary>
    ''' Dumps 256 bytes of RD29LRAM from address 0: readpacket loops 31 times over 8-byte blocks,
    ''' then reads the last 8 with nack. Without a device the ReDim'd array stays zero and zeros are
    ''' listed.
    ''' </summary>
    Private Sub RLSRAM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RLSRAM.Click

        Dim RdByte() As Byte
        ListBox1.Items.Clear()
        Dim num As Integer
        num = 256
        ReDim RdByte(num)
        If MyDeviceDetected = False Then MyDeviceDetected = FindTheHid()
        If MyDeviceDetected = True Then
            RdByte = readpacket(RD29LRAM, 0, num)
        End If
        ListBox1.Items.Add("Add Hex(Dec)/Data Hex(Dec)")
        For k As Integer = 0 To num - 1

            ' Each row shows the address and data in hex and decimal, so address 26 appears as
            ' 1A(26).
            ListBox1.Items.Add("          " & Hex(k) & "(" & k & "):       " & Hex(RdByte(k)) & "(" & RdByte(k) & ")")

        Next


    End Sub

End Class
