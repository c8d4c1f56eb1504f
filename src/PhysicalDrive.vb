' Reads a physical disk's serial number by sending an IDE identify command through
' DeviceIoControl. GetSerialNumber1 checks the operating system and passes the drive index to
' IDE_GetHDDSerialNumber. That function opens the drive and queries the driver version to learn
' which devices are present and whether the drive is ATAPI. It then sends the identify command and
' decodes part of the returned buffer. The nested structures mirror the native buffers, and their
' MarshalAs sizes fix the layouts so Marshal.SizeOf gives the lengths passed to the driver.
Imports System.Runtime.InteropServices
Imports System.Text
Public Class PhysicalDrive


    Private Const GENERIC_READ As Integer = &H80000000

    Private Const GENERIC_WRITE As Integer = &H40000000

    Private Const FILE_SHARE_READ As Integer = &H1

    Private Const FILE_SHARE_WRITE As Integer = &H2

    Private Const OPEN_EXISTING As Integer = &H3

    Private Const INVALID_HANDLE_VALUE As Integer = &HFFFFFFFF

    Private Const DFP_GET_VERSION As Integer = &H74080

    Private Const DFP_RECEIVE_DRIVE_DATA As Integer = &H7C088

    Private Const IDE_ATAPI_IDENTIFY As Byte = &HA1

    Private Const IDE_ATA_IDENTIFY As Byte = &HEC

    Private Const SENDIDLENGTH As Integer = &H200

    Private Declare Function CloseHandle Lib "kernel32.dll" (ByVal hObject As Integer) As Integer

    ''' <summary>
    ''' Two DeviceIoControl overloads let each call marshal its own structure: this one sends a
    ''' DriveInput and receives a DriveOutput, while the next passes 0 as the input pointer and
    ''' receives a DriveStatus.
    ''' </summary>
    Private Declare Function DeviceIoControl Lib "kernel32.dll" (ByVal hDevice As Integer, ByVal dwIoControlCode As Integer, ByRef lpInBuffer As DriveInput, ByVal nInBufferSize As Integer, ByRef lpOutBuffer As DriveOutput, ByVal nOutBufferSize As Integer, ByRef lpBytesReturned As Integer, ByVal lpOverLapped As Integer) As Integer

    Private Declare Function DeviceIoControl Lib "kernel32.dll" (ByVal hDevice As Integer, ByVal dwIoControlCode As Integer, ByVal lpInBuffer As Integer, ByVal InBufferSize As Integer, ByRef lpOutBuffer As DriveStatus, ByVal nOutBufferSize As Integer, ByRef lpBytesReturned As Integer, ByVal lpOverLapped As Integer) As Integer

    Private Declare Function CreateFile Lib "kernel32.dll" Alias "CreateFileA" (ByVal lpFileName As String, ByVal dwDesiredAccess As Integer, ByVal dwShareMode As Integer, ByVal lpSecurityAttributes As Integer, ByVal dwCreationDisposition As Integer, ByVal dwFlagsAndAttributes As Integer, ByVal hTemplateFile As Integer) As Integer

    ''' <summary>
    ''' Throws NotSupportedException when the platform is not Win32NT or the major version is below
    ''' 5. Otherwise it returns the serial text, or an empty string on any device failure.
    ''' </summary>
    Public Shared Function GetSerialNumber1(ByVal id As Byte) As String
        Dim os As OperatingSystem = Environment.OSVersion()
        If os.Platform <> PlatformID.Win32NT Then
            Throw New NotSupportedException("仅支持2000/XP/2003")
        End If
        If os.Version.Major < 5 Then
            Throw New NotSupportedException("仅支持2000/XP/2003")
        End If
        Return IDE_GetHDDSerialNumber(id)
    End Function

    Private Shared Function IDE_GetHDDSerialNumber(ByVal Num As Byte) As String

        ' For example, Num = 0 opens "\\.\PhysicalDrive0".
        Dim IDEDrive As String = ("\\.\PhysicalDrive" & Num.ToString)
        Dim hPhysicalDriveIOCTL As Integer = CreateFile(IDEDrive, GENERIC_READ Or GENERIC_WRITE, FILE_SHARE_READ Or FILE_SHARE_WRITE, 0, OPEN_EXISTING, 0, 0)
        ' Returns early here, because no handle exists to close.
        If hPhysicalDriveIOCTL = INVALID_HANDLE_VALUE Then
            Return ""
        End If
        Dim IDx As DriveStatus
        Dim BytesReturned As Integer = 0
        ' Requires both a successful version query and at least one device bit in DeviceMap.
        ' Otherwise control falls through to close the handle and return an empty string.
        If (DeviceIoControl(hPhysicalDriveIOCTL, DFP_GET_VERSION, 0, 0, IDx, Marshal.SizeOf(IDx), BytesReturned, 0) <> 0) AndAlso (IDx.DeviceMap > 0) Then
            ' Shifts the map right by the drive index and tests bit 4. For example, Num = 1 with
            ' DeviceMap = &H20 gives &H10, so the ATAPI identify command is chosen.
            Dim CMD As Byte = IIf((((IDx.DeviceMap >> Num) And &H10) <> 0), IDE_ATAPI_IDENTIFY, IDE_ATA_IDENTIFY)
            Dim SendCmd As DriveInput = New DriveInput
            Dim OutCmd As DriveOutput = New DriveOutput
            SendCmd.BufferLength = SENDIDLENGTH
            SendCmd.DriveNumber = Num
            SendCmd.Registers.FeaturesRegister = 0
            SendCmd.Registers.SectorCountRegister = 1
            SendCmd.Registers.CylinderLow = 0
            SendCmd.Registers.CylinderHigh = 0
            ' Bit 4 selects the device on the channel from the low bit of Num: Num = 0 gives &HA0,
            ' and Num = 1 gives &HB0.
            SendCmd.Registers.DriveHead = (&HA0 Or ((Num And 1) << 4))
            SendCmd.Registers.CommandRegister = CMD
            Dim res As Integer = DeviceIoControl(hPhysicalDriveIOCTL, DFP_RECEIVE_DRIVE_DATA, SendCmd, Marshal.SizeOf(SendCmd), OutCmd, Marshal.SizeOf(OutCmd), BytesReturned, 0)
            If res <> 0 Then
                Dim sb As StringBuilder = New StringBuilder
                ' Reads indices 20 through 39 in ten steps of two, giving twenty characters. Each
                ' pair is appended high index first, because identify data stores two characters
                ' per 16-bit word with the first character in the high byte.
                Dim i As Integer = 20
                While i <= 38

                    sb.Append(ChrW(OutCmd.Buffer(CType(i + 1, Integer))))
                    sb.Append(ChrW(OutCmd.Buffer(CType(i, Integer))))
                    i = i + 2

                End While
                ' The handle is closed on both the success path and the fall-through path.
                CloseHandle(hPhysicalDriveIOCTL)
                ' Trim strips the space padding that fills the unused part of the serial field.
                Return sb.ToString.Trim
            End If
        End If
        CloseHandle(hPhysicalDriveIOCTL)
        Return ""
    End Function

#Region "提取硬盘序列号用到的API与结构声明"

    ''' <summary>
    ''' Output of DFP_GET_VERSION. Only DeviceMap is read, as a bit map of present devices.
    ''' </summary>
    Friend Structure DriveStatus

        Dim Version As Byte      ' Binary driver version.

        Dim Revision As Byte      ' Binary driver revision.

        Dim Flags As Byte     ' Not used.

        Dim DeviceMap As Byte    ' Bit map of IDE devices.

        Dim CapabilityFlags As Integer   ' Bit mask of driver capabilities.

        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> _
        Dim ReservedWords() As Integer     ' For future use.

    End Structure

    Friend Structure TaskFileRegisters

        Dim Features As Byte
        Dim SectorCount As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> _
        Dim CylinderData() As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> _
        Dim ReservedData() As Integer

    End Structure

    ''' <summary>
    ''' Task-file values for the identify request, set just before DFP_RECEIVE_DRIVE_DATA is sent.
    ''' </summary>
    Friend Structure IdeRegisters

        Dim FeaturesRegister As Byte   ' Used for specifying SMART "commands".
        Dim SectorCountRegister As Byte   ' IDE sector count register
        Dim SectorNumber As Byte   ' IDE sector number register
        Dim CylinderLow As Byte   ' IDE low order cylinder value
        Dim CylinderHigh As Byte   ' IDE high order cylinder value
        Dim DriveHead As Byte   ' IDE drive/head register
        Dim CommandRegister As Byte   ' Actual IDE command.
        Dim ReservedRegister As Byte   ' reserved.  Must be zero.

    End Structure

    ''' <summary>
    ''' Receives the identify result, and the code reads the serial text from Buffer.
    ''' </summary>
    Friend Structure DriveOutput

        ' Buffer size in bytes
        Dim BufferSize As Integer

        ' Driver status structure.
        Dim Registers As TaskFileRegisters

        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=SENDIDLENGTH + 1)> _
        Dim Buffer() As Byte

    End Structure

    ''' <summary>
    ''' Request passed to DFP_RECEIVE_DRIVE_DATA. BufferLength is set to SENDIDLENGTH, and
    ''' DriveNumber to the drive index.
    ''' </summary>
    Friend Structure DriveInput

        Dim BufferLength As Integer   ' Buffer size in bytes
        Dim Registers As IdeRegisters  ' Structure with drive register values.

        Dim DriveNumber As Byte    'Drive number
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)> _
        Dim ReservedBytes() As Byte   ' Reserved for future expansion.
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> _
        Dim ReservedWords() As Integer     ' For future use.

        Dim Padding As Byte
        ' Input buffer.

    End Structure

#End Region

End Class
