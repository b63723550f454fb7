' Holds the shared state and transport code of a Modbus master that talks to devices over serial,
' TCP/IP or USB HID. A request frame is built in MBTxBuf and sent on the chosen link. Its reply is
' parsed into MBRxBuf by the serial DataReceived handler, the TCP receive routines or the HID read
' callback, which set MBDataStatus and MBHandFunction's result fields, while Tmr_TimeOut raises
' TimeOutFlag. Callers spin on those flags in DoEvents loops, then Inıt_Data unpacks the reply
' into register words. ClrMBVars has to run before each request so that a previous reply's status
' is not taken for a new one. All buffers and flags are module-level, so requests must not
' overlap.
Imports System
Imports System.IO
Imports System.IO.Ports
Imports System.Data
Imports System.Threading
Imports Microsoft.VisualBasic
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Runtime.InteropServices
Imports Microsoft.Win32.SafeHandles
Imports D9001D
Namespace D9001D
Partial Module MBVariable
    'Global sabitler
    Dim TmpFirstLine As Boolean = False
    ''' <summary>
    ''' Byte count of data expected back from a USB read; the send code sets it to twice the block's
    ''' word count before the request goes out.
    ''' </summary>
    Public GlobalModbusRequestedLength As Integer = 0

    Public FrmLogo As New frmLogo
    Public Const EXCEPTION_MSG_PERMISSION As Boolean = False
    ''' <summary>The index a search gives back when it finds nothing.</summary>
    Public Const CNST_MinusOne As Integer = -1
    ''' <summary>
    ''' Chooses how CalculateTCP_Delay tunes the link. False gives a fixed 10 retries and a 5000 ms
    ''' timeout. True gives 5 retries and a timeout derived from recent block timings.
    ''' </summary>
    Public TCP_Version_33 As Boolean = False

    ''' <summary>
    ''' Every member is Shared, so an instance carries no data. The structure only groups one global
    ''' set of device network settings.
    ''' </summary>
    Public Structure DevConStatus

#Region "Structures"
        'Modbus
        Public Shared SlvAddrs As Byte = 0
        Public Shared MbTcpPort As Integer = 0
        ''' <summary>
        ''' Each address array holds four bytes and starts zeroed.
        ''' </summary>
        Public Shared UserIPNumber1() As Byte = New Byte(3) {0, 0, 0, 0}
        Public Shared UserIPNumber2() As Byte = New Byte(3) {0, 0, 0, 0}
        Public Shared UserIPNumber3() As Byte = New Byte(3) {0, 0, 0, 0}
        Public Shared EthrntEnb As Boolean = False
        Public Shared NetworkIp() As Byte = New Byte(3) {0, 0, 0, 0}
        Public Shared GateWayIp() As Byte = New Byte(3) {0, 0, 0, 0}
        Public Shared SubnetMask() As Byte = New Byte(3) {0, 0, 0, 0}
        Public Shared Rs485Enb As Boolean = False
        Public Shared Rs485BaudIx As Integer = 0

#End Region

    End Structure

#Region "Device Properties"

    ''' <summary>
    ''' Shared selection indexes kept next to the text values in RS232Settings. Code that changes
    ''' one must update the other itself.
    ''' </summary>
    Public Structure RS232SettingsIx
        Public Shared PortNameIx As Integer = 0
        Public Shared BaudRateIx As Integer = 3
        Public Shared DataBitsIx As Integer = 1
        Public Shared StopBitsIx As Integer = 0
        Public Shared ParityIx As Integer = 0
    End Structure

    ''' <summary>
    ''' Port settings are kept as text, so they must be parsed before being applied to a SerialPort.
    ''' </summary>
    Public Structure RS232Settings
        Public Shared PortName As String = "COM3"
        Public Shared BaudRate As String = "9600"
        Public Shared DataBits As String = "8"
        Public Shared StopBits As String = "1"
        Public Shared Parity As String = "None"
    End Structure
#End Region

#Region "Communication And MODBus Variables"

    Public GlobalModBus_ConnectionType As Integer
    Public Logfilename As String = Application.StartupPath & "\File.log"

    ''' <summary>
    ''' This initializer opens File.log for appending the first time the module is touched. An I/O
    ''' failure here surfaces as a type initialization failure of the whole module.
    ''' </summary>
    Public sw As StreamWriter = File.AppendText(Logfilename)

    ''' <summary>
    ''' Number of failed single attempts. The read routine resets it to 0 per call, and each log
    ''' entry records its current value.
    ''' </summary>
    Private FailCount As Byte = 0
    ''' <summary>
    ''' Index into PrgStsLedImg, so that array must hold the six bitmaps in exactly this order.
    ''' </summary>
    Public Enum PrgLedSts As Integer
        GrnOff = 0
        GrnOn
        YlwOff
        YlwOn
        RedOff
        RedOn
    End Enum
    Public Enum EnumAlphabetType
        BasicLatin
        Russian
        SimplifiedChinesse
        TraditionalChinesse
    End Enum
    ''' <summary>
    ''' DeviceType as FindDevice sets it: 0 no usable device, 1 the D7 group, 2 the D5 group.
    ''' </summary>
    Public Enum DeviceEnum
        D9000T1_B = 0
        D9001D7 = 1
        D9001D5 = 2
    End Enum
    ''' <summary>
    ''' A window's ConnectType, in the numbers ConnectionDataPack.ConnectionType uses.
    ''' </summary>
    Public Enum ConnectionType
        ''' <summary>
        ''' The numbering has no member for 2, which the send code treats as a TCP/IP server link.
        ''' </summary>
        ETH = 1
        USB = 3
        Serial = 4
    End Enum

    ''' <summary>
    ''' Selects which of the Tx/Rx status LEDs Glb_SetTxRxLed lights. Any value outside these eight
    ''' turns both off.
    ''' </summary>
    Private Enum TxRxLedSts As Integer
        TxOff = 0
        TxOn
        RxOff
        RxOn
        TxOffRxOff
        TxOnRxOff
        TxOffRxOn
        TxOnRxOn

    End Enum

    ''' <summary>
    ''' Eleven members, 0 to 10, one per slot of GensetMultiLoadParameters.
    ''' </summary>
    Public Enum enGensetMultiLoadParameters
        Substraction = 0
        Add
        Load1
        Load2
        Load3
        Load4
        load5
        SubstractionStart
        SubstractionWait
        AddStart
        AddWait
    End Enum

    ''' <summary>
    ''' Upper bound 10 gives exactly eleven elements, matching enGensetMultiLoadParameters.
    ''' </summary>
    Public GensetMultiLoadParameters(10) As UInt16

    ''' <summary>
    ''' Sliding window of the last ten block round-trip times in milliseconds. CalculateTCP_Delay
    ''' drops the oldest entry when it adds the eleventh.
    ''' </summary>
    Public TCPPackageTimingList As New List(Of Integer)

    Public Delegate Sub MarshalToForm(ByVal action As String, ByVal textToAdd As String)

    ''' <summary>
    ''' Signature of myInputReport.Read. The ByRef parameters return the detection flag, the filled
    ''' buffer and the success flag through EndInvoke in GetInputReportData.
    ''' </summary>
    Public Delegate Sub ReadInputReportDelegate(ByVal hidHandle As SafeFileHandle, ByVal readHandle As SafeFileHandle, ByVal writeHandle As SafeFileHandle, ByRef myDeviceDetected As Boolean, ByRef readBuffer() As Byte, ByRef success As Boolean)

#Region "TCP/IP Send State "

    ''' <summary>
    ''' AsyncSend is the only routine here that sets it.
    ''' </summary>
    Public TCP_SendState As Boolean = False 'equals to true when the data has been sent

#End Region


#Region "Toolstrip Labels and Progress Bars"
    ' Toolstrip items for led display and text info display
    Public StateLedTx As ToolStripLabel
    ''' <summary>
    ''' These toolstrip items must be assigned by the owning form before any read or write routine
    ''' runs, because those routines set their images and text directly.
    ''' </summary>
    Public StateLedRx As ToolStripLabel
    Public StateDataReady As ToolStripLabel
    Public StateLabel As ToolStripLabel
    Public StateProgress As ToolStripProgressBar
#End Region
    ''' <summary>
    ''' Its ConnectionType picks the transport in the send code: 1 TCP/IP client, 2 TCP/IP server, 3
    ''' USB HID, 4 serial.
    ''' </summary>
    Public ConnectionDataPack As MainControlModule.ConnectionParameters

#End Region

