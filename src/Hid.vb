''' <summary>
''' The board's HID interface: its attributes and capabilities, and the 9-byte reports (report ID
''' 0 and eight command or answer bytes) that go to and come from it, either as interrupt
''' transfers (WriteFile, ReadFile) or as control transfers (HidD_SetOutputReport,
''' HidD_GetInputReport).
''' </summary>
Friend Class Hid

    Private Const WAIT_OBJECT_0 As Integer = 0
    ''' <summary>
    ''' How long an interrupt read waits for a report before it is cancelled.
    ''' </summary>
    Private Const READ_TIMEOUT_MS As Integer = 3000

    Public DeviceAttributes As HIDD_ATTRIBUTES
    Public Capabilities As HIDP_CAPS

    Private Declare Function ReadFile Lib "kernel32" (ByVal hFile As Integer, ByVal lpBuffer As IntPtr, ByVal nNumberOfBytesToRead As Integer, ByRef lpNumberOfBytesRead As Integer, ByVal lpOverlapped As IntPtr) As Boolean
    Private Declare Function WriteFile Lib "kernel32" (ByVal hFile As Integer, ByVal lpBuffer() As Byte, ByVal nNumberOfBytesToWrite As Integer, ByRef lpNumberOfBytesWritten As Integer, ByVal lpOverlapped As IntPtr) As Boolean
    Private Declare Function CancelIo Lib "kernel32" (ByVal hFile As Integer) As Boolean
    Private Declare Function CreateEvent Lib "kernel32" Alias "CreateEventA" (ByVal lpEventAttributes As IntPtr, ByVal bManualReset As Boolean, ByVal bInitialState As Boolean, ByVal lpName As IntPtr) As Integer
    Private Declare Function WaitForSingleObject Lib "kernel32" (ByVal hHandle As Integer, ByVal dwMilliseconds As Integer) As Integer
    Private Declare Function HidD_FlushQueue Lib "hid.dll" (ByVal HidDeviceObject As Integer) As Boolean
    Private Declare Function HidD_GetNumInputBuffers Lib "hid.dll" (ByVal HidDeviceObject As Integer, ByRef NumberBuffers As Integer) As Boolean
    Private Declare Function HidD_GetPreparsedData Lib "hid.dll" (ByVal HidDeviceObject As Integer, ByRef PreparsedData As IntPtr) As Boolean
    Private Declare Function HidD_FreePreparsedData Lib "hid.dll" (ByVal PreparsedData As IntPtr) As Boolean
    Private Declare Function HidP_GetCaps Lib "hid.dll" (ByVal PreparsedData As IntPtr, ByRef Capabilities As HIDP_CAPS) As Integer
    Private Declare Function HidD_SetOutputReport Lib "hid.dll" (ByVal HidDeviceObject As Integer, ByVal lpReportBuffer() As Byte, ByVal ReportBufferLength As Integer) As Boolean
    Private Declare Function HidD_GetInputReport Lib "hid.dll" (ByVal HidDeviceObject As Integer, ByVal lpReportBuffer() As Byte, ByVal ReportBufferLength As Integer) As Boolean

    Public Function GetDeviceCapabilities(ByVal hidHandle As Integer) As HIDP_CAPS
        Dim preparsedData As IntPtr
        Dim caps As New HIDP_CAPS
        If HidD_GetPreparsedData(hidHandle, preparsedData) Then
            HidP_GetCaps(preparsedData, caps)
            HidD_FreePreparsedData(preparsedData)
        End If
        Return caps
    End Function

    ''' <summary>
    ''' The top-level collection's usage page and usage, in hex.
    ''' </summary>
    Public Function GetHIDUsage(ByVal capabilities As HIDP_CAPS) As String
        Return "Usage page " & Hex(capabilities.UsagePage) & "h, usage " & Hex(capabilities.Usage) & "h"
    End Function

    ''' <summary>
    ''' Drops the input reports that are waiting in the host's buffer.
    ''' </summary>
    Public Function FlushQueue(ByVal handle As Integer) As Boolean
        Return HidD_FlushQueue(handle)
    End Function

    Public Function GetNumberOfInputBuffers(ByVal handle As Integer, ByRef numberOfInputBuffers As Integer) As Boolean
        Return HidD_GetNumInputBuffers(handle, numberOfInputBuffers)
    End Function

    ''' <summary>
    ''' Control transfers for input and output reports need Windows XP (5.1) or later.
    ''' </summary>
    Public Function IsWindowsXpOrLater() As Boolean
        Return Environment.OSVersion.Version >= New Version(5, 1)
    End Function

    Public Class OutputReport
        Public Function Write(ByVal reportBuffer() As Byte, ByVal writeHandle As Integer) As Boolean
            Dim bytesWritten As Integer
            Return WriteFile(writeHandle, reportBuffer, reportBuffer.Length, bytesWritten, IntPtr.Zero)
        End Function
    End Class

    Public Class OutputReportViaControlTransfer
        Public Function Write(ByVal reportBuffer() As Byte, ByVal writeHandle As Integer) As Boolean
            Return HidD_SetOutputReport(writeHandle, reportBuffer, reportBuffer.Length)
        End Function
    End Class

    ''' <summary>
    ''' Reads one report through the overlapped read handle. A read that does not complete at once
    ''' is waited for; on a timeout it is cancelled and success is False.
    ''' </summary>
    Public Class InputReport
        Public Sub Read(ByVal readHandle As Integer, ByVal hidHandle As Integer, ByVal writeHandle As Integer, ByRef myDeviceDetected As Boolean, ByRef inputReportBuffer() As Byte, ByRef success As Boolean)
            Dim overlapped As New System.Threading.NativeOverlapped
            Dim bytesRead As Integer
            Dim eventObject As Integer = CreateEvent(IntPtr.Zero, False, False, IntPtr.Zero)
            ' The buffer and the OVERLAPPED stay in unmanaged memory, where the pending read can
            ' reach them until it completes or is cancelled.
            Dim buffer As IntPtr = Marshal.AllocHGlobal(inputReportBuffer.Length)
            Dim overlappedMemory As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(overlapped))
            Try
                overlapped.EventHandle = New IntPtr(eventObject)
                Marshal.StructureToPtr(overlapped, overlappedMemory, False)
                success = ReadFile(readHandle, buffer, inputReportBuffer.Length, bytesRead, overlappedMemory)
                If Not success Then
                    success = WaitForSingleObject(eventObject, READ_TIMEOUT_MS) = WAIT_OBJECT_0
                    If Not success Then CancelIo(readHandle)
                End If
                If success Then Marshal.Copy(buffer, inputReportBuffer, 0, inputReportBuffer.Length)
            Finally
                Marshal.FreeHGlobal(overlappedMemory)
                Marshal.FreeHGlobal(buffer)
                CloseHandle(eventObject)
            End Try
        End Sub
    End Class

    Public Class InputReportViaControlTransfer
        Public Sub Read(ByVal readHandle As Integer, ByVal hidHandle As Integer, ByVal writeHandle As Integer, ByRef myDeviceDetected As Boolean, ByRef inputReportBuffer() As Byte, ByRef success As Boolean)
            success = HidD_GetInputReport(readHandle, inputReportBuffer, inputReportBuffer.Length)
        End Sub
    End Class

End Class
