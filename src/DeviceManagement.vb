''' <summary>
''' Finds the device interfaces of a device class (SetupDi calls), and registers the form for the
''' WM_DEVICECHANGE messages that tell of their arrival and removal.
''' </summary>
Friend Class DeviceManagement

    Private Const DBT_DEVTYP_DEVICEINTERFACE As Integer = 5
    Private Const DEVICE_NOTIFY_WINDOW_HANDLE As Integer = 0
    Private Const DIGCF_PRESENT As Integer = &H2
    Private Const DIGCF_DEVICEINTERFACE As Integer = &H10

    ''' <summary>
    ''' The fixed part of a DEV_BROADCAST_DEVICEINTERFACE; the device's name, in UTF-16 and ended
    ''' by a null, follows it.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> Private Structure DEV_BROADCAST_DEVICEINTERFACE
        Dim dbcc_size As Integer
        Dim dbcc_devicetype As Integer
        Dim dbcc_reserved As Integer
        Dim dbcc_classguid As Guid
    End Structure

    <StructLayout(LayoutKind.Sequential)> Private Structure SP_DEVICE_INTERFACE_DATA
        Dim cbSize As Integer
        Dim InterfaceClassGuid As Guid
        Dim Flags As Integer
        Dim Reserved As IntPtr
    End Structure

    Private Declare Function SetupDiGetClassDevs Lib "setupapi.dll" Alias "SetupDiGetClassDevsA" (ByRef ClassGuid As Guid, ByVal Enumerator As IntPtr, ByVal hwndParent As IntPtr, ByVal Flags As Integer) As IntPtr
    Private Declare Function SetupDiEnumDeviceInterfaces Lib "setupapi.dll" (ByVal DeviceInfoSet As IntPtr, ByVal DeviceInfoData As IntPtr, ByRef InterfaceClassGuid As Guid, ByVal MemberIndex As Integer, ByRef DeviceInterfaceData As SP_DEVICE_INTERFACE_DATA) As Boolean
    Private Declare Function SetupDiGetDeviceInterfaceDetail Lib "setupapi.dll" Alias "SetupDiGetDeviceInterfaceDetailA" (ByVal DeviceInfoSet As IntPtr, ByRef DeviceInterfaceData As SP_DEVICE_INTERFACE_DATA, ByVal DeviceInterfaceDetailData As IntPtr, ByVal DeviceInterfaceDetailDataSize As Integer, ByRef RequiredSize As Integer, ByVal DeviceInfoData As IntPtr) As Boolean
    Private Declare Function SetupDiDestroyDeviceInfoList Lib "setupapi.dll" (ByVal DeviceInfoSet As IntPtr) As Boolean
    Private Declare Function RegisterDeviceNotification Lib "user32" Alias "RegisterDeviceNotificationW" (ByVal hRecipient As IntPtr, ByRef NotificationFilter As DEV_BROADCAST_DEVICEINTERFACE, ByVal Flags As Integer) As IntPtr
    Private Declare Function UnregisterDeviceNotification Lib "user32" (ByVal Handle As IntPtr) As Boolean

    ''' <summary>
    ''' Fills devicePathName from index 0 with the paths of the class's present device interfaces.
    ''' True when at least one was found.
    ''' </summary>
    Public Function FindDeviceFromGuid(ByVal classGuid As Guid, ByRef devicePathName() As String) As Boolean
        Dim found As Boolean = False
        Dim memberIndex As Integer = 0
        Dim interfaceData As SP_DEVICE_INTERFACE_DATA
        Dim requiredSize As Integer
        Dim detail As IntPtr
        Dim deviceInfoSet As IntPtr = SetupDiGetClassDevs(classGuid, IntPtr.Zero, IntPtr.Zero, DIGCF_PRESENT Or DIGCF_DEVICEINTERFACE)

        interfaceData.cbSize = Marshal.SizeOf(interfaceData)
        Do While memberIndex <= UBound(devicePathName) AndAlso SetupDiEnumDeviceInterfaces(deviceInfoSet, IntPtr.Zero, classGuid, memberIndex, interfaceData)
            ' The first call asks only for the size of SP_DEVICE_INTERFACE_DETAIL_DATA_A.
            SetupDiGetDeviceInterfaceDetail(deviceInfoSet, interfaceData, IntPtr.Zero, 0, requiredSize, IntPtr.Zero)
            detail = Marshal.AllocHGlobal(requiredSize)
            Try
                ' cbSize is the size of the structure's fixed part: a DWORD and one character,
                ' padded to 8 bytes on 64-bit Windows.
                Marshal.WriteInt32(detail, If(IntPtr.Size = 8, 8, 5))
                If SetupDiGetDeviceInterfaceDetail(deviceInfoSet, interfaceData, detail, requiredSize, requiredSize, IntPtr.Zero) Then
                    devicePathName(memberIndex) = Marshal.PtrToStringAnsi(IntPtr.Add(detail, 4))
                    found = True
                End If
            Finally
                Marshal.FreeHGlobal(detail)
            End Try
            memberIndex += 1
        Loop
        SetupDiDestroyDeviceInfoList(deviceInfoSet)
        Return found
    End Function

    Public Function RegisterForDeviceNotifications(ByVal devicePathName As String, ByVal formHandle As IntPtr, ByVal classGuid As Guid, ByRef deviceNotificationHandle As IntPtr) As Boolean
        Dim broadcastInterface As DEV_BROADCAST_DEVICEINTERFACE
        broadcastInterface.dbcc_size = Marshal.SizeOf(broadcastInterface)
        broadcastInterface.dbcc_devicetype = DBT_DEVTYP_DEVICEINTERFACE
        broadcastInterface.dbcc_classguid = classGuid
        deviceNotificationHandle = RegisterDeviceNotification(formHandle, broadcastInterface, DEVICE_NOTIFY_WINDOW_HANDLE)
        Return deviceNotificationHandle <> IntPtr.Zero
    End Function

    Public Sub StopReceivingDeviceNotifications(ByVal deviceNotificationHandle As IntPtr)
        UnregisterDeviceNotification(deviceNotificationHandle)
    End Sub

    ''' <summary>
    ''' True when the WM_DEVICECHANGE message tells of a device interface whose name is
    ''' devicePathName, compared without regard to case.
    ''' </summary>
    Public Function DeviceNameMatch(ByVal m As Message, ByVal devicePathName As String) As Boolean
        Dim header As DEV_BROADCAST_DEVICEINTERFACE = CType(Marshal.PtrToStructure(m.LParam, GetType(DEV_BROADCAST_DEVICEINTERFACE)), DEV_BROADCAST_DEVICEINTERFACE)
        If header.dbcc_devicetype <> DBT_DEVTYP_DEVICEINTERFACE Then Return False
        Dim nameOffset As Integer = Marshal.SizeOf(header)
        Dim deviceName As String = Marshal.PtrToStringUni(IntPtr.Add(m.LParam, nameOffset), (header.dbcc_size - nameOffset) \ 2)
        Return String.Compare(deviceName.TrimEnd(ChrW(0)), devicePathName, True) = 0
    End Function

End Class