#Region "Global Variables"

    Public UserFuncStrLength As Byte = 0
    ''' <summary>
    ''' GetReadType and TCPPackage_Recieved read it as Hex(SWVersion)/10. A value of 98 gives "62",
    ''' then 6.2, which selects the 0x23 read form, since any result of 6.2 or more does. The value
    ''' 15 is tested first because its hex text "F" is not a number.
    ''' </summary>
    Public SWVersion As Double = 0


#End Region

#Region "Modbus Communication Variables"

    Public SerialArr(256) As Byte
    ''' <summary>
    ''' 252-byte work area for CrcCntrl. A marker packet fills 0 to 123, the following packet adds
    ''' four bytes at 124 to 127, and TurnEndian, CheckSum and CheckCRC32 all span the full 252.
    ''' </summary>
    Public CrcTcpArr(251) As Byte
    Public IsCrcTcpBlock As Boolean = False
    ''' <summary>
    ''' Expected check value taken from bytes 11 and 12 of a marker packet. It is kept between calls
    ''' so the next packet can be compared against it.
    ''' </summary>
    Public CrcTcpTmpVal As UInt32 = 0

    'USE TO DECLARE THE TYPE OF DATA TRANSMISSION IF FUNCCODE EQUALS TO " ModBus " IT IS CLASSICAL 
    'CHRACTER OTHERWISE IT IS AN USER DEFINED DATA TRANSMISSION TYPE
    Public FuncCode As String = "" '

    'COMPORT ADDRESS .
    Public ComPortNo As Byte = 0
    Public ConnectStatus As Boolean = False
    Public ConnectProper As String = ""
    ''' <summary>
    ''' Shared parser and frame builder. Its SRStatus, MBFuncErrValue and MBFuncErrCode carry the
    ''' state of the current reply, and ClrMBVars resets SRStatus and MBFuncErrValue.
    ''' </summary>
    Public MBHandFunction As New ModBusHandle
    ''' <summary>
    ''' Reply buffer of 257 bytes. Register data always starts at index 6, the offset Inıt_Data
    ''' reads from, and bytes 2 and 3 hold the echoed start address of 0x43 replies.
    ''' </summary>
    Public MBRxBuf(256) As Byte      'Modus Receive Buffer
    ''' <summary>
    ''' Outgoing frame. The logger dumps its bytes 0 to 255, so it must stay at least 256 long.
    ''' </summary>
    Public MBTxBuf(256) As Byte      'Modus Transmit Buffer      
    Public MBWrBuf(256) As Byte      'Modus Write Data Buffer

    ''' <summary>
    ''' Source words of a multi-block write. Block k sends the words starting at MBWrRegOffset =
    ''' (k−1) × words per block.
    ''' </summary>
    Public MBWrRegBuf(8192) As UInt16    'Modus Write Register Buffer
    ''' <summary>
    ''' Inıt_Data appends each block's words here at MBRdRegBufIx. The total words of one
    ''' multi-block read must fit its 8193 entries.
    ''' </summary>
    Public MBRdRegBuf(8192) As UInt16    'Modus Read Register Buffer
    Public MBRdRegBuffByte(4334) As Byte    'for device other than d500&700
    Public MBRdRegBuffByteD650(4354) As Byte    'for D650 driver
    Public MBRdRegBuffByteDPR400(10240) As Byte

    ''' <summary>
    ''' Next free slot in MBRdRegBuf. The read routine resets it to 0, and each accepted block
    ''' advances it by the block's word count.
    ''' </summary>
    Public MBRdRegBufIx As Integer = 0
    Public DataReceivedSts As Boolean = False   'Flag for serial port receive 1 byte time ready
    Public TimeOutFlag As Boolean = False      'Flag for tmr_TimeOut ready
    ''' <summary>
    ''' 0 while a reply is awaited, 1 when a complete reply was accepted, 2 when one was rejected.
    ''' The wait loops end as soon as it leaves 0.
    ''' </summary>
    Public MBDataStatus As Byte = 0
    ''' <summary>
    ''' Per-byte serial time in milliseconds. The send code waits OneByteTime × (words × 2 + 6),
    ''' e.g. 1 ms and 64 words give 134 ms and a timer interval of 144.
    ''' </summary>
    Public OneByteTime As UInt16 = 0    'for serial port receive 1 byte time ready
    Public AllRcvByteTime As UInt32 = 0 'for all receive bytes time total 
    ''' <summary>
    ''' Word index of the current write block inside MBWrRegBuf, e.g. block 3 of 26-word blocks
    ''' starts at 52.
    ''' </summary>
    Public MBWrRegOffset As UInt16 = 0
    ''' <summary>
    ''' Register value echoed by a write-single reply, assembled from MBRxBuf bytes 4 (high) and 5
    ''' (low).
    ''' </summary>
    Public MBSnglWrRtnData As UInt16 = 0
    Public Const RcvBytesThr As Byte = 1

    ''' <summary>
    ''' WithEvents wires MBSerPort_DataReceived. SerialPort raises that event on a secondary thread,
    ''' so the handler writes the shared buffers while the UI thread polls them.
    ''' </summary>
    Public WithEvents MBSerPort As New SerialPort      'Serial Port
    ''' <summary>
    ''' A Windows Forms timer ticks only through the message loop. That is why every wait loop calls
    ''' Application.DoEvents; without it TimeOutFlag would never become True.
    ''' </summary>
    Public WithEvents Tmr_TimeOut As New System.Windows.Forms.Timer

    Public Const SlpConst As Integer = 2

    ''' <summary>
    ''' Modbus slave address range. Address 0 is the Modbus broadcast address, which slaves do not
    ''' answer.
    ''' </summary>
    Public Const MBSlvAddrMax As Byte = 247
    Public Const MBSlvAddrMin As Byte = 0
    Public Const MBSlvAddrDef As Byte = 1
    Public MBSlvAddrVar As Byte = MBSlvAddrDef

    Public Const MBDtAddrMax As UInt16 = 65535
    Public Const MBDtAddrMin As UInt16 = 0
    ''' <summary>
    ''' In the UInt16 overload of SetMBVars the range test cannot fail, so this default is reached
    ''' only through the Integer table overload.
    ''' </summary>
    Public Const MBDtAddrDef As UInt16 = &H2800
    Public MBDtAddrVar As UInt16 = MBDtAddrDef

    ' The device language, read and written a page at a time: 32 blocks of 64 words from
    ' BaseAddrLng after the page number is written to PageSelect; a written page is programmed to
    ' the flash page written to IP_FLASH_Out_ADDR, and IAPSectorConfirm holds a bit a programmed sector.
    Public Const BaseAddrLng As UInt16 = 3072
    ''' <summary>
    ''' 32 pages of 64 words give 2048 words, i.e. registers 3072 to 5119 from BaseAddrLng.
    ''' </summary>
    Public Const TtlRegPerPage As Byte = 64
    Public Const TtlPageNum As Byte = 32
    Public Const PageSelect As UInt16 = 8218
    Public Const IP_FLASH_Out_ADDR As UInt16 = 8198
    Public Const IAPSectorConfirm As UInt16 = 10613
    ' Debug message switch of the configuration pages: off.
    Public Const OptnDeBug As Boolean = False
    ' Trace switch of the windows' configuration code: off.
    Public Const TraceOnFlag As Boolean = False
    ' The configuration pages' Catch blocks show their message only while this is False: True keeps them silent, as the other debug switches.
    Public Const ShowErrMsg As Boolean = True

    ''' <summary>
    ''' 123 is the largest register count a Modbus write-multiple request can carry.
    ''' </summary>
    Public Const MBWordOfBlckMax As Byte = 123
    Public Const MBWordOfBlckMin As Byte = 1
    Public Const MBWordOfBlckDef As Byte = 64
    Public MBWordOfBlckVar As Byte = MBWordOfBlckDef

    Public Const MBNumOfBlckMax As Byte = 255
    Public Const MBNumOfBlckMin As Byte = 1
    Public Const MBNumOfBlckDef As Byte = 1
    Public MBNumOfBlckVar As Byte = MBNumOfBlckDef

    Public Const MBRegisterDataMax As UInt16 = 65535
    Public Const MBRegisterDataMin As UInt16 = 0
    Public Const MBRegisterDataDef As UInt16 = 0
    Public MBRegisterDataVar As UInt16 = MBRegisterDataDef

    Public Const MBPollTimeMax As Integer = 100000
    Public Const MBPollTimeMin As Integer = 1000
    Public Const MBPollTimeDef As Integer = 1200
    Public MBPollTimeVar As Integer = MBPollTimeDef

    Public Const MBTimeOutMax As Integer = 10
    Public Const MBTimeOutMin As Integer = 1
    Public Const MBTimeOutDef As Integer = 10
    ''' <summary>
    ''' Used as milliseconds for Tmr_TimeOut and the synchronous socket timeouts, and multiplied by
    ''' 1000 (and by 5 in WriteAsyncData2) as microseconds for Socket.Select. The default 10 gives
    ''' 10 ms, or 50,000 µs = 50 ms in Select. CalculateTCP_Delay replaces it with 5000 or with
    ''' three times the average block time.
    ''' </summary>
    Public MBTimeOutVar As Integer = MBTimeOutDef

    Public Const MBRqstRptMax As Byte = 255
    Public Const MBRqstRptMin As Byte = 1
    Public Const MBRqstRptDef As Byte = 5
    ''' <summary>
    ''' Attempts per block. The block loops call a single-shot routine until it gives a definite
    ''' result or the count runs out, so a silent device tried 5 times ends with result 3.
    ''' </summary>
    Public MBRqstRptVar As Byte = MBRqstRptDef

    'Serial
    Public Const MBSerSlvAddrMax As Byte = 247
    Public Const MBSerSlvAddrMin As Byte = 0
    Public Const MBSerSlvAddrDef As Byte = 1
    Public Const MBSerPollTimeMax As Integer = 100000
    Public Const MBSerPollTimeMin As Integer = 1000
    Public Const MBSerPollTimeDef As Integer = 1500
    Public Const MBSerTimeOutMax As Integer = 100000
    Public Const MBSerTimeOutMin As Integer = 1000
    Public Const MBSerTimeOutDef As Integer = 1000
    Public Const MBSerRqstRptMax As Byte = 255
    Public Const MBSerRqstRptMin As Byte = 1
    Public Const MBSerRqstRptDef As Byte = 5

    'TCP/IP
    Public Const MBTcpSlvAddrMax As Byte = 247
    Public Const MBTcpSlvAddrMin As Byte = 0
    Public Const MBTcpSlvAddrDef As Byte = 1
    Public Const MBTcpPollTimeMax As Integer = 900000
    Public Const MBTcpPollTimeMin As Integer = 100
    Public Const MBTcpPollTimeDef As Integer = 3000
    Public Const MBTcpTimeOutMax As Integer = 900000
    Public Const MBTcpTimeOutMin As Integer = 100
    Public Const MBTcpTimeOutDef As Integer = 3000
    Public Const MBTcpRqstRptMax As Byte = 255
    Public Const MBTcpRqstRptMin As Byte = 1
    Public Const MBTcpRqstRptDef As Byte = 5
    Public Const MBTcpPcktDlyMax As Integer = 900000
    Public Const MBTcpPcktDlyMin As Integer = 0
    Public Const MBTcpPcktDlyDef As Integer = 500

    'USB
    Public Const MBUsbSlvAddrMax As Byte = 247
    Public Const MBUsbSlvAddrMin As Byte = 0
    Public Const MBUsbSlvAddrDef As Byte = 1
    Public Const MBUsbPollTimeMax As Integer = 100000
    Public Const MBUsbPollTimeMin As Integer = 1000
    Public Const MBUsbPollTimeDef As Integer = 1500
    Public Const MBUsbTimeOutMax As Integer = 10000
    Public Const MBUsbTimeOutMin As Integer = 1000
    Public Const MBUsbTimeOutDef As Integer = 1000
    Public Const MBUsbRqstRptMax As Byte = 255
    Public Const MBUsbRqstRptMin As Byte = 1
    Public Const MBUsbRqstRptDef As Byte = 5
    Public Const MBUsbPcktDlyMax As Integer = 100
    Public Const MBUsbPcktDlyMin As Integer = 0
    ''' <summary>
    ''' Initial value of MBUsbPcktDly, the wait in milliseconds after a USB write before the caller
    ''' continues.
    ''' </summary>
    Public Const MBUsbPcktDlyDef As Integer = 25

    ''' <summary>
    ''' CheckCRC1 uses this as the 0x7FFF mask after each right shift.
    ''' </summary>
    Public Const NoSndInputTrsh As Integer = 32767


    ''' <summary>
    ''' Drains every waiting byte one at a time into the frame parser, whose return value becomes
    ''' MBDataStatus. Bytes keep flowing through the parser after a frame completes, so the last
    ''' byte's status wins.
    ''' </summary>
    Public Sub MBSerPort_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles MBSerPort.DataReceived

        Dim Readval As Byte

        Try

            ' If AllLoopEnable drops mid-frame, the rest stays in the port buffer, and the send
            ' code discards it before the next request.
            While MBSerPort.BytesToRead > 0 And AllLoopEnable

                Readval = MBSerPort.ReadByte

                ' USE FOR D500&700
                If FuncCode = "ModBusDaltero" Then 'd500 and d700
                    ' The send code sets FuncCode to "ModBusDaltero" only for 0x23 read requests.
                    ' Every other request uses the plain parser.
                    MBDataStatus = MBHandFunction.ModBusReceiveDataHandleSerDaltero(Readval, MBRxBuf, MBSlvAddrVar)
                Else
                    MBDataStatus = MBHandFunction.ModBusReceiveDataHandle(Readval, MBRxBuf, MBSlvAddrVar)
                End If
                ' Counts every byte read in this request, including any after the frame completed.
                RxBytCntr += 1

                Application.DoEvents()
            End While
            ' The reply is logged only when either of buffer bytes 254 or 255 is nonzero.
            If MBRxBuf(254) <> 0 Or MBRxBuf(255) <> 0 Then
                CreateLogFile(MBRxBuf, "RxBuf", Date.Now)
            End If

            DataReceivedSts = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Resets reply state before each request. Without it, a wait loop would exit at once on the
    ''' previous reply's MBDataStatus of 1, and a stale MBFuncErrValue would read as a fresh success
    ''' code.
    ''' </summary>
    Public Sub ClrMBVars()
        MBHandFunction.SRStatus = 0
        MBDataStatus = 0
        Array.Clear(MBTxBuf, 0, MBTxBuf.Length)
        Array.Clear(MBRxBuf, 0, MBRxBuf.Length)
        Array.Clear(MBTcpSycBuffer, 0, MBTcpSycBuffer.Length)
        MBHandFunction.MBFuncErrValue = 0
    End Sub

    ''' <summary>
    ''' Writes the value 1 to register 0x2008 as a single-register frame over USB HID, whatever link
    ''' is selected, then waits MBUsbPcktDly ms without checking any reply. It returns False only
    ''' when ConnectStatus is False; an exception is shown and rethrown instead of returned.
    ''' </summary>
    Public Function SendBootCommand() As Boolean
        Dim ret As Boolean = True
        Dim MBQrtnVal As Byte = 0

        ' Clear Modbus variables
        ClrMBVars()

        If ConnectStatus Then
            MBRegisterDataVar = 1
            ' Overwrites the global address, word count and block count (one word, one block). A
            ' caller that needs the previous request set must restore it afterwards.
            SetMBVars(&H2008, 1, 1)
            ' The builder returns the frame length, which becomes the byte count handed to the HID
            ' exchange.
            MBQrtnVal = MBHandFunction.MBWriteSingleRegister(MBSlvAddrVar, MBDtAddrVar, MBRegisterDataVar, MBTxBuf)

            ' Send command through port
            Try

                If Not myDeviceDetected = True Then
                    myDeviceDetected = FindTheHid()
                End If
                If myDeviceDetected = True Then
                    ExchangeInputAndOutputReports(MBQrtnVal)
                End If
            Catch ex As Exception
                ret = False
                MsgBox(ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
                ' After the message box, the rethrow passes the failure to the caller, so ret is
                ' never returned in this case.
                Throw
            End Try

            ' Wait for reception
            If MBUsbPcktDly > 0 Then
                ' When MBUsbPcktDly is 0 the routine returns straight after the write.
                Tmr_TimeOut.Interval = MBUsbPcktDly
                TimeOutFlag = False
                Tmr_TimeOut.Enabled = True

                While (TimeOutFlag = False) And (AllLoopEnable = True)
                    Application.DoEvents()
                    Thread.Sleep(2)

                End While
            End If
        Else
            ret = False
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Same sequence as SendBootCommand, but targets register 0x2021.
    ''' </summary>
    Public Function SendBootCommandD470() As Boolean
        Dim ret As Boolean = True
        Dim MBQrtnVal As Byte = 0

        Call ClrMBVars() ' Clear Modbus variables
        If ConnectStatus Then
            MBRegisterDataVar = 1
            Call SetMBVars(&H2021, 1, 1)
            MBQrtnVal = MBHandFunction.MBWriteSingleRegister(MBSlvAddrVar, MBDtAddrVar, MBRegisterDataVar, MBTxBuf)

            ' Send command through port
            Try

                If Not myDeviceDetected = True Then
                    myDeviceDetected = FindTheHid()
                End If
                If myDeviceDetected = True Then
                    ExchangeInputAndOutputReports(MBQrtnVal)
                End If
            Catch ex As Exception
                ret = False
                MsgBox(ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
                Throw
            End Try

            ' Wait for reception
            If MBUsbPcktDly > 0 Then
                Tmr_TimeOut.Interval = MBUsbPcktDly
                TimeOutFlag = False
                Tmr_TimeOut.Enabled = True

                While (TimeOutFlag = False) And (AllLoopEnable = True)
                    Application.DoEvents()
                    Thread.Sleep(2)

                End While
            End If
        Else
            ret = False
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Same sequence as SendBootCommand, but targets register 0x2018.
    ''' </summary>
    Public Function SendBootCommandDK45MK2() As Boolean
        Dim ret As Boolean = True
        Dim MBQrtnVal As Byte = 0

        Call ClrMBVars() ' Clear Modbus variables
        If ConnectStatus Then
            MBRegisterDataVar = 1
            Call SetMBVars(&H2018, 1, 1)
            MBQrtnVal = MBHandFunction.MBWriteSingleRegister(MBSlvAddrVar, MBDtAddrVar, MBRegisterDataVar, MBTxBuf)

            ' Send command through port
            Try

                If Not myDeviceDetected = True Then
                    myDeviceDetected = FindTheHid()
                End If
                If myDeviceDetected = True Then
                    ExchangeInputAndOutputReports(MBQrtnVal)
                End If
            Catch ex As Exception
                ret = False
                MsgBox(ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
                Throw
            End Try

            ' Wait for reception
            If MBUsbPcktDly > 0 Then
                Tmr_TimeOut.Interval = MBUsbPcktDly
                TimeOutFlag = False
                Tmr_TimeOut.Enabled = True

                While (TimeOutFlag = False) And (AllLoopEnable = True)
                    Application.DoEvents()
                    Thread.Sleep(2)

                End While
            End If
        Else
            ret = False
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Same sequence as SendBootCommand, but targets register 0x2027.
    ''' </summary>
    Public Function SendBootCommandDK70() As Boolean
        Dim ret As Boolean = True
        Dim MBQrtnVal As Byte = 0

        Call ClrMBVars() ' Clear Modbus variables
        If ConnectStatus Then
            MBRegisterDataVar = 1
            Call SetMBVars(&H2027, 1, 1)
            MBQrtnVal = MBHandFunction.MBWriteSingleRegister(MBSlvAddrVar, MBDtAddrVar, MBRegisterDataVar, MBTxBuf)

            ' Send command through port
            Try

                If Not myDeviceDetected = True Then
                    myDeviceDetected = FindTheHid()
                End If
                If myDeviceDetected = True Then
                    ExchangeInputAndOutputReports(MBQrtnVal)
                End If
            Catch ex As Exception
                ret = False
                MsgBox(ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
                Throw
            End Try

            ' Wait for reception
            If MBUsbPcktDly > 0 Then
                Tmr_TimeOut.Interval = MBUsbPcktDly
                TimeOutFlag = False
                Tmr_TimeOut.Enabled = True

                While (TimeOutFlag = False) And (AllLoopEnable = True)
                    Application.DoEvents()
                    Thread.Sleep(2)

                End While
            End If
        Else
            ret = False
        End If
        Return ret
    End Function

    ''' <summary>
    ''' One-shot timeout. The tick raises TimeOutFlag and disables the timer, so each wait has to
    ''' set Enabled again and gets at most one tick.
    ''' </summary>
    Private Sub Tmr_TimeOut_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tmr_TimeOut.Tick
        TimeOutFlag = True
        Tmr_TimeOut.Enabled = False
    End Sub

    ''' <summary>
    ''' Turns big-endian byte pairs from MBRxBuf, starting at index 6, into words appended to
    ''' databuf at MBRdRegBufIx, e.g. bytes 0x12 and 0x34 give 0x1234. For 0x23 requests, a block
    ''' whose echoed start address differs from MBDtAddrVar is skipped entirely. MBRdRegBufIx then
    ''' stays put, and later blocks land in its place.
    ''' </summary>
    Public Sub Inıt_Data(ByRef databuf() As UInt16)
        Dim MBTempDataInt As Integer
        Dim MBRdRegAdd As Integer
        Dim MBRdRegLngth As Integer
        Dim MBRdRegBufIxTemp As Integer
        Dim HighAdd As Integer

        HighAdd = MBRxBuf(2)
        HighAdd <<= 8
        ' Echoed start address from bytes 2 (high) and 3 (low), e.g. 0x28 and 0x00 give 0x2800.
        ' For 0x43 TCP replies these are the two trailing bytes copied there by
        ' TCPPackage_Recieved.
        MBRdRegBufIxTemp = HighAdd Or MBRxBuf(3)

        ' 35 is 0x23, the value RequestType gets when the 0x23 read form is sent.
        If RequestType <> 35 Then
            'permeates the received words to registers ( by combinig the hi and low bits)
            'MBWordOfBlckVar = Absolute number of words in any read command
            MBRdRegLngth = MBWordOfBlckVar - 1
            ' Runs MBWordOfBlckVar times. At the maximum of 123 words the highest byte read is
            ' index 7 + 244 = 251, inside the 257-byte buffer.
            For MBRdRegAdd = MBDtAddrVar To MBDtAddrVar + MBRdRegLngth
                MBTempDataInt = ((MBRxBuf(6 + 2 * (MBRdRegAdd - MBDtAddrVar)) * &H100) And &HFF00)
                MBTempDataInt += (MBRxBuf(7 + 2 * (MBRdRegAdd - MBDtAddrVar)) And &HFF)
                databuf(MBRdRegBufIx) = CType(MBTempDataInt, UInt16)
                MBRdRegBufIx += 1
            Next
        Else
            ' The block is accepted only if the device echoed the start address that was
            ' requested.
            If MBRdRegBufIxTemp = MBDtAddrVar Then
                'permeates the received words to registers ( by combinig the hi and low bits)
                'MBWordOfBlckVar = Absolute number of words in any read command
                MBRdRegLngth = MBWordOfBlckVar - 1
                For MBRdRegAdd = MBDtAddrVar To MBDtAddrVar + MBRdRegLngth
                    MBTempDataInt = ((MBRxBuf(6 + 2 * (MBRdRegAdd - MBDtAddrVar)) * &H100) And &HFF00)
                    MBTempDataInt += (MBRxBuf(7 + 2 * (MBRdRegAdd - MBDtAddrVar)) And &HFF)
                    databuf(MBRdRegBufIx) = CType(MBTempDataInt, UInt16)
                    MBRdRegBufIx += 1
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same unpacking as Inıt_Data, but the pairs are read from index 0, so it suits a buffer that
    ''' holds only the register bytes.
    ''' </summary>
    Public Sub InıtTcp_Data(ByRef databuf() As UInt16)
        Dim MBTempDataInt As Integer
        Dim MBRdRegAdd As Integer
        Dim MBRdRegLngth As Integer


        'permeates the received words to registers ( by combinig the hi and low bits)
        'MBWordOfBlckVar = Absolute number of words in any read command
        MBRdRegLngth = MBWordOfBlckVar - 1
        For MBRdRegAdd = MBDtAddrVar To MBDtAddrVar + MBRdRegLngth
            ' Pair k comes from bytes 2k (high) and 2k+1 (low).
            MBTempDataInt = ((MBRxBuf(2 * (MBRdRegAdd - MBDtAddrVar)) * &H100) And &HFF00)
            MBTempDataInt += (MBRxBuf(2 * (MBRdRegAdd - MBDtAddrVar) + 1) And &HFF)
            databuf(MBRdRegBufIx) = CType(MBTempDataInt, UInt16)
            MBRdRegBufIx += 1
        Next
    End Sub

    'Function reads given message string and controls that the given value is in the determined range.
    'Any error is min ­ max range.
    Public Function SetTxtVar(ByVal Val As String, ByVal MinVal As Integer, ByVal MaxVal As Integer, ByVal DefVal As Integer) As Integer
        ' Parses text and keeps the result only inside [MinVal, MaxVal]. Text that does not
        ' convert shows a message and returns DefVal; an out-of-range number returns DefVal
        ' silently, e.g. ("300", 1, 247, 1) gives 1.
        Dim IntVal As Integer
        Dim RetVal As Integer
        Try
            IntVal = CType(Val, Integer)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            RetVal = DefVal
            Return RetVal
        End Try

        ' Both bounds are inclusive.
        If (IntVal < MinVal) Or (IntVal > MaxVal) Then
            RetVal = DefVal
        Else
            RetVal = IntVal
        End If

        Return RetVal
    End Function

    'Function reads given message string and controls that the given value is in the determined range.
    'Any error is min ­ max range.
    Public Function SetTxtVar(ByVal Val As String, ByVal MinVal As Byte, ByVal MaxVal As Byte, ByVal DefVal As Byte) As Byte
        ' The Byte overload fails the conversion itself for anything outside 0 to 255. So "300"
        ' shows a message here, while the Integer overload quietly returns the default.
        Dim IntVal As Byte
        Dim RetVal As Byte
        Try
            IntVal = CType(Val, Byte)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            RetVal = DefVal
            Return RetVal
        End Try

        If (IntVal < MinVal) Or (IntVal > MaxVal) Then
            RetVal = DefVal
        Else
            RetVal = IntVal
        End If

        Return RetVal
    End Function

    Public Sub SetMBVars(ByVal Addr As UInt16, ByVal wrd As Byte, ByVal blck As Byte)
        ' Each of the three values is checked on its own, and only an out-of-range one is replaced
        ' by its default, e.g. (0x1000, 0, 4) keeps 0x1000 and 4 but sets 64 words.
        If (Addr < MBDtAddrMin) Or (Addr > MBDtAddrMax) Then
            MBDtAddrVar = MBDtAddrDef
        Else
            MBDtAddrVar = Addr
        End If
        If (wrd < MBWordOfBlckMin) Or (wrd > MBWordOfBlckMax) Then
            MBWordOfBlckVar = MBWordOfBlckDef
        Else
            MBWordOfBlckVar = wrd
        End If
        If (blck < MBNumOfBlckMin) Or (blck > MBNumOfBlckMax) Then
            MBNumOfBlckVar = MBNumOfBlckDef
        Else
            MBNumOfBlckVar = blck
        End If

    End Sub
    ''' <summary>
    ''' Reads row Ix of a table whose columns are start address, words per block and block count.
    ''' The row {0x1000, 8, 4} sets address 0x1000, 8 words and 4 blocks, and out-of-range cells
    ''' fall back to the defaults.
    ''' </summary>
    Public Sub SetMBVars(ByVal param(,) As Integer, ByVal Ix As Integer)
        If (param(Ix, 0) < MBDtAddrMin) Or (param(Ix, 0) > MBDtAddrMax) Then
            MBDtAddrVar = MBDtAddrDef
        Else
            MBDtAddrVar = param(Ix, 0)
        End If
        If (param(Ix, 1) < MBWordOfBlckMin) Or (param(Ix, 1) > MBWordOfBlckMax) Then
            MBWordOfBlckVar = MBWordOfBlckDef
        Else
            MBWordOfBlckVar = param(Ix, 1)
        End If
        If (param(Ix, 2) < MBNumOfBlckMin) Or (param(Ix, 2) > MBNumOfBlckMax) Then
            MBNumOfBlckVar = MBNumOfBlckDef
        Else
            MBNumOfBlckVar = param(Ix, 2)
        End If

    End Sub
#End Region

#Region "Modbus Functions"
    'tagMODBUS - 1
#Region "Modbus Connect Disconnect Functions"

#Region "Modbus TCP/IP Connection"

    '  Generic connection routine for synchronous communication ( Combivert) 
    Function MbTcpConnect(ByVal ip As String, ByVal port As UInt16) As String
        ' Reset error message
        Dim retVal As String = Nothing

        ' Returns Nothing on success or the exception message on failure. A socket left
        ' unconnected after a failure is closed.
        Try
            Dim my_ip As New System.Net.IPAddress(0)

            If Not System.Net.IPAddress.TryParse(ip, my_ip) Then


                ' Try to resolve a name
                Dim hostentry As IPHostEntry = System.Net.Dns.GetHostEntry(ip)
                ' A host name resolves to its first listed address, and the socket's address
                ' family follows it, IPv4 or IPv6.
                ip = hostentry.AddressList(0).ToString '  
            End If

            ' create a socket  
            MBTcpSyc = New System.Net.Sockets.Socket(IPAddress.Parse(ip).AddressFamily, SocketType.Stream, ProtocolType.Tcp)

            ' connect...
            MBTcpSyc.Connect(New System.Net.IPEndPoint(IPAddress.Parse(ip), port))

            ' time outs
            MBTcpSyc.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.SendTimeout, MBTimeOutVar)
            ' Timeouts are in milliseconds and are set only after Connect, so the connect itself
            ' uses the system default.
            MBTcpSyc.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReceiveTimeout, MBTimeOutVar)

            MBTcpSyc.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.Debug, True)

        Catch SystemExceptValue As SystemException
            retVal = SystemExceptValue.Message
            ' A socket that did connect before the failure is kept open.
            If MBTcpSyc IsNot Nothing AndAlso Not MBTcpSyc.Connected Then
                MBTcpSyc.Close()
            End If
            Return retVal
        End Try
        Return retVal
    End Function

    ' disconnects Combivert synchronous tcp/ip communication
    Function MbTcpDisConnect() As Boolean
        ' Reset error message and connection status
        Dim ConStatus As Boolean = False

        ' close connection if needed
        If MBTcpSyc IsNot Nothing Then
            ' shutdown closes data transfer... but not close
            If MBTcpSyc.Connected Then
                Try
                    ' shutdown if still connected (as required)
                    MBTcpSyc.Shutdown(SocketShutdown.Both)
                Catch ex As Exception
                End Try

                ' True means an open connection was closed. A socket that was already disconnected
                ' is closed as well, but the result stays False.
                ConStatus = True
            End If

            ' close connection.
            MBTcpSyc.Close()

            ' acknowledge connection closed.
            MBTcpSyc = Nothing
        End If
        Return ConStatus
    End Function


    '       Generic connection routine for asynchronous communication ( used for Hmi and Sped)
    Function MbAsyncTcpConnect(ByVal ip As String, ByVal port As UInt16) As String
        ' Returns Nothing on success or the exception message. A connected old socket is shut down
        ' first, so each call starts a fresh connection.
        Dim retVal As String = Nothing


        Try

            ' reset con controls
            If Not IsNothing(MBTcpAsyc) Then
                ' Only a connected old socket is shut down here; an unconnected one is replaced
                ' without being closed.
                If MBTcpAsyc.Connected Then
                    MbAsyncTcpDisConnect()
                End If
            End If

            Dim my_ip As New System.Net.IPAddress(0)

            If Not System.Net.IPAddress.TryParse(ip, my_ip) Then
                ' Try to resolve a name
                Dim hostentry As IPHostEntry = System.Net.Dns.GetHostEntry(ip)
                ip = hostentry.AddressList(0).ToString
            End If

            ' create a socket before con.
            MBTcpAsyc = New System.Net.Sockets.Socket(IPAddress.Parse(ip).AddressFamily, SocketType.Stream, ProtocolType.Tcp)

            ' connect...
            MBTcpAsyc.Connect(New System.Net.IPEndPoint(IPAddress.Parse(ip), port))

            ' set no delay 4 tcp !
            MBTcpAsyc.NoDelay = True '                   

            ' In non-blocking mode a Receive with no data waiting throws instead of waiting.
            ' WriteAsyncData2 and WriteAsyncData_RainbowScada call Socket.Select before Receive
            ' for that reason.
            MBTcpAsyc.Blocking = False


        Catch SystemExceptValue As SystemException
            retVal = SystemExceptValue.Message
            If MBTcpAsyc IsNot Nothing AndAlso Not MBTcpAsyc.Connected Then
                MBTcpAsyc.Close()
            End If
            Return retVal
        End Try
        Return retVal

    End Function

    Function MbAsyncTcpDisConnect() As Boolean
        ' Reset error message and connection status
        Dim ConStatus As Boolean = False

        ' close connection if needed
        If MBTcpAsyc IsNot Nothing Then
            ' shutdown closes data transfer... but not close
            If MBTcpAsyc.Connected Then
                Try
                    ' shutdown if still connected (as required)
                    MBTcpAsyc.Shutdown(SocketShutdown.Both)
                Catch ex As Exception
                End Try

                ConStatus = True
            End If

            ' close connection.
            MBTcpAsyc.Close()

            ' acknowledge connection closed.
            MBTcpAsyc = Nothing
        End If
        ' True only when an open connection was closed. A disconnected socket is closed as
        ' well.
        Return ConStatus
    End Function

