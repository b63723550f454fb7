' Moves device settings between a 4096-byte configuration buffer and this form's parameter
' controls, and connects to and probes the device. A read fetches holding registers through the
' global register helpers and unpacks each 16-bit register into two buffer bytes, low byte first.
' Per-control LoadParameterFromBuffer_* routines then find their row in DT_ParameterControls by
' control name and decode their slice of the buffer. The SaveParameterToBuffer_* routines encode
' control values back into the same slices, and WriteToDevice repacks the buffer into registers
' and sends it after an unlock write. Conversion helpers at the end handle byte order, sign and
' bit fields, and two buttons set the register window and list the raw values read.
Imports DK_MultiControls


Namespace D9001D
Partial Public Class NewForm

#Region " Variables & Type Definations "

#Region "Declarations"

    ''' <summary>
    ''' Configuration image of 4096 bytes (upper bound 4095). Register i maps to byte 2i (low half)
    ''' and byte 2i + 1 (high half), so the byte offsets in column 1 of DT_ParameterControls index
    ''' straight into it. Every load and save routine below reads or writes this array.
    ''' </summary>
    Dim DK124_ConfigBuffer(4095) As Byte
    Dim DK124_ConfigBufferNoneConverted(4095) As Byte
    Dim ParameterControlsList As IList(Of Control) = New List(Of Control)()

    Dim RequestPending As Boolean = False
    ''' <summary>
    ''' Copied from ConnectionDataPack.CancelMonitoring by each connect routine before it probes the
    ''' device.
    ''' </summary>
    Dim bool_ScadaDataCancel As Boolean = False
    Dim ScanModeActive As Boolean = False
    Dim DeviceIsWriteable As Boolean = False
    ''' <summary>
    ''' Each connect routine sets this True when it proceeds to probe; Remote_Connect sets it back
    ''' to False when the connection is up and monitoring is cancelled.
    ''' </summary>
    Dim FirstTimeDataReady As Boolean = False
    ''' <summary>
    ''' Cleared before each register read in ReadFromDevice and before the block write in
    ''' WriteToDevice.
    ''' </summary>
    Dim ReadSequenceSuccesfullyDone As Boolean = False

    Dim RequestType As Integer = 0

    Dim DT_Config As New DataSet
    Dim DT_Tables As DataTable
    Dim DT_GroupBoxes As DataTable
    ''' <summary>
    ''' GetParameterAddress searches the ParameterCollection table of DT_Config, matching column 1
    ''' and returning column 2. DT_ParameterControls rows are matched on column 7 against a
    ''' control's Name. The routines below read column 0 (comma-separated names), column 1 (byte
    ''' offset into the config buffer), column 2 (type tag such as BYTE, _BITnd or _BX_CHAR), column
    ''' 4 (parameter label), column 6 (control kind) and column 9 (byte length).
    ''' </summary>
    Dim DT_ParameterControls As DataTable

    Private MainForm_ConfigurationTabs As List(Of TabControl) = New List(Of TabControl)()
    ''' <summary>
    ''' Shadows hides any inherited member named SelectedIndexChanged. Handlers attached through
    ''' this form's type bind to this event, not to the base one.
    ''' </summary>
    Shadows Event SelectedIndexChanged As System.Windows.Forms.TabControlEventHandler

    Dim WithEvents DelayTimer As New Timer
    Private DelayCount As Integer = 0
    Dim WithEvents PollingTimer As New Timer
    Private PollCnt As Integer = 0
    Private PollCancel As Boolean = False
    Private PollStatus As Boolean = False

    ''' <summary>
    ''' Values start at 1, so the default 0 held by JobRequest and by a new JobToDo.ID matches no
    ''' job.
    ''' </summary>
    Private Enum Jobs As Integer
        ReadScadaValues = 1
        ReadScopeAndTHD
        ReadEvents
        ReadIONamesUpdate
        ReadFlashDataLog
        WriteEvent
        WriteFlashDataLog
    End Enum
    Private Class JobToDo
        Public ID As Integer
        Public RunCount As Integer
        Public RunAlways As Boolean
        Public RemoveFlag As Boolean

    End Class
    Dim JobList As IList(Of JobToDo) = New List(Of JobToDo)()
    Dim JobRequest As Integer = 0
    Dim ScadaReadActive As Boolean = False
    ''' <summary>
    ''' Set True by ReadFromDevice after a successful read; no routine here sets it back to False.
    ''' </summary>
    Dim ParameterRead As Boolean = False    

    Dim HarmonicsReadEnable As Boolean = False
    ''' <summary>
    ''' An upper bound of 10 gives each of these arrays 11 flags.
    ''' </summary>
    Dim HarmonicScopeChannles(10) As Boolean
    Dim HarmonicTHDChannels(10) As Boolean
    Dim THDScaleValue As Integer = 1
    Dim ScopeScaleValue As Integer = 1

    ''' <summary>
    ''' ReadFromDevice fills these from the config buffer. CurrTrfRatio comes from bytes 138-139 and
    ''' VoltTrfRatio from bytes 140-141, both low byte first. ActRatio is their product divided by
    ''' 10.
    ''' </summary>
    Dim VoltTrfRatio As Integer = 0
    Dim CurrTrfRatio As Integer = 0
    Dim ActRatio As Integer = 0
    Dim UseFahrenheit As Integer = 0

#End Region

#Region "Events & Data Logs Variables"

    Private Records As IList(Of EventLog) = New List(Of EventLog)()
    Private RecordsSorted As IList(Of EventLog) = New List(Of EventLog)()

    Private EventsDataSet As New DataSet
    Private EventIndexPointer As Integer = 0

    Private Structure EventLog
        Public RecordTime As UInt32

        Public Evnt As Byte
        Public Arg As Byte
        Public InputStates() As Byte
        Public OutStates() As Byte
        Public AlarmBits As UInt32

        Public R_V1 As UInt16
        Public R_V2 As UInt16
        Public R_V3 As UInt16
        Public R_U12 As UInt16
        Public R_U23 As UInt16
        Public R_U31 As UInt16
        Public R_I1 As UInt16
        Public R_I2 As UInt16
        Public R_I3 As UInt16
        Public R_Freq As UInt16
        Public R_TotP As UInt16
        Public R_TotQ As UInt16
        Public R_TotS As UInt16
        Public R_Cos As UInt16

        Public R_THD() As Byte

        Public R_State As Byte
        Public R_Status As Byte
        Public R_Reserved() As Byte
        Public R_CRC As Byte

        ''' <summary>
        ''' The implicit parameterless constructor of a structure leaves these arrays Nothing; only
        ''' this constructor sizes them, to 3 input-state, 3 output-state, 9 THD and 8 reserved
        ''' bytes. InitState itself is not read.
        ''' </summary>
        Public Sub New(ByVal InitState As Integer)
            ReDim InputStates(2)
            ReDim OutStates(2)
            ReDim R_THD(8)
            ReDim R_Reserved(7)
        End Sub

    End Structure

#End Region

#Region "Counter plus Data Logs Variables"

    Dim DK411_Counters As New Counters

    Private Enum ReadWriteButtonsState
        ReadAvaible = 0
        WriteAvaible = 1
        JustRead = 2
        JustWrite = 3
        AllAvaible = 4
        AllDisable = 5
    End Enum

    Dim FlashDataLogIndexPointer As Integer = 0
    ''' <summary>
    ''' Counters is a class, so DK411_Counters is a reference, and assigning it to another variable
    ''' shares the same counters. InputCounters holds two elements (upper bound 1).
    ''' </summary>
    Private Class Counters
        Public kWh1_Import As UInt32
        Public kWh1_Export As UInt32
        Public kVArh1_Inductive As UInt32
        Public kVArh1_Capacitive As UInt32
        Public Hours_Mains As UInt32
        Public kWh2_Import As UInt32
        Public kWh2_Export As UInt32
        Public kVArh2_Inductiv As UInt32
        Public kVArh2_Capacitive As UInt32
        Public Hours_Genset As UInt32
        Public Hours_Fan As UInt32

        Public T1_kWh As UInt32
        Public T2_kWh As UInt32
        Public T3_kWh As UInt32
        Public T4_kWh As UInt32
        Public T5_kWh As UInt32
        Public T6_kWh As UInt32
        Public T7_kWh As UInt32
        Public T8_kWh As UInt32

        Public Daily_kWh As UInt32
        Public Daily_kVArhI As UInt32
        Public Daily_kVArhC As UInt32

        Public InputCounters(1) As UInt32
        Public Demand_I As UInt32
        Public Demand_I2 As UInt32
        Public Demand_I3 As UInt32
        Public Demand_Io As UInt32
        Public Demand_kW As UInt32
        Public Demand_kVAr As UInt32

        Public Min_V1 As UInt32
        Public Min_V2 As UInt32
        Public Min_V3 As UInt32
        Public Min_U12 As UInt32
        Public Min_U23 As UInt32
        Public Min_U32 As UInt32
        Public Min_I1 As UInt32
        Public Min_I2 As UInt32
        Public Min_I3 As UInt32
        Public Min_Io As UInt32
        Public Min_Frq As UInt32
        Public Min_kW_Im As UInt32
        Public Min_kW_Ex As UInt32
        Public Min_kVAr_Ind As UInt32
        Public Min_kVAr_Cap As UInt32

        Public Max_V1 As UInt32
        Public Max_V2 As UInt32
        Public Max_V3 As UInt32
        Public Max_U12 As UInt32
        Public Max_U23 As UInt32
        Public Max_U32 As UInt32
        Public Max_I1 As UInt32
        Public Max_I2 As UInt32
        Public Max_I3 As UInt32
        Public Max_Io As UInt32
        Public Max_Frq As UInt32
        Public Max_kW_Im As UInt32
        Public Max_kW_Ex As UInt32
        Public Max_kVAr_Ind As UInt32
        Public Max_kVAr_Cap As UInt32

    End Class

#End Region

