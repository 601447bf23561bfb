Imports System.Runtime.InteropServices
Imports Microsoft.Win32.SafeHandles
Imports System.Text

''' <summary>
''' Declarations for the Win32 HID, device setup and device notification calls. The structure
''' layouts here must match the native ones byte for byte, so do not reorder their fields.
''' </summary>
Module UsbCommon

#Region "Constants"
    '--------------------------------- From CreateFile ------------------------------------------------------

    Friend Const FILE_FLAG_OVERLAPPED As UInt32 = &H40000000
    ''' <summary>
    ''' Or the two share flags together so other programs can keep the same HID open while this one
    ''' uses it.
    ''' </summary>
    Friend Const FILE_SHARE_READ As UInt32 = &H1
    Friend Const FILE_SHARE_WRITE As UInt32 = &H2
    ''' <summary>
    ''' The UL suffix keeps the literal positive. A plain &amp;H80000000 is a negative Integer and
    ''' does not fit a UInt32 constant.
    ''' </summary>
    Friend Const GENERIC_READ As UInt32 = &H80000000UL
    Friend Const GENERIC_WRITE As UInt32 = &H40000000
    ''' <summary>
    ''' CreateFile reports failure with this handle value, so check the returned handle before any
    ''' read or write.
    ''' </summary>
    Friend Const INVALID_HANDLE_VALUE As Integer = -1
    ''' <summary>
    ''' Device paths already exist. With this disposition CreateFile fails rather than creating a
    ''' file.
    ''' </summary>
    Friend Const OPEN_EXISTING As UInt32 = 3

    '---------------------------------- Returned by WaitForSingleObject -------------------------------------

    Friend Const WAIT_TIMEOUT As UInt32 = &H102
    ''' <summary>
    ''' WaitForSingleObject returns 0 once the overlapped event is signaled. WAIT_TIMEOUT means the
    ''' read or write is still pending, and CancelIo can stop it.
    ''' </summary>
    Friend Const WAIT_OBJECT_0 As UInt32 = 0

    '------------------------------------ HidP_Report_Type --------------------------------------------------

    Friend Const HidP_Input As UShort = 0
    ''' <summary>
    ''' These values follow the HIDP_REPORT_TYPE order: input 0, output 1, feature 2.
    ''' </summary>
    Friend Const HidP_Output As UShort = 1
    Friend Const HidP_Feature As UShort = 2

    '--------------------------------- Returned by Register_DeviceNotification ------------------------------

    Public Const DBT_DEVICEARRIVAL As UInt32 = &H8000
    ''' <summary>
    ''' Both arrive as the wParam of a WM_DEVICECHANGE message.
    ''' </summary>
    Public Const DBT_DEVICEREMOVECOMPLETE As UInt32 = &H8004
    ''' <summary>
    ''' Goes in dbcc_devicetype of the registration filter and is compared with dbch_devicetype of
    ''' incoming messages.
    ''' </summary>
    Friend Const DBT_DEVTYP_DEVICEINTERFACE As UInt32 = 5
    Friend Const DEVICE_NOTIFY_WINDOW_HANDLE As UInt32 = 0 'The hRecipient parameter is a window handle.
    Public Const WM_DEVICECHANGE As UInt32 = &H219

    '------------------------------------- SetupDiGetClassDevs -----------------------------------------------

    Friend Const DIGCF_PRESENT As Short = 2
    ''' <summary>
    ''' Or with DIGCF_PRESENT so only devices plugged in now that expose the interface GUID are
    ''' listed.
    ''' </summary>
    Friend Const DIGCF_DEVICEINTERFACE As Short = &H10

#End Region

