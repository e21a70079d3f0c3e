''' <summary>
''' Win32 declarations that the form calls to find the board and open its handles: kernel32 for
''' the files, hid.dll for the HID class and device attributes, user32's message number for device
''' changes. Handles are kept as Integer, and CreateFile gives -1 when it fails.
''' </summary>
Module FileIODeclarations

    ''' <summary>
    ''' FILE_FLAG_OVERLAPPED and GENERIC_WRITE share the value &amp;H40000000, but they go to
    ''' different CreateFile parameters: flags and attributes versus desired access.
    ''' </summary>
    Public Const FILE_FLAG_OVERLAPPED As Integer = &H40000000
    Public Const FILE_SHARE_READ As Integer = &H1
    Public Const FILE_SHARE_WRITE As Integer = &H2
    ''' <summary>
    ''' Unsuffixed &amp;H80000000 becomes the Integer -2147483648, whose bits are what CreateFile
    ''' expects.
    ''' </summary>
    Public Const GENERIC_READ As Integer = &H80000000
    Public Const GENERIC_WRITE As Integer = &H40000000
    Public Const OPEN_EXISTING As Integer = 3
    Public Const WM_DEVICECHANGE As Integer = &H219

    ''' <summary>
    ''' FindTheHid sets nLength with Len and bInheritHandle to CInt(True), which is -1 and so
    ''' nonzero.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> Public Structure SECURITY_ATTRIBUTES
        Dim nLength As Integer
        Dim lpSecurityDescriptor As Integer
        Dim bInheritHandle As Integer
    End Structure

    ''' <summary>
    ''' Size must be set to Marshal.SizeOf of this structure before HidD_GetAttributes fills it. The
    ''' IDs are signed, so values above &amp;H7FFF read negative.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> Public Structure HIDD_ATTRIBUTES
        Dim Size As Integer
        Dim VendorID As Short
        Dim ProductID As Short
        Dim VersionNumber As Short
    End Structure

    <StructLayout(LayoutKind.Sequential)> Public Structure HIDP_CAPS
        Dim Usage As Short
        Dim UsagePage As Short
        Dim InputReportByteLength As Short
        Dim OutputReportByteLength As Short
        Dim FeatureReportByteLength As Short
        ''' <summary>
        ''' The fixed-size array keeps the count fields after it at their native offsets.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=17)> Dim Reserved() As Short
        Dim NumberLinkCollectionNodes As Short
        Dim NumberInputButtonCaps As Short
        Dim NumberInputValueCaps As Short
        Dim NumberInputDataIndices As Short
        Dim NumberOutputButtonCaps As Short
        Dim NumberOutputValueCaps As Short
        Dim NumberOutputDataIndices As Short
        Dim NumberFeatureButtonCaps As Short
        Dim NumberFeatureValueCaps As Short
        Dim NumberFeatureDataIndices As Short
    End Structure

    Public Declare Function CreateFile Lib "kernel32" Alias "CreateFileA" (<MarshalAs(UnmanagedType.LPStr)> ByVal lpFileName As String, ByVal dwDesiredAccess As Integer, ByVal dwShareMode As Integer, ByRef lpSecurityAttributes As SECURITY_ATTRIBUTES, ByVal dwCreationDisposition As Integer, ByVal dwFlagsAndAttributes As Integer, ByVal hTemplateFile As Integer) As Integer
    Public Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Boolean
    ''' <summary>
    ''' The GUID it fills is used both to enumerate HIDs and to register for their notifications.
    ''' </summary>
    Public Declare Sub HidD_GetHidGuid Lib "hid.dll" (ByRef HidGuid As System.Guid)
    Public Declare Function HidD_GetAttributes Lib "hid.dll" (ByVal HidDeviceObject As Integer, ByRef Attributes As HIDD_ATTRIBUTES) As Boolean

End Module
