' Declares Win32 entry points, control and message codes, and marshalling layouts for
' device-change notifications, volume locking and ejection, and window messaging. Callers open a
' device with CreateFile, send DeviceIoControl requests using the codes below, and release the
' handle with CloseHandle. WM_DEVICECHANGE payloads are read through the DEV_BROADCAST_ classes.
Option Strict Off
Option Explicit On 
Imports System.Runtime.InteropServices

Public Class Win32

    ''' <summary>
    ''' Flags takes DEVICE_NOTIFY_WINDOW_HANDLE or DEVICE_NOTIFY_SERVICE_HANDLE, and
    ''' NotificationFilter must point to a marshalled DEV_BROADCAST_ filter.
    ''' </summary>
    Declare Function RegisterDeviceNotification Lib "user32.dll" Alias _
      "RegisterDeviceNotification" (ByVal hRecipient As IntPtr, ByVal NotificationFilter As IntPtr, ByVal Flags As Int32) As IntPtr

    Declare Function GetLastError Lib "kernel32.dll" Alias _
      "GetLastError" () As Int32

    ''' <summary>
    ''' Declare without a charset modifier marshals the file name as ANSI; failure returns
    ''' INVALID_HANDLE_VALUE (-1), not zero.
    ''' </summary>
    Declare Function CreateFile Lib "kernel32.dll" Alias _
    "CreateFile" (ByVal lpFileName As String, _
    ByVal dwDesiredAccess As Int32, ByVal dwShareMode As Int32, _
    ByVal lpSecurityAttributes As IntPtr, _
    ByVal dwCreationDisposition As Int32, _
    ByVal dwFlagsAndAttributes As Int32, _
    ByVal hTemplateFile As IntPtr) As IntPtr

    ''' <summary>
    ''' This overload takes raw, caller-allocated buffers; lpBytesReturned receives the count of
    ''' bytes written to the output buffer.
    ''' </summary>
    Declare Function DeviceIoControl Lib "kernel32.dll" Alias _
        "DeviceIoControl" (ByVal hDevice As IntPtr, _
        ByVal dwIoControlCode As Integer, _
        ByVal lpInBuffer As IntPtr, ByVal nInBufferSize As Integer, _
        ByVal lpOutBuffer As IntPtr, _
        ByVal nOutBufferSize As Integer, _
        ByRef lpBytesReturned As Integer, _
        ByVal lpOverlapped As IntPtr) As Boolean

    ''' <summary>
    ''' Passing the structure ByRef makes the marshaller send its address, so nInBufferSize must
    ''' equal its 1-byte size.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="DeviceIoControl", ExactSpelling:=True)> Shared Function DeviceIoControl(ByVal hDevice As IntPtr, ByVal dwIoControlCode As Integer, ByRef lpInBuffer As Win32.PREVENT_MEDIA_REMOVAL, ByVal nInBufferSize As Integer, ByVal lpOutBuffer As IntPtr, ByVal nOutBufferSize As Integer, ByRef lpBytesReturned As Integer, ByVal lpOverlapped As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' Same call as above with the 2-byte layout; the type of the argument passed decides which
    ''' overload runs.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="DeviceIoControl", ExactSpelling:=True)> Shared Function DeviceIoControl(ByVal hDevice As IntPtr, ByVal dwIoControlCode As Integer, ByRef lpInBuffer As Win32.PREVENT_MEDIA_REMOVAL1, ByVal nInBufferSize As Integer, ByVal lpOutBuffer As IntPtr, ByVal nOutBufferSize As Integer, ByRef lpBytesReturned As Integer, ByVal lpOverlapped As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' Each handle returned by CreateFile needs this call; a nonzero result means success.
    ''' </summary>
    Declare Function CloseHandle Lib "kernel32.dll" Alias _
        "CloseHandle" (ByVal hObject As IntPtr) As IntPtr

    ''' <summary>
    ''' Passing Nothing for either string lets that part match any window; a result of 0 means
    ''' nothing matched.
    ''' </summary>
    Declare Function FindWindow Lib "user32.dll" Alias "FindWindow" (ByVal strClassName As String, ByVal strWindowName As String) As Integer
    ''' <summary>
    ''' A Boolean parameter in a Declare is marshalled as a 4-byte Win32 BOOL.
    ''' </summary>
    Declare Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Boolean) As Integer

    Public Const WM_DEVICECHANGE As Integer = &H219

    ''' <summary>
    ''' These arrive in the wParam of WM_DEVICECHANGE.
    ''' </summary>
    Public Const DBT_DEVICEARRIVAL As Integer = &H8000
    Public Const DBT_DEVICEREMOVECOMPLETE As Integer = &H8004
    Public Const DEVICE_NOTIFY_WINDOW_HANDLE As Integer = 0
    Public Const DEVICE_NOTIFY_SERVICE_HANDLE As Integer = 1

    ''' <summary>
    ''' These devicetype values decide which DEV_BROADCAST_ layout fits the message.
    ''' </summary>
    Public Const DBT_DEVTYP_VOLUME As Integer = 2
    Public Const DBT_DEVTYP_DEVICEINTERFACE As Integer = 5

    '
    ' Windows statics
    '
    Public Const IOCTL_STORAGE_EJECT_MEDIA As Integer = &H2D4808
    Public Const IOCTL_STORAGE_LOAD_MEDIA As Integer = &H2D480C
    Public Const FSCTL_LOCK_VOLUME As Integer = &H90018
    Public Const FSCTL_DISMOUNT_VOLUME As Integer = &H90020
    Public Const DRIVE_REMOVABLE As Short = 2
    Public Const DRIVE_CDROM As Short = 5

    Public Const INVALID_HANDLE_VALUE As Integer = -1
    ''' <summary>
    ''' The hex literal exceeds the positive Integer range, so it is stored as a negative value that
    ''' keeps the same bit pattern.
    ''' </summary>
    Public Const GENERIC_READ As Integer = &H80000000
    Public Const GENERIC_WRITE As Integer = &H40000000

    Public Const FILE_SHARE_READ As Integer = &H1
    Public Const FILE_SHARE_WRITE As Integer = &H2

    Public Const FILE_ANY_ACCESS As Integer = 0
    Public Const FILE_READ_ACCESS As Integer = &H1
    Public Const FILE_WRITE_ACCESS As Integer = &H2

    Public Const OPEN_EXISTING As Integer = 3

    ''' <summary>
    ''' dbcc_name maps only the first 16-bit unit of the name that follows the fixed fields.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> Class DEV_BROADCAST_DEVICEINTERFACE
        Public dbcc_size As Int32
        Public dbcc_devicetype As Int32
        Public dbcc_reserved As Int32
        Public dbcc_classguid As Guid
        Public dbcc_name As Int16
    End Class

    ''' <summary>
    ''' In dbcv_unitmask, bit 0 stands for drive A; for example, a mask of &amp;H10 sets bit 4,
    ''' which is drive E.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> Class DEV_BROADCAST_VOLUME
        Public dbcv_size As Int32
        Public dbcv_devicetype As Int32
        Public dbcv_reserved As Int32
        Public dbcv_unitmask As Int32
        Public dbcv_flags As Int32
    End Class

    ''' <summary>
    ''' SizeConst lets the marshaller copy the 16 GUID bytes and up to 128 name characters inline,
    ''' and arrays must have exactly these lengths when marshalled to native code.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)> Class DEV_BROADCAST_DEVICEINTERFACE1
        Public dbcc_size As Int32
        Public dbcc_devicetype As Int32
        Public dbcc_reserved As Int32
        <MarshalAs(UnmanagedType.ByValArray, ArraySubType:=UnmanagedType.U1, sizeconst:=16)> Public dbcc_classguid() As Byte
        <MarshalAs(UnmanagedType.ByValArray, sizeconst:=128)> Public dbcc_name() As Char
    End Class

    ''' <summary>
    ''' Its fields match the first three fields of the other layouts, so a header can be read first
    ''' and its devicetype used to choose the full layout.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> Public Class DEV_BROADCAST_HDR
        Public dbcc_size As Integer
        Public dbcc_devicetype As Integer
        Public dbcc_reserved As Integer
    End Class

    Structure PREVENT_MEDIA_REMOVAL
        Dim P1 As Byte
    End Structure

    Structure PREVENT_MEDIA_REMOVAL1
        Dim P1 As Byte
        Dim P2 As Byte
    End Structure

    '
    ' Common Windows statics
    '
    Public Const IOCTL_STORAGE_MEDIA_REMOVAL As Integer = &H2D4804
    Public Const IOCTL_DISK_GET_MEDIA_TYPES As Integer = &H70C00

    Public Const WM_NCLBUTTONDBCLK As Integer = &HA3
    Public Const WM_SYSCOMMAND As Integer = &H112
    Public Const SC_MINIMIZE As Integer = &HF020
    Public Const SC_MAXIMIZE As Integer = &HF030
    Public Const SC_RESTORE As Integer = &HF120
    Public Const SC_CLOSE As Integer = &HF060
    '
    'Win32 control statics

    Public Const BCM_SETSHIELD As Integer = &H160C


    ''' <summary>
    ''' Guid parsing ignores case, so these two fields hold equal values.
    ''' </summary>
    Public Shared GUID_IO_MEDIA_ARRIVAL As New Guid("A5DCBF10-6530-11D2-901F-00C04FB951ED")
    Public Shared GUID_IPOD_3G As New Guid("a5dcbf10-6530-11d2-901f-00c04fb951ed")

    Function GetDiskFreeSpaceEx(ByVal Directory As String, ByRef UserSpaceFree As Long, ByRef TotalUserSpace As Long, ByRef TotalFreeSpace As Long) As Boolean
    End Function

End Class