#Region "API Declarations"

    '------------------------------------Kernel32.dll ------------------------------------------------------

    'Allows an overlapped reports to know when they are complete

    <DllImport("kernel32.dll", CharSet:=CharSet.Auto, SetLastError:=True)> Friend Function CreateEvent(ByRef lpEventAttributes As IntPtr, _
         ByVal bManualReset As Boolean, ByVal bInitialState As Boolean, _
         ByVal lpName As String) As Integer
    End Function
    ''' <summary>
    ''' Reset the event before each overlapped call. A manual-reset event left signaled makes the
    ''' next wait return at once.
    ''' </summary>
    <DllImport("kernel32.dll", SetLastError:=True)> Friend Function SetEvent(ByVal hEvent As Integer) As Boolean
    End Function
    <DllImport("kernel32.dll", SetLastError:=True)> Friend Function ResetEvent(ByVal hEvent As Integer) As Boolean
    End Function
    ''' <summary>
    ''' Pass &amp;HFFFFFFFF as dwMilliseconds to wait without a timeout.
    ''' </summary>
    <DllImport("kernel32.dll", SetLastError:=True)> Friend Function WaitForSingleObject(ByVal hHandle As Integer, _
    ByVal dwMilliseconds As UInt32) As UInt32
    End Function

    'Allows canceling I/O operations

    <DllImport("kernel32.dll", SetLastError:=True)> Friend Function CancelIo(ByVal hFile As SafeFileHandle) As Boolean
    End Function

    'Used to retrieve a handle to a device

    <DllImport("kernel32.dll", CharSet:=CharSet.Auto, SetLastError:=True)> Friend Function CreateFile(ByVal lpFileName As String, ByVal dwDesiredAccess As UInt32, ByVal dwShareMode As UInt32, ByVal lpSecurityAttributes As IntPtr, ByVal dwCreationDisposition As UInt32, ByVal dwFlagsAndAttributes As UInt32, ByVal hTemplateFile As Integer) As SafeFileHandle
    End Function

    'Used if a call to CreateFile fails

    <DllImport("kernel32.dll", SetLastError:=True)> Friend Function CloseHandle(ByVal hObject As SafeFileHandle) As Boolean
    End Function

    'Transfers information using Interrupt or Bulk transfers

    <DllImport("kernel32.dll", SetLastError:=True)> Friend Function WriteFile(ByVal hFile As SafeFileHandle, ByRef lpBuffer As Byte, ByVal nNumberOfBytesToWrite As UInt32, ByRef lpNumberOfBytesWritten As UInt32, ByRef lpOverlapped As OVERLAPPED) As Boolean
    End Function
    ''' <summary>
    ''' Callers pass the first element of the report array by reference, so the byte count must not
    ''' exceed that array's length. On an overlapped handle, a False return with ERROR_IO_PENDING
    ''' (997) means the read is still running, not that it failed.
    ''' </summary>
    <DllImport("kernel32.dll", SetLastError:=True)> Friend Function ReadFile(ByVal hFile As SafeFileHandle, ByRef lpBuffer As Byte, ByVal nNumberOfBytesToRead As UInt32, ByRef lpNumberOfBytesRead As UInt32, ByRef lpOverlapped As OVERLAPPED) As Boolean
    End Function

    'Retrieves the error code returned by the most recent call to GetLastError

    Friend Function GetLastError() As UInt32
        Return CUInt(Marshal.GetLastWin32Error() And &HFFFFFFFFL)
    End Function

    'Formats and displays the error code returned by the most recent call GetLastError

    <DllImport("kernel32.dll", SetLastError:=True)> Friend Function FormatMessage(ByVal dwFlags As FormatMessageOptions, ByRef lpSource As IntPtr, ByVal dwMessageId As UInt32, ByVal dwLanguageId As UInt32, ByVal lpBuffer As StringBuilder, ByVal nSize As UInt32, ByRef Arguments As IntPtr) As UInt32
    End Function

    '-------------------------------------------Threads---------------------------------------------

    ' Creates a thread

    <DllImport("kernel32.dll", SetLastError:=True)> Friend Function CreateThread(ByRef lpThreadAttributes As IntPtr, _
                                                             ByVal dwStackSize As UInteger, _
                                                             ByVal lpStartAddress As ThreadFunc, _
                                                             ByRef lpParameter As IntPtr, _
                                                             ByVal dwCreationFlags As UInteger, _
                                                             ByRef lpThreadId As UInteger) As Integer
    End Function

    ' Terminates a thread if necessary

    <DllImport("kernel32.dll", SetLastError:=True)> Friend Function TerminateThread(ByVal hThread As Integer, ByVal dwExitCode As UInteger) As Boolean
    End Function

    ' Delegate type to be used as the Start parameter for CreateThread.
    Friend Delegate Function ThreadFunc(ByRef lpParam As IntPtr) As Integer

    'Purges the queues.

    <DllImport("hid.dll", SetLastError:=True)> Friend Function HidD_FlushQueue(ByVal HidDeviceObject As SafeFileHandle) As Boolean
    End Function

    '-------------------------------------- Hid.dll ------------------------------------------------------------

    'Retrieves the interface class GUID for the HID class.

    <DllImport("hid.dll", SetLastError:=True)> Friend Sub HidD_GetHidGuid(ByRef HidGuid As Guid)
    End Sub

    'Retrieves a HIDD_ATTRIBUTES structure containing the Vendor ID, Product ID, and Product Version Number for a device.

    <DllImport("hid.dll", SetLastError:=True)> Friend Function HidD_GetAttributes(ByVal HidDeviceObject As SafeFileHandle, ByRef Attributes As HIDD_ATTRIBUTES) As Boolean
    End Function

    'Retrieves a pointer to a routine that frees all resource allocated for HID_DATA structures. 

    <DllImport("hid.dll", SetLastError:=True)> Friend Function HidD_FreePreparsedData(ByVal PreparsedData As IntPtr) As Boolean
    End Function

    'Retrieves a pointer to a pre-parsed data block from the preparsed data buffer.

    <DllImport("hid.dll", SetLastError:=True)> Friend Function HidD_GetPreparsedData(ByVal HidDeviceObject As SafeFileHandle, ByRef PreparsedData As IntPtr) As Boolean
    End Function

    'Parses a top-level HID collection's pre-parsed data for the top-level collection's usage and usage page, as well as the lengths of each of the top-level collection's input and output reports, in bytes

    <DllImport("hid.dll", SetLastError:=True)> Friend Function HidP_GetCaps(ByVal PreparsedData As IntPtr, ByRef Capabilities As HIDP_CAPS) As Integer
    End Function

    '------------------------------- Reports and feature reports --------------------------------------------

    'Retrieves a feature report from a HID.

    <DllImport("hid.dll", SetLastError:=True)> Friend Function HidD_GetFeature(ByVal HidDeviceObject As SafeFileHandle, ByRef ReportBuffer As Byte, ByVal ReportBufferLength As UInt32) As Boolean
    End Function

    'Attempts to read an input report from a HID
    <DllImport("hid.dll", SetLastError:=True)> Friend Function HidD_GetInputReport(ByVal HidDeviceObject As SafeFileHandle, ByRef ReportBuffer As Byte, ByVal ReportBufferLength As UInt32) As Boolean
    End Function

    'Transfers a feature report to a HID.
    <DllImport("hid.dll", SetLastError:=True)> Friend Function HidD_SetFeature(ByVal HidDeviceObject As SafeFileHandle, ByRef ReportBuffer As Byte, ByVal ReportBufferLength As UInt32) As Boolean
    End Function

    'Attempts to send an output report to the HID.
    <DllImport("hid.dll", SetLastError:=True)> Friend Function HidD_SetOutputReport(ByVal HidDeviceObject As Integer, ByRef ReportBuffer As Byte, ByVal ReportBufferLength As UInt32) As Boolean
    End Function

    '-------------------------------Obtain information about a HID's manufacturer, product, and serial numbers-------------------------

    ' Returns the string in a device's Manufacturer String descriptor.
    <DllImport("hid.dll", SetLastError:=True)> Friend Function HidD_GetManufacturerString(ByVal HidDeviceObject As SafeFileHandle, ByVal Buffer As IntPtr, ByVal BufferLength As UInt32) As Boolean
    End Function

    ' Returns a device's Product String descriptor.
    <DllImport("hid.dll", SetLastError:=True)> Friend Function HidD_GetProductString(ByVal HidDeviceObject As SafeFileHandle, ByVal Buffer As IntPtr, ByVal BufferLength As UInt32) As Boolean
    End Function
    
    ' Returns the string in a device's Serial Number String descriptor.
    <DllImport("hid.dll", SetLastError:=True)> Friend Function HidD_GetSerialNumberString(ByVal HidDeviceObject As SafeFileHandle, ByVal Buffer As IntPtr, ByVal BufferLength As Integer) As Boolean
    End Function

    '------------------------------------- user32.dll ---------------------------------------------

    'Enables an application to receive notifications when devices are attached to or removed from the system

    <DllImport("user32.dll", SetLastError:=True)> Friend Function RegisterDeviceNotification(ByVal hRecipient As IntPtr, _
                                                                             ByVal NotificationFilter As IntPtr, _
                                                                             ByVal Flags As UInt32) As IntPtr
    End Function
    ''' <summary>
    ''' Pass each handle from RegisterDeviceNotification here before the receiving window is
    ''' destroyed.
    ''' </summary>
    <DllImport("user32.dll", SetLastError:=True)> Friend Function UnregisterDeviceNotification(ByVal Handle As IntPtr) As Boolean
    End Function

    '------------------------------ setupapi.dll ------------------------------------------------------

    'Frees the memory reserved for a DeviceInfoSet returned by SetupDiGetClassDevs.

    <DllImport("setupapi.dll", SetLastError:=True)> Friend Function SetupDiDestroyDeviceInfoList(ByVal DeviceInfoSet As IntPtr) As Integer
    End Function

    'Returns an HDEVINFO type containing information about devices on a system

    <DllImport("setupapi.dll", CharSet:=CharSet.Auto, SetLastError:=True)> Friend Function SetupDiGetClassDevs(ByRef ClassGuid As Guid, _
                                                ByVal Enumerator As IntPtr, _
                                                ByVal hwndParent As IntPtr, _
                                                ByVal Flags As UInt32) As IntPtr
    End Function

    'Returns the device path. The caller must set DeviceInterfaceDetailDataSize 
    'to the returned RequiredSize value and set cbSize to 5 in DeviceInterfaceDetailData. 

    <DllImport("setupapi.dll", CharSet:=CharSet.Auto, SetLastError:=True)> Friend Function SetupDiGetDeviceInterfaceDetail(ByVal DeviceInfoSet As IntPtr, _
                                                  ByRef DeviceInterfaceData As SP_DEVICE_INTERFACE_DATA, _
                                                  ByVal DeviceInterfaceDetailData As IntPtr, _
                                                  ByVal DeviceInterfaceDetailDataSize As Integer, _
                                                  ByRef RequiredSize As Integer, _
                                                  ByVal DeviceInfoData As IntPtr) _
                               As Boolean
    End Function

    'Returns a handle to a SP_DEVICE_INTERFACE_DATA structure for an element of a device information set.

    <DllImport("setupapi.dll", SetLastError:=True)> Friend Function SetupDiEnumDeviceInterfaces(ByVal DeviceInfoSet As IntPtr, _
                                                           ByVal DeviceInfoData As IntPtr, _
                                                           ByRef InterfaceClassGuid As Guid, _
                                                           ByVal MemberIndex As Integer, _
                                                           ByRef DeviceInterfaceData As SP_DEVICE_INTERFACE_DATA) As Boolean
    End Function