#Region "Input Output Define Strings"

    ''' <summary>
    ''' Sixteen entries, indexed 0-15.
    ''' </summary>
    Dim str411_InputFunctions As String() = New String(15) {
        "User Functions 1",
        "User Functions 2",
        "User Functions 3",
        "User Functions 4",
        "User Functions 5",
        "User Functions 6",
        "User Functions 7",
        "User Functions 8",
        "Reset Input Counter 1",
        "Incrmnt Input Countr1",
        "Reset Input Counter 2",
        "Incrmnt Input Countr2",
        "Switch Counter",
        "Alarm Mute",
        "High Temp. Switch",
        "Panel Lock"
    }

    ''' <summary>
    ''' Forty-six entries (upper bound 45).
    ''' </summary>
    Dim str411_OutputFunctions As String() = New String(45) {
        "Horn",
        "Flashing Relay",
        "Phase Order Fail",
        "Voltage Fail",
        "Voltage Ok",
        "Internal Alarm",
        "Input Alarm",
        "Warning",
        "Internal & Input Alarm",
        "kWh Tick",
        "kVArh Tick",
        "Low Voltage Alarm",
        "High Voltage Alarm",
        "Low Frequency Alarm",
        "High Frequency Alarm",
        "Frequency Alarm",
        "Low Active Power",
        "High Active Power",
        "Active Power Alarm",
        "Cap. Reactive",
        "Ind. Reactive",
        "Reactive Power Alarm",
        "Cap. Cos Alarm",
        "Ind. Cos Alarm",
        "Cos Alarm",
        "High Current Alarm",
        "THDV Alarm",
        "THDI Alarm",
        "THD Alarm",
        "Voltage Unbalance",
        "Current Unbalance",
        "Unbalance Alarm",
        "User Input Alarm 1",
        "User Input Alarm 2",
        "User Input Alarm 3",
        "User Input Alarm 4",
        "User Input Alarm 5",
        "User Input Alarm 6",
        "User Input Alarm 7",
        "User Input Alarm 8",
        "Button 1 Simulation",
        "Button 2 Simulation",
        "Button 3 Simulation",
        "Button 4 Simulation",
        "Input 1 Simulation",
        "Input 2 Simulation"
    }

    ''' <summary>
    ''' Eight entries, indexed 0-7.
    ''' </summary>
    Dim Str411_EventCode As String() = New String(7) {
        "Alarm",
        "Input Alarm",
        "Warning",
        "Periodic",
        "Power On",
        "Programming Entry",
        "Output Change",
        "Input Change"
    }
    ''' <summary>
    ''' Thirty-two entries, so every bit position 0-31 from Convert_BitmapIndexIntArray(UInt32) or
    ''' Convert_BitmapIndex indexes one entry. The 255 filler and the -1 no-bit result fall outside
    ''' the table and must be filtered before a lookup.
    ''' </summary>
    Dim str411_Alarms As String() = New String(31) {
        "High Voltage Alarm",
        "Low Voltage Alarm",
        "High Frequency Alarm",
        "Low Frequency Alarm",
        "Hi Active Power Alarm",
        "Lo Active Power Alarm",
        "Reactive Capacitive A",
        "Reactive Inductive Al",
        "Cos Capacitive Alarm",
        "Cos Inductive Alarm",
        "High Current Alarm",
        "High THDV Alarm",
        "High THDI Alarm",
        "Voltage Unbalance Alarm",
        "Current Unbalance Alarm",
        "Phase Sequence Alarm",
        "Rsrvd Alarm 01",
        "Rsrvd Alarm 02",
        "Rsrvd Alarm 03",
        "Rsrvd Alarm 04",
        "Rsrvd Alarm 05",
        "Rsrvd Alarm 06",
        "Rsrvd Alarm 07",
        "Rsrvd Alarm 08",
        "Rsrvd Alarm 09",
        "Rsrvd Alarm 10",
        "Rsrvd Alarm 11",
        "Rsrvd Alarm 12",
        "Rsrvd Alarm 13",
        "Rsrvd Alarm 14",
        "Rsrvd Alarm 15",
        "Rsrvd Alarm 16"
    }

    ''' <summary>
    ''' Same size as str411_Alarms, so the same bit-position rule applies: positions 0-31 index it,
    ''' while 255 and -1 do not.
    ''' </summary>
    Dim str411_Warnings As String() = New String(31) {
        "High Voltage Warning",
        "Low Voltage Warning",
        "High Frequency Warning",
        "Low Frequency Warning",
        "Hi Active Power Warning",
        "Lo Active Power Warning",
        "Reactive Capacitive A",
        "Reactive Inductive Al",
        "Cos Capacitive Warning",
        "Cos Inductive Warning",
        "High Current Warning",
        "High THDV Warning",
        "High THDI Warning",
        "Voltage Unbalance Warning",
        "Current Unbalance Warning",
        "Phase Sequence Warning",
        "Rsrvd Warning 01",
        "Rsrvd Warning 02",
        "Rsrvd Warning 03",
        "Rsrvd Warning 04",
        "Rsrvd Warning 05",
        "Rsrvd Warning 06",
        "Rsrvd Warning 07",
        "Rsrvd Warning 08",
        "Rsrvd Warning 09",
        "Rsrvd Warning 10",
        "Rsrvd Warning 11",
        "Rsrvd Warning 12",
        "Rsrvd Warning 13",
        "Rsrvd Warning 14",
        "Rsrvd Warning 15",
        "Rsrvd Warning 16"
    }

    Dim str411_InputAlarms As String() = New String(7) {
        "User Input Alarm 1",
        "User Input Alarm 2",
        "User Input Alarm 3",
        "User Input Alarm 4",
        "User Input Alarm 5",
        "User Input Alarm 6",
        "User Input Alarm 7",
        "User Input Alarm 8"
    }

    Dim str411_OutputAlarms As String() = New String(7) {
        "User Output Alarm 1",
        "User Output Alarm 2",
        "User Output Alarm 3",
        "User Output Alarm 4",
        "User Output Alarm 5",
        "User Output Alarm 6",
        "User Output Alarm 7",
        "User Output Alarm 8"
    }

    Dim str411_ProgrammingLevel As String() = New String(3) {
        "Level 0 Password",
        "Level 1 Password",
        "Level 2 Password",
        "Level 3 Password"
    }

    Dim str124_GensetInput_FanStatusChange As String() = New String(1) {
        "Deactive",
        "Active"
    }

    Dim str124_ModeChange As String() = New String(1) {
        "Manuel Mode",
        "Auto Mode"
    }

    ''' <summary>
    ''' Thirty-three entries with an empty string at index 0, so the text for code n sits at index
    ''' n. str124_Alarms_Screen holds the same texts one index lower.
    ''' </summary>
    Dim str124_Alarms As String() = New String(32) {
        "",
        "Line Not 3 Phase",
        "1. Not 3 Phase",
        "L123 --> L231",
        "High Voltage",
        "Low Voltage",
        "High Frequency",
        "Low Frequency",
        "High Active Power",
        "Low Active Power",
        "Over Compensation",
        "Insufficient Compensation",
        "Cos Over Comp.",
        "Cos Insufficient Comp.",
        "High Current",
        "High THDV",
        "High THDI",
        "Deflect Ratio Relay",
        "Voltage Unbalance",
        "Current Unbalance",
        "Deflect Ratio TR.",
        "Deflect Ratio SVC",
        "Phase Sequence",
        "Capacitor Error",
        "High Temp.",
        "Temperature Rs.",
        "Low Temp.",
        "Temp. Sensor F.",
        "L123 --> L312",
        "Reserved Alarm 01",
        "Reserved Alarm 02",
        "Reserved Alarm 03",
        "Reserved Alarm 04"
    }

    ''' <summary>
    ''' Same 32 texts as str124_Alarms without its leading empty entry: entry k here equals entry k
    ''' + 1 there.
    ''' </summary>
    Dim str124_Alarms_Screen As String() = New String(31) {
        "Line Not 3 Phase",
        "1. Not 3 Phase",
        "L123 --> L231",
        "High Voltage",
        "Low Voltage",
        "High Frequency",
        "Low Frequency",
        "High Active Power",
        "Low Active Power",
        "Over Compensation",
        "Insufficient Compensation",
        "Cos Over Comp.",
        "Cos Insufficient Comp.",
        "High Current",
        "High THDV",
        "High THDI",
        "Deflect Ratio Relay",
        "Voltage Unbalance",
        "Current Unbalance",
        "Deflect Ratio TR.",
        "Deflect Ratio SVC",
        "Phase Sequence",
        "Capacitor Error",
        "High Temp.",
        "Temperature Rs.",
        "Low Temp.",
        "Temp. Sensor F.",
        "L123 --> L312",
        "Reserved Alarm 01",
        "Reserved Alarm 02",
        "Reserved Alarm 03",
        "Reserved Alarm 04"
    }

    ''' <summary>
    ''' Thirty-two entries, indexed by bit position 0-31 like the other alarm tables.
    ''' </summary>
    Dim str409Pro_Alarms As String() = New String(31) {
        "High Voltage",
        "Low Voltage",
        "High Frequency",
        "Low Frequency",
        "High Active Power",
        "Low Active Power",
        "Inductive Reactive Power",
        "Capacitive Reactive Power",
        "Inductive Power Factor",
        "Capacitive Power Factor",
        "High Current",
        "High THDV",
        "High THDI",
        "Voltage Unbalance",
        "Current Unbalance",
        "Phase Sequence",
        "Input 1 Alarm",
        "Input 2 Alarm",
        "Input 3 Alarm",
        "Input 4 Alarm",
        "SD Not Fat32",
        "High Neutral Current",
        "High Ground Current",
        "Panel Lock",
        "Reserved Alarm 01",
        "Reserved Alarm 02",
        "Reserved Alarm 03",
        "Reserved Alarm 04",
        "Reserved Alarm 05",
        "Reserved Alarm 06",
        "Reserved Alarm 07",
        "Reserved Alarm 08"
    }


    Dim str410_Warnings As String() = New String(0) {
        "High Ground Current"
    }

#End Region

#Region "Parameter Type"

    Private DK411_Measurments As Calculations

    ''' <summary>
    ''' P_R to P_T are signed Int32 and the cos fields are Short, while the other readings are
    ''' unsigned. Convert_MBUshortToInt32 and Convert_MBUshortToInt16 produce signed values of these
    ''' widths from registers.
    ''' </summary>
    Private Structure Calculations
        Public V_R_rms As UInt32
        Public V_S_rms As UInt32
        Public V_T_rms As UInt32
        Public V_RS_rms As UInt32
        Public V_ST_rms As UInt32
        Public V_TR_rms As UInt32
        Public I_R_rms As UInt32
        Public I_S_rms As UInt32
        Public I_T_rms As UInt32
        Public I_NM_rms As UInt32
        Public P_R As Int32
        Public P_S As Int32
        Public P_T As Int32
        Public MainTotalP As UInt32
        Public Q_R As UInt32
        Public Q_S As UInt32
        Public Q_T As UInt32
        Public MainTotalQ As UInt32
        Public S_R As UInt32
        Public S_S As UInt32
        Public S_T As UInt32
        Public MainTotalS As UInt32
        Public CosR As Short
        Public CosS As Short
        Public CosT As Short
        Public MainTotalCos As Short
        Public MainFreq As UInt16

    End Structure

