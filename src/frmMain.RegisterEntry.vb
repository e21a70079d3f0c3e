' Converts a register byte among hex, decimal and eight per-bit label views, writes it into RD29
' registers and reads it back, and offers raw one- and two-byte reads and writes at a hex address
' on the device picked in MemCom2. The hex and decimal boxes update each other through the shared
' Second flag, which stops the echoed change event from bouncing back. Device traffic goes through
' Writebyte/Readbyte, readpacket, the Turbo byte calls or WriteToPIC/ReadPIC. HexAdd and HexData
' are shared fields that each button handler overwrites. StatusWin switches which panel is visible
' and, for module identity, reads a packet from RD29EE.
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

#Region "Declarations"
	'Delegates are used to pass methods to ReadInputReport(...) to be used as callback functions.
	'  See ReadInputReport(...) for more on callback function.
	Private Delegate Sub ReadInputReportDelegate(ByVal readHandle As Integer, ByVal hidHandle As Integer, ByVal writeHandle As Integer, ByRef myDeviceDetected As Boolean, ByRef readBuffer() As Byte, ByRef success As Boolean)

#End Region

	Private Sub HexVal_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles HexVal.TextChanged
		HexVal.Text = checkvalue(HexVal.Text)
		' Hex text above FF does not fit the Byte, so more than two digits fall back to "0".
		If Len(HexVal.Text) > 2 Then HexVal.Text = "0"
		' Second stays True while this handler writes DecVal through UpdateDV, so the
		' DecVal_TextChanged it triggers skips its own updates instead of rewriting HexVal; it is
		' cleared only after DoEvents.
		If Second = False Then
			Second = True
			Dim S1 As Byte
			' A hex string of at most two digits gives 0 to 255, e.g. "1A" gives 26.
			S1 = CInt("&h" & HexVal.Text)
			UpdateDV(S1)
			UpdateBV(S1)
			' Cbox2 shows 0.036 × (2 × S1 + 20): S1 = 16 gives 0.036 × 52 = 1.872, shown as
			' "1.87"; S1 = 0 gives 0.72 and 255 gives 19.08.
			Cbox2.Text = Format(0.036 * ((2 * S1) + 20), "0.00")
			System.Windows.Forms.Application.DoEvents()
			Second = False
		End If
	End Sub
	Private Sub DecVal_TextChanged(sender As Object, e As System.EventArgs) Handles DecVal.TextChanged
		If IsNumeric(DecVal.Text) = False Then
			DecVal.Text = "0"
		End If
		' The text is compared as a number; anything outside 0 to 255 resets to "0" so the Byte
		' conversion below cannot overflow.
		If DecVal.Text > 255 Or DecVal.Text < 0 Then
			DecVal.Text = "0"
		End If
		' Mirrors HexVal_TextChanged: with Second set, the HexVal change caused by UpdateHV does
		' not write back into DecVal.
		If Second = False Then
			Second = True
			Dim S1 As Byte
			S1 = CInt(DecVal.Text)
			UpdateHV(S1)
			UpdateBV(S1)
			Cbox2.Text = Format((0.036 * ((2 * S1) + 20)), "0.00")
			System.Windows.Forms.Application.DoEvents()
			Second = False
		End If
	End Sub
	Private Sub UpdateHV(ByRef D As Byte)
		HexVal.Text = Hex(D)
		System.Windows.Forms.Application.DoEvents()
	End Sub

	Private Sub UpdateDV(ByRef D As Byte)
		' Str puts a leading space before the number, e.g. " 26"; IsNumeric and CInt in
		' DecVal_TextChanged accept it.
		DecVal.Text = Str(D)
		System.Windows.Forms.Application.DoEvents()
	End Sub
	''' <summary>
	''' Copies element i of the dectobinary result into label WVi for i from 0 to 7; Calbv reads the
	''' same labels back in the same index order, so the two must stay paired.
	''' </summary>
	Private Sub UpdateBV(ByRef D As Byte)
		Dim BDV(9) As Integer
		BDV = dectobinary(D)
		If BDV(0) = 1 Then
			WV0.Text = "1"
		Else
			WV0.Text = "0"
		End If
		If BDV(1) = 1 Then
			WV1.Text = "1"
		Else
			WV1.Text = "0"
		End If
		If BDV(2) = 1 Then
			WV2.Text = "1"
		Else
			WV2.Text = "0"
		End If
		If BDV(3) = 1 Then
			WV3.Text = "1"
		Else
			WV3.Text = "0"
		End If
		If BDV(4) = 1 Then
			WV4.Text = "1"
		Else
			WV4.Text = "0"
		End If
		If BDV(5) = 1 Then
			WV5.Text = "1"
		Else
			WV5.Text = "0"
		End If
		If BDV(6) = 1 Then
			WV6.Text = "1"
		Else
			WV6.Text = "0"
		End If
		If BDV(7) = 1 Then
			WV7.Text = "1"
		Else
			WV7.Text = "0"
		End If
		System.Windows.Forms.Application.DoEvents()
	End Sub
	''' <summary>
	''' Same bit split as UpdateBV, but into the RV labels, which show the value read back by
	''' Update_Registers rather than the one being edited.
	''' </summary>
	Private Sub UpdateRBV(ByRef D As Byte)
		Dim BDV(9) As Integer
		BDV = dectobinary(D)
		If BDV(0) = 1 Then
			RV0.Text = "1"
		Else
			RV0.Text = "0"
		End If
		If BDV(1) = 1 Then
			RV1.Text = "1"
		Else
			RV1.Text = "0"
		End If
		If BDV(2) = 1 Then
			RV2.Text = "1"
		Else
			RV2.Text = "0"
		End If
		If BDV(3) = 1 Then
			RV3.Text = "1"
		Else
			RV3.Text = "0"
		End If
		If BDV(4) = 1 Then
			RV4.Text = "1"
		Else
			RV4.Text = "0"
		End If
		If BDV(5) = 1 Then
			RV5.Text = "1"
		Else
			RV5.Text = "0"
		End If
		If BDV(6) = 1 Then
			RV6.Text = "1"
		Else
			RV6.Text = "0"
		End If
		If BDV(7) = 1 Then
			RV7.Text = "1"
		Else
			RV7.Text = "0"
		End If
		System.Windows.Forms.Application.DoEvents()
	End Sub
	''' <summary>
	''' Rebuilds a byte from the WV labels: a label reading exactly "1" sets its element, any other
	''' text counts as 0, and binarytodec combines the eight elements.
	''' </summary>
	Private Function Calbv() As Byte
		Dim BiV(8) As Integer
		If WV0.Text = "1" Then
			BiV(0) = 1
		Else
			BiV(0) = 0
		End If
		If WV1.Text = "1" Then
			BiV(1) = 1
		Else
			BiV(1) = 0
		End If
		If WV2.Text = "1" Then
			BiV(2) = 1
		Else
			BiV(2) = 0
		End If
		If WV3.Text = "1" Then
			BiV(3) = 1
		Else
			BiV(3) = 0
		End If
		If WV4.Text = "1" Then
			BiV(4) = 1
		Else
			BiV(4) = 0
		End If
		If WV5.Text = "1" Then
			BiV(5) = 1
		Else
			BiV(5) = 0
		End If
		If WV6.Text = "1" Then
			BiV(6) = 1
		Else
			BiV(6) = 0
		End If
		If WV7.Text = "1" Then
			BiV(7) = 1
		Else
			BiV(7) = 0
		End If
		Calbv = binarytodec(BiV)
	End Function
	Private Sub BuffWrite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BuffWrite.Click
		' Mode index 0, 1 or 2 writes 0x00, 0x12 or 0x34 to register 0x21; with no selection (-1)
		' register 0x21 is not written. These writes sit outside the Try, so their errors are not
		' caught here.
		If Mode.SelectedIndex = 0 Then
			Writebyte(RD29, &H21, &H0)
		End If
		If Mode.SelectedIndex = 1 Then
			Writebyte(RD29, &H21, &H12)
		End If
		If Mode.SelectedIndex = 2 Then
			Writebyte(RD29, &H21, &H34)
		End If
		Try
			' Address or data text outside 0 to 255 fails the conversion and goes to HandleException.
			Writebyte(RD29, &H1E, CByte(RADDD.Text))
			Writebyte(RD29, &H1F, CByte(DecVal.Text))
			' 0x2C goes to register 0x1D only after the address (0x1E) and data (0x1F) are set;
			' the register is then read back for display.
			Writebyte(RD29, &H1D, &H2C)
			Update_Registers()
		Catch ex As Exception
			HandleException(Me.Name, ex)
		End Try
	End Sub
	Private Sub Update_Registers()
		' Without a detected device nothing is read, and the read-back controls keep their old
		' values.
		If MyDeviceDetected = True Then
			Dim RegValue As Byte
			' Reads the byte at the RADDD address from RD29 and shows it in decimal, hex, per bit
			' and through the same 0.036 × (2 × value + 20) formula used for Cbox2.
			RegValue = Readbyte(RD29, CByte(RADDD.Text))
			Cbox1.Text = Format(((2 * RegValue) + 20) * 0.036, "0.00")
			RDecVal.Text = RegValue
			UpdateRBV(RegValue)
			RHexVal.Text = Hex(RegValue)
		End If
	End Sub
	Private Sub Mode_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mode.SelectedIndexChanged
	End Sub
	Private Sub SPI_Boot_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SPI_Boot.Click
		Dim Bytepacket(17) As Byte
		Dim i As Integer
		' Tries FindTheHid once if no device is known; if that still fails, the handler does
		' nothing.
		If MyDeviceDetected = False Then
			MyDeviceDetected = FindTheHid()
		End If

		If MyDeviceDetected = True Then
			' Copies 23 bytes from RD29 offsets 0 to 22 into RD29EE offsets 26 to 48, one
			' Writebyte per byte.
			Bytepacket = readpacket(RD29, 0, 23)
			For i = 0 To 22
				Writebyte(RD29EE, i + 26, Bytepacket(i))
			Next
		End If
	End Sub
	Private Sub StatusWin_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles StatusWin.SelectedIndexChanged
		Dim BPacket(10) As Byte
		' Index 0 shows only Monitors, 1 shows the four read buttons with a cleared ListBox1, and
		' 2 shows ModuleID and reads its fields; any other index changes nothing.
		If StatusWin.SelectedIndex = 0 Then
			REEPROM.Visible = False
			RLSRAM.Visible = False
			RUSRAM.Visible = False
			RRegisters.Visible = False
			ListBox1.Items.Clear()
			ListBox1.Visible = False
			Monitors.Visible = True
			ModuleID.Visible = False
		End If
		If StatusWin.SelectedIndex = 1 Then
			REEPROM.Visible = True
			RLSRAM.Visible = True
			RUSRAM.Visible = True
			RRegisters.Visible = True
			ListBox1.Items.Clear()
			ListBox1.Visible = True
			Monitors.Visible = False
			ModuleID.Visible = False
		End If
		If StatusWin.SelectedIndex = 2 Then
			REEPROM.Visible = False
			RLSRAM.Visible = False
			RUSRAM.Visible = False
			RRegisters.Visible = False
			ListBox1.Items.Clear()
			ListBox1.Visible = False
			Monitors.Visible = False
			ModuleID.Visible = True

			' Nine bytes from RD29EE offset 60: bytes 0 and 1 are joined with a dot (3 and 1 give
			' "3.1"), bytes 2 to 4 form the slash-separated date with 2000 added to byte 4, bytes
			' 5 and 6 fill BoardV and BOMV, and bytes 7 and 8 are joined with a dash.
			BPacket = readpacket(RD29EE, 60, 9)
			FirmV.Text = BPacket(0) & "." & BPacket(1)
			PDate.Text = BPacket(2) & "/" & BPacket(3) & "/" & 2000 + BPacket(4)
			BoardV.Text = BPacket(5)
			BOMV.Text = BPacket(6)
			SerNum.Text = BPacket(7) & "-" & BPacket(8)
		End If
	End Sub
	Private Sub MemCom2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MemCom2.SelectedIndexChanged
		Try
			' Choosing another device resets both address boxes to "00".
			ByteAdd2.Text = "00"
			Add2Byte2.Text = "00"
		Catch ex As Exception
			HandleException(Me.Name, ex)
		End Try
	End Sub

	Private Sub cmdRD2Byte_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRD2Byte.Click
		Dim DevAdd As Byte
		Try
			PWRCHECK()
			' The address box is parsed as hex into the shared HexAdd; an empty or non-hex address
			' or no MemCom2 selection throws and goes to HandleException.
			HexAdd = CInt("&h" & ByteAdd2.Text)
			DevAdd = CByte("&h" & MemCom2.SelectedItem)
			' The byte read is shown in hex without padding, e.g. 5 appears as "5".
			ByteData2.Text = Hex(ReadbyteTurbo(DevAdd, HexAdd))
		Catch ex As Exception
			HandleException(Me.Name, ex)
		End Try
	End Sub
	Private Sub cmdWR2Byte_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWR2Byte.Click
		Dim DevAdd As Byte
		Try
			' Unlike the single-byte read, no PWRCHECK runs before this write.
			HexAdd = CInt("&h" & ByteAdd2.Text)
			HexData = CInt("&h" & ByteData2.Text)
			DevAdd = CByte("&h" & MemCom2.SelectedItem)
			WritebyteTurbo(DevAdd, HexAdd, HexData)
		Catch ex As Exception
			HandleException(Me.Name, ex)
		End Try
	End Sub
	Private Sub cmdRd2Byte2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRd2Byte2.Click
		Dim DevAdd As Byte
		Dim RDByte(2) As Byte
		' UpdateT is enabled before the Try, so it starts even if the address fails to parse.
		UpdateT.Enabled = True
		Try
			HexAdd = CInt("&h" & Add2Byte2.Text)
			DevAdd = CByte("&h" & MemCom2.SelectedItem)
			' The first byte returned is shown as the high byte and the second as the low byte.
			RDByte = readpacket(DevAdd, HexAdd, 2)
			Data2ByteH2.Text = Hex(RDByte(0))
			Data2ByteL2.Text = Hex(RDByte(1))
		Catch ex As Exception
			HandleException(Me.Name, ex)
		End Try
	End Sub
	Private Sub cmdWR2Byte2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWR2Byte2.Click
		Dim DevAdd As Byte
		Dim data(2) As Byte
		Try
			DevAdd = CByte("&h" & MemCom2.SelectedItem)
			HexAdd = CInt("&h" & Add2Byte2.Text)
			' A hex entry above FF overflows the Byte element and is caught below.
			data(0) = CInt("&h" & Data2ByteH2.Text)
			data(1) = CInt("&h" & Data2ByteL2.Text)
			' The first WriteToPIC call carries DevAdd and then HexAdd; the second carries the
			' high and then the low data byte, followed by dotwstop and dodone. ReadPIC then fills
			' ReadData, and if element 1 is not donebyte the handler calls ReInit and stops.
			WriteToPIC(dotwstart, dotwtx8, DevAdd, dotwtx8, HexAdd, 0, 0, 0)
			WriteToPIC(dotwpacketwrite, 2, data(0), data(1), 0, 0, dotwstop, dodone)
			ReadPIC()
			If ReadData(1) <> donebyte Then
				ReInit()
				Exit Sub
			End If
		Catch ex As Exception
			HandleException(Me.Name, ex)
		End Try
	End Sub
	Private Sub GroupBox2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles GroupBox2.Enter
	End Sub
End Class