#End Region

#Region "Structures"

    ''' <summary>
    ''' Set Size to Marshal.SizeOf of this structure before calling HidD_GetAttributes: 4 + 3 × 2 =
    ''' 10 bytes, padded to 12.
    ''' </summary>
    Friend Structure HIDD_ATTRIBUTES
        Dim Size As Integer
        Dim VendorID As UInt16
        Dim ProductID As UInt16
        Dim VersionNumber As UInt16
    End Structure

    ''' <summary>
    ''' Matches the native HIDP_CAPS: five lengths (10 bytes), 17 reserved words (34 bytes), then
    ''' ten counts (20 bytes), 64 bytes in all. HidP_GetCaps signals success with
    ''' HIDP_STATUS_SUCCESS (&amp;H110000), not 1.
    ''' </summary>
    Friend Structure HIDP_CAPS
        Public Usage As UInt16
        Public UsagePage As UInt16
        ''' <summary>
        ''' Report lengths include the leading report ID byte, so a report with 64 data bytes has a
        ''' length of 65.
        ''' </summary>
        Public InputReportByteLength As UInt16
        Public OutputReportByteLength As UInt16
        Public FeatureReportByteLength As UInt16
        ''' <summary>
        ''' SizeConst must stay 17, or every count after it is read from the wrong offset.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=17)> _
          Public Reserved() As UInt16
        Public NumberLinkCollectionNodes As UInt16
        Public NumberInputButtonCaps As UInt16
        Public NumberInputValueCaps As UInt16
        Public NumberInputDataIndices As UInt16
        Public NumberOutputButtonCaps As UInt16
        Public NumberOutputValueCaps As UInt16
        Public NumberOutputDataIndices As UInt16
        Public NumberFeatureButtonCaps As UInt16
        Public NumberFeatureValueCaps As UInt16
        Public NumberFeatureDataIndices As UInt16
    End Structure

    '---------------------------------------- for CreateFile -------------------------------------------------

    Friend Structure SECURITY_ATTRIBUTES
        ''' <summary>
        ''' Set nLength to the structure's size before passing it.
        ''' </summary>
        Dim nLength As Integer
        Dim lpSecurityDescriptor As IntPtr
        Dim bInheritHandle As Integer
    End Structure

    '--------------------------------------- Required for asynchronous read and write BEFORE WIN8 ----------------------------
    'A pointer to an overlapped structure is required in calls to ReadFile, WriteFile, DeviceIoControl, WaitForSingleObject
    'and GetOverlappedResult so that these calls can return immediately during asynchronous operations
    Friend Structure OVERLAPPED
        ''' <summary>
        ''' IntPtr makes these two fields 4 bytes in a 32-bit process and 8 in a 64-bit one, like
        ''' the native ULONG_PTR fields.
        ''' </summary>
        Public [Internal] As IntPtr
        Public InternalHigh As IntPtr
        ''' <summary>
        ''' HID handles do not seek, so Offset and OffsetHigh are ignored; leave them at 0.
        ''' </summary>
        Public Offset As UInteger
        Public OffsetHigh As UInteger
        ''' <summary>
        ''' Holds the CreateEvent handle that completion signals; WaitForSingleObject waits on this
        ''' same value.
        ''' </summary>
        Public hEvent As Integer
    End Structure

    'The interface structure. We need the
    'InterfaceClassGuid (the member of interest to us) to locate your device, however
    'the structure must be properly laid out so that the other data elements map to the correct
    'space. Also, if you are using a language other than .Net, you will require the other data
    'elements.
    Friend Structure SP_DEVICE_INTERFACE_DATA
        ' Size of the structure, in bytes.
        Dim cbSize As Integer
        ' GUID of the interface.
        Dim InterfaceClassGuid As Guid
        ' One or more of the following flags:
        '	 SPINT_ACTIVE (=1). The interface is active (enabled).
        '	 SPINT_REMOVED (=2). The interface has been removed. This flag is
        '		set only if the interface was removed while a DBT_DEVICEQUERYREMOVE
        '		application leaves the system in a state in which the device can be 
        '		removed (as opposed to canceling the query).
        Dim Flags As UInt32
        'Reserved for future use.
        Dim Reserved As UInt32
    End Structure

    '--------------------------------------- for SetupDiGetDeviceInterfaceDetail -------------------------------------------

    'The required detail data structure for SetupDiGetDeviceInterfaceDetail.

    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)> Friend Structure SP_DEVICE_INTERFACE_DETAIL_DATA
        ''' <summary>
        ''' The buffer size given to SetupDiGetDeviceInterfaceDetail is the RequiredSize returned by
        ''' a first call made with a null buffer and a size of 0.
        ''' </summary>
        Public cbSize As UInt32
        ''' <summary>
        ''' This path is the name passed to CreateFile to open the device.
        ''' </summary>
        Public DevicePath As String
    End Structure

    '--------------------------------------- for RegisterDeviceNotification -----------------------------------------------

    <StructLayout(LayoutKind.Sequential)> Friend Class DEV_BROADCAST_HDR
        ''' <summary>
        ''' Read this header from a WM_DEVICECHANGE lParam first, and check dbch_devicetype before
        ''' treating the message as a device interface broadcast.
        ''' </summary>
        Public dbch_size As UInt32
        Public dbch_devicetype As UInt32
        Public dbch_reserved As UInt32
    End Class

    'See DEV_BROADCAST_DEVICEINTERFACE in dbt.h
    <StructLayout(LayoutKind.Sequential)> Friend Class DEV_BROADCAST_DEVICEINTERFACE
        ''' <summary>
        ''' Set dbcc_size to Marshal.SizeOf of this class: 12 + 16 + 2 = 30 bytes, padded to 32.
        ''' </summary>
        Public dbcc_size As UInt32
        Public dbcc_devicetype As UInt32
        Public dbcc_reserved As UInt32
        Public dbcc_classguid As Guid
        ''' <summary>
        ''' Only room for the first character; a registration filter does not use the name.
        ''' </summary>
        Public dbcc_name As UInt16 'one or more characters
    End Class

    'See DEV_BROADCAST_DEVICEINTERFACE in dbt.h
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)> Friend Class DEV_BROADCAST_DEVICEINTERFACE_1
        Public dbcc_size As UInt32
        Public dbcc_devicetype As UInt32
        Public dbcc_reserved As UInt32
        ''' <summary>
        ''' The class GUID as 16 raw bytes; New Guid(bytes) turns it back into a Guid.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=16, ArraySubType:=UnmanagedType.U1)> Public dbcc_classguid() As Byte
        ''' <summary>
        ''' Receives the null-terminated device path, so cut it at the first null character. 255
        ''' UTF-16 characters give 12 + 16 + 510 = 538 bytes, padded to 540.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=255)> Public dbcc_name() As Char 'one or more characters
    End Class

    '--------------------------------------- For FormatMessage ------------------------------------------------------

    Friend Enum FormatMessageOptions As UInt32
        ''' <summary>
        ''' Members are bits combined with Or, except this low byte, which holds a maximum line
        ''' width rather than a flag.
        ''' </summary>
        MaxWidthMask = 255
        ''' <summary>
        ''' With this flag the system allocates the output buffer itself, which does not fit the
        ''' StringBuilder parameter declared above.
        ''' </summary>
        AllocateBuffer = 256
        IgnoreInserts = 512
        FromString = 1024
        FromHModule = 2048
        FromSystem = 4096
        ArgumentArray = 8192
    End Enum

#End Region

End Module
