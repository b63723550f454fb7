Imports System.Runtime.InteropServices
Imports Microsoft.Win32.SafeHandles

Namespace D9001D
''' <summary>
''' The program's own wrapper over the Windows HID, SetupAPI and file calls used by the USB part of
''' MBVariable (FindTheHid, ExchangeInputAndOutputReports, GetInputReportBufferSize). The calls go
''' to hid.dll, setupapi.dll and kernel32.dll; where those libraries are missing the first call
''' throws, FindTheHid catches it and reports that no device was found.
''' </summary>
Public Class HidUsbClass

    ''' <summary>
    ''' Filled by GetDeviceCapabilities for the device FindTheHid opened.
    ''' </summary>
    Public Capabilities As HIDP_CAPS

#Region "Structures"

    <StructLayout(LayoutKind.Sequential)> _
    Public Structure HIDD_ATTRIBUTES
        Public Size As Integer
        Public VendorID As UInt16
        Public ProductID As UInt16
        Public VersionNumber As UInt16
    End Structure

    <StructLayout(LayoutKind.Sequential)> _
    Public Structure HIDP_CAPS
        Public Usage As Short
        Public UsagePage As Short
        Public InputReportByteLength As Short
        Public OutputReportByteLength As Short
        Public FeatureReportByteLength As Short
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=17)> Public Reserved() As Short
        Public NumberLinkCollectionNodes As Short
        Public NumberInputButtonCaps As Short
        Public NumberInputValueCaps As Short
        Public NumberInputDataIndices As Short
        Public NumberOutputButtonCaps As Short
        Public NumberOutputValueCaps As Short
        Public NumberOutputDataIndices As Short
        Public NumberFeatureButtonCaps As Short
        Public NumberFeatureValueCaps As Short
        Public NumberFeatureDataIndices As Short
    End Structure

    <StructLayout(LayoutKind.Sequential)> _
    Public Structure SP_DEVICE_INTERFACE_DATA
        Public cbSize As Integer
        Public InterfaceClassGuid As System.Guid
        Public Flags As Integer
        Public Reserved As IntPtr
    End Structure

#End Region

#Region "Windows API"

    Private Const DIGCF_PRESENT As Integer = &H2
    Private Const DIGCF_DEVICEINTERFACE As Integer = &H10

    <DllImport("hid.dll", SetLastError:=True)> _
    Public Shared Sub HidD_GetHidGuid(ByRef HidGuid As System.Guid)
    End Sub

    <DllImport("hid.dll", SetLastError:=True)> _
    Public Shared Function HidD_GetAttributes(ByVal HidDeviceObject As SafeFileHandle, ByRef Attributes As HIDD_ATTRIBUTES) As Boolean
    End Function

    <DllImport("hid.dll", SetLastError:=True)> _
    Private Shared Function HidD_GetPreparsedData(ByVal HidDeviceObject As SafeFileHandle, ByRef PreparsedData As IntPtr) As Boolean
    End Function

    <DllImport("hid.dll", SetLastError:=True)> _
    Private Shared Function HidD_FreePreparsedData(ByVal PreparsedData As IntPtr) As Boolean
    End Function

    <DllImport("hid.dll", SetLastError:=True)> _
    Private Shared Function HidP_GetCaps(ByVal PreparsedData As IntPtr, ByRef Capabilities As HIDP_CAPS) As Integer
    End Function

    <DllImport("hid.dll", SetLastError:=True)> _
    Private Shared Function HidD_FlushQueue(ByVal HidDeviceObject As SafeFileHandle) As Boolean
    End Function

    <DllImport("hid.dll", SetLastError:=True)> _
    Private Shared Function HidD_GetNumInputBuffers(ByVal HidDeviceObject As SafeFileHandle, ByRef NumberBuffers As Integer) As Boolean
    End Function

    <DllImport("hid.dll", SetLastError:=True)> _
    Private Shared Function HidD_GetInputReport(ByVal HidDeviceObject As SafeFileHandle, ByVal lpReportBuffer() As Byte, ByVal ReportBufferLength As Integer) As Boolean
    End Function

    <DllImport("setupapi.dll", SetLastError:=True, CharSet:=CharSet.Auto)> _
    Private Shared Function SetupDiGetClassDevs(ByRef ClassGuid As System.Guid, ByVal Enumerator As IntPtr, ByVal hwndParent As IntPtr, ByVal Flags As Integer) As IntPtr
    End Function

    <DllImport("setupapi.dll", SetLastError:=True)> _
    Private Shared Function SetupDiEnumDeviceInterfaces(ByVal DeviceInfoSet As IntPtr, ByVal DeviceInfoData As IntPtr, ByRef InterfaceClassGuid As System.Guid, ByVal MemberIndex As Integer, ByRef DeviceInterfaceData As SP_DEVICE_INTERFACE_DATA) As Boolean
    End Function

    <DllImport("setupapi.dll", SetLastError:=True, CharSet:=CharSet.Auto)> _
    Private Shared Function SetupDiGetDeviceInterfaceDetail(ByVal DeviceInfoSet As IntPtr, ByRef DeviceInterfaceData As SP_DEVICE_INTERFACE_DATA, ByVal DeviceInterfaceDetailData As IntPtr, ByVal DeviceInterfaceDetailDataSize As Integer, ByRef RequiredSize As Integer, ByVal DeviceInfoData As IntPtr) As Boolean
    End Function

    <DllImport("setupapi.dll", SetLastError:=True)> _
    Private Shared Function SetupDiDestroyDeviceInfoList(ByVal DeviceInfoSet As IntPtr) As Integer
    End Function

    <DllImport("kernel32.dll", SetLastError:=True, CharSet:=CharSet.Auto)> _
    Public Shared Function CreateFile(ByVal lpFileName As String, ByVal dwDesiredAccess As UInt32, ByVal dwShareMode As Integer, ByVal lpSecurityAttributes As IntPtr, ByVal dwCreationDisposition As Integer, ByVal dwFlagsAndAttributes As Integer, ByVal hTemplateFile As Integer) As SafeFileHandle
    End Function

    <DllImport("kernel32.dll", SetLastError:=True)> _
    Public Shared Function WriteFile(ByVal hFile As SafeFileHandle, ByVal lpBuffer() As Byte, ByVal nNumberOfBytesToWrite As Integer, ByRef lpNumberOfBytesWritten As Integer, ByVal lpOverlapped As IntPtr) As Boolean
    End Function

#End Region

    ''' <summary>
    ''' Fills devicePathName with the path of every present device of the class myGuid, from index
    ''' 0 on, at most devicePathName.Length paths. Returns True when at least one was found.
    ''' </summary>
    Public Shared Function FindDeviceFromGuid(ByVal myGuid As System.Guid, ByRef devicePathName() As String) As Boolean
        Dim deviceFound As Boolean = False
        Dim deviceInfoSet As IntPtr = New IntPtr(-1)
        Dim memberIndex As Integer = 0
        Dim lastDevice As Boolean = False

        Try
            deviceInfoSet = SetupDiGetClassDevs(myGuid, IntPtr.Zero, IntPtr.Zero, DIGCF_PRESENT Or DIGCF_DEVICEINTERFACE)

            Do
                Dim myDeviceInterfaceData As New SP_DEVICE_INTERFACE_DATA
                myDeviceInterfaceData.cbSize = Marshal.SizeOf(myDeviceInterfaceData)

                If SetupDiEnumDeviceInterfaces(deviceInfoSet, IntPtr.Zero, myGuid, memberIndex, myDeviceInterfaceData) Then
                    Dim bufferSize As Integer = 0
                    ' The first call only returns the size the detail structure needs.
                    SetupDiGetDeviceInterfaceDetail(deviceInfoSet, myDeviceInterfaceData, IntPtr.Zero, 0, bufferSize, IntPtr.Zero)

                    Dim detailDataBuffer As IntPtr = Marshal.AllocHGlobal(bufferSize)
                    Try
                        ' cbSize of SP_DEVICE_INTERFACE_DETAIL_DATA: 8 on 64-bit, 4 + the size of one
                        ' character on 32-bit.
                        Marshal.WriteInt32(detailDataBuffer, If(IntPtr.Size = 4, 4 + Marshal.SystemDefaultCharSize, 8))
                        If SetupDiGetDeviceInterfaceDetail(deviceInfoSet, myDeviceInterfaceData, detailDataBuffer, bufferSize, bufferSize, IntPtr.Zero) Then
                            ' The path text starts after the 4-byte cbSize field.
                            devicePathName(memberIndex) = Marshal.PtrToStringAuto(New IntPtr(detailDataBuffer.ToInt64 + 4))
                            deviceFound = True
                        End If
                    Finally
                        Marshal.FreeHGlobal(detailDataBuffer)
                    End Try
                Else
                    lastDevice = True
                End If

                memberIndex += 1
            Loop Until lastDevice Or memberIndex = devicePathName.Length
        Finally
            If deviceInfoSet <> New IntPtr(-1) Then
                SetupDiDestroyDeviceInfoList(deviceInfoSet)
            End If
        End Try

        Return deviceFound
    End Function

    ''' <summary>
    ''' Reads the report lengths and usage of an opened HID device.
    ''' </summary>
    Public Function GetDeviceCapabilities(ByVal hidHandle As SafeFileHandle) As HIDP_CAPS
        Dim preparsedData As IntPtr = IntPtr.Zero
        Dim caps As New HIDP_CAPS

        Try
            If HidD_GetPreparsedData(hidHandle, preparsedData) Then
                HidP_GetCaps(preparsedData, caps)
            End If
        Finally
            If preparsedData <> IntPtr.Zero Then
                HidD_FreePreparsedData(preparsedData)
            End If
        End Try

        Return caps
    End Function

    ''' <summary>
    ''' Usage page and usage as text: "mouse" and "keyboard" by name, any other as hex, e.g.
    ''' page &amp;HFF00 usage 1 gives "FF000001".
    ''' </summary>
    Public Shared Function GetHidUsage(ByVal MyCapabilities As HIDP_CAPS) As String
        Dim usage As Integer = ((MyCapabilities.UsagePage And &HFFFF) * 65536) Or (MyCapabilities.Usage And &HFFFF)

        Select Case usage
            Case &H10002
                Return "mouse"
            Case &H10006
                Return "keyboard"
            Case Else
                Return Hex(usage).PadLeft(8, "0"c)
        End Select
    End Function

    ''' <summary>
    ''' Drops the input reports the driver holds for the handle.
    ''' </summary>
    Public Shared Function FlushQueue(ByVal hidHandle As SafeFileHandle) As Boolean
        Return HidD_FlushQueue(hidHandle)
    End Function

    ''' <summary>
    ''' Number of input reports the driver buffers for the handle.
    ''' </summary>
    Public Shared Function GetNumberOfInputBuffers(ByVal hidHandle As SafeFileHandle, ByRef numberOfInputBuffers As Integer) As Boolean
        Return HidD_GetNumInputBuffers(hidHandle, numberOfInputBuffers)
    End Function

    ''' <summary>
    ''' Reads one input report over the control endpoint. Read has the parameters of
    ''' MBVariable.ReadInputReportDelegate, so it can run asynchronously through that delegate.
    ''' </summary>
    Public Class InputReportViaControlTransfer

        ''' <summary>
        ''' Byte 0 of inputReportBuffer is the report ID (0). When the read fails, the handles are
        ''' closed and myDeviceDetected is cleared, so the next request searches the device again.
        ''' </summary>
        Public Sub Read(ByVal hidHandle As SafeFileHandle, ByVal readHandle As SafeFileHandle, ByVal writeHandle As SafeFileHandle, ByRef myDeviceDetected As Boolean, ByRef inputReportBuffer() As Byte, ByRef success As Boolean)
            success = False
            Try
                inputReportBuffer(0) = 0
                success = HidD_GetInputReport(hidHandle, inputReportBuffer, inputReportBuffer.Length)
            Catch ex As Exception
                success = False
            End Try

            If Not success Then
                If Not IsNothing(hidHandle) Then hidHandle.Close()
                If Not IsNothing(readHandle) Then readHandle.Close()
                If Not IsNothing(writeHandle) Then writeHandle.Close()
                myDeviceDetected = False
            End If
        End Sub

    End Class

End Class
End Namespace