#End Region

    Dim ScopeChannel As Integer = 0

#Region "Dialog Title Strings"
    Dim EvntSvFileTitle As String = "Events Save To File"
    Dim DtLgSvFileTitle As String = "Data Log Save To File"
#End Region

#Region "Events & Data Logs Variables"

    Dim FileSaveTime As DateTime
#End Region

#End Region

    '###########################################################################################################################

    Dim adr As UShort = 0
    ''' <summary>
    ''' Together with adr, these form the register window. Btn_Set_MB_Click sets it, ReadFromDevice
    ''' passes it to SetMBVars, and Button1_Click lists word * block values. All three start at 0,
    ''' so until the set button is used a listing shows nothing.
    ''' </summary>
    Dim word As Byte = 0
    Dim block As Byte = 0
#Region "UnLock the Device"
    ''' <summary>
    ''' Writes MBRegisterDataVar through Glb_WriteSingleRegister after SetMBVars(&amp;H4000,
    ''' &amp;H1, &amp;H1), then waits 100 ms whether or not the write succeeded. Returns 1 only when
    ''' the helper returned 1; any other result, or an exception, gives 0. WriteToDevice sends its
    ''' block write only when this returns 1.
    ''' </summary>
    Private Function UnLockDevCnfgRdPassWord() As Byte
        Dim num As Byte
        Try
            num = 0

            MBRegisterDataVar = 3282
            SetMBVars(&H4000, &H1, &H1)
            num = Glb_WriteSingleRegister()
            System.Threading.Thread.Sleep(100)

            If (num = 1) Then
                Return (1)
            Else
                Return (0)
            End If

        Catch exception1 As Exception
            If (False) Then
                MsgBox(("UnLockDevCnfgRdPassWord() : ---> " & exception1.Message),
 MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return (0)
        End Try
    End Function
#End Region

#Region "FindDevice"
    ''' <summary>
    ''' Reads three registers at &amp;H52BA, copies them into DevTypInfo and formats them. Register
    ''' 0 becomes four hex digits, register 2 gets one decimal place, and register 1 is divided by
    ''' 10. For registers {&amp;H1A2B, 23, 2} the text is "Device ID: 1A2B - HW Ver: 2.0 - SW Ver:
    ''' 2.3". A failed read, or a failure while copying or formatting, yields "Device Not Found"; an
    ''' exception outside the inner block yields an empty string.
    ''' </summary>
    Public Function FindDevice() As String
        Dim str As String
        Dim num As Double
        Dim num2 As Double
        Try
            str = ""
            ' The arguments are the address, word and block values, in the same order
            ' Btn_Set_MB_Click passes them: here three words in one block.
            SetMBVars(&H52BA, CByte(3), CByte(1))
            If (Glb_ReadHoldingRegister = 1) Then
                Try
                    DevTypInfo(0) = MBRdRegBuf(0)
                    DevTypInfo(1) = MBRdRegBuf(1)
                    DevTypInfo(2) = MBRdRegBuf(2)
                    str = ("Device ID: " & MBRdRegBuf(0).ToString("X4"))
                    ' Invariant culture keeps the decimal separator a dot whatever the machine
                    ' locale, so the text has the same form everywhere.
                    str = (str & " - HW Ver: " & MBRdRegBuf(2).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture))
                    num = CDbl(MBRdRegBuf(1))
                    num2 = (num / CDbl(10))
                    str = (str & " - SW Ver: " & num2.ToString("0.0", System.Globalization.CultureInfo.InvariantCulture))
                Catch exception1 As Exception
                    str = "Device Not Found"
                End Try
            Else
                str = "Device Not Found"
            End If
            Return str

        Catch exception2 As Exception
            If (False) Then
                MsgBox((" FindDevice()  : ---> " & exception2.Message),
      MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return ""
        End Try
    End Function
#End Region

#Region "Remote Connect - Global"

    ''' <summary>
    ''' Dispatches on ConnectionDataPack.ConnectionType to one connect routine. Each routine sets
    ''' FirstTimeDataReady when it goes on to probe. The check after the Select clears the flag
    ''' again when the connection is up with monitoring cancelled, so such a session ends with the
    ''' flag False.
    ''' </summary>
    Sub Remote_Connect()
        Select Case ConnectionDataPack.ConnectionType
            Case ConnectionTypes.TCPIP
                Remote_TCP_Connect()

            Case ConnectionTypes.SCADA
                Remote_SCADA_Connect()

            Case ConnectionTypes.USB
                Remote_USB_Connect()

            Case ConnectionTypes.SERIAL
                Remote_Serial_Connect()

            ' Unknown types (the connection types hold no modem) fall through with no connect or
            ' button change.
            Case Else

        End Select

        ' And on two Booleans evaluates both sides without short-circuiting; only the combination
        ' of connected and cancelled reaches the inner check.
        If ConnectStatus And ConnectionDataPack.CancelMonitoring Then
            If (FirstTimeDataReady) Then
                FirstTimeDataReady = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' With the connection up, this resets the request flag, sets the first-data flag, copies the
    ''' cancel setting and probes with FindDevice. InStr returns the match position, and any
    ''' non-zero position counts as True. A reply containing D410 therefore calls SetMainFrmBtn,
    ''' which the X4 format gives for an ID register of &amp;HD410. Any other reply, including
    ''' "Device Not Found", clears the form state. When not connected, the probe is skipped and the
    ''' state cleared.
    ''' </summary>
    Private Sub Remote_TCP_Connect()
        Dim Result As String
        If ConnectStatus Then

            RequestPending = False
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring

            Result = FindDevice()
            If InStr(Result, "D410") Then
                SetMainFrmBtn()

            Else
                ClrMainFrmBtn()
            End If
        Else
            ClrMainFrmBtn()

        End If
    End Sub

    ''' <summary>
    ''' Same flow as Remote_TCP_Connect: the flags are reset and the device probed only while
    ''' ConnectStatus is True.
    ''' </summary>
    Private Sub Remote_SCADA_Connect()
        Dim Result As String
        If ConnectStatus Then

            RequestPending = False
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring

            Result = FindDevice()
            If InStr(Result, "D410") Then
                SetMainFrmBtn()
            Else
                ClrMainFrmBtn()
            End If
        Else
            ClrMainFrmBtn()

        End If
    End Sub

    ''' <summary>
    ''' Same flow as Remote_TCP_Connect, gated on ConnectStatus.
    ''' </summary>
    Private Sub Remote_USB_Connect()
        Dim Result As String
        If ConnectStatus Then

            RequestPending = False
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring

            Result = FindDevice()
            If InStr(Result, "D410") Then
                SetMainFrmBtn()
            Else
                ClrMainFrmBtn()
            End If
        Else
            ClrMainFrmBtn()

        End If
    End Sub

    ''' <summary>
    ''' Unlike the other three routines, this one does not check ConnectStatus. It always resets the
    ''' flags and probes, and a probe that cannot read returns "Device Not Found", which leads to
    ''' ClrMainFrmBtn.
    ''' </summary>
    Private Sub Remote_Serial_Connect()
        Dim Result As String
        RequestPending = False
        FirstTimeDataReady = True
        bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring

        Result = FindDevice()
        If InStr(Result, "D410") Then
            SetMainFrmBtn()
        Else
            ClrMainFrmBtn()
        End If

    End Sub
#End Region

#Region "Enable/Disable Form Functions"
    Private Sub SetMainFrmBtn()
        If DeviceIsWriteable Then

        End If
    End Sub

    ''' <summary>
    ''' Sets the global SimButEnb flag to False. Every probe that fails, or finds no matching ID,
    ''' ends here.
    ''' </summary>
    Private Sub ClrMainFrmBtn()
        SimButEnb = False
    End Sub
#End Region

#Region "Timer Routines"

    Sub Form_StopPollTimer()

        If PollingTimer.Enabled Then
            PollingTimer.Stop()
            PollingTimer.Enabled = False
        End If

    End Sub

#End Region

#Region "Read From Device Function"
    ''' <summary>
    ''' Clears the receive buffer first, so values from an earlier read cannot survive into this
    ''' one. It then loads the adr/word/block window, reads, and on success unpacks the registers
    ''' into DK124_ConfigBuffer and derives the transformer ratios. On failure the buffer and ratios
    ''' keep their previous values and ParameterRead is not set. Any exception ends the method
    ''' without a message.
    ''' </summary>
    Private Sub ReadFromDevice()
        Dim res As Integer
        Try

            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
            SetMBVars(adr, word, block)
            ReadSequenceSuccesfullyDone = False
            res = Glb_ReadHoldingRegister()

            If res = 1 Then
                If Not (IsDisposed) Then

                End If


                ' Unpacks the whole 4096-byte buffer from MBRdRegBuf, not only word * block
                ' registers. Bytes past the read window therefore come from registers zeroed by
                ' the clear above.
                ConvertParametersToByte()


                CurrTrfRatio = bytesToInt(DK124_ConfigBuffer(138), DK124_ConfigBuffer(139))
                VoltTrfRatio = bytesToInt(DK124_ConfigBuffer(140), DK124_ConfigBuffer(141))
                ' The division yields a Double, and assigning it to an Integer rounds half to
                ' even. For example, VoltTrfRatio 45 and CurrTrfRatio 3 give 13.5, which is stored
                ' as 14.
                ActRatio = VoltTrfRatio * CurrTrfRatio / 10
                ParameterRead = True

            Else
                    If Not (IsDisposed) Then

                    End If
            End If

        Catch ex As Exception
            Dim Ret As Boolean
            Ret = False

            If Ret Then
                MessageBox.Show("frmGlobalMain_410/ReadFromDevice() -->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub
#End Region

#Region "Write To Device Function"
    ''' <summary>
    ''' Sends the unlock write and repacks the whole buffer into MBWrRegBuf. Only when the unlock
    ''' returned 1 does it send the block write with window (&amp;H20, &amp;H3C, &amp;H8). The
    ''' buffer must already hold the control values that the SaveParameterToBuffer_* routines
    ''' encode. The 5-second pause runs on every call, including after a failed unlock, and blocks
    ''' the calling thread.
    ''' </summary>
    Private Sub WriteToDevice()
        Dim res As Integer
        res = UnLockDevCnfgRdPassWord()

        ' Packing happens before the unlock result is tested, so MBWrRegBuf is refreshed even when
        ' nothing is written.
        ConvertParametersToInt()

        If res = 1 Then
            SetMBVars(&H20, &H3C, &H8)
            ReadSequenceSuccesfullyDone = False
            res = Glb_WriteMultiRegister()

            If res = 1 Then

            Else

            End If
        End If

        Threading.Thread.Sleep(5000)

    End Sub

#End Region


#Region "Load From Buffer Routine"

#Region "Load Config Parameter All Type"
    ''' <summary>
    ''' Decodes a 10-byte record at the row's offset: a UInt16 function index at +0, then a signed
    ''' 32-bit minimum at +2 and maximum at +6, each low byte first. The current transformer ratios
    ''' go to the control before the values, with the voltage ratio divided by 10.
    ''' SaveParameterToBuffer_OC writes the same layout.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_OC(ByVal control As Control)

        Dim AnlgOtpt As DK_AnalogOutputs_DK410
        Try
            AnlgOtpt = CType(control, DK_AnalogOutputs_DK410)
            For Each dr As DataRow In DT_ParameterControls.Rows
                ' If key is found save the value 
                If dr(7) = control.Name Then
                    Dim index As Integer = dr(1)
                    Dim FunctionIndex As UInt16 = BytesToUshort(DK124_ConfigBuffer(index), DK124_ConfigBuffer(index + 1))
                    Dim Min As Int32 = BytesToSignedInt32(DK124_ConfigBuffer(index + 2), DK124_ConfigBuffer(index + 3), DK124_ConfigBuffer(index + 4), DK124_ConfigBuffer(index + 5))
                    Dim Max As Int32 = BytesToSignedInt32(DK124_ConfigBuffer(index + 6), DK124_ConfigBuffer(index + 7), DK124_ConfigBuffer(index + 8), DK124_ConfigBuffer(index + 9))
                    AnlgOtpt.GetSetCurrTrfRatio = CurrTrfRatio
                    AnlgOtpt.GetSetVoltTrfRatio = VoltTrfRatio / 10
                    AnlgOtpt.GetSetFnctIndex = FunctionIndex
                    Dim tmp As Decimal = AnlgOtpt.GetSetMinValue
                    Dim tmp2 As Decimal = AnlgOtpt.GetSetMaxValue

                    AnlgOtpt.GetSetMaxValue = Max
                    AnlgOtpt.GetSetMinValue = Min

                End If
            Next
        Catch ex As Exception
            Dim Ret As Boolean
            Ret = False
            If Ret Then
                MessageBox.Show("frmGlobalMain_410/LoadParameterFromBuffer_OC() -->" & vbCrLf & control.Name & vbCrLf &
                ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reads a UInt16 function index at the row's offset, low byte first, and hands it to the
    ''' control. When the control then reports a selected input string i of 0 or more, this reads a
    ''' 22-byte name. The name starts at the address GetParameterAddress gives for the second
    ''' comma-separated field of column 0, plus i * 22. With address 500 and i = 2, bytes 544-565
    ''' become the 22 chars, each byte giving the char with the same code.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_IC(ByVal control As Control)

        Dim Inpt_Cntrl As DK_InputController410

        Try
            Inpt_Cntrl = CType(control, DK_InputController410)
            For Each dr As DataRow In DT_ParameterControls.Rows
                ' If key is found save the value 
                If dr(7) = control.Name Then
                    If dr(1).ToString = "198" Then
                        Dim settmp As Boolean
                        settmp = True
                    End If
                    Dim parametername As String() = dr(0).ToString.Split(New Char() {","c})
                    Dim index As Integer = dr(1)
                    ' parametername(1) requires a comma in column 0; without one the index throws,
                    ' and the Catch ends the loop over the remaining rows.
                    Dim param_addr As Integer = GetParameterAddress(parametername(1))

                    Dim FnctIndexDSD As UInt16 = Convert.ToUInt16(DK124_ConfigBuffer(index))
                    Dim FnctIndexDSU As UInt16 = Convert.ToUInt16(DK124_ConfigBuffer(index + 1)) << 8
                    Dim FnctIndex As UInt16 = FnctIndexDSD Or FnctIndexDSU
                    Inpt_Cntrl.ReadParamterConfigValue = FnctIndex

                    Dim i As Integer = Inpt_Cntrl.IsInputStringSelected
                    If i > -1 Then                        
                        param_addr = param_addr + (i * 22)
                        Dim strtmp As Char() = New Char(21) {}
                        For j = 0 To 21
                            strtmp(j) = ChrW(DK124_ConfigBuffer(param_addr + j))
                        Next
                        Inpt_Cntrl.GetUserString = strtmp
                    End If

                End If
            Next
        Catch ex As Exception
            Dim Ret As Boolean
            Ret = False
            If Ret Then
                MessageBox.Show("frmGlobalMain_410/LoadParameterFromBuffer_IC()-->" & vbCrLf &
                ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Copies the 48 bytes at offsets index + 1 through index + 48 into an Integer array for the
    ''' control; the byte at index itself is not read. With index 300, bytes 301-348 are used.
    ''' SaveParameterToBuffer_USS writes the same range back.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_USS(ByVal control As Control)

        Dim Src_SctSelct As DK_ScreenSelection
        Dim iParamIndex, iParamAddress As Integer
        Dim iValue() As Integer
        Dim i As Integer

        Try
            Src_SctSelct = CType(control, DK_ScreenSelection)
            For Each dr As DataRow In DT_ParameterControls.Rows
                ' If key is found save the value 
                If dr(7) = control.Name Then

                    iParamIndex = dr(1)
                    ReDim iValue(47)

                    i = 0
                    For iParamAddress = (iParamIndex + 1) To ((iParamIndex + 1) + 47)
                        iValue(i) = DK124_ConfigBuffer(iParamAddress)
                        i = i + 1
                    Next
                    Src_SctSelct.ReadParameterValue2 = iValue
                End If
            Next
        Catch ex As Exception
            Dim Ret As Boolean
            Ret = False
            If Ret Then
                MessageBox.Show("frmGlobalMain_410/LoadParameterFromBuffer_USS() -->" & vbCrLf &
                ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Same 48-byte layout as LoadParameterFromBuffer_USS, for a DK_ScreenSelection_124 control.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_USS_124(ByVal control As Control)

        Dim Src_SctSelct As DK_ScreenSelection_124
        Dim iParamIndex, iParamAddress As Integer
        Dim iValue() As Integer
        Dim i As Integer

        Try
            Src_SctSelct = CType(control, DK_ScreenSelection_124)
            For Each dr As DataRow In DT_ParameterControls.Rows
                ' If key is found save the value 
                If dr(7) = control.Name Then

                    iParamIndex = dr(1)
                    ReDim iValue(47)

                    i = 0
                    For iParamAddress = (iParamIndex + 1) To ((iParamIndex + 1) + 47)
                        iValue(i) = DK124_ConfigBuffer(iParamAddress)
                        i = i + 1
                    Next
                    Src_SctSelct.ReadParameterValue2 = iValue
                End If
            Next
        Catch ex As Exception
            Dim Ret As Boolean
            Ret = False
            If Ret Then
                MessageBox.Show("frmGlobalMain_410/LoadParameterFromBuffer_USS_124() -->" & vbCrLf &
                ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Passes the four bytes at index through index + 3 to the control unchanged and in buffer
    ''' order; SaveParameterToBuffer_ISC writes them back in the same order.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_ISC(ByVal control As Control)

        Dim DK_IP As DK_IPSelectControl
        Dim iParamIndex As Integer
        Dim bVal() As Byte
        Try
            DK_IP = CType(control, DK_IPSelectControl)
            For Each dr As DataRow In DT_ParameterControls.Rows
                ' If key is found save the value 
                If dr(7) = control.Name Then
                    iParamIndex = dr(1)
                    ReDim bVal(3)
                    bVal(0) = DK124_ConfigBuffer(iParamIndex)
                    bVal(1) = DK124_ConfigBuffer(iParamIndex + 1)
                    bVal(2) = DK124_ConfigBuffer(iParamIndex + 2)
                    bVal(3) = DK124_ConfigBuffer(iParamIndex + 3)
                    DK_IP.ByteValue = bVal
                End If
            Next
        Catch ex As Exception
            Dim Ret As Boolean
            Ret = False
            If Ret Then
                MessageBox.Show("frmGlobalMain_410/LoadParameterFromBuffer_ISC() -->" & vbCrLf &
                ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Reads a single byte or a little-endian word, depending on the row's type, and then maps it.
    ''' The cast and the buffer reads sit outside the Try, so their exceptions leave this method;
    ''' only the ReadValue assignment is guarded.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CC(ByVal control As Control)

        Dim cmbBx As DK_ComboControl
        Dim value As Integer
        cmbBx = CType(control, DK_ComboControl)
        For Each dr As DataRow In DT_ParameterControls.Rows
            ' If key is found save the value 
            If dr(7) = cmbBx.Name Then
                Dim index As Integer = dr(1)
                If dr(2) = "BYTE" Then
                    ' A BYTE row takes the single byte at index, where SaveParameterToBuffer_CC
                    ' writes it, rather than a 16-bit word at index and index + 1.
                    value = DK124_ConfigBuffer(index)
                Else
                    value = bytesToInt(DK124_ConfigBuffer(index), DK124_ConfigBuffer(index + 1))
                End If
                Try
                    ' For rows whose column 6 is ComboControlTemp, words above 60000 are read as
                    ' negatives: 65526 gives -10 and 60001 gives -5535, while 60000 stays
                    ' positive.
                    If dr(6) = "ComboControlTemp" And value > 60000 Then
                        cmbBx.ReadValue = value - 65536
                    ElseIf (dr(4) = "Target Cos pf1" Or dr(4) = "Target Cos pf2") Then
                        ' For the two Target Cos rows, raw values above 199 gain 600 and the rest
                        ' lose 999. So 200 gives 800, 199 gives -800 and 0 gives -999;
                        ' SaveParameterToBuffer_CC reverses this.
                        If value > 199 Then
                            value += 600
                        Else
                            value -= 999
                        End If
                        cmbBx.ReadValue = value
                    Else
                        cmbBx.ReadValue = value
                    End If
                Catch ex As Exception
                    Dim Ret As Boolean
                    Ret = False
                    If Ret Then
                        MessageBox.Show(dr(4) + ":  " + ex.Message)
                    End If
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads an unsigned little-endian word in the range 0-65535, with no sign handling, unlike the
    ''' temperature path of LoadParameterFromBuffer_CC.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_NC(ByVal control As Control)

        Dim NmrcCntr As DK_NumericUpDown
        Try
            NmrcCntr = CType(control, DK_NumericUpDown)
            For Each dr As DataRow In DT_ParameterControls.Rows
                ' If key is found save the value 
                If dr(7) = NmrcCntr.Name Then
                    Dim index As Integer = dr(1)
                    Dim value As Integer
                    value = bytesToInt(DK124_ConfigBuffer(index), DK124_ConfigBuffer(index + 1))
                    NmrcCntr.ReadValue = value
                End If
            Next
        Catch ex As Exception
            Dim Ret As Boolean
            Ret = False
            If Ret Then
                MessageBox.Show("frmGlobalMain_410/LoadParameterFromBuffer_NC() -->" & vbCrLf &
                ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' For a type tag containing BIT, GetBitValue turns the exact tag, such as _BIT3d, into a bit
    ''' number. The control then gets 0 or 1 from that bit of the word at the offset: a word of
    ''' &amp;H0008 with _BIT3d gives 1. Other rows get the whole little-endian word.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CK(ByVal control As Control)

        Dim ChkBx As DK_CheckBox

        Try
            ChkBx = CType(control, DK_CheckBox)
            For Each dr As DataRow In DT_ParameterControls.Rows
                ' If key is found save the value 
                If dr(7) = ChkBx.Name Then
                    Dim index As Integer = dr(1)
                    If dr(2).ToString.Contains("BIT") Then
                        Dim bitstr As String = dr(2)
                        Dim bitnbr As Integer = CInt(GetBitValue(bitstr))
                        Dim tmp As UInt16 = BytesToUshort(DK124_ConfigBuffer(index), DK124_ConfigBuffer(index + 1))
                        Dim bitVal As Integer = GetBitParameterValue(tmp, bitnbr)
                        ChkBx.ParameterValue = bitVal
                    Else
                        Dim value As Integer
                        value = bytesToInt(DK124_ConfigBuffer(index), DK124_ConfigBuffer(index + 1))
                        ChkBx.ParameterValue = value
                    End If
                End If
            Next
        Catch ex As Exception
            Dim Ret As Boolean
            Ret = False
            If Ret Then
                MessageBox.Show("frmGlobalMain_410/LoadParameterFromBuffer_CK() -->" & vbCrLf &
                ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same BIT and whole-word decoding as LoadParameterFromBuffer_CK, for a DK_ComboBox. The value
    ''' starts at 0 and is always assigned when the row matches.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CB(ByVal control As Control)

        Dim CmbBx As DK_ComboBox

        Try
            CmbBx = CType(control, DK_ComboBox)
            For Each dr As DataRow In DT_ParameterControls.Rows
                ' If key is found save the value 
                If dr(7) = CmbBx.Name Then
                    Dim index As Integer = dr(1)
                    Dim value As Integer = 0
                    If dr(2).ToString.Contains("BIT") Then
                        Dim bitstr As String = dr(2)
                        Dim bitnbr As Integer = CInt(GetBitValue(bitstr))
                        Dim tmp As UInt16 = BytesToUshort(DK124_ConfigBuffer(index), DK124_ConfigBuffer(index + 1))
                        value = GetBitParameterValue(tmp, bitnbr)
                    Else
                        value = bytesToInt(DK124_ConfigBuffer(index), DK124_ConfigBuffer(index + 1))
                    End If
                    CmbBx.ReadValue = value
                End If
            Next
        Catch ex As Exception
            Dim Ret As Boolean
            Ret = False
            If Ret Then
                MessageBox.Show("frmGlobalMain_410Pro/LoadParameterFromBuffer_CB()-->" & vbCrLf &
                ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If
        End Try
    End Sub

    ''' <summary>
    ''' Loads only rows whose type contains _BX_CHAR. Column 9 gives the byte count, and the bytes
    ''' from the offset become a string one char per byte, with no byte-pair swap.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_MK(ByVal control As Control)

        Dim dkMsk As DK_MaskedBoxControl

        Try
            dkMsk = CType(control, DK_MaskedBoxControl)
            For Each dr As DataRow In DT_ParameterControls.Rows
                ' If key is found save the value 
                If dr(7) = dkMsk.Name Then
                    Dim index As Integer = dr(1)
                    Dim tmpval(dr(9) - 1) As Byte
                    If dr(2).ToString.Contains("_BX_CHAR") Then
                        Dim strVal As String = ""
                        strVal = GetCharArrayFromBuffer(DK124_ConfigBuffer, index, dr(9))
                        dkMsk.ReadValue = strVal
                    End If
                End If
            Next
        Catch ex As Exception
            Dim Ret As Boolean
            Ret = False
            If Ret Then
                MessageBox.Show("frmGlobalMain_410/LoadParameterFromBuffer_MK() -->" & vbCrLf &
                ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

#End Region

#End Region

#Region "Save To Buffer Routine"

#Region "Save Config Parameter All Type"

    ''' <summary>
    ''' Builds the 10-byte record that LoadParameterFromBuffer_OC reads and copies it to index
    ''' through index + 9. It holds the function index low then high, then the minimum and the
    ''' maximum as four little-endian bytes each. DecimalToByte rounds to an integer and keeps the
    ''' low 32 bits, so a minimum of -5 is stored as FB FF FF FF and reads back as -5.
    ''' </summary>
    Private Sub SaveParameterToBuffer_OC(ByVal control As Control)
        Dim AnlgOtpt As DK_AnalogOutputs_DK410
        Try
            AnlgOtpt = CType(control, DK_AnalogOutputs_DK410)
            For Each dr As DataRow In DT_ParameterControls.Rows
                If dr(7) = control.Name Then
                    Dim value() As Byte
                    ReDim value(9)

                    Dim index As Integer = dr(1)
                    Dim tmpVal1 As UInt16
                    Dim tmpVal2 As Decimal
                    Dim tmpVal3 As Decimal
                    Dim tmpVal4() As Byte
                    Dim tmpVal5() As Byte
                    tmpVal1 = AnlgOtpt.GetSetFnctIndex
                    tmpVal4 = UShortToByte(tmpVal1)
                    value(0) = tmpVal4(0)
                    value(1) = tmpVal4(1)

                    tmpVal2 = AnlgOtpt.GetSetMinValue
                    tmpVal5 = DecimalToByte(tmpVal2)
                    value(2) = tmpVal5(0)
                    value(3) = tmpVal5(1)
                    value(4) = tmpVal5(2)
                    value(5) = tmpVal5(3)

                    tmpVal3 = AnlgOtpt.GetSetMaxValue
                    tmpVal5 = DecimalToByte(tmpVal3)
                    value(6) = tmpVal5(0)
                    value(7) = tmpVal5(1)
                    value(8) = tmpVal5(2)
                    value(9) = tmpVal5(3)

                    For i = 0 To value.Length - 1
                        DK124_ConfigBuffer(index + i) = value(i)
                    Next i
                End If
            Next
        Catch ex As Exception
            Dim Ret As Boolean
            Ret = False
            If Ret Then
                MessageBox.Show("frmGlobalMain_410/SaveParameterToBuffer_OC() -->" & vbCrLf &
                ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Writes the function index low byte first at index and index + 1. When the control reports a
    ''' selected string i, it then writes the string's chars at the address found through column 0
    ''' plus i * 22. The number of bytes written is the char array's length, so a shorter array
    ''' leaves the rest of the 22-byte slot as it was. A char code above 255 makes CByte throw, and
    ''' the Catch ends the loop.
    ''' </summary>
    Private Sub SaveParameterToBuffer_IC(ByVal control As Control)

        Dim Inpt_Cntrl As DK_InputController410
        Try

            Inpt_Cntrl = CType(control, DK_InputController410)
            For Each dr As DataRow In DT_ParameterControls.Rows
                If dr(7) = control.Name Then
                    Dim parameters As String() = dr(0).ToString.Split(New Char() {","c})
                    Dim index As Integer = dr(1)
                    Dim param_addr As Integer = GetParameterAddress(parameters(1))
                    Dim FnctIndex As UInt16 = Inpt_Cntrl.ReadParamterConfigValue
                    Dim FnctIndexDSD As Byte = FnctIndex And &HFF
                    Dim FnctIndexDSU As Byte = (FnctIndex >> 8) And &HFF

                    DK124_ConfigBuffer(index) = FnctIndexDSD
                    DK124_ConfigBuffer(index + 1) = FnctIndexDSU
                    Dim i As Integer = Inpt_Cntrl.IsInputStringSelected
                    If i > -1 Then
                        param_addr = param_addr + (i * 22)
                        Dim strtmp As Char() = Inpt_Cntrl.GetUserString

                        For j = 0 To strtmp.Length - 1
                            DK124_ConfigBuffer(param_addr + j) = CByte(AscW(strtmp(j)))
                        Next
                    End If


                End If
            Next
        Catch ex As Exception
            Dim Ret As Boolean
            Ret = False
            If Ret Then
                MessageBox.Show("frmGlobalMain_410/SaveParameterToBuffer_IC() -->" & vbCrLf &
                ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Writes 48 control values to index + 1 through index + 48. Assigning an Integer to a Byte
    ''' throws for values outside 0-255, and the Catch then skips the remaining rows. The control's
    ''' array needs at least 48 elements.
    ''' </summary>
    Private Sub SaveParameterToBuffer_USS(ByVal control As Control)

        Dim Src_SctSelct As DK_ScreenSelection
        Dim iParamIndex As Integer
        Dim i As Integer
        Dim iValue() As Integer


        Try
            Src_SctSelct = CType(control, DK_ScreenSelection)
            For Each dr As DataRow In DT_ParameterControls.Rows
                If dr(7) = control.Name Then
                    iParamIndex = dr(1)
                    iValue = Src_SctSelct.ReadParameterValue2
                    For i = 0 To 47
                        DK124_ConfigBuffer(iParamIndex + 1 + i) = iValue(i)
                    Next i
                End If
            Next
        Catch ex As Exception
            Dim Ret As Boolean
            Ret = False
            If Ret Then
                MessageBox.Show("frmGlobalMain_410/SaveParameterToBuffer_USS() -->" & vbCrLf &
                ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same 48-byte write as SaveParameterToBuffer_USS, for a DK_ScreenSelection_124 control.
    ''' </summary>
    Private Sub SaveParameterToBuffer_USS_124(ByVal control As Control)

        Dim Src_SctSelct As DK_ScreenSelection_124
        Dim iParamIndex As Integer
        Dim i As Integer
        Dim iValue() As Integer


        Try
            Src_SctSelct = CType(control, DK_ScreenSelection_124)
            For Each dr As DataRow In DT_ParameterControls.Rows
                If dr(7) = control.Name Then
                    iParamIndex = dr(1)
                    iValue = Src_SctSelct.ReadParameterValue2
                    For i = 0 To 47
                        DK124_ConfigBuffer(iParamIndex + 1 + i) = iValue(i)
                    Next i
                End If
            Next
        Catch ex As Exception
            Dim Ret As Boolean
            Ret = False
            If Ret Then
                MessageBox.Show("frmGlobalMain_410/SaveParameterToBuffer_USS_124() -->" & vbCrLf &
                ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Inverts the Target Cos mapping of the load: values of 800 and above lose 600 (800 gives
    ''' 200), and values of -800 and below gain 999 (-800 gives 199). A value strictly between -800
    ''' and 800 matches neither branch and leaves the new two-byte array at zero. Other rows store
    ''' ReadValue as a word. IntToByte keeps its low 16 bits, so -10 becomes F6 FF, which the
    ''' temperature path of the load turns back into -10. Two bytes are written for every row.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CC(ByVal control As Control)

        Dim CmbBx As DK_ComboControl
        Try
            CmbBx = CType(control, DK_ComboControl)
            For Each dr As DataRow In DT_ParameterControls.Rows
                If dr(7) = CmbBx.Name Then
                    Dim index As Integer = dr(1)
                    Dim value(1) As Byte
                    If (dr(4) = "Target Cos pf1" Or dr(4) = "Target Cos pf2") Then
                        If CmbBx.ReadValue >= 800 Then
                            value = IntToByte(CmbBx.ReadValue - 600)
                        ElseIf CmbBx.ReadValue <= -800 Then
                            value = IntToByte(CmbBx.ReadValue + 999)
                        End If
                    Else
                        value = IntToByte(CmbBx.ReadValue)
                    End If

                    DK124_ConfigBuffer(index) = value(0)
                    DK124_ConfigBuffer(index + 1) = value(1)
                End If
            Next
        Catch ex As Exception
            Dim Ret As Boolean
            Ret = False
            If Ret Then
                MessageBox.Show("frmGlobalMain_410/SaveParameterToBuffer_CC() -->" & vbCrLf &
                ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' ByteValue must hold at least four bytes; they land at index through index + 3 in array
    ''' order.
    ''' </summary>
    Private Sub SaveParameterToBuffer_ISC(ByVal control As Control)

        Dim DK_IP As DK_IPSelectControl
        Dim iParamIndex As Integer
        Dim bVal() As Byte

        Try
            DK_IP = CType(control, DK_IPSelectControl)
            For Each dr As DataRow In DT_ParameterControls.Rows
                ' If key is found save the value 
                If dr(7) = control.Name Then
                    iParamIndex = dr(1)
                    bVal = DK_IP.ByteValue
                    DK124_ConfigBuffer(iParamIndex) = bVal(0)
                    DK124_ConfigBuffer(iParamIndex + 1) = bVal(1)
                    DK124_ConfigBuffer(iParamIndex + 2) = bVal(2)
                    DK124_ConfigBuffer(iParamIndex + 3) = bVal(3)
                End If
            Next
        Catch ex As Exception
            Dim Ret As Boolean
            Ret = False
            If Ret Then
                MessageBox.Show("frmGlobalMain_410/SaveParameterToBuffer_ISC() -->" & vbCrLf &
                ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' IntToByte keeps only the low 16 bits, so 70000 is stored as 4464, and the load then reads
    ''' back 4464.
    ''' </summary>
    Private Sub SaveParameterToBuffer_NC(ByVal control As Control)

        Dim NmrcCntr As DK_NumericUpDown

        Try
            NmrcCntr = CType(control, DK_NumericUpDown)
            For Each dr As DataRow In DT_ParameterControls.Rows
                ' If key is found save the value 
                If dr(7) = NmrcCntr.Name Then
                    Dim index As Integer = dr(1)
                    Dim value(1) As Byte
                    value = IntToByte(NmrcCntr.ReadValue)
                    DK124_ConfigBuffer(index) = value(0)
                    DK124_ConfigBuffer(index + 1) = value(1)
                End If
            Next
        Catch ex As Exception
            Dim Ret As Boolean
            Ret = False
            If Ret Then
                MessageBox.Show("frmGlobalMain_410/SaveParameterToBuffer_NC() -->" & vbCrLf &
                ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' For BIT rows, the word at the offset is read, one bit is changed by SetClearBIT, and the
    ''' word is written back. Rows that share an offset with different bit tags therefore each
    ''' change only their own bit: &amp;H0005 with _BIT1d and value 1 becomes &amp;H0007. Non-BIT
    ''' rows overwrite the whole word.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CK(ByVal control As Control)

        Dim ChkBx As DK_CheckBox

        Try
            ChkBx = CType(control, DK_CheckBox)
            For Each dr As DataRow In DT_ParameterControls.Rows
                ' If key is found save the value 
                If dr(7) = ChkBx.Name Then
                    Dim index As Integer = dr(1)
                    If dr(2).ToString.Contains("BIT") Then
                        Dim bitstr As String = dr(2)
                        Dim bitnbr As Integer = GetBitValue(bitstr)
                        Dim bitVal As Integer = ChkBx.ParameterValue
                        Dim tmp As UInt16 = BytesToUshort(DK124_ConfigBuffer(index), DK124_ConfigBuffer(index + 1))
                        SetClearBIT(tmp, bitVal, bitnbr)
                        Dim tmp1() As Byte = IntToByte(tmp)
                        DK124_ConfigBuffer(index) = tmp1(0)
                        DK124_ConfigBuffer(index + 1) = tmp1(1)
                    Else
                        Dim value() As Byte
                        value = IntToByte(ChkBx.ParameterValue)
                        DK124_ConfigBuffer(index) = value(0)
                        DK124_ConfigBuffer(index + 1) = value(1)
                    End If
                End If
            Next
        Catch ex As Exception
            Dim Ret As Boolean
            Ret = False
            If Ret Then
                MessageBox.Show("frmGlobalMain_410/SaveParameterToBuffer_CK() -->" & vbCrLf &
                ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same read-modify-write of a single bit as SaveParameterToBuffer_CK: a positive ReadValue
    ''' sets the bit, while zero or a negative value clears it.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CB(ByVal control As Control)

        Dim CmbBx As DK_ComboBox

        Try
            CmbBx = CType(control, DK_ComboBox)
            For Each dr As DataRow In DT_ParameterControls.Rows
                ' If key is found save the value 
                If dr(7) = CmbBx.Name Then
                    Dim index As Integer = dr(1)
                    If dr(2).ToString.Contains("BIT") Then
                        Dim bitstr As String = dr(2)
                        Dim bitnbr As Integer = CInt(GetBitValue(bitstr))
                        Dim value As Integer = CmbBx.ReadValue
                        Dim tmp As UInt16 = BytesToUshort(DK124_ConfigBuffer(index), DK124_ConfigBuffer(index + 1))
                        SetClearBIT(tmp, value, bitnbr)
                        Dim tmp1() As Byte = IntToByte(tmp)
                        DK124_ConfigBuffer(index) = tmp1(0)
                        DK124_ConfigBuffer(index + 1) = tmp1(1)
                    Else
                        Dim value() As Byte
                        value = IntToByte(CmbBx.ReadValue)
                        DK124_ConfigBuffer(index) = value(0)
                        DK124_ConfigBuffer(index + 1) = value(1)
                    End If
                End If
            Next
        Catch ex As Exception
            Dim Ret As Boolean
            Ret = False
            If Ret Then
                MessageBox.Show("frmGlobalMain_410/SaveParameterToBuffer_CB() -->" & vbCrLf &
                ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Writes the control's string one byte per char from the offset, then pads with '-' up to the
    ''' column 9 length, so with length 8 "AB12" is stored as AB12----. A string longer than column
    ''' 9 throws at its first extra char, after the earlier bytes are already written, and the Catch
    ''' ends the loop. Only _BX_CHAR rows are written.
    ''' </summary>
    Private Sub SaveParameterFromBuffer_MK(ByVal control As Control)

        Dim dkMsk As DK_MaskedBoxControl
        Try
            dkMsk = CType(control, DK_MaskedBoxControl)
            For Each dr As DataRow In DT_ParameterControls.Rows
                ' If key is found save the value 
                If dr(7) = dkMsk.Name Then
                    Dim index As Integer = dr(1)
                    Dim tmpval(dr(9) - 1) As Byte
                    Dim i, j As Integer
                    If dr(2).ToString.Contains("_BX_CHAR") Then
                        Dim valueStr As String = dkMsk.ReadValue
                        Dim tmpval1(tmpval.Length - 1) As Char


                        For i = 0 To (valueStr.Length - 1)
                            tmpval1(i) = valueStr(i)
                            DK124_ConfigBuffer(index + i) = CByte(AscW(tmpval1(i)))
                        Next

                        For j = valueStr.Length To (tmpval.Length - 1)
                            tmpval1(j) = "-"c
                            DK124_ConfigBuffer(index + j) = CByte(AscW(tmpval1(j)))
                        Next


                    End If
                End If
            Next
        Catch ex As Exception
            Dim Ret As Boolean
            Ret = False
            If Ret Then
                MessageBox.Show("frmGlobalMain_410/SaveParameterFromBuffer_MK() -->" & vbCrLf &
                ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

#End Region

#End Region

#Region "Alling Char Routines"

    ''' <summary>
    ''' Reads chars with each byte pair swapped. A char at an even absolute position comes from the
    ''' next byte, and one at an odd position from the previous byte. With addr 10 and length 4, the
    ''' chars come from bytes 11, 10, 13 and 12. When the last position is even, the byte after it
    ''' is read, so the array must extend that far.
    ''' </summary>
    Private Function AlignReadChar(ByRef sourceArry() As Byte, addr As Integer, length As Integer) As Char()
        Dim tmpCharArray(length - 1) As Char
        Dim i As Integer
        For i = 0 To (length - 1)
            If (addr + i) Mod 2 = 0 Then
                tmpCharArray(i) = ChrW(sourceArry(addr + i + 1))
            Else
                tmpCharArray(i) = ChrW(sourceArry(addr + i - 1))
            End If
        Next
        Return tmpCharArray
    End Function

    ''' <summary>
    ''' Inverse of AlignReadChar: char i goes to the partner byte of position addr + i, so writing a
    ''' range and then reading it returns the same chars. charArry needs at least Length elements,
    ''' each with a code of 0-255.
    ''' </summary>
    Private Sub AllignWriteChar(ByRef sourceArry() As Byte, ByVal charArry() As Char, addr As Integer, Length As Integer)
        Dim i As Integer
        For i = 0 To (Length - 1)
            If (addr + i) Mod 2 = 0 Then
                sourceArry(addr + i + 1) = CByte(AscW(charArry(i)))
            Else
                sourceArry(addr + i - 1) = CByte(AscW(charArry(i)))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds the string one byte per char in buffer order, without AlignReadChar's pair swap;
    ''' LoadParameterFromBuffer_MK uses it. A zero byte becomes a NUL char inside the string, not a
    ''' terminator.
    ''' </summary>
    Private Function GetCharArrayFromBuffer(ByRef sourceArry() As Byte, addr As Integer, Length As Integer) As String
        Dim tmp As String = ""
        Dim i As Integer
        For i = 0 To (Length - 1)
            tmp = tmp & CStr(ChrW(sourceArry(addr + i)))
        Next
        Return tmp
    End Function

#End Region

#Region "Convert Parametrs To byte Routine"

    ''' <summary>
    ''' Unpacks 2048 registers, half the buffer's byte count, from MBRdRegBuf. Register i gives its
    ''' low half to byte 2i and its high half to byte 2i + 1, so &amp;H1234 gives &amp;H34 then
    ''' &amp;H12. MBRdRegBuf needs at least 2048 elements.
    ''' </summary>
    Private Sub ConvertParametersToByte()
        Dim i, j As Integer
        j = 0

        ' Length / 2 is a Double division giving 2048.0, so Convert.ToInt32 turns the bound back
        ' into the Integer 2047.
        For i = 0 To Convert.ToInt32((DK124_ConfigBuffer.Length / 2) - 1)

            DK124_ConfigBuffer((i * 2) + 1) = CType((CType(MBRdRegBuf(i), UInt16) >> 8), Byte)
            DK124_ConfigBuffer(i * 2) = CType((CType(MBRdRegBuf(i), UInt16) And &HFF), Byte)

            j = i
        Next
        i = 0
    End Sub

    Private Sub ConvertParametersToByte_2()
        Dim i, j As Integer
        j = 0

    End Sub

    ''' <summary>
    ''' Inverse of ConvertParametersToByte for all 2048 registers: byte 2i + 1 becomes the high half
    ''' and byte 2i the low half of register i. Registers whose bytes were not changed since the
    ''' read go back exactly as they were read.
    ''' </summary>
    Private Sub ConvertParametersToInt()
        Dim i As Integer
        For i = 0 To Convert.ToInt32((DK124_ConfigBuffer.Length / 2) - 1)
            MBWrRegBuf(i) = (Convert.ToUInt16(CType(Convert.ToUInt16(DK124_ConfigBuffer((i * 2) + 1)) << 8, UInt16)) Or Convert.ToUInt16(CType(DK124_ConfigBuffer(i * 2), UInt16)))
        Next

    End Sub

    ''' <summary>
    ''' Copies UBound(RdReg) + 1 elements, so WrReg must be at least as long as RdReg.
    ''' </summary>
    Private Sub MoveReadRegToWriteReg(ByRef RdReg() As UInt16, ByRef WrReg() As UInt16)
        Dim i As Integer
        Dim RdRegLen As Integer
        RdRegLen = UBound(RdReg)

        For i = 0 To RdRegLen
            WrReg(i) = RdReg(i)
        Next

    End Sub

    ''' <summary>
    ''' Any positive setVal sets the bit, and zero or a negative value clears it; dstVal is changed
    ''' in place through ByRef. Bit must be 0-15, because 1 &lt;&lt; 16 no longer fits the UInt16
    ''' conversion and throws.
    ''' </summary>
    Private Sub SetClearBIT(ByRef dstVal As UInt16, ByVal setVal As Int32, ByVal Bit As Integer)
        Dim tmp1 As UInt16
        Dim tmp2 As UInt16
        tmp1 = CType((1 << Bit), UInt16)
        tmp2 = CType(&HFFFF And (Not tmp1), UInt16)
        If setVal > 0 Then
            dstVal = (dstVal Or tmp1)
        Else
            dstVal = (dstVal And tmp2)
        End If
    End Sub

    ''' <summary>
    ''' Returns 1 when the bit is set and 0 otherwise, for bits 0-15 as in SetClearBIT; &amp;H0008
    ''' with Bit 3 gives 1.
    ''' </summary>
    Private Function GetBitParameterValue(ByRef srcVal As UInt16, ByVal Bit As Integer) As Integer
        Dim tmp1 As UInt16
        Dim tmp2 As UInt16
        Dim tmp3 As Integer = CInt(0)
        tmp1 = CType((1 << Bit), UInt16)
        tmp2 = CType(&HFFFF And (Not tmp1), UInt16)
        If (srcVal And tmp1) > 0 Then
            tmp3 = 1
        End If
        Return tmp3
    End Function


#End Region

#Region "Get Input String Bit Address"
    ''' <summary>
    ''' Maps the exact tags _BIT0d through _BIT15d to 0-15. Any other string gives -1, including one
    ''' that merely contains BIT, which is the test the load and save routines apply.
    ''' </summary>
    Private Function GetBitValue(ByVal str As String) As Integer
        Dim i As Integer = CInt(-1)

        Select Case str
            Case "_BIT0d"
                i = CInt(0)
                Exit Select
            Case "_BIT1d"
                i = CInt(1)
                Exit Select
            Case "_BIT2d"
                i = CInt(2)
                Exit Select
            Case "_BIT3d"
                i = CInt(3)
                Exit Select
            Case "_BIT4d"
                i = CInt(4)
                Exit Select
            Case "_BIT5d"
                i = CInt(5)
                Exit Select
            Case "_BIT6d"
                i = CInt(6)
                Exit Select
            Case "_BIT7d"
                i = CInt(7)
                Exit Select
            Case "_BIT8d"
                i = CInt(8)
                Exit Select
            Case "_BIT9d"
                i = CInt(9)
                Exit Select
            Case "_BIT10d"
                i = CInt(10)
                Exit Select
            Case "_BIT11d"
                i = CInt(11)
                Exit Select
            Case "_BIT12d"
                i = CInt(12)
                Exit Select
            Case "_BIT13d"
                i = CInt(13)
                Exit Select
            Case "_BIT14d"
                i = CInt(14)
                Exit Select
            Case "_BIT15d"
                i = CInt(15)
                Exit Select
            Case Else
                i = CInt(-1)
                Exit Select
        End Select

        Return i

    End Function
#End Region

#Region "Get Parameter Address From Look UP Table"

    ''' <summary>
    ''' Linear search for the first row whose column 1 equals Str, returning that row's column 2, or
    ''' -1 when no row matches. The input-controller routines add i * 22 to whatever comes back.
    ''' </summary>
    Private Function GetParameterAddress(ByVal Str As String) As Integer
        Dim ParameterAddress As Integer = -1
        For Each dr As DataRow In DT_Config.Tables("ParameterCollection").Rows
            ' If key is found save the value 
            If dr(1) = Str Then
                ParameterAddress = dr(2)
                Return ParameterAddress
            End If
        Next
        Return ParameterAddress
    End Function

#End Region

#Region "Type Convertion"
    ''' <summary>
    ''' Clears the lowest Dont_Wr bits (1-4) of Value, divides by 10 to the power Dot_Pos (0-4) and
    ''' appends unit. For 1237 with Dont_Wr 2 and Dot_Pos 2, the masked value is 1236 and the text
    ''' is 12.36 followed by unit. A Dot_Pos outside 0-4 leaves DblTmp at 0, giving "0" plus unit.
    ''' Double.ToString follows the current culture, so the separator may be a comma.
    ''' </summary>
    Private Function Convert_CalcTypeWithArgs(ByVal Value As Int32, unit As String, Dot_Pos As Integer, Dont_Wr As Integer) As String

        Dim strTmp As String
        Dim valueTmp As Integer
        Dim DblTmp As Double

        Select Case Dont_Wr
            Case 1
                valueTmp = Value And &HFFFFFFFE
            Case 2
                valueTmp = Value And &HFFFFFFFC
            Case 3
                valueTmp = Value And &HFFFFFFF8
            Case 4
                valueTmp = Value And &HFFFFFFF0
            Case Else
                valueTmp = Value
        End Select

        Select Case Dot_Pos
            Case 0
                DblTmp = valueTmp
            Case 1
                DblTmp = valueTmp / CDbl(10)
            Case 2
                DblTmp = valueTmp / CDbl(100)
            Case 3
                DblTmp = valueTmp / CDbl(1000)
            Case 4
                DblTmp = valueTmp / CDbl(10000)
            Case Else

        End Select

        strTmp = DblTmp.ToString & unit

        Return strTmp

    End Function

    ''' <summary>
    ''' Lists the set bit positions in ascending order from index 0 and fills the rest with 255. For
    ''' example, val 10 (binary 1010) gives {1, 3, 255, ...}, and 0 gives 32 entries of 255.
    ''' </summary>
    Private Function Convert_BitmapIndexIntArray(val As UInt32) As Integer()
        Dim BitmapIndex(31) As Integer
        Dim i As Integer
        For i = 0 To 31
            BitmapIndex(i) = 255
        Next

        Dim j As Integer = 0
        Dim tmp As UInt32 = CType(1, UInt32)
        For i = 0 To 31
            tmp = (1UI << i)
            If (val And tmp) > 0 Then
                BitmapIndex(j) = i
                j = j + 1
            End If
        Next

        Return BitmapIndex
    End Function

    ''' <summary>
    ''' Same listing for 16 bits with 16 entries. 1 &lt;&lt; i is an Integer but is at most 32768
    ''' here, so the UInt16 assignment fits.
    ''' </summary>
    Private Function Convert_BitmapIndexIntArray(ByVal val As UInt16) As Integer()

        Dim BitmapIndex(15) As Integer
        Dim i As Integer
        For i = 0 To 15
            BitmapIndex(i) = 255
        Next

        Dim j As Integer = 0
        Dim tmp As UInt16 = CType(1, UInt16)
        For i = 0 To 15
            tmp = (1 << i)
            If (val And tmp) > 0 Then
                BitmapIndex(j) = i
                j = j + 1
            End If

        Next

        Return BitmapIndex
    End Function

    ''' <summary>
    ''' Returns the index of the lowest set bit, or -1 for zero: 12 gives 2.
    ''' </summary>
    Private Function Convert_BitmapIndex(ByVal val As UInt32) As Integer

        Dim tmp As UInt32 = CType(1, UInt32)
        Dim i As Integer
        For i = 0 To 31
            tmp = (1UI << i)
            If (val And tmp) > 0 Then
                Return CInt(i)
            End If
        Next

        Return CInt(-1)
    End Function

    ''' <summary>
    ''' Two's-complement view of the value: 65535 gives -1 and 32768 gives -32768, while values up
    ''' to 32767 pass unchanged.
    ''' </summary>
    Private Function Convert_Uint16ToInt16(val As UInt16) As Int16
        Dim tmp As Integer
        If val > Short.MaxValue Then
            tmp = CInt(val) - 65536
            Return CShort(tmp)
        Else
            Return CShort(val)
        End If
    End Function

    ''' <summary>
    ''' Same view for 32 bits, done in Long so the subtraction cannot overflow: 4294967295 gives -1.
    ''' </summary>
    Private Function Convert_Uint32ToInt32(ByVal val As UInt32) As Int32

        If val > Int32.MaxValue Then
            Return CInt(CLng(val) - 4294967296L)
        Else
            Return CInt(val)
        End If
    End Function

    ''' <summary>
    ''' val1 is the low byte and val2 the high byte, so (&amp;H34, &amp;H12) gives &amp;H1234. A
    ''' shift binds tighter than Or, so the high byte is shifted before the low byte is merged in.
    ''' </summary>
    Private Function BytesToUshort(val1 As Byte, val2 As Byte) As UInt16
        Dim tmp As UInt16
        tmp = (CUShort(val2) << 8 Or val1)
        Return tmp
    End Function

    ''' <summary>
    ''' Same byte order as BytesToUshort, but the result is an Integer always within 0-65535, so no
    ''' sign is kept.
    ''' </summary>
    Private Function bytesToInt(val1 As Byte, val2 As Byte) As Integer
        Dim tmp As Integer
        tmp = (CInt(val2) << 8 Or val1)
        Return tmp
    End Function

    ''' <summary>
    ''' Low byte first. The masks keep each part within 0-255, so negative or large values wrap to
    ''' their low 16 bits instead of throwing: -10 gives F6 FF and 70000 gives 70 11.
    ''' </summary>
    Private Function IntToByte(val As Integer) As Byte()
        Dim tmp(1) As Byte
        tmp(0) = Convert.ToByte(val And &HFF)
        tmp(1) = Convert.ToByte(((val >> 8) And &HFF))
        Return tmp
    End Function

    ''' <summary>
    ''' Low byte first: &amp;H1234 gives 34 12.
    ''' </summary>
    Private Function UShortToByte(val As UInt16) As Byte()
        Dim tmp(1) As Byte
        Try
            tmp(0) = Convert.ToByte(CType(val And &HFF, UInt16))
            tmp(1) = Convert.ToByte((CType(val >> 8, UInt16) And &HFF))
        Catch ex As Exception
            Dim Ret As Boolean
            Ret = False
            If Ret Then
                System.Windows.Forms.MessageBox.Show("frmGlobalMain_410/UShortToByte() -->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            End If
        End Try

        Return tmp
    End Function

    ''' <summary>
    ''' Convert.ToInt64 rounds to an integer with ties to even (12.5 gives 12), and the low 32 bits
    ''' are then stored low byte first. A value beyond the Int64 range throws, and the array is
    ''' returned with any bytes not yet filled left at zero.
    ''' </summary>
    Private Function DecimalToByte(val As Decimal) As Byte()
        Dim tmp(3) As Byte
        Try
            tmp(0) = Convert.ToByte(Convert.ToInt64(val) And &HFF)
            tmp(1) = Convert.ToByte((Convert.ToInt64(val) >> 8) And &HFF)
            tmp(2) = Convert.ToByte((Convert.ToInt64(val) >> 16) And &HFF)
            tmp(3) = Convert.ToByte((Convert.ToInt64(val) >> 24) And &HFF)
        Catch ex As Exception
            Dim Ret As Boolean
            Ret = False
            If Ret Then
                System.Windows.Forms.MessageBox.Show("frmGlobalMain_410/DecimalToByte() --->" & vbCrLf &
                 ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
        Return tmp
    End Function

    ''' <summary>
    ''' An HL greater than zero selects the high byte of register indx; otherwise the low byte is
    ''' returned.
    ''' </summary>
    Private Function Convert_MBUshortToUint8(ByRef rdReg() As UInt16, ByVal indx As Integer, ByVal HL As Integer) As Byte

        If HL > 0 Then
            Return CByte((rdReg((indx)) >> 8) And &HFF)
        Else
            Return CByte((rdReg(indx) And &HFF))
        End If

    End Function
    ''' <summary>
    ''' Register indx is the low word and indx + 1 the high word, so &amp;H0001 and &amp;H0002 give
    ''' &amp;H00020001 (131073). indx + 1 must be within the array.
    ''' </summary>
    Private Function Convert_MBUshortToUint32(ByRef rdReg() As UInt16, ByVal indx As Integer) As UInt32
        Dim tmp1, tmp2 As UInt32
        tmp1 = Convert.ToUInt32(rdReg(indx + 1)) << 16
        tmp2 = Convert.ToUInt32(rdReg(indx))
        Return (tmp1 Or tmp2)
    End Function

    ''' <summary>
    ''' Same word order as Convert_MBUshortToUint32, followed by the two's-complement view, so
    ''' &amp;HFFFF and &amp;HFFFF give -1.
    ''' </summary>
    Private Function Convert_MBUshortToInt32(ByRef rdReg() As UInt16, ByVal indx As Integer) As Int32
        Dim tmp3 As UInt32
        Dim tmp1, tmp2 As UInt32
        tmp1 = Convert.ToUInt32(rdReg(indx + 1)) << 16
        tmp2 = Convert.ToUInt32(rdReg(indx))
        tmp3 = (tmp1 Or tmp2)

        If tmp3 > Int32.MaxValue Then
            Return CInt(CLng(tmp3) - 4294967296L)
        Else
            Return CInt(tmp3)
        End If

    End Function

    ''' <summary>
    ''' Reads one register as signed 16-bit and widens it to the Int32 return type: &amp;HFFFE gives
    ''' -2.
    ''' </summary>
    Private Function Convert_MBUshortToInt16(ByRef rdReg() As UInt16, ByVal indx As Integer) As Int32
        Dim tmp16 As UInt16
        Dim tmpInt As Integer

        tmp16 = rdReg(indx)

        If tmp16 > Int16.MaxValue Then
            tmpInt = CInt(tmp16) - 65536
            Return CType(tmpInt, Int16)
        Else
            Return CType(tmp16, Int16)
        End If
    End Function

    ''' <summary>
    ''' Builds a mask of lenght bits starting at start, keeps those bits and shifts them down,
    ''' returning the UInt32 boxed in an Object. Val 52 (binary 110100) with start 2 and lenght 3
    ''' gives 5. Shift counts on UInt32 are taken modulo 32, so bits past 31 wrap to low positions.
    ''' </summary>
    Private Function Get_MaskedValue(ByVal Val As UInt32, ByVal start As Integer, ByVal lenght As Integer) As Object

        Dim tmpVal As UInt32 = CUInt(0)
        Dim tmp As UInt32 = CUInt(1)
        Dim i As Integer
        For i = start To (start + lenght - 1)
            tmpVal = tmpVal Or (tmp << (i))
        Next i
        Return CType(((Val And tmpVal) >> start), UInt32)
    End Function

    ''' <summary>
    ''' Assembles the four bytes, low byte first, into a UInt32 and parses its hex text as an Int32,
    ''' which reads eight hex digits as two's complement. FF FF FF FF gives -1, and 34 12 00 00
    ''' gives 4660. Any exception leaves the result at 0.
    ''' </summary>
    Private Function BytesToSignedInt32(val1 As Byte, val2 As Byte, val3 As Byte, val4 As Byte) As Int32
        Dim hexstr As String
        Dim tempParm As UInt32 = CUInt(0)
        Dim tempInt As Int32 = CInt(0)
        Try

            tempParm = val1
            tempParm += CType(val2 * Convert.ToUInt32(256), UInt32)
            tempParm += CType(val3 * Convert.ToUInt32(65536), UInt32)
            tempParm += CType(val4 * Convert.ToUInt32(16777216), UInt32)
            hexstr = Hex(tempParm)
            tempInt = Convert.ToInt32(hexstr, 16)

        Catch ex As Exception
            Dim Ret As Boolean
            Ret = False
            If Ret Then
                System.Windows.Forms.MessageBox.Show("frmGlobalMain_410/BytesToSignedInt32() -->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            End If
        End Try
        Return tempInt
    End Function

#End Region

#Region "Button Routine"
    ''' <summary>
    ''' Reads the current register window and lists word * block raw register values, each labelled
    ''' with adr + i. + binds tighter than &amp;, so the label is the numeric sum: adr 100 and i 3
    ''' give 103. With the initial zero window nothing is listed. After a failed read, the list
    ''' shows the buffer as ReadFromDevice cleared it.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_ReadDevice.Click
        ReadFromDevice()
        List_Element.Items.Clear()
        For i = 0 To (word * block) - 1
            List_Element.Items.Add(adr + i & "  -->  " & MBRdRegBuf(i))
        Next

    End Sub


    ''' <summary>
    ''' Parses the three text boxes into the window fields and passes them to SetMBVars straight
    ''' away. Text that is not a number, or is out of range for UShort or Byte, throws, and any
    ''' fields assigned before the failing one keep their new values.
    ''' </summary>
    Private Sub Btn_Set_MB_Click(sender As Object, e As EventArgs) Handles Btn_Set_MB.Click
        adr = CUShort(TxtBx_Adr.Text)
        word = CByte(TxtBx_Word.Text)
        block = CByte(TxtBx_Block.Text)
        SetMBVars(adr, word, block)
    End Sub
#End Region
End Class
End Namespace