#End Region

#End Region

#Region "Modbus IP Protocol"

#Region "MbTcp Variables"

    ''' <summary>
    ''' Only one synchronous and one asynchronous connection exist at a time. Connecting again
    ''' replaces the previous socket.
    ''' </summary>
    Private MBTcpSyc As Socket   ' socket object used for synchronous communication
    Private MBTcpAsyc As Socket  ' socket object used for asynchronous communication
    ''' <summary>
    ''' Raw Modbus TCP frames before their register data is copied into MBRxBuf.
    ''' </summary>
    Public MBTcpSycBuffer(2048) As Byte
    Public MBTcpAsycBuffer(2048) As Byte
    Public MBTcpAddrStr As String = ""
    ''' <summary>
    ''' 502 is the standard Modbus TCP port.
    ''' </summary>
    Public MBTcpPortNo As UInt16 = 502
    Public MBTcpNtwrkDly As Integer = 20
    ''' <summary>
    ''' Transaction id written by CreateMbTcpHeader. Replies are accepted only when their first two
    ''' bytes equal it. The send code passes the function code as the id, so a 0x03 read expects
    ''' 0x00 0x03.
    ''' </summary>
    Public MBTcpFncId As UInt16 = 0

#End Region

    ''' <summary>
    ''' Sends a framed request and takes a single blocking Receive as the whole reply. A dropped
    ''' socket is reconnected first, and any failure is reported by raising TimeOutFlag with
    ''' MBDataStatus 0.
    ''' </summary>
    Public Sub WriteSyncData(ByVal id As UInt16, ByVal write_data() As Byte)
        ' do we have a synchronous connection object ?
        If MBTcpSyc IsNot Nothing Then

            Dim read_bytecount As Integer               ' total # bytes read on com port by Receive.

            ' Check for com port error...

            If MBTcpSyc.Connected = False Then
                MbTcpDisConnect()
                MbTcpConnect(MBTcpAddrStr, MBTcpPortNo)
            End If


            If MBTcpSyc IsNot Nothing AndAlso MBTcpSyc.Connected Then

                Try
                    ' write data to fpc
                    MBTcpSyc.Send(write_data, 0, write_data.Length, SocketFlags.None)

                    ' try to receive the data along with the reply header, and handle the normal data
                    read_bytecount = MBTcpSyc.Receive(MBTcpSycBuffer, 0, MBTcpSycBuffer.Length, SocketFlags.None)
                    ' Receive returns 0 only when the peer has closed the connection. That case is
                    ' reported the same way as a timeout.
                    If read_bytecount = 0 Then   '     Timeout(No connection to spped)
                        TimeOutFlag = True
                        MBDataStatus = 0
                    Else
                        ' store the relative reply value from Combivert to the MBRxBuf (MODBUS RECEIVE BUFFER).
                        ' and check the function id and slave address in the header file.
                        MbTcpRxDataHandle(id, MBTcpSycBuffer, MBRxBuf)
                    End If

                Catch ex As Exception
                    ' A receive timeout raises a SocketException, which ends up here.
                    TimeOutFlag = True
                    MBDataStatus = 0
                End Try

            Else
                TimeOutFlag = True
                MBDataStatus = 0
            End If


        Else
            TimeOutFlag = True
            MBDataStatus = 0
        End If

    End Sub

    ''' <summary>
    ''' Parses a Modbus TCP frame: bytes 0–1 transaction id, 6 unit id, 7 function, 8 byte count or
    ''' exception code, data from 9. A frame whose id or unit does not match is rejected with status
    ''' 2. Exception replies (function with bit 0x80 set) store their code in MBFuncErrCode.
    ''' </summary>
    Public Sub MbTcpRxDataHandle(ByVal id As UInt16, ByVal TcpRxBuf() As Byte, ByRef read_data() As Byte)
        ' The transaction id is big-endian: high byte first.
        Dim tcp_response_id As Integer = ((CType(TcpRxBuf(0), UInt16) * &H100) And &HFF00) + CType(TcpRxBuf(1), UInt16)
        Dim SAds As Byte = CType(TcpRxBuf(6), Byte)
        Dim FncIdRcv As Byte
        ' handle correct response
        If (id = tcp_response_id) And (MBSlvAddrVar = SAds) Then
            ' all dataIx will be zero based
            FncIdRcv = CType(TcpRxBuf(7), Byte)
            Select Case FncIdRcv
                Case 3
                    ' Rejects a byte count that would run past read_data once placed at offset 6,
                    ' e.g. 252 + 6 exceeds 257.
                    If CType(TcpRxBuf(8), Integer) + 6 > read_data.Length Then
                        MBDataStatus = 2
                        Exit Select
                    End If
                    Array.Copy(TcpRxBuf, 9, read_data, 6, CType(TcpRxBuf(8), Integer))
                    MBHandFunction.MBFuncErrValue = 3
                    MBDataStatus = 1
                Case 6
                    MBHandFunction.MBFuncErrValue = 6
                    MBDataStatus = 1
                Case 16
                    MBHandFunction.MBFuncErrValue = 16
                    MBDataStatus = 1

                ' 131, 134 and 144 are 0x83, 0x86 and 0x90: exception replies to functions 3, 6
                ' and 16.
                Case 131
                    MBHandFunction.MBFuncErrValue = &H83
                    MBDataStatus = 1
                    MBHandFunction.MBFuncErrCode = TcpRxBuf(8)
                Case 134
                    MBHandFunction.MBFuncErrCode = TcpRxBuf(8)
                    MBHandFunction.MBFuncErrValue = &H86
                    MBDataStatus = 1
                Case 144
                    MBHandFunction.MBFuncErrValue = &H90
                    MBDataStatus = 1
                    MBHandFunction.MBFuncErrCode = TcpRxBuf(8)
                Case Else
                    MBDataStatus = 2
            End Select

            ' handle wrong form
        Else
            MBDataStatus = 2
        End If
    End Sub

    ''' <summary>
    ''' Prefixes the frame in MbDataBuf with the 6-byte Modbus TCP header and returns a new array of
    ''' NumOfByt + 6 bytes. The protocol id in bytes 2–3 stays 0. MbDataBuf must start at the unit
    ''' id, because it is copied to offset 6 and its length fills the length field.
    ''' </summary>
    Public Function CreateMbTcpHeader(ByVal id As UInt16, ByVal MbDataBuf() As Byte, ByVal NumOfByt As Byte) As Byte()

        ' cal data length, remember here, read data length is 2 bytes
        Dim bytes_id() As Byte
        Dim int_datalength As UInt16 = NumOfByt
        Dim bytes_notation_change() As Byte

        ' Upper bound 5 + length gives 6 + length elements.
        Dim total_bytes(4 + int_datalength + 1) As Byte
        MBTcpFncId = id

        ' Create header
        bytes_id = System.BitConverter.GetBytes(CType(id, Short))   ' downcast - telegram data type is Short(ubyte16)

        ' GetBytes is little-endian on the usual platforms, so element 1 is the high byte, e.g. id
        ' 3 gives 0x00 then 0x03. Ids above 32767 do not fit the Short conversion, which throws.
        total_bytes(0) = bytes_id(1) ' 1'b byte is hi
        total_bytes(1) = bytes_id(0) ' 0'b byte is low

        ' HostToNetworkOrder makes the 4-byte value big-endian, so elements 2 and 3 are the low 16
        ' bits high byte first, e.g. 6 gives 0x00 0x06.
        bytes_notation_change = System.BitConverter.GetBytes(System.Net.IPAddress.HostToNetworkOrder(CType(int_datalength, Integer)))
        total_bytes(4) = bytes_notation_change(2)
        total_bytes(5) = bytes_notation_change(3)
        Array.Copy(MbDataBuf, 0, total_bytes, &H6, int_datalength)
        Return total_bytes
    End Function

    ''' <summary>
    ''' Starts the send and the receive without waiting. AsyncSend records the byte count passed as
    ''' its state, and AsyncReceive parses the reply on an I/O thread.
    ''' </summary>
    Public Sub WriteAsyncData(ByVal id As UInt16, ByVal write_data() As Byte)
        ' do we have an asynchronous connection object ?
        If MBTcpAsyc IsNot Nothing Then
            ' connected?
            If MBTcpAsyc.Connected = False Then
                MbAsyncTcpDisConnect()
                MbAsyncTcpConnect(MBTcpAddrStr, MBTcpPortNo)
            End If

            ' connected?
            If MBTcpAsyc IsNot Nothing AndAlso MBTcpAsyc.Connected Then
                Try
                    ' send.  no need to assign output byte, it's already !sent!.

                    MBTcpAsyc.BeginSend(write_data, 0, write_data.Length, SocketFlags.None, AddressOf AsyncSend, write_data.Length)

                    ' The socket is passed as state so AsyncReceive can call EndReceive on it.
                    MBTcpAsyc.BeginReceive(MBTcpAsycBuffer, 0, MBTcpAsycBuffer.Length, SocketFlags.None, AddressOf AsyncReceive, MBTcpAsyc)


                Catch ex As Exception

                    Dim myexception As Boolean = False

                    If (myexception) Then
                        MsgBox(ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
                    End If
                End Try

            End If
        End If
    End Sub

    ''' <summary>
    ''' Send path used by the request code for TCP links. It sends, waits on Socket.Select for up to
    ''' MBTimeOutVar × 5000 µs, then reads and parses the reply on the calling thread. When Select
    ''' times out nothing is read, and the caller's timer ends its wait.
    ''' </summary>
    Public Sub WriteAsyncData2(ByVal id As UInt16, ByVal write_data() As Byte)
        Dim SktRspns As ArrayList
        Try
            If MBTcpAsyc IsNot Nothing Then
                ' connected?
                If MBTcpAsyc.Connected = False Then
                    MbAsyncTcpDisConnect()
                    MbAsyncTcpConnect(MBTcpAddrStr, MBTcpPortNo)
                End If
                'connected
                If MBTcpAsyc.Connected Then
                    ' This socket is non-blocking, so Send returns at once.
                    MBTcpAsyc.Send(write_data, 0, write_data.Length, SocketFlags.None)
                    System.Threading.Thread.Sleep(2)

                    SktRspns = New ArrayList
                    SktRspns.Add(MBTcpAsyc)
                    ' Select removes the socket from the list if nothing arrives in time. A count
                    ' above 0 means data is ready or the peer closed.
                    Socket.Select(SktRspns, Nothing, Nothing, MBTimeOutVar * 1000 * 5)
                    If SktRspns.Count > 0 Then
                        ' Clearing first keeps bytes of a longer earlier reply from being read as
                        ' part of this one.
                        Array.Clear(MBTcpAsycBuffer, 0, MBTcpAsycBuffer.Length)
                        MBTcpAsyc.Receive(MBTcpAsycBuffer, 0, MBTcpAsycBuffer.Length, SocketFlags.None)
                        TCPPackage_Recieved()
                    End If
                End If
            End If

        Catch ex As SocketException

            ' Socket errors end the link: TCP_Perform_Connection_Close stops polling and clears
            ' ConnectStatus.
            If ex.SocketErrorCode = SocketError.ConnectionAborted Or ex.SocketErrorCode = SocketError.ConnectionRefused Or ex.SocketErrorCode = SocketError.ConnectionReset Then

                MsgBox("!!!")
                TCP_Perform_Connection_Close()
            Else

                MsgBox("!!!")
                TCP_Perform_Connection_Close()
            End If

        Catch ex As Exception
            Dim myexception As Boolean = False

            If (myexception) Then
                MsgBox(ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Same send, Select and parse sequence as WriteAsyncData2, but it waits MBTimeOutVar × 1000 µs
    ''' and drops the connection on any failure.
    ''' </summary>
    Public Sub WriteAsyncData_RainbowScada(ByVal id As UInt16, ByVal write_data() As Byte)
        ' do we have an asynchronous connection object ?
        If MBTcpAsyc IsNot Nothing Then
            ' connected?
            If MBTcpAsyc.Connected = False Then
                MbAsyncTcpDisConnect()
                MbAsyncTcpConnect(MBTcpAddrStr, MBTcpPortNo)
            End If

            ' connected?
            If MBTcpAsyc IsNot Nothing AndAlso MBTcpAsyc.Connected Then
                Try
                    ' send.  no need to assign output byte arr, it's already !sent!.
                    MBTcpAsyc.Send(write_data, 0, write_data.Length, SocketFlags.None)
                    Dim SktRspns As New ArrayList
                    SktRspns.Add(MBTcpAsyc)
                    Socket.Select(SktRspns, Nothing, Nothing, MBTimeOutVar * 1000)
                    If SktRspns.Count > 0 Then
                        MBTcpAsyc.Receive(MBTcpAsycBuffer, 0, MBTcpAsycBuffer.Length, SocketFlags.None)
                        TCPPackage_Recieved()
                    End If
                Catch ex As Exception
                    Dim myexception As Boolean = False

                    If (myexception) Then
                        MsgBox(ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
                    End If

                    MbAsyncTcpDisConnect()

                End Try

            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks a two-packet transfer and has to see the marker packet before its follow-up. The
    ''' marker packet has 0xAA 0xAA at bytes 9–10; it stores the expected value from bytes 11–12 and
    ''' 124 data bytes, then returns True. The follow-up adds four bytes and is checked by CheckSum
    ''' (function 3) or the 16-bit CRC (0x43). A mismatch clears the stored state and returns False.
    ''' </summary>
    Function CrcCntrl(ByVal ReceiveBuf() As Byte) As Boolean
        Dim ret As Boolean = True
        Dim lp As Integer
        Dim lp1 As Integer
        Dim FncId As Byte
        ' Example: bytes 11 and 12 of 0x12 and 0x34 store 0x1234.
        If ReceiveBuf(9) = &HAA And ReceiveBuf(10) = &HAA Then
            CrcTcpTmpVal = ReceiveBuf(11)
            CrcTcpTmpVal <<= 8
            CrcTcpTmpVal = CrcTcpTmpVal Or ReceiveBuf(12)

            For lp = 0 To 123
                CrcTcpArr(lp) = ReceiveBuf(lp + 13)
            Next
        Else
            ' The follow-up's bytes 9–12 complete the block at positions 124–127.
            For lp1 = 0 To 3
                CrcTcpArr(124 + lp1) = ReceiveBuf(lp1 + 9)
            Next
            FncId = ReceiveBuf(7)
            If FncId = &H3 Then
                ' Other function codes pass without any check.
                If CrcTcpTmpVal <> CheckSum(TurnEndian(CrcTcpArr)) Then
                    Array.Clear(CrcTcpArr, 0, CrcTcpArr.Length)
                    CrcTcpTmpVal = 0
                    Return False
                End If
            ElseIf FncId = &H43 Then
                If CrcTcpTmpVal <> CheckCRC32(TurnEndian(CrcTcpArr), CrcTcpArr.Length, 0) Then
                    Array.Clear(CrcTcpArr, 0, CrcTcpArr.Length)
                    CrcTcpTmpVal = 0
                    Return False
                End If
            End If

        End If
        Return ret
    End Function


    ''' <summary>
    ''' Swaps each adjacent byte pair across 252 bytes, e.g. {a, b, c, d} becomes {b, a, d, c}. The
    ''' input must have at least 252 elements.
    ''' </summary>
    Public Function TurnEndian(ByVal arr() As Byte) As Byte()
        Dim TmpVal(251) As Byte
        Dim i As UInt32 = 0, x As UInt32 = 0
        For i = 1 To 251 Step 2
            TmpVal(i - 1) = arr(i)
        Next

        For x = 0 To 250 Step 2
            TmpVal(x + 1) = arr(x)
        Next


        Return (TmpVal)
    End Function

    ''' <summary>
    ''' Sums bytes 0 to 251. At most 252 × 255 = 64,260, below 65,535, so the UInt16 total cannot
    ''' overflow.
    ''' </summary>
    Function CheckSum(ByVal arr() As Byte) As UInt16
        Dim CheckCode As UInt16 = 0
        Dim lp As Integer
        For lp = 0 To 251
            CheckCode += arr(lp)
        Next

        Return (CheckCode)
    End Function

    ''' <summary>
    ''' Adds bytes 0 to 127 into a UInt32 and returns bits 31–24 and 23–16 of the sum as two bytes.
    ''' </summary>
    Function CheckSumWrite(ByVal arr() As Byte) As Byte()
        Dim lp As Integer
        Dim CheckCode() As Byte = {0, 0}
        Dim TmpCheckCode As UInt32 = 0
        For lp = 0 To 127
            TmpCheckCode += CType(arr(lp), UInt32)
        Next
        CheckCode(0) = TmpCheckCode >> 24
        CheckCode(1) = TmpCheckCode >> 16
        Return (CheckCode)
    End Function

    ''' <summary>
    ''' Feeds each byte's bits least significant first into a left-shifting register with the CRC-32
    ''' polynomial 0x04C11DB7, starting from 0. Only the low 16 bits are returned, the width
    ''' CrcCntrl compares against.
    ''' </summary>
    Function CheckCRC32(ByVal Arr() As Byte, ByVal ArrLength As UInt32, ByVal PiCrc As UInt32) As UInt32
        Dim vi As UInt32
        Dim vj As UInt32
        Dim VLInitial As UInt32
        Dim ch As UInt32
        Dim Crc As UInt32

        Crc = 0


        ' ArrLength is unsigned, so only 0 takes this path. Any other length processes exactly 252
        ' bytes.
        If ArrLength <= 0 Then
            Return 0
        End If

        ' The input must hold at least 252 bytes.
        For vi = 0 To 251
            ch = Arr(vi)
            For vj = 0 To 7
                VLInitial = Crc >> 31
                Crc <<= 1
                If ((ch And &H1) <> 0) Then
                    VLInitial = VLInitial Xor &H1
                End If
                If ((VLInitial And &H1) <> 0) Then
                    Crc = Crc Xor &H4C11DB7
                End If
                ch >>= 1
            Next
        Next

        ' Shifting up and back down clears the upper 16 bits.
        Crc <<= 16
        Crc >>= 16
        Return (Crc)

    End Function

    ''' <summary>
    ''' True when a reply's byte count fits MBRxBuf after offset 6: 128 gives 134 ≤ 257, while 252
    ''' gives 258 and is refused.
    ''' </summary>
    Private Function RxByteCountFits(ByVal ByteCount As Integer) As Boolean
        Return ByteCount >= 0 AndAlso ByteCount + 6 <= MBRxBuf.Length
    End Function

    'Klasik Tcp/Ip biriminde okuncak veriyi belirleyen fonksiyon (Örneğin : Combivert)
    Public Sub TCPPackage_Recieved()

        ' Parses the reply in MBTcpAsycBuffer against MBTcpFncId and MBSlvAddrVar and logs it. It
        ' always ends by raising TimeOutFlag, so the caller's wait ends either way. A mismatched
        ' reply leaves MBDataStatus at 0, which the read routine then reports as result 3.
        Dim tcp_response_id As Integer = ((CType(MBTcpAsycBuffer(0), UInt16) * &H100) And &HFF00) + CType(MBTcpAsycBuffer(1), UInt16)
        Dim FncCode As Byte
        Dim TmpMrtg As Byte
        Dim TmpMrtg1 As Byte
        Dim SWVer As UInt16
        Dim BtldrVer As Double
        Dim CrcArr(256) As Byte


        ' handle correct response
        If (MBTcpFncId = tcp_response_id) And (MBSlvAddrVar = MBTcpAsycBuffer(6)) Then
            ' The length field counts from the unit id, so adding 6 gives the whole frame. A
            ' 64-word read has length 131 and a total of 137. Only the low length byte is used.
            RxBytCntr = MBTcpAsycBuffer(5) + 6
            ' all dataIx will be zero based
            FncCode = CType(MBTcpAsycBuffer(7), Byte)
            Select Case FncCode
                Case 3
                    If Not RxByteCountFits(CType(MBTcpAsycBuffer(8), Integer)) Then
                        MBDataStatus = 2
                        Exit Select
                    End If
                    Array.Copy(MBTcpAsycBuffer, 9, MBRxBuf, 6, CType(MBTcpAsycBuffer(8), Integer))
                    MBHandFunction.MBFuncErrValue = 3
                    MBDataStatus = 1

                    ' The log copy covers unit id, function, byte count and data: byte count + 3
                    ' bytes.
                    Array.Copy(MBTcpAsycBuffer, 6, CrcArr, 0, (CType(MBTcpAsycBuffer(8), Integer) + 3))
                    CreateLogFile(MBRxBuf, "CRC OK", Date.Now)
                    CreateLogFile(CrcArr, "RxBuf", Date.Now)

                    MBHandFunction.MBFuncErrValue = 3
                    MBDataStatus = 1
                    ' Example: 64 words expect 64 × 2 + 6 + 3 = 137 bytes in all. Any other total
                    ' turns the accepted reply into status 2.
                    If RxBytCntr <> MBWordOfBlckVar * 2 + 6 + 3 Then
                        MBDataStatus = 2
                    End If

                ' The last two data bytes carry the echoed start address. They go to MBRxBuf 2 and
                ' 3 for Inıt_Data's check, and success is recorded as 3, the value the read
                ' routine accepts.
                Case &H43
                    If Not RxByteCountFits(CType(MBTcpAsycBuffer(8), Integer)) Then
                        MBDataStatus = 2
                        Exit Select
                    End If
                    ' Example: a byte count of 130 takes the address from buffer bytes 137 and
                    ' 138.
                    TmpMrtg = MBTcpAsycBuffer(9 + (MBTcpAsycBuffer(8) - 2))
                    TmpMrtg1 = MBTcpAsycBuffer(9 + (MBTcpAsycBuffer(8) - 2) + 1)
                    Array.Copy(MBTcpAsycBuffer, 9, MBRxBuf, 6, CType(MBTcpAsycBuffer(8), Integer))
                    MBRxBuf(2) = TmpMrtg
                    MBRxBuf(3) = TmpMrtg1
                    MBHandFunction.MBFuncErrValue = 3
                    MBDataStatus = 1
                    SWVer = DevTypInfo(0)
                    BtldrVer = CDbl(Hex(SWVersion)) / 10

                    Array.Copy(MBTcpAsycBuffer, 6, CrcArr, 0, (CType(MBTcpAsycBuffer(8), Integer) + 3))
                    CreateLogFile(MBRxBuf, "CRC OK", Date.Now)
                    CreateLogFile(CrcArr, "RxBuf", Date.Now)

                    MBHandFunction.MBFuncErrValue = 3
                    MBDataStatus = 1
                    If RxBytCntr <> MBWordOfBlckVar * 2 + 6 + 3 Then
                        MBDataStatus = 2
                    End If

                Case 6
                    MBHandFunction.MBFuncErrValue = 6
                    MBDataStatus = 1
                    Array.Copy(MBTcpAsycBuffer, 6, CrcArr, 0, 256)
                    CreateLogFile(MBRxBuf, "CRC OK", Date.Now)
                    CreateLogFile(CrcArr, "RxBuf", Date.Now)
                Case 16

                    ' For a write-multiple reply the length field decides the result. 6 is the
                    ' normal echo and gives success 16. 3 and 144 give 5, which the write routine
                    ' turns into result 9.
                    If MBTcpAsycBuffer(5) = 6 Then
                        MBHandFunction.MBFuncErrValue = 16
                        MBDataStatus = 1
                        Array.Copy(MBTcpAsycBuffer, 6, CrcArr, 0, 256)
                        CreateLogFile(MBRxBuf, "CRC OK", Date.Now)
                        CreateLogFile(CrcArr, "RxBuf", Date.Now)

                    ElseIf MBTcpAsycBuffer(5) = 3 Then
                        ' A length of 3 corresponds to unit id, function and one code byte.
                        MBHandFunction.MBFuncErrValue = 5
                        MBDataStatus = 1
                        Array.Copy(MBTcpAsycBuffer, 6, CrcArr, 0, 256)
                        CreateLogFile(MBRxBuf, "CRC OK", Date.Now)
                        CreateLogFile(CrcArr, "RxBuf", Date.Now)

                    ElseIf MBTcpAsycBuffer(5) = 144 Then
                        MBHandFunction.MBFuncErrValue = 5
                        MBDataStatus = 1
                        Array.Copy(MBTcpAsycBuffer, 6, CrcArr, 0, 256)
                        CreateLogFile(MBRxBuf, "CRC ERROR", Date.Now)
                        CreateLogFile(CrcArr, "RxBuf", Date.Now)
                    End If

                Case 131
                    MBHandFunction.MBFuncErrValue = &H83
                    MBDataStatus = 1
                    MBHandFunction.MBFuncErrCode = MBTcpAsycBuffer(8)
                Case 134
                    MBHandFunction.MBFuncErrCode = MBTcpAsycBuffer(8)
                    MBHandFunction.MBFuncErrValue = &H86
                    MBDataStatus = 1
                ' Here the length field decides between success 16 and error 5, and no exception
                ' code is stored in MBFuncErrCode.
                Case 144


                    If MBTcpAsycBuffer(5) = 6 Then
                        MBHandFunction.MBFuncErrValue = 16
                        MBDataStatus = 1
                        Array.Copy(MBTcpAsycBuffer, 6, CrcArr, 0, 256)
                        CreateLogFile(MBRxBuf, "CRC OK", Date.Now)
                        CreateLogFile(CrcArr, "RxBuf", Date.Now)

                    ElseIf MBTcpAsycBuffer(5) = 3 Then
                        MBHandFunction.MBFuncErrValue = 5
                        MBDataStatus = 1
                        Array.Copy(MBTcpAsycBuffer, 6, CrcArr, 0, 256)
                        CreateLogFile(MBRxBuf, "CRC ERROR", Date.Now)
                        CreateLogFile(CrcArr, "RxBuf", Date.Now)

                    End If

                Case Else
                    MBDataStatus = 2
            End Select

        End If

        ' Set on every path, which ends the caller's wait at once. The caller then tells the
        ' outcome apart through MBDataStatus.
        TimeOutFlag = True

    End Sub

    ''' <summary>
    ''' Callback of the BeginReceive in WriteAsyncData; it runs on an I/O thread. It parses like
    ''' MbTcpRxDataHandle but never raises TimeOutFlag, so the caller's wait ends through
    ''' MBDataStatus or its own timer.
    ''' </summary>
    Public Sub AsyncReceive(ByVal result As System.IAsyncResult)
        Dim read_bytecount As Integer
        Try
            read_bytecount = CType(result.AsyncState, Socket).EndReceive(result)
        Catch ex As Exception
            Return
        End Try
        ' Zero bytes means the peer closed, and the reply is ignored.
        If read_bytecount = 0 Then
            Return
        End If
        If result.IsCompleted = True Then
            Dim tcp_response_id As Integer = ((CType(MBTcpAsycBuffer(0), UInt16) * &H100) And &HFF00) + CType(MBTcpAsycBuffer(1), UInt16)
            ' find slave address
            Dim FncCode As Byte

            ' handle correct response
            If (MBTcpFncId = tcp_response_id) And (MBSlvAddrVar = MBTcpAsycBuffer(6)) Then
                RxBytCntr = MBTcpAsycBuffer(5) + 6
                ' all dataIx will be zero based
                FncCode = CType(MBTcpAsycBuffer(7), Byte)
                Select Case FncCode
                    Case 3
                        If Not RxByteCountFits(CType(MBTcpAsycBuffer(8), Integer)) Then
                            MBDataStatus = 2
                            Exit Select
                        End If
                        Array.Copy(MBTcpAsycBuffer, 9, MBRxBuf, 6, CType(MBTcpAsycBuffer(8), Integer))
                        MBHandFunction.MBFuncErrValue = 3
                        MBDataStatus = 1

                    Case 6
                        MBHandFunction.MBFuncErrValue = 6
                        MBDataStatus = 1
                    Case 16
                        MBHandFunction.MBFuncErrValue = 16
                        MBDataStatus = 1

                    Case 131
                        MBHandFunction.MBFuncErrValue = &H83
                        MBDataStatus = 1
                        MBHandFunction.MBFuncErrCode = MBTcpAsycBuffer(8)
                    Case 134
                        MBHandFunction.MBFuncErrCode = MBTcpAsycBuffer(8)
                        MBHandFunction.MBFuncErrValue = &H86
                        MBDataStatus = 1
                    Case 144
                        MBHandFunction.MBFuncErrValue = &H90
                        MBDataStatus = 1
                        MBHandFunction.MBFuncErrCode = MBTcpAsycBuffer(8)
                    Case Else
                        MBDataStatus = 2
                End Select

            End If
        End If
    End Sub

    ''' <summary>
    ''' Callback of BeginSend. TxBytCntr takes the length passed as state, i.e. the requested send
    ''' size.
    ''' </summary>
    Public Sub AsyncSend(ByVal result As System.IAsyncResult)
        If result.IsCompleted = True Then
            ' AsyncState carries the length of the data handed to BeginSend.
            TxBytCntr = result.AsyncState
            TCP_SendState = True  'notifiy the TCP sender state - datacollector adds the next request

        End If
    End Sub

    ''' <summary>
    ''' Retunes retries and timeout after each block from its measured time in ms, which includes
    ''' any retries. With TCP_Version_33 the timeout becomes three times the average of the last ten
    ''' blocks. CInt rounds halves to even, so an average of 120.5 gives 120 and a timeout of 360.
    ''' </summary>
    Public Sub CalculateTCP_Delay(ByVal delay As Integer)
        Dim TotalDelay As Integer

        ' Without the flag the values are fixed: 10 retries and WrTimeOut, 5000 ms.
        If Not TCP_Version_33 Then
            MBRqstRptVar = 10
            MBTimeOutVar = WrTimeOut
        Else
            MBRqstRptVar = 5
            TotalDelay = 0
            ' keep the last 10 package timings
            If TCPPackageTimingList.Count < 10 Then
                TCPPackageTimingList.Add(delay)
            Else
                TCPPackageTimingList.RemoveAt(0)
                TCPPackageTimingList.Add(delay)
            End If

            For Each PackageDelay As Integer In TCPPackageTimingList
                TotalDelay += PackageDelay
            Next

            If ConnectionDataPack.ConnectionType = 1 Or ConnectionDataPack.ConnectionType = 3 Then
                ' Only link types 1 and 3 take the adaptive timeout. For other types the window
                ' still fills, but MBTimeOutVar keeps its value.
                MBTimeOutVar = CInt(TotalDelay / TCPPackageTimingList.Count) * 3
            End If
        End If
    End Sub

    ''' <summary>
    ''' Polling stops before the socket is closed so the timer cannot start a new request on it.
    ''' ConnectStatus False makes every Once function return 0 until the link is opened again.
    ''' The module's timer is Nothing until a window hands over its own.
    ''' </summary>
    Private Sub TCP_Perform_Connection_Close()
        If MainControlModule.PollingTimer IsNot Nothing AndAlso MainControlModule.PollingTimer.Enabled Then
            MainControlModule.PollingTimer.Stop()
            MainControlModule.PollingTimer.Enabled = False
        End If
        ' Clearing FastRqstRspns stops the wait loops from taking their early-return path.
        FastRqstRspns = False
        MbAsyncTcpDisConnect()
        ConnectStatus = False
    End Sub

#End Region

#Region "Modbus Usb Protocol Functions"

    'tagMODBUS - 3

#Region "CloseTheHid, FindTheHid, GetInputReportData Functions"

    ' VARIABLE DECLARATION
    Public MBRequestCnt As Integer = 0 'Model Bus Request Counter
    ''' <summary>
    ''' Incremented by each single attempt that gets a success reply.
    ''' </summary>
    Public MBOkCnt As Integer = 0 ' Successful exchange counter

    ''' <summary>
    ''' Bytes received for the current request; reset before every send.
    ''' </summary>
    Public RxBytCntr As Integer = 0
    Public TxBytCntr As Integer = 0
    ''' <summary>
    ''' Serial write timeout in ms. CalculateTCP_Delay also uses it as the fixed TCP timeout.
    ''' </summary>
    Private Const WrTimeOut As Integer = 5000
    ''' <summary>
    ''' -1 is SerialPort.InfiniteTimeout; it is restored once a serial write has finished.
    ''' </summary>
    Private Const InfinityTimeOut As Integer = -1

    Public MBUsbPcktDly As Integer = MBUsbPcktDlyDef
    ''' <summary>
    ''' Words per USB read block. A read of 64 words in one block becomes 64 \ 28 = 2 full blocks
    ''' plus a last block of 8, i.e. 3 blocks.
    ''' </summary>
    Public Const UsbMaxRdDataSize As Integer = 28
    ''' <summary>
    ''' Words per USB write block. 64 words become 2 blocks of 26 and a last block of 12.
    ''' </summary>
    Public Const UsbMaxWrDataSize As Integer = 26 ' max. longueur de donnees dans le telegramme d'ecriture (en MODBUS)
    Public UsbMaxDataSize As Integer = UsbMaxWrDataSize

    ''' <summary>
    ''' Closes whichever of the three handles are open and sets all to Nothing. A second call with
    ''' nothing open only returns True.
    ''' </summary>
    Public Function CloseTheHid() As Boolean
        If Not IsNothing(hidHandle) Then
            hidHandle.Close()
        End If
        hidHandle = Nothing

        If Not IsNothing(readHandle) Then
            readHandle.Close()
        End If
        readHandle = Nothing

        If Not IsNothing(writeHandle) Then
            writeHandle.Close()
        End If
        writeHandle = Nothing

        Return True
    End Function

    ''' <summary>
    ''' Walks the HID device paths, opens each without read or write access to read its attributes,
    ''' and stops at the first whose vendor and product ids match. It then reads the capabilities
    ''' and opens an overlapped read handle and a plain write handle. The result reports only the
    ''' match: handles that fail to open do not turn it False.
    ''' </summary>
    Public Function FindTheHid() As Boolean
        Dim deviceFound As Boolean
        ' At most 128 device paths are examined.
        Dim devicePathName(127) As String
        Dim ret As Boolean
        Dim hidGuid As System.Guid
        Dim memberIndex As Integer
        Dim inputReportBuffer(256) As Byte
        Dim myProductID As Integer = &HFE61
        Dim myVendorID As Integer = &H4D8
        Dim success As Boolean = False
        Dim deviceAttributes As HidUsbClass.HIDD_ATTRIBUTES

        Try
            myDeviceDetected = False

            ' Get the HID class guid and look for all devices of this class
            HidUsbClass.HidD_GetHidGuid(hidGuid)
            ' The create flags follow Win32 CreateFile: share mode 3 is read plus write,
            ' disposition 3 is open-existing, 0x80000000 and 0x40000000 are generic read and
            ' write, and 0x40000000 in the flags argument requests overlapped I/O.
            deviceFound = HidUsbClass.FindDeviceFromGuid(hidGuid, devicePathName)

            If deviceFound Then
                memberIndex = 0
                Do
                    ' Open a handle without read/write access to query the attributes
                    hidHandle = HidUsbClass.CreateFile(devicePathName(memberIndex), 0, 3, IntPtr.Zero, 3, 0, 0)

                    If Not hidHandle.IsInvalid Then
                        deviceAttributes = New HidUsbClass.HIDD_ATTRIBUTES
                        deviceAttributes.Size = Marshal.SizeOf(deviceAttributes)
                        success = HidUsbClass.HidD_GetAttributes(hidHandle, deviceAttributes)

                        If success Then
                            ' A match keeps hidHandle open for the capability query and for Read.
                            ' Non-matching handles are closed.
                            If deviceAttributes.VendorID = myVendorID And deviceAttributes.ProductID = myProductID Then
                                myDeviceDetected = True
                                myDevicePathName = devicePathName(memberIndex)
                            Else
                                myDeviceDetected = False
                                hidHandle.Close()
                            End If
                        Else
                            myDeviceDetected = False
                            hidHandle.Close()
                        End If
                    End If

                    ' The loop ends at the first match or after all 128 path slots.
                    memberIndex += 1
                Loop Until myDeviceDetected Or memberIndex = devicePathName.Length
            End If

            If myDeviceDetected Then
                MyHid.Capabilities = MyHid.GetDeviceCapabilities(hidHandle)

                ' success still holds the attribute query of the matching device, which was True.
                If success Then
                    hidUsage = HidUsbClass.GetHidUsage(MyHid.Capabilities)
                    GetInputReportBufferSize()

                    ' Open the read handle (overlapped) and the write handle
                    readHandle = HidUsbClass.CreateFile(myDevicePathName, &H80000000UI, 3, IntPtr.Zero, 3, &H40000000, 0)

                    ' When the read handle cannot be opened, the write handle stays unopened, so
                    ' ExchangeInputAndOutputReports exits at its first check.
                    If readHandle.IsInvalid Then
                        exclusiveAccess = True
                    Else
                        writeHandle = HidUsbClass.CreateFile(myDevicePathName, &H40000000UI, 3, IntPtr.Zero, 3, 0, 0)
                        ' Discards queued input reports, so the first read returns the reply to
                        ' the first request.
                        HidUsbClass.FlushQueue(readHandle)
                    End If
                End If
            End If

            ' Callers store this in myDeviceDetected, and a False makes the next request search
            ' again.
            ret = myDeviceDetected
        Catch ex As Exception
            ret = False
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Sends the first TxByteCount bytes of MBTxBuf in one output report and starts the read of the
    ''' reply input report; GetInputReportData parses the reply when it arrives. Byte 0 of the
    ''' output report is the report ID (0), byte 1 the frame length and the frame follows from byte
    ''' 2, as in the input report. UsbBufWrSucces tells whether the write went out; the read is
    ''' started only then.
    ''' </summary>
    Public Sub ExchangeInputAndOutputReports(ByVal TxByteCount As Integer)
        Dim outputReportBuffer() As Byte
        Dim inputReportBuffer() As Byte
        Dim numberOfBytesWritten As Integer = 0
        Dim success As Boolean = False
        Dim MyReadInputReportDelegate As ReadInputReportDelegate

        UsbBufWrSucces = False
        Try
            If IsNothing(writeHandle) OrElse writeHandle.IsInvalid Then
                Exit Sub
            End If

            ' The buffer is at least report-sized: a 65-byte report and an 8-byte frame give 65
            ' bytes, 55 of them trailing zeros. A frame longer than the report minus 2 makes it
            ' larger.
            outputReportBuffer = New Byte(Math.Max(MyHid.Capabilities.OutputReportByteLength, TxByteCount + 2) - 1) {}
            outputReportBuffer(0) = 0
            ' One length byte, so frames over 255 bytes lose their upper bits here.
            outputReportBuffer(1) = TxByteCount And &HFF
            Array.Copy(MBTxBuf, 0, outputReportBuffer, 2, TxByteCount)
            TxBytCntr = TxByteCount

            UsbBufWrSucces = HidUsbClass.WriteFile(writeHandle, outputReportBuffer, outputReportBuffer.Length, numberOfBytesWritten, IntPtr.Zero)

            If UsbBufWrSucces Then
                inputReportBuffer = New Byte(Math.Max(MyHid.Capabilities.InputReportByteLength, 2) - 1) {}
                MyReadInputReportDelegate = New ReadInputReportDelegate(AddressOf myInputReport.Read)
                ' Delegate BeginInvoke runs Read on a thread-pool thread and calls
                ' GetInputReportData when it finishes. It is supported on .NET Framework but not
                ' on .NET Core.
                MyReadInputReportDelegate.BeginInvoke(hidHandle, readHandle, writeHandle, myDeviceDetected, inputReportBuffer, success, New AsyncCallback(AddressOf GetInputReportData), MyReadInputReportDelegate)
            Else
                ' A failed write means the device is gone; the next request searches it again.
                CloseTheHid()
                myDeviceDetected = False
            End If
        Catch ex As Exception
            UsbBufWrSucces = False
            CloseTheHid()
            myDeviceDetected = False
        End Try
    End Sub

    ''' <summary>
    ''' Completion callback on a thread-pool thread. The report carries the frame from byte 2
    ''' (slave, function, byte count, data), and its bytes go through the parser until a frame
    ''' completes. Exceptions are discarded, so the caller sees only its timeout.
    ''' </summary>
    Private Sub GetInputReportData(ByVal ar As IAsyncResult)
        Dim success As Boolean = False
        Dim byteValue As Integer
        Dim inputReportBuffer() As Byte = Nothing
        Dim MyReadInputReportDelegate As ReadInputReportDelegate

        Try
            MyReadInputReportDelegate = CType(ar.AsyncState, ReadInputReportDelegate)
            ' EndInvoke returns the ByRef outputs of Read: the detection flag, the filled buffer
            ' and success.
            MyReadInputReportDelegate.EndInvoke(myDeviceDetected, inputReportBuffer, success, ar)

            If ar.IsCompleted And success Then
                For byteValue = 2 To UBound(inputReportBuffer, 1)
                    ' Byte 3 is the frame's function code. For 0x43 the last two data bytes go to
                    ' the parser as well, e.g. a count of 58 passes bytes 61 and 62.
                    If inputReportBuffer(3) = &H43 Then
                        MBDataStatus = MBHandFunction.ModBusReceiveDataHandleDaltero(inputReportBuffer(byteValue), MBRxBuf, MBSlvAddrVar, inputReportBuffer(4 + (inputReportBuffer(4) - 1)), inputReportBuffer(4 + inputReportBuffer(4)))
                    Else
                        MBDataStatus = MBHandFunction.ModBusReceiveDataHandle(inputReportBuffer(byteValue), MBRxBuf, MBSlvAddrVar)
                    End If
                    ' Stopping at the first complete frame keeps trailing padding out of the
                    ' parser.
                    If MBDataStatus = 1 Then
                        Exit For
                    End If
                Next

                If Not (MBRxBuf(254) = 0 And MBRxBuf(255) = 0) Then
                    CreateLogFile(MBRxBuf, "RxBuf", Date.Now)
                End If
                ' The index where parsing stopped, or one past the last byte when no frame
                ' completed, e.g. 65 for a 65-byte report.
                RxBytCntr = byteValue
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs CheckCRC1 from 0xFFFF over the frame's slave, function, count and data bytes. The high
    ''' and low result bytes stay local.
    ''' </summary>
    Private Sub CrcTest(ByVal arr() As Byte)
        Dim CrcHi As Byte = 0
        Dim CrcLo As Byte = 0
        Dim Crc As Integer = &HFFFF
        Dim lp As Integer

        For lp = 2 To 4 + arr(4)
            Crc = CheckCRC1(arr(lp), Crc)
        Next

        CrcHi = CByte(Crc \ 256) And &HFF
        CrcLo = Crc And &HFF
    End Sub

    ''' <summary>
    ''' Runs CheckCRC1 from 0xFFFF over four fixed bytes. The result stays local.
    ''' </summary>
    Private Sub CrcTest1()
        Dim CrcHi As Byte = 0
        Dim CrcLo As Byte = 0
        Dim Crc As Integer = &HFFFF

        Crc = CheckCRC1(35, Crc)
        Crc = CheckCRC1(45, Crc)
        Crc = CheckCRC1(10, Crc)
        Crc = CheckCRC1(20, Crc)

        CrcHi = CByte(Crc \ 256) And &HFF
        CrcLo = Crc And &HFF
    End Sub

    ''' <summary>
    ''' One byte step of the Modbus RTU CRC-16 with the reflected polynomial 0xA001; callers start
    ''' from 0xFFFF. Starting at 0xFFFF with data 0x01, the XOR gives 0xFFFE. The first shift gives
    ''' 0x7FFF, and the second shifts to 0x3FFF and XORs to 0x9FFE.
    ''' </summary>
    Public Function CheckCRC1(ByVal Data As Byte, ByVal DataCRC As Integer) As Integer
        Dim LsbBit As Byte
        Dim Crc As Integer = DataCRC
        Dim DataVal As Byte = Data
        Dim lp As Byte

        Crc = Crc Xor DataVal
        For lp = 0 To 7
            LsbBit = Crc And 1
            ' For values up to 0xFFFF, integer halving masked to 15 bits equals a logical right
            ' shift.
            Crc = (Crc \ 2) And NoSndInputTrsh
            If LsbBit = 1 Then
                Crc = Crc Xor &HA001
            End If
        Next

        Return Crc
    End Function

    ''' <summary>
    ''' Queries the number of input buffers of the open device. The count is not kept, and failures
    ''' are ignored.
    ''' </summary>
    Private Sub GetInputReportBufferSize()
        Dim numberOfInputBuffers As Integer

        Try
            HidUsbClass.GetNumberOfInputBuffers(hidHandle, numberOfInputBuffers)
        Catch ex As Exception
        End Try
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Indexed by the Modbus exception code: 1 to 4 map to names and 0 is a placeholder. With five
    ''' entries, any larger code falls outside the array.
    ''' </summary>
    Public MBErrCode() As String = {"NOT-USED", "ILLEGAL FUNCTION", "ILLEGAL DATA ADDRESS", "ILLEGAL DATA VALUE", "SLAVE DEVICE FAILURE"}

#Region "USB HID FUNCTIONS"

    'tagMODBUS - 4

    Public deviceNotificationHandle As IntPtr
    Public exclusiveAccess As Boolean
    ''' <summary>
    ''' Stays open after a match; it is used for the capability query and passed to each Read.
    ''' </summary>
    Public hidHandle As Microsoft.Win32.SafeHandles.SafeFileHandle
    Public hidUsage As String
    ''' <summary>
    ''' Cleared after failures, so the next USB request calls FindTheHid again.
    ''' </summary>
    Public myDeviceDetected As Boolean
    Public myDevicePathName As String

    Public readHandle As Microsoft.Win32.SafeHandles.SafeFileHandle
    Public writeHandle As Microsoft.Win32.SafeHandles.SafeFileHandle

    ''' <summary>
    ''' Set per exchange; True only when the output report was written.
    ''' </summary>
    Public UsbBufWrSucces As Boolean

    'READ
    Public MyHid As New HidUsbClass
    Public myInputReport As New HidUsbClass.InputReportViaControlTransfer       ' Structure defined for the Input report for control transfers.

#End Region

#Region "ToolStrips Variables"

    Public BtMdTlStrpMnItmSts As Boolean

    Public AllEvntEnb As Boolean = False
    Public DebugOn As Boolean = False
    Public DebugMsgViewEnbVar As Boolean = False
    Public ConsoleOutputEnable As Boolean = False
    Public Const ExcpMsgEnb As Boolean = False
    ' Exception message switches of frmGlobalMain_DPR400's Catch blocks: off.
    Public Const FlagMsgBox_Exception As Boolean = False
    Public Const Debugging As Boolean = False
    ''' <summary>
    ''' While True, the wait loops return at once, and the block routines return
    ''' FastRqstRspnsRtnVal.
    ''' </summary>
    Public FastRqstRspns As Boolean = False

    ''' <summary>
    ''' 250 lies outside every normal result code (0, 1, 2, 3, 4, 7, 9, 255), so callers can tell an
    ''' early return apart.
    ''' </summary>
    Public Const FastRqstRspnsRtnVal As Byte = 250

#End Region

#Region "Key Codes"

    ''' <summary>
    ''' One bit per key, so several keys combine into one value, e.g. StopKey or RunKey gives 0x11.
    ''' </summary>
    Public Const StopKey As UInt16 = &H1
    Public Const ManKey As UInt16 = &H2
    Public Const AutoKey As UInt16 = &H4
    Public Const TestKey As UInt16 = &H8
    Public Const RunKey As UInt16 = &H10
    Public Const GCBKey As UInt16 = &H20
    Public Const MCBKey As UInt16 = &H40
    Public Const MenuPKey As UInt16 = &H80
    Public Const MenuMKey As UInt16 = &H100
    Public Const UpKey As UInt16 = &H200
    Public Const DownKey As UInt16 = &H400

    ''' <summary>
    ''' These share the values of MenuPKey and MenuMKey, so key sets of different devices must not
    ''' be mixed.
    ''' </summary>
    Public Const UpKeyD100MKII As UInt16 = &H80
    Public Const DownKeyD100MKII As UInt16 = &H100
    Public Const GCBKeyD100MKII As UInt16 = &H8008

    ''' <summary>
    ''' Some of these codes are a base key bit with 0x1000 added, e.g. 0x1001 is 0x1000 plus
    ''' StopKey's bit.
    ''' </summary>
    Public Const StopKeyGaldevio470 As UInt16 = &H1001
    Public Const RunKeyGaldevio470 As UInt16 = &H1004
    Public Const GCBKeyGaldevio470 As UInt16 = &H20
    Public Const MCBKeyGaldevio470 As UInt16 = &H40
    Public Const MenuPKeyGaldevio470 As UInt16 = &H1080
    Public Const MenuMKeyGaldevio470 As UInt16 = &H1100
    Public Const UpKeyGaldevio470 As UInt16 = &H1200
    Public Const DownKeyGaldevio470 As UInt16 = &H1400

    Public Const StopKeyDK45MKII As UInt16 = &H1001
    Public Const RunKeyDK45MKII As UInt16 = &H1010
    Public Const GCBKeyDK45MKII As UInt16 = &H20
    Public Const MCBKeyDK45MKII As UInt16 = &H40
    Public Const MenuPKeyDK45MKII As UInt16 = &H1080
    Public Const MenuMKeyDK45MKII As UInt16 = &H1100
    Public Const UpKeyDK45MKII As UInt16 = &H1200
    Public Const DownKeyDK45MKII As UInt16 = &H1400

    Public Const StopKeyDK70 As UInt16 = &H1001
    Public Const RunKeyDK70 As UInt16 = &H1010
    Public Const MenuPKeyDK70 As UInt16 = &H1080
    Public Const MenuMKeyDK70 As UInt16 = &H1100
    Public Const UpKeyDK70 As UInt16 = &H1200
    Public Const DownKeyDK70 As UInt16 = &H1400

#End Region

#Region "Simulation Variables"

    Public SimButton As UInt16 = 0
    Public SimButEnb As Boolean = False

#End Region

#Region "Led Status and Booting Information Arrays"

    ''' <summary>
    ''' 32 entries hold bit indexes 0 to 31, which covers D700LedBit's highest value of 23.
    ''' </summary>
    Public DevLedBytSts(3) As Integer
    Public DevLedSts(31) As Integer
    ''' <summary>
    ''' PrgStsLedImg must be loaded in PrgLedSts order before any status routine runs.
    ''' </summary>
    Public CnctTypImg() As Bitmap
    Public PrgStsLedImg() As Bitmap
    Public AlrmImg() As Bitmap

#End Region

#End Region


    ''' <summary>
    ''' Holds an EnumAlphabetType value, 0 to 3, stored as a Byte.
    ''' </summary>
    Public AlphabetType As Byte = EnumAlphabetType.BasicLatin
End Module
End Namespace
