' Finds one USB HID board by vendor and product ID and talks to it with fixed 8-byte command
' reports, to drive I/O pins, probe an I2C bus and poll supply and module monitors. FindTheHid
' fills the shared fields HIDHandle, ReadHandle, WriteHandle, MyDevicePathName and
' MyHID.Capabilities, and WriteToPIC and ReadPIC depend on them. Each higher-level routine writes
' one command, then calls ReadPIC once per reply it expects and reads ReadData(1). Init runs from
' the button or when a module is inserted, and then the UpdateT timer polls through Update_Tick. A
' status reply other than donebyte leads to ReInit, which resets the USB link and runs Init again.
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.Win32.SafeHandles
Imports System.Runtime.InteropServices
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Creates the form lazily when none exists or the last one was disposed, with
	''' m_InitializingDefInstance True only while the constructor runs.
	''' </summary>
	Public Shared Property DefInstance() As frmMain
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmMain()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmMain)
			m_vb6FormDefInstance = Value
		End Set
	End Property

	''' <summary>
	''' WParam &amp;H8000 is the standard device-arrival event and &amp;H8004 is removal-complete.
	''' DeviceNameMatch filters out events for other devices, so only MyDevicePathName affects the
	''' UI. On arrival no handles are opened here; the user must press InitPCB.
	''' </summary>
	Friend Sub OnDeviceChange(ByVal m As System.Windows.Forms.Message)

		Try

			If m.WParam.ToInt32 = &H8000 Then
				If MyDeviceManagement.DeviceNameMatch(m, MyDevicePathName) Then
					List1.Items.Clear()
					List1.Items.Add("USB Device Detected")
					List1.Items.Add("Press Initialize / Test Communications")
					InitPCB.Enabled = True
					List1.Enabled = False
				End If
			ElseIf m.WParam.ToInt32 = &H8004 Then
				If MyDeviceManagement.DeviceNameMatch(m, MyDevicePathName) Then
					List1.Items.Clear()
					List1.Items.Add("The USB Device was disconnected")
					' Its handles are dead: the next use looks for the board again.
					MyDeviceDetected = False
					' Stopping UpdateT keeps the timer from polling a board that is gone, and
					' DoEvents lets the list repaint at once.
					UpdateT.Enabled = False
					InitPCB.Enabled = False
					System.Windows.Forms.Application.DoEvents()
				End If
			End If

		Catch ex As Exception
			HandleException(Me.Name, ex)
		End Try

	End Sub

	''' <summary>
	''' Walks the HID device paths from FindDeviceFromGuid and keeps the first whose attributes
	''' match. On a match it registers for device notifications and opens separate read (overlapped)
	''' and write handles. If an exception escapes, the function returns its default value False.
	''' </summary>
	Private Function FindTheHid() As Boolean

		'Uses a series of API calls to locate a HID-class device
		' by its Vendor ID and Product ID.

		'Returns: True if the device is detected, False if not detected

		Dim DevicePathName(127) As String
		Dim Result As Boolean
		Dim MyProductID As Short
		Dim MyVendorID As Short
		Dim Index As Integer

		'The USB VID and PID IDs of the device

		MyVendorID = &H0B6A
		MyProductID = &H0F22

		Dim Security As SECURITY_ATTRIBUTES
		Dim HidGuid As System.Guid

		Dim GuidString As String
		Dim IsStarted, MyDeviceFound As Boolean

		Try

			HidGuid = System.Guid.Empty
			IsStarted = False
			' The handles and notification of an earlier find are released before new ones are opened.
			If MyDeviceDetected Then Shutdown()
			MyDeviceDetected = False


			' A null security descriptor with inheritable handles is used for all three CreateFile
			' calls below.
			Security.lpSecurityDescriptor = 0
			Security.bInheritHandle = CInt(True)
			Security.nLength = Len(Security)

			'Get the device's GUID for use with SetupDiXxx API calls
			HidD_GetHidGuid(HidGuid)
			GuidString = HidGuid.ToString

			'Fill an array with the device path names of all attached HIDs
			Result = MyDeviceManagement.FindDeviceFromGuid(HidGuid, DevicePathName)

			'If there is at least one HID, attempt to read the Vendor ID and Product ID
			'of each device until there is a match or all devices have been examined.

			If Result Then
				' The loop stops at the first match or when Index reaches 128, one past UBound of
				' the 128-slot path array.
				Index = 0
				Do
					'Get a handle to the device
					HIDHandle = CreateFile(DevicePathName(Index), 0, FILE_SHARE_READ Or FILE_SHARE_WRITE, Security, OPEN_EXISTING, 0, 0)

					'Don't want read or write access yet, just want to get the device attributes, so set dwDesiredAccess to 0.

					If HIDHandle <> -1 Then
						'Fill the DeviceAttributes structure with information about the device.
						'Makes sure that "Size" is filled in first

						MyHID.DeviceAttributes.Size = Marshal.SizeOf(MyHID.DeviceAttributes)
						Result = HidD_GetAttributes(HIDHandle, MyHID.DeviceAttributes)
						If Result Then
							'Do the Vendor ID and Product ID match
							'the numbers we're looking for?
							If (MyHID.DeviceAttributes.VendorID = MyVendorID And MyHID.DeviceAttributes.ProductID = MyProductID) Then
								'It's the desired device.
								MyDeviceDetected = True
								' The matching handle is left open in HIDHandle, because
								' capabilities and input-buffer queries below use it.
								MyDevicePathName = DevicePathName(Index)
							Else
								'It's not a match, so close the handle
								MyDeviceDetected = False
								Result = CloseHandle(HIDHandle)
							End If
						Else
							'There was a problem in retrieving the information
							MyDeviceDetected = False
							Result = CloseHandle(HIDHandle)
						End If

					End If

					Index = Index + 1

				Loop Until (MyDeviceDetected Or Index = UBound(DevicePathName) + 1)

			End If

			If MyDeviceDetected Then
				' frmMy.Handle is the target window, so WM_DEVICECHANGE for this path reaches
				' WndProc. The returned DeviceNotificationHandle is the one Shutdown releases
				' later. Capabilities are read even if registration fails, but the read and write
				' handles are opened only if it succeeds.
				MyDeviceFound = MyDeviceManagement.RegisterForDeviceNotifications(MyDevicePathName, frmMy.Handle, HidGuid, DeviceNotificationHandle)

				'Get the Hid's capabilities (buffer lengths are reported in bytes)
				MyHID.Capabilities = MyHID.GetDeviceCapabilities(HIDHandle)

				If (MyDeviceFound) Then
					'Get the HID usage
					HIDUsage = MyHID.GetHIDUsage(MyHID.Capabilities)

					'Get the input report buffer size (queue size)
					GetInputReportBufferSize()

					'Open a handle for reading Input reports with overlapped I/O
					ReadHandle = CreateFile(MyDevicePathName, GENERIC_READ, FILE_SHARE_READ Or FILE_SHARE_WRITE, Security, OPEN_EXISTING, FILE_FLAG_OVERLAPPED, 0)

					' -1 is the invalid-handle value. WriteHandle is then never opened, and
					' WriteToPIC and ReadPIC test both handles against -1.
					If ReadHandle = -1 Then
						ExclusiveAccess = True
					Else
						WriteHandle = CreateFile(MyDevicePathName, GENERIC_WRITE, FILE_SHARE_READ Or FILE_SHARE_WRITE, Security, OPEN_EXISTING, 0, 0)

						'Flush any waiting reports in the input buffer. (optional)
						MyHID.FlushQueue(ReadHandle)
					End If
				End If

			End If

			' MyDeviceDetected is also the flag other routines test before deciding whether to
			' call this again.
			FindTheHid = MyDeviceDetected

		Catch ex As Exception
			HandleException(Me.Name, ex)
		End Try

	End Function

	''' <summary>
	''' Builds one output report: byte 0 is report ID 0 and bytes 1 to 8 are the eight arguments in
	''' order. With OutputReportByteLength 9 the buffer spans indices 0 to 8. A shorter length makes
	''' the assignments throw, and HandleException reports it. The write result is not passed back,
	''' so callers learn of failure only through a later status reply.
	''' </summary>
	Private Sub WriteToPIC(ByRef Data0 As Byte, ByRef Data1 As Byte, ByRef Data2 As Byte, ByRef Data3 As Byte, ByRef Data4 As Byte, ByRef Data5 As Byte, ByRef Data6 As Byte, ByRef Data7 As Byte)

		Try

			Dim OutputReportBuffer() As Byte
			Dim Result As Boolean

			Result = False

			' And here evaluates both comparisons; neither handle may be -1.
			If ReadHandle <> -1 And WriteHandle <> -1 Then

				If (MyHID.Capabilities.OutputReportByteLength > 0) Then
					ReDim OutputReportBuffer(MyHID.Capabilities.OutputReportByteLength - 1)
					OutputReportBuffer(0) = 0 'the first byte is the report ID

					OutputReportBuffer(1) = Data0
					OutputReportBuffer(2) = Data1
					OutputReportBuffer(3) = Data2
					OutputReportBuffer(4) = Data3
					OutputReportBuffer(5) = Data4
					OutputReportBuffer(6) = Data5
					OutputReportBuffer(7) = Data6
					OutputReportBuffer(8) = Data7

					Dim ControlTransferOutput As Hid.OutputReportViaControlTransfer
					Dim InterruptOutput As Hid.OutputReport
					'If WinXP or higher and optionally selected by user, use control transfers for Output reports

					If chkUseControlTransfersOnly.Checked Then
						ControlTransferOutput = New Hid.OutputReportViaControlTransfer

						'Write a report to the device.
						Result = ControlTransferOutput.Write(OutputReportBuffer, WriteHandle)
					Else
						InterruptOutput = New Hid.OutputReport
						'Write a report to the device.
						Result = InterruptOutput.Write(OutputReportBuffer, WriteHandle)
					End If

				End If

			End If

		Catch ex As Exception
			HandleException(Me.Name, ex)
		End Try

	End Sub

	''' <summary>
	''' Reads one input report into ReadData. ReDim without Preserve recreates ReadData as zeros on
	''' every call, so a failed control-transfer read leaves ReadData(1) at 0. Callers use
	''' ReadData(1), the first byte after the report ID.
	''' </summary>
	Private Sub ReadPIC()

		Try
			Dim Index As Integer
			Dim InputReportBuffer() As Byte
			Dim Result As Boolean

			Result = False

			If ReadHandle <> -1 And WriteHandle <> -1 Then

				Result = False

				If (MyHID.Capabilities.InputReportByteLength > 0) Then

					ReDim InputReportBuffer(MyHID.Capabilities.InputReportByteLength - 1)
					ReDim ReadData(MyHID.Capabilities.InputReportByteLength - 1)

					'If WinXP or higher and optionally selected by user, read
					'Input reports using control transfers.

					If chkUseControlTransfersOnly.Checked Then
						Dim ControlTransferInput As Hid.InputReportViaControlTransfer
						ControlTransferInput = New Hid.InputReportViaControlTransfer

						'Retrieve an Input report from the device.
						ControlTransferInput.Read(ReadHandle, HIDHandle, WriteHandle, MyDeviceDetected, InputReportBuffer, Result)

						' Control-transfer data is copied only when Result is True, and only from
						' index 1, so ReadData(0) stays 0 on this path.
						If Result Then
							'The report was read. Assign the data from the buffer
							'to the form variable that will store the data.
							For Index = 1 To UBound(InputReportBuffer)
								ReadData(Index) = InputReportBuffer(Index)
							Next Index
						End If
					Else
						Dim InterruptInput As Hid.InputReport
						InterruptInput = New Hid.InputReport
						'Retrieve an Input report from the device.
						InterruptInput.Read(ReadHandle, HIDHandle, WriteHandle, MyDeviceDetected, InputReportBuffer, Result)

						' The interrupt path copies every byte, including index 0, whatever Result
						' holds.
						For Index = 0 To UBound(InputReportBuffer)
							ReadData(Index) = InputReportBuffer(Index)
						Next Index

					End If

				End If

			End If

		Catch ex As Exception
			HandleException(Me.Name, ex)
		End Try
	End Sub

	''' <summary>
	''' Both timers stop before Shutdown, so no tick can use the handles while they are closed. The
	''' process is then ended outright.
	''' </summary>
	Private Sub frmMain_Closed(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
		Timer1.Enabled = False
		UpdateT.Enabled = False
		Shutdown()
		Me.DestroyHandle()
		Me.Dispose()
		Me.Finalize()

		System.Diagnostics.Process.GetCurrentProcess.Kill()

	End Sub

	Private Sub frmMain_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		Try

			' frmMy must be set before FindTheHid, which registers notifications against
			' frmMy.Handle.
			frmMy = Me
			TimerVar = 0

			' Startup creates MyHID, and FindTheHid uses MyHID.DeviceAttributes, so this order is
			' required.
			Startup()

			MyDeviceDetected = FindTheHid()
			UpdateEVKits()
			Registers.SelectedIndex = 0
			Mode.SelectedIndex = 0


			MemCom.SelectedIndex = 0
			StatusWin.SelectedIndex = 1

		Catch ex As Exception
			HandleException(Me.Name, ex)
		End Try

	End Sub

	Private Sub GetInputReportBufferSize()

		Dim NumberOfInputBuffers As Integer

		Try
			MyHID.GetNumberOfInputBuffers(HIDHandle, NumberOfInputBuffers)

		Catch ex As Exception
			HandleException(Me.Name, ex)
		End Try

	End Sub

	''' <summary>
	''' Closes every nonzero handle and stops notifications. FindTheHid runs this before opening new
	''' handles, and the Closed handler runs it on exit.
	''' </summary>
	Private Sub Shutdown()

		MyDeviceManagement.StopReceivingDeviceNotifications(DeviceNotificationHandle)

		Try
			If HIDHandle <> 0 Then
				CloseHandle(HIDHandle)
			End If

			If ReadHandle <> 0 Then
				CloseHandle(ReadHandle)
			End If

			If WriteHandle <> 0 Then
				CloseHandle(WriteHandle)
			End If

			MyDeviceManagement.StopReceivingDeviceNotifications(DeviceNotificationHandle)

		Catch ex As Exception
			HandleException(Me.Name, ex)
		End Try

	End Sub

	''' <summary>
	''' Control transfers for reports are offered only when MyHID reports Windows XP or later;
	''' otherwise the checkbox stays disabled.
	''' </summary>
	Private Sub Startup()

		Try


			MyHID = New Hid

			If MyHID.IsWindowsXpOrLater Then
				chkUseControlTransfersOnly.Enabled = True
			Else
				chkUseControlTransfersOnly.Enabled = False
			End If

		Catch ex As Exception
			HandleException(Me.Name, ex)
		End Try

	End Sub

	''' <summary>
	''' Device-change messages are handled first. Every message then goes to the base class so
	''' normal form processing continues. Exceptions are shown rather than escaping the message
	''' loop.
	''' </summary>
	Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

		' Purpose : Process Windows messages

		Try

			If m.Msg = WM_DEVICECHANGE Then
				OnDeviceChange(m)
			End If


			MyBase.WndProc(m)

		Catch e As Exception
			HandleException(Me.Name, e)
		End Try

	End Sub
	''' <summary>
	''' Shared, so any code can report an error with the module name and the failing method from
	''' TargetSite. It only shows a message box and does not rethrow.
	''' </summary>
	Public Shared Sub HandleException(ByVal moduleName As String, ByVal e As Exception)


		Try

			Dim message As String
			Dim title As String

			' Display a message with the error information.

			message = "Exception: " & e.Message & vbCrLf & _
					  "Module: " & moduleName & vbCrLf & _
					  "Method: " & e.TargetSite.Name

			title = "Unexpected Exception"

			MessageBox.Show(message, title, MessageBoxButtons.OK)
		Finally

		End Try

	End Sub


	Private Sub InitPCB_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles InitPCB.Click

		List1.Enabled = False
		Init()

	End Sub

	''' <summary>
	''' Returns the UI to its uninitialized state and stops polling, then runs ResetUSB. Init and
	''' the polling routines call this when a status reply is not donebyte.
	''' </summary>
	Private Sub ReInit()
		Try
			InitPCB.Enabled = False
			GroupBox1.Visible = False

			uCReset.Enabled = False
			PROG.Enabled = False

			VRX.Text = "0"
			IRX.Text = "0"
			VTX.Text = "0"
			ITX.Text = "0"
			VRX.Text = "0"

			UpdateT.Enabled = False
			USBOK.Visible = False
			List1.Items.Clear()
			ResetUSB()
			Application.DoEvents()
		Catch ex As Exception
			HandleException(Me.Name, ex)
		End Try


	End Sub

	''' <summary>
	''' If the board is present, this sends dosoftdetach, waits about one second, and finds the
	''' board again. It then sends doreset, waits, and finds it again. After one more wait and a
	''' final find it runs Init. Each FindTheHid call first shuts down the previous handles, so
	''' every command after a find goes to freshly opened handles.
	''' </summary>
	Private Sub ResetUSB()

		Dim sngStopTime As Double


		List1.Items.Add("Communication Error")
		List1.Items.Add("Reseting USB Connection")
		If MyDeviceDetected = False Then
			MyDeviceDetected = FindTheHid()
		End If
		If MyDeviceDetected = True Then

			WriteToPIC(&H0, dosoftdetach, &H0, &H0, &H0, &H0, &H0, &H0)
			'UsbReset

			sngStopTime = DateAndTime.Timer + 1

			' DateAndTime.Timer counts seconds since midnight. From 100.5 the loop runs until
			' 101.5, pumping messages so the UI keeps responding.
			Do Until DateAndTime.Timer >= sngStopTime
				Application.DoEvents()
			Loop

			'SwitchMode

			MyDeviceDetected = FindTheHid()

			WriteToPIC(&H0, doreset, &H0, &H0, &H0, &H0, &H0, &H0)

			sngStopTime = DateAndTime.Timer + 1

			Do Until DateAndTime.Timer >= sngStopTime
				Application.DoEvents()
			Loop

			'ModeReset  - Connect to EVKIT
			MyDeviceDetected = FindTheHid()
		Else
			List1.Items.Add("HFRD-30.1 Board Not Found")
			Exit Sub

		End If

		sngStopTime = DateAndTime.Timer + 1

		Do Until DateAndTime.Timer >= sngStopTime
			Application.DoEvents()
		Loop
		List1.Items.Clear()

		' Init can lead back here through InitSupplyMon or the polling routines if the reply is
		' still wrong, so this path can recur.
		MyDeviceDetected = FindTheHid()

		If MyDeviceDetected = True Then
			Init()
		End If
		InitPCB.Enabled = True
		Application.DoEvents()
	End Sub

	''' <summary>
	''' Runs the full bring-up. It sets the TX enable pin, enables port A, waits one second and
	''' reads port B for the module-absent bit. It then scans the I2C bus, starts the supply
	''' monitors and chooses the module view. Every early Exit Sub leaves UpdateT disabled, because
	''' the timer is re-enabled only at the end.
	''' </summary>
	Private Sub Init()
		Application.DoEvents()

		' I2CMod slots 1 to 19 use 255 as an empty marker. II is the next free slot, so II = 1
		' after the scan means no module device answered.
		Dim I2CMod(20) As Integer
		Dim Data(8) As Byte
		Dim eTime As Double
		Dim mString As String
		Dim I As Integer
		Dim DALISW As Byte
		Dim II As Integer
		Dim DataWord As Short


		Try
			DALISW = &HF
			DataWord = 0

			'Start Initialize Routine

			UpdateT.Enabled = False
			ReadOnce = False

			PROG.Visible = False
			RS1.Visible = True
			uCReset.Visible = False
			PROG.Enabled = False

			uCReset.Enabled = False
			USBOK.Visible = False
			List1.Items.Clear()
			LUTSetting.Hide()

			'Find EVKIT

			For II = 1 To 19
				I2CMod(II) = 255
			Next II

			'Activate PIC Init

			If MyDeviceDetected = False Then
				MyDeviceDetected = FindTheHid()
			End If

			If MyDeviceDetected = True Then

				' The first command byte names the operation and the remaining bytes are its
				' operands; unused operands are zero.
				WriteToPIC(doportbcontrol, TXENPIN, &HFF, 0, 0, 0, 0, 0)
				List1.Items.Add("HFRD-30.1 SFP+ Host Board Found")

				List1.Items.Add("Checking for Connected Module Boards")
				USBOK.Visible = True

				Application.DoEvents()

				WriteToPIC(doportaenable, &HFF, 3, 0, 0, 0, 0, 0)

				eTime = DateAndTime.Timer + 1


				Do While DateAndTime.Timer < eTime
					Application.DoEvents()
				Loop

				GroupBox9.Visible = True

				II = 1

				Application.DoEvents()

				' One command, one reply: ReadData(1) then holds the port B value.
				WriteToPIC(&H0, doportbread, 0, 0, 0, 0, 0, 0)

				ReadPIC()

				NoModule = False

				List1.Items.Clear()
				' A nonzero result of And with MODABS counts as True, meaning no module is plugged
				' in.
				If ReadData(1) And MODABS Then
					NoModule = True
					List1.Items.Add("No Module Present")
					List1.Items.Add("Insert a Module and Press 'Initialize'")

					Exit Sub
				End If

				List1.Items.Clear()
				List1.Items.Add("Checking for I2C Addresses:")

				'LOOP THROUGH I2C ADDRESSES

				For I = 2 To 198 Step 2
					' Probes the 99 even addresses from 2 to 198. Each probe sends start, an 8-bit
					' transmit of address I, stop and done. A reply of donebyte counts as an
					' acknowledge.
					WriteToPIC(&H0, dotwstart, dotwtx8, I, &H0, &H0, dotwstop, dodone)
					Application.DoEvents()
					ReadPIC()
					If ReadData(1) = donebyte Then
						If I = 104 Then VMONIC = 104
						If I = 108 Then VMONIC = 108
						If I = 106 Then IMONIC = 106
						If I = 110 Then IMONIC = 110
						' Addresses 104 and 108 set VMONIC, and 106 and 110 set IMONIC. Whichever
						' address those fields currently hold is kept out of I2CMod. For example,
						' acknowledges at 104, 106, 160 and 162 give VMONIC 104, IMONIC 106,
						' I2CMod(1) 160, I2CMod(2) 162 and II 3.
						If I <> VMONIC And I <> IMONIC Then
							I2CMod(II) = I
							II = II + 1
							' The scan stops after 18 stored devices, so slot 19 always keeps 255.
							If II > 18 Then
								List1.Items.Clear()
								MsgBox("Error: Too many devices on I2C Bus")
								Exit For
							End If
						End If
					End If
				Next I

				' A final stop command leaves the bus idle after the scan.
				WriteToPIC(dotwstop, 0, 0, 0, 0, 0, 0, 0)

			Else
				List1.Items.Clear()
				List1.Items.Add("No USB Evaluation Board Connected")
				Exit Sub
			End If


			' The supply monitors are set up at the VMONIC and IMONIC addresses found above, then
			' their readings are checked against limits.
			InitSupplyMon()

			PWRCHECK()

			If II = 1 Then

				List1.Items.Add("No I2C Enabled Module Found")

			Else
				Dim endWhile As Boolean
				endWhile = False

				' Addresses are listed in hex, so 160 shows as A0.
				mString = "Module I2C Device(s):"
				For I = 1 To 19
					If I2CMod(I) <> 255 Then
						mString = mString & " " & Hex(I2CMod(I))
					End If
				Next I
				List1.Items.Add(mString)

				'Check Module and Load Special Modules
				FModule = ""
				' The scan runs in ascending order, so this matches only when the four lowest
				' stored addresses are exactly these four, in this order. FModule set here is what
				' Update_Tick checks to poll monitors and registers.
				If I2CMod(1) = RD29EE And I2CMod(2) = RD29 And I2CMod(3) = RD29Reg And I2CMod(4) = RD29LRAM Then
					GroupBox2.Visible = False
					NoModule = False
					FModule = "HFRD-29.0"
					List1.Items.Clear()
					List1.Items.Add("HFRD-29.0 850nm, 8.5Gbps SFP+ Module")
					List1.Enabled = False
					GroupBox1.Visible = True
					GroupBox10.Visible = True
					GroupBox3.Visible = True
					uCReset.Visible = True
					RS1.Visible = False
					Registers.SelectedIndex = 0
					PROG.Visible = True
				End If


				' Any other module gets a generic address picker. SelectedIndex is reset to the
				' first entry after each add.
				If FModule = "" Then
					MemCom2.Items.Clear()
					For I = 1 To 19
						If I2CMod(I) <> 255 Then
							MemCom2.Items.Add(Hex(I2CMod(I)))
							GroupBox2.Visible = True
							MemCom2.SelectedIndex = 0
						End If
					Next I
				End If

			End If

			' These controls and the polling timer are enabled only when the board was found and a
			' module is present.
			uCReset.Enabled = True
			PROG.Enabled = True
			TXENABLE.Enabled = True
			RS0.Enabled = True
			RS1.Enabled = True
			UpdateT.Enabled = True

		Catch ex As Exception
			HandleException(Me.Name, ex)
		End Try

	End Sub

	''' <summary>
	''' Each tick restarts the supply monitors and checks their limits before testing for the
	''' module. With no module it stops early, so pin and module polling are skipped.
	''' </summary>
	Private Sub Update_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdateT.Tick
		Try

			If MyDeviceDetected = True Then
				InitSupplyMon()

				PWRCHECK()

				check_ModAbs()

				' NoModule is set by check_ModAbs just above during this same tick.
				If NoModule = True Then Exit Sub

				UpdateEVKits()


				If FModule = "HFRD-29.0" Then

					If StatusWin.SelectedIndex = 0 Then
						UpdateMonitors()
					End If

					Dim I As Integer

					I = Registers.SelectedIndex
					Registers.SelectedIndex = I
					Update_Registers()
				End If

			End If

		Catch ex As Exception
			HandleException(Me.Name, ex)
		End Try

	End Sub

	''' <summary>
	''' Reads port B followed by done and expects two replies: the port value, then donebyte.
	''' NoModule holds the previous state, so panels are hidden only when the module is removed, and
	''' Init runs only when it is inserted again.
	''' </summary>
	Private Sub check_ModAbs()

		Dim ReadByte1 As Byte

		WriteToPIC(&H0, doportbread, &H0, &H0, &H0, &H0, &H0, dodone)
		ReadPIC()

		ReadByte1 = ReadData(1)

		ReadPIC()

		' A second reply other than donebyte means the exchange failed, and the link is reset.
		If ReadData(1) <> donebyte Then
			ReInit()
			Exit Sub
		End If

		If ReadByte1 And MODABS Then
			MODABSLED.Visible = True

			If NoModule = False Then
				List1.Items.Clear()
				List1.Items.Add("No Module Present")
				GroupBox3.Visible = False
				GroupBox2.Visible = False
				PROG.Visible = False
				GroupBox10.Visible = False
				GroupBox1.Visible = False
			End If
			NoModule = True
		Else
			MODABSLED.Visible = False
			If NoModule = True Then
				List1.Items.Clear()
				Init()
			End If
			NoModule = False
		End If

	End Sub

	''' <summary>
	''' Reads 10 bytes from the RD29 device starting at register &amp;H24 as five byte pairs: VCC,
	''' temperature, MD, bias and RSSI. Within each pair, the second byte goes to MonToDec first.
	''' Each count is scaled by 1100/1024, so a count of 512 shows as 550.
	''' </summary>
	Private Sub UpdateMonitors()


		Dim readbuffer(11) As Byte
		Dim VCCTDK, MDTDK, VCCTVK, BIASTDK, BIASTVK, RSSITDK, RSSITVK, TEMPTDK, TEMPTVK, MDTVK As Double
		Dim VCCT1, VCCT2, MDT1, MDT2, BIAST1, BIAST2, RSSIT1, RSSIT2, TEMPT1, TEMPT2 As Byte

		Try

			readbuffer = readpacket(RD29, &H24, 10)

			VCCT2 = readbuffer(0)
			VCCT1 = readbuffer(1)
			TEMPT2 = readbuffer(2)
			TEMPT1 = readbuffer(3)
			MDT2 = readbuffer(4)
			MDT1 = readbuffer(5)
			BIAST2 = readbuffer(6)
			BIAST1 = readbuffer(7)
			RSSIT2 = readbuffer(8)
			RSSIT1 = readbuffer(9)

			VCCTDK = MonToDec(VCCT1, VCCT2)
			BIASTDK = MonToDec(BIAST1, BIAST2)


			MDTDK = MonToDec(MDT1, MDT2)
			RSSITDK = MonToDec(RSSIT1, RSSIT2)
			TEMPTDK = MonToDec(TEMPT1, TEMPT2)

			VCCTD.Text = VCCTDK
			VCCTVK = (VCCTDK / 1024) * 1100


			VCCTV.Text = CInt(VCCTVK)

			TempTD.Text = TEMPTDK
			TEMPTVK = (TEMPTDK / 1024) * 1100
			TempTV.Text = CInt(TEMPTVK)

			MDTD.Text = MDTDK
			MDTVK = (MDTDK / 1024) * 1100
			MDTV.Text = CInt(MDTVK)

			BIASTD.Text = BIASTDK
			' Bias has an extra factor of 16/1000, so a count of 512 gives 550 × 16 / 1000 = 8.8,
			' shown as 8.80.
			BIASTVK = (BIASTDK / 1024) * 1100 * 16 / 1000

			BIASTV.Text = Format(BIASTVK, "0.00")


			RSSITD.Text = RSSITDK
			RSSITVK = (RSSITDK / 1024) * 1100


			RSSITV.Text = CInt(RSSITVK)


		Catch ex As Exception
			HandleException(Me.Name, ex)
		End Try

	End Sub

	''' <summary>
	''' When the board is present, sends one command that reads ports A and B, then reads three
	''' replies: port A, port B and the done status. A set bit turns its button LightCoral and a
	''' clear bit LightGreen.
	''' </summary>
	Private Sub UpdateEVKits()
		Dim ReadByte1, ReadByte2 As Byte
		Try


			If MyDeviceDetected = False Then
				MyDeviceDetected = FindTheHid()
			End If
			'Obtains the status of the USB EVKIT Board and displays it on the form

			If MyDeviceDetected = True Then
				' If FindTheHid fails above, nothing is sent and the form keeps its previous pin
				' display.
				WriteToPIC(doportaread, doportbread, &H0, &H0, &H0, &H0, &H0, dodone)
				ReadPIC()
				'Inputs on I/O port
				'Read Data
				ReadByte1 = ReadData(1)

				ReadPIC()
				'Inputs on I/O port
				'Read Data
				ReadByte2 = ReadData(1)

				ReadPIC()

				If ReadData(1) <> donebyte Then
					ReInit()
					Exit Sub
				End If

				' A set TXENPIN bit in port B means the transmitter is disabled, and the LEDs
				' below follow the same bit.
				If ReadByte2 And TXENPIN Then
					TXENABLE.Text = "TX Disabled"

					TXENABLE.BackColor = System.Drawing.Color.LightCoral
				Else
					TXENABLE.Text = "TX Enabled"

					TXENABLE.BackColor = System.Drawing.Color.LightGreen
				End If


				If ReadByte1 And RS0PIN Then

					RS0.Text = "RS0 - HIGH"
					RS0.BackColor = System.Drawing.Color.LightCoral
				Else
					RS0.Text = "RS0 - LOW"
					RS0.BackColor = System.Drawing.Color.LightGreen
				End If


				If ReadByte2 And RS1PIN Then

					RS1.Text = "RS1 - HIGH"
					RS1.BackColor = System.Drawing.Color.LightCoral
				Else
					RS1.Text = "RS1 - LOW"
					RS1.BackColor = System.Drawing.Color.LightGreen
				End If


				If ReadByte2 And LOS Then

					SDLED.Visible = True
				Else
					SDLED.Visible = False
				End If

				If ReadByte2 And TX_FAULT Then

					TX_FAULTLED.Visible = True
				Else
					TX_FAULTLED.Visible = False
				End If

				If ReadByte2 And TXENPIN Then

					TXDisLED.Visible = True
					TXEnLED.Visible = False

				Else
					TXDisLED.Visible = False
					TXEnLED.Visible = True
				End If


			End If

		Catch ex As Exception
			HandleException(Me.Name, ex)
		End Try

	End Sub

	''' <summary>
	''' Clears the four supply readings, then writes one setup command to each monitor chip. Each
	''' command is start, the chip address, a register (&amp;H3 for VMONIC, &amp;H6 for IMONIC), the
	''' value &amp;HD2, and stop. A done-only command follows, and its reply must be donebyte or the
	''' link is reset.
	''' </summary>
	Private Sub InitSupplyMon()

		Try

			VRANGEFLAG = False

			VRX.Text = "0"
			IRX.Text = "0"
			VTX.Text = "0"
			ITX.Text = "0"



			'Initialize PIC
			WriteToPIC(dotwstart, dotwtx8, VMONIC, dotwtx8, &H3, dotwtx8, &HD2, dotwstop)


			' VMONIC and IMONIC come from the last Init scan, so these writes go to whatever
			' addresses were recorded then.
			WriteToPIC(dotwstart, dotwtx8, IMONIC, dotwtx8, &H6, dotwtx8, &HD2, dotwstop)


			WriteToPIC(&H0, &H0, &H0, &H0, &H0, &H0, &H0, dodone)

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
	''' UpdateSupply fills the four text boxes, and each reading turns red outside its range. The
	''' ranges are 2.97 to 3.63 for the voltages, 50 to 200 for IRX and 30 to 200 for ITX. The
	''' bounds themselves count as in range, so 3.63 stays black. Text that CDbl cannot convert
	''' throws, and HandleException reports it.
	''' </summary>
	Private Sub PWRCHECK()

		Dim chksub As Boolean

		chksub = False

		Try

			UpdateSupply()
			Application.DoEvents()

			If CDbl(VRX.Text) > 3.63 Or CDbl(VRX.Text) < 2.97 Then
				VRX.ForeColor = System.Drawing.Color.Red

				chksub = True

			Else
				VRX.ForeColor = System.Drawing.Color.Black

			End If

			If CDbl(VTX.Text) > 3.63 Or CDbl(VTX.Text) < 2.97 Then
				VTX.ForeColor = System.Drawing.Color.Red

				chksub = True

			Else
				VTX.ForeColor = System.Drawing.Color.Black

			End If

			If CDbl(IRX.Text) > 200 Or CDbl(IRX.Text) < 50 Then
				IRX.ForeColor = System.Drawing.Color.Red

				chksub = True

			Else
				IRX.ForeColor = System.Drawing.Color.Black

			End If

			If CDbl(ITX.Text) > 200 Or CDbl(ITX.Text) < 30 Then
				ITX.ForeColor = System.Drawing.Color.Red

				chksub = True

			Else
				ITX.ForeColor = System.Drawing.Color.Black

			End If

		Catch ex As Exception
			HandleException(Me.Name, ex)
		End Try

	End Sub
End Class
