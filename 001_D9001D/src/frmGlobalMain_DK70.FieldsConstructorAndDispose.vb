' Declares the instance state of the main form, along with its construction and disposal. Byte and
' word buffers hold device data. Boolean and Integer flags track pending requests, polling, scan
' mode and read progress, while two Windows Forms timers drive delays and polling. Lists and data
' sets collect jobs, configuration tabs and event records, and the large string arrays are
' index-addressed lookup tables that turn numeric codes into display labels. These are class-level
' fields of a partial class, so every method of the form reads and writes the same copies, and
' their initializers run before the constructor body calls InitializeComponent.
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.IO
Imports D9001D.frmGlobalMain_DK70
Imports System.Threading
Imports System.Data.SqlClient


Namespace D9001D
Partial Public Class frmGlobalMain_DK70
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Visual Basic array bounds are upper indices, so (4095) gives 4096 bytes at indices 0 to
    ''' 4095. Both 4096-byte configuration buffers have the same length, so any index valid in one
    ''' is valid in the other.
    ''' </summary>
    Private DK411_ConfigBuffer(4095) As Byte
    Private DK411_ConfigBufferNoneConverted(4095) As Byte
    ''' <summary>
    ''' The bound (63) gives a 64-byte buffer, indices 0 to 63, all zero at creation.
    ''' </summary>
    Private DK411_ConfigBuffer2(63) As Byte
    ''' <summary>
    ''' Index 0 is Monday and 6 is Sunday. .NET DayOfWeek numbers Sunday as 0, so using a DayOfWeek
    ''' value directly as an index here lands one day late, e.g. Sunday (0) reads "Monday".
    ''' </summary>
    Private Days() As String = {"Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday", "Sunday"}
    ''' <summary>
    ''' Declared as the IList interface but backed by a new List, so it starts empty rather than
    ''' Nothing and can be added to at once.
    ''' </summary>
    Dim ParameterControlsList As IList(Of Control) = New List(Of Control)()
    ''' <summary>
    ''' These flags all start False, so a newly created form assumes no request in flight, no
    ''' cancel, no scan, a non-writable device and no completed read until code sets them.
    ''' </summary>
    Dim RequestPending As Boolean = False
    Dim bool_ScadaDataCancel As Boolean = False
    Dim ScanModeActive As Boolean = False
    Dim DeviceIsWriteable As Boolean = False
    Dim FirstTimeDataReady As Boolean = False
    Dim ReadSequenceSuccesfullyDone As Boolean = False
    Dim RequestType As Integer = 0
    ''' <summary>
    ''' Created as an empty DataSet with no tables, so any lookup by table index fails and any
    ''' lookup by name finds nothing until tables are added.
    ''' </summary>
    Dim DT_Config As New DataSet
    ''' <summary>
    ''' Starts as an empty list of TabControl references, separate for each form instance.
    ''' </summary>
    Dim MainForm_ConfigurationTabs As New List(Of TabControl)
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread through the message loop, so its handler
    ''' may touch controls directly but a slow handler freezes the form. The property initializer
    ''' creates one timer per form, and it stays stopped until Start is called or Enabled is set.
    ''' </summary>
    Private Property DelayTimer As New Windows.Forms.Timer()
    Dim DelayCount As Integer = 0
    ''' <summary>
    ''' A separate timer instance from DelayTimer, so polling and delays can be started, stopped and
    ''' given intervals independently.
    ''' </summary>
    Private Property PollingTimer As New Windows.Forms.Timer
    ''' <summary>
    ''' The poll counter starts at zero and the two poll flags that follow start False.
    ''' </summary>
    Dim PollCnt As Integer = 0
    Dim PollCancel As Boolean = False
    Dim PollStatus As Boolean = False

    ''' <summary>
    ''' Starts empty; being an IList backed by a List, it keeps jobs in the order they are added.
    ''' </summary>
    Dim JobList As IList(Of JobToDo) = New List(Of JobToDo)()

    ' -- Job Request describe by numbers
    ' 0 = No Job Request     1 = Read     2 = Write
    ' it is set depending on button click, or the tab click 

    Dim JobRequest As Integer = 0
    Dim ScadaReadActive As Boolean = False ' True wehn Reading burst is peformed    False otherwise
    Dim ParameterRead As Boolean = False
    Dim HarmonicsReadEnable As Boolean = False
    ''' <summary>
    ''' The bound (10) gives 11 Booleans, indices 0 to 10, all False at creation. Both channel
    ''' arrays share this bound, so a channel index valid in one is valid in the other.
    ''' </summary>
    Dim HarmonicScopeChannles(10) As Boolean
    Dim HarmonicTHDChannels(10) As Boolean
    ''' <summary>
    ''' Both scale values start at 1 rather than 0.
    ''' </summary>
    Dim THDScaleValue As Integer = 1
    Dim ScopeScaleValue As Integer = 1
    Dim VoltTrfRatio As Integer = 0  'another voltage transformation matcher, 0 = no load in file, 1 = LV file , 2 = HV file
    Dim CurrTrfRatio As Integer = 0        'safety for mismatching read file
    Dim ActRatio As Integer = 0 ' This variable captures load file settings
    Dim UseFahrenheit As Integer = 0

    ''' <summary>
    ''' Records and RecordsSorted are distinct list instances, so adding, removing or reordering
    ''' items in one leaves the other's order unchanged.
    ''' </summary>
    Private Records As IList(Of EventLog) = New List(Of EventLog)()
    Private RecordsSorted As IList(Of EventLog) = New List(Of EventLog)()
    Private EventsDataSet As New DataSet
    ''' <summary>
    ''' Starts at 0, the first index of a zero-based list.
    ''' </summary>
    Private EventIndexPointer As Integer = 0
    Dim DK70_Counters As New Counters

    ''' <summary>
    ''' Public, so code outside the form can read or fill it; the initializer creates three
    ''' elements, indices 0 to 2, all zero.
    ''' </summary>
    Public DevicePswrdBuf() As UShort = {0, 0, 0}    '2 = MSB  - 1 LSB
    ''' <summary>
    ''' Bounds (7, 15, 1) give an 8 × 16 × 2 array, 256 Short values in all, every one zero at
    ''' creation.
    ''' </summary>
    Public SndTable(7, 15, 1) As Short  'different columns for different parameters
    ''' <summary>
    ''' Bounds (8, 15, 1) give 9 × 16 × 2 = 288 Doubles. The first dimension is one larger than in
    ''' SndTable, so a first index of 8 is valid here but out of range there.
    ''' </summary>
    Public SndTableDK(8, 15, 1) As Double  'different columns for different parameters

    Public SndPgIx As Integer = 0     '0 in DK70
    ''' <summary>
    ''' A new instance is created with each form, so its state is not shared between forms.
    ''' </summary>
    Dim objSenderChart_Glb As New SenderChart_Glb_DK70

    Dim LcdRdDataEnb As Boolean = False

    Dim LangFilePathStr As String = ""
    ''' <summary>
    ''' &amp;H3FFF is 16383, so each of the two word buffers holds 16384 UShort values (indices 0 to
    ''' &amp;H3FFF), or 32768 bytes.
    ''' </summary>
    Dim LngReadBufTmp(&H3FFF) As UShort
    Dim LngWriteBufTmp(&H3FFF) As UShort

    ''' <summary>
    ''' Motor status labels run from index 0 ("Wait") to 5 ("Engine Stop"); an index outside 0 to 5
    ''' throws IndexOutOfRangeException.
    ''' </summary>
    Dim strDK70_MtrStts() As String = {"Wait", "Star Relay", "Running without load before loading", "Running loaded", "Running without load after loading ", "Engine Stop"}
    ''' <summary>
    ''' The array is index-addressed, and numbered reserved entries carry their index plus one, e.g.
    ''' "Reserved Inp Func-13" sits at index 12 and "Reserved Inp Func-74" at 73, followed by the
    ''' final entry at 74. Entries are space-padded, " User Functions 1   " being 20 characters, so
    ''' Trim is needed before comparing them with plain text.
    ''' </summary>
    Dim strDK70_InputFunctions() As String = {" User Functions 1   ", "User Functions 2    ", "User Functions 3    ", "User Functions 4    ", _
                                              "User Functions 5    ", "User Functions 6    ", "User Functions 7    ", "User Functions 8    ", _
                                              "Reset Input Counter1", "Incrmnt Input Cntr 1", "Reset Input Counter2", "Incrmnt Input Cntr 2", _
                                              "Reserved Inp Func-13", "Alarm Mute          ", "High Temp. Switch   ", "Panel Lock          ", _
                                              "Emergency Stop      ", "Remote Start/Stop   ", "Air Filter Chocked  ", "Motor Overload      ", _
                                              "Input Waiting(Drive)", "Seperator Pressure W", "Load Command        ", "MainRelay Aux.Contact", _
                                              "Fan Relay Aux.Contact", "Fan Thermic Blew    ", "Inverter Fault      ", "Reserved Inp Func-28", _
                                              "Reserved Inp Func-29", "Reserved Inp Func-30", "Reserved Inp Func-31", "Reserved Inp Func-32", _
                                              "Reserved Inp Func-33", "Reserved Inp Func-34", "Reserved Inp Func-35", "Reserved Inp Func-36", _
                                              "Reserved Inp Func-37", "Reserved Inp Func-38", "Reserved Inp Func-39", "Reserved Inp Func-40", _
                                              "Reserved Inp Func-41", "Reserved Inp Func-42", "Reserved Inp Func-43", "Reserved Inp Func-44", _
                                              "Reserved Inp Func-45", "Reserved Inp Func-46", "Reserved Inp Func-47", "Reserved Inp Func-48", _
                                              "Reserved Inp Func-49", "Reserved Inp Func-50", "Reserved Inp Func-51", "Reserved Inp Func-52", _
                                              "Reserved Inp Func-53", "Reserved Inp Func-54", "Reserved Inp Func-55", "Reserved Inp Func-56", _
                                              "Reserved Inp Func-57", "Reserved Inp Func-58", "Reserved Inp Func-59", "Reserved Inp Func-60", _
                                              "Reserved Inp Func-61", "Reserved Inp Func-62", "Reserved Inp Func-63", "Reserved Inp Func-64", _
                                              "Reserved Inp Func-65", "Reserved Inp Func-66", "Reserved Inp Func-67", "Reserved Inp Func-68", _
                                              "Reserved Inp Func-69", "Reserved Inp Func-70", "Reserved Inp Func-71", "Reserved Inp Func-72", _
                                              "Reserved Inp Func-73", "Reserved Inp Func-74", "      Not Used      "}
    ''' <summary>
    ''' Numbered reserved entries again carry their index plus one, e.g. "Reserved Out Func-47" sits
    ''' at index 46. These labels are not padded, unlike the input function table.
    ''' </summary>
    Dim strDK70_OutputFunctions() As String = {"Horn", "Flashing Relay", "Phase Order Fail", "Voltage Fail", "Voltage Ok", "Alarm", "Reserved Out Func.", "Warning", "Alarm", "kWh Pulse (Tick)", _
                                               "kVArh Pulse (Tick)", "Low Voltage Alarm", "High Voltage Alarm", "Low Frequency Alarm", "High Frequency Alarm", "Frequency Alarm", "Low Active Power", _
                                               "High Active Power", "Active Power Alarm", "Cap. Reactive", "Ind. Reactive", "Reactive Power Alarm", "Cap. PF Alarm", "Ind. PF Alarm", _
                                               "PF Alarm", "High Current Alarm", "THDV Alarm", "THDI Alarm", "THD Alarm", "Voltage Unbalance", "Current Unbalance", _
                                               "Unbalance Alarm", "User Input Alarm 1", "User Input Alarm 2", "User Input Alarm 3", "User Input Alarm 4", "User Input Alarm 5", "User Input Alarm 6", _
                                               "User Input Alarm 7", "User Input Alarm 8", "UP Button Press.", "DOWN Button Press.", "LEFT Button Press.", "RIGHT Button Press.", "RUN Button Press.", _
                                               "STOP Button Press.", "Reserved Out Func-47", "Reserved Out Func-48", "Input 1 Simulation", "Input 2 Simulation", "Input 3 Simulation", "Input 4 Simulation", _
                                               "Input 5 Simulation", "Input 6 Simulation", "Input 7 Simulation", "Input 8 Simulation", "Input 9 Simulation", "Input 10 Simulation", "Input 11 Simulation", _
                                               "Input 12 Simulation", "Input 13 Simulation", "Input 14 Simulation", "Input 15 Simulation", "Input 16 Simulation", "Remote Control Out 1", "Remote Control Out 2", _
                                               "Remote Control Out 3", "Remote Control Out 4", "Remote Control Out 5", "Remote Control Out 6", "Remote Control Out 7", "Remote Control Out 8", "Remote Control Out 9", _
                                               "Remote Control Out 10", "Remote Control Out 11", "Remote Control Out 12", "Remote Control Out 13", "Remote Control Out 14", "Remote Control Out 15", "Remote Control Out 16", _
                                               "Compressor LINE", "Compressor DELTA", "Compressor STAR", "Compressor LOAD", "MPTC High Temp. Alarm", "Hi Temp Alarm Sensor1", "Lo Temp Alarm Sensor1", _
                                               "Hi Temp Alarm Sensor2", "Lo Temp Alarm Sensor2", "Delta Temp Alarm Sns2", "Hi Temp Alarm Sensor3", "Lo Temp Alarm Sensor3", "Delta Temp Alarm Sns3", "Hi Temp Alarm Sensor4", _
                                               "Lo Temp Alarm Sensor4", "Delta Temp Alarm Sns4", "Hi Press Alarm Snsr-1", "Hi Press Alarm Snsr-2", "DeltaPress Alarm Sns2", "Lo Press Alarm Snsr-2", "FAN", _
                                               "LUBRICATION", "Hi Press Alarm Snsr-3", "DeltaPress Alarm Sns3", "Lo Press Alarm Snsr-3", "High Temp Alarm PT100", "Temp. Alarm Sensor-1", "Temp. Alarm Sensor-2", _
                                               "Temp. Alarm Sensor-3", "Temp. Alarm Sensor-4", "Press.Alarm Sensor-1", "Press.Alarm Sensor-2", "Press.Alarm Sensor-3", "PT100 Temprtr. Alarm", "Temprtr. Sensor Fail", _
                                               "Pressure Sensor Fail", "DeltaTemperatr.Alarm", "Delta Pressure Alarm", "HighTemperatureAlarm", "Low TemperatureAlarm", "High Pressure Alarm", "Low Pressure Alarm", _
                                               "Temperature Alarm", "Pressure Alarm", "High Temprtr.Warning", "Service Warning", "Wait1HourToStopWarn.", "MultiWorkBusFailWarn", "HEATER", _
                                               "DRYER", "Main Press. is Normal", "Water Venting", "Multi Working Master", "Timed Reverse LOAD", "Reverse LINE Relay", "PID Active", _
                                               "PID Not Active", "Not Used", "Motor Driver", "Fan Driver", "Total Active Power", "Total Reactive Pow", "Total Apparent Pow", _
                                               "Average Voltage", "Average Current", "Average Cos (PF)", "L1 Active Power", "L2 Active Power", "L3 Active Power", "L1 Reactive Power", _
                                               "L2 Reactive Power", "L3 Reactive Power", "L1 Apparent Power", "L2 Apparent Power", "L3 Apparent Power", "L1-N Voltage", "L2-N Voltage", _
                                               "L3-N Voltage", "L1-2 Voltage", "L2-3 Voltage", "L3-1 Voltage", "L1 Current", "L2 Current", "L3 Current", _
                                               "Temperature-1 (T1)", "Temperature-2 (T2)", "Temperature-3 (T3)", "Temperature-4 (T4)", "Pressure-1 (P1)", "Pressure-2 (P2)", "Pressure-3 (P3)", _
                                               "PT100TemperatureT5", "Reserved Out Func-173", "Reserved Out Func-174", "Reserved Out Func-175", "Reserved Out Func-176", "Reserved Out Func-177", "Reserved Out Func-178", _
                                               "Reserved Out Func-179", "Reserved Out Func-180", "Reserved Out Func-181", "Reserved Out Func-182", "Reserved Out Func-183", "Reserved Out Func-184", "Reserved Out Func-185", _
                                               "Reserved Out Func-186", "Reserved Out Func-187", "Reserved Out Func-188", "Reserved Out Func-189", "Reserved Out Func-190", "Reserved Out Func-191", "Reserved Out Func-192", _
                                               "Reserved Out Func-193", "Reserved Out Func-194", "Reserved Out Func-195", "Reserved Out Func-196", "Reserved Out Func-197", "Reserved Out Func-198", "Reserved Out Func-199", "Not Used"}

    ''' <summary>
    ''' Eight event code labels, from index 0 ("Alarm") to 7 ("Input Change").
    ''' </summary>
    Dim Str411_EventCode() As String = {"Alarm", "Input Alarm", "Warning", "Periodic", "Power On", "Programming Entry", "Output Change", "Input Change"}
    ''' <summary>
    ''' Labels are space-padded to a fixed width, e.g. " High Voltage Alarm  " is 21 characters. The
    ''' padding is part of the text, so a label must be trimmed before it is compared with unpadded
    ''' strings.
    ''' </summary>
    Dim strDK70_Alarms() As String = {" High Voltage Alarm  ", " Low Voltage Alarm   ", " High Frequency Alarm", " Low Frequency Alarm ", _
                                      "Hi Active Power Alarm", "Lo Active Power Alarm", "Reactive Capacitive A", "Reactive Inductive Al", _
                                      " PF Capacitive Alarm ", " PF Inductive Alarm  ", " High Current Alarm  ", " High THDV Alarm     ", _
                                      " High THDI Alarm     ", "Voltage Unbalance Alr", "Current Unbalance Alr", "Phase Sequence Alarm ", _
                                      "MPTC High Temp. Alarm", " Temp. Sensor-1 Fail ", "Hi Temp Alarm Sensor1", "Lo Temp Alarm Sensor1", _
                                      " Temp. Sensor-2 Fail ", "Hi Temp Alarm Sensor2", "Lo Temp Alarm Sensor2", "Delta Temp Alarm Sns2", _
                                      " Temp. Sensor-3 Fail ", "Hi Temp Alarm Sensor3", "Lo Temp Alarm Sensor3", "Delta Temp Alarm Sns3", _
                                      " Temp. Sensor-4 Fail ", "Hi Temp Alarm Sensor4", "Lo Temp Alarm Sensor4", "Delta Temp Alarm Sns4", _
                                      " Press. Sensor-1 Fail", "Hi Press Alarm Snsr-1", " Press. Sensor-2 Fail", "Hi Press Alarm Snsr-2", _
                                      "DeltaPress Alarm Sns2", "Lo Press Alarm Snsr-2", " Press. Sensor-3 Fail", "Hi Press Alarm Snsr-3", _
                                      "DeltaPress Alarm Sns3", "Lo Press Alarm Snsr-3", " PT100 Sensor Fail   ", "High Temp Alarm PT100", _
                                      " Low Temp Alarm PT100", " Thermal Fan Not Used", " PresSecuritySwNotUse", " Emergency Stop      ", _
                                      " Motor Overload      ", "MainContactor Not ON ", "MainContactor Not OFF", "Fan Contactor Not ON ", _
                                      "Fan Contactor Not OFF", "  Fan Thermic Blew   ", "   Inverter Fault    ", " Air Filter Chocked  ", _
                                      "Input Waiting(Driver)", " Seprtr.Press.Waiting", " Rsrvd Alrm 43       ", " Rsrvd Alrm 44       ", _
                                      " Rsrvd Alrm 45       ", " Rsrvd Alrm 46       ", " Rsrvd Alrm 47       ", " Undefined           ", _
                                      " DEFAULT DISPLAY     ", " HAS BEEN CHANGED    ", "    WARNING !!!      ", "    ALARM !!!!       ", _
                                      "   Comm. Bus Error   ", "   Excitation Lost   ", "  Service 1 Request  ", "  Service 2 Request  ", _
                                      "  Service 3 Request  ", " G59: No Mains Freq. ", " G59: Mains Freq Fail", "G59: Mains ReversePow", _
                                      "G59: R.o.c.o.f. df/dt", "  G59: Vector Shift  ", " NVM Function Failure", "  Communication Lost ", _
                                      " Synchronization Fail", " Loss Of Pick-Up Sign", "   Unit Not Tested!  ", "Wrong Expansion Order", _
                                      " Busbar Voltage Fail ", " Busbar Freq. Fail   ", "Min Genset NotReached", "DeadBus Volt Exceeded", _
                                      "Insuff. StartUp Power", "  Fuel Pump Failure  ", "     Unit Locked!    ", "  EEprom Write Fault ", _
                                      "Low Battery-2 Voltage", " High Battery-2 Volt.", "   Engine Running!   ", "    Auto Not Ready   ", _
                                      "  Only FAT32 Allowed!", "  Too Few Mains Unit ", " Mains Priority Fault", "   GPS Disconnected  ", _
                                      "   GPS Signal Lost   ", "   Unknown Topology  ", "  Over Earth Current "}

    ''' <summary>
    ''' Uses the same padded style as the alarm table, e.g. " Remote Start        " is 21
    ''' characters.
    ''' </summary>
    Dim strDK70_Warnings() As String = {" High Temp.1 Warning ", " High Temp.2 Warning ", " High Temp.3 Warning ", " High Temp.4 Warning ", _
                                        " Wait 1 Hour To Stop ", " Air Filter Chocked  ", " Sepr. Press. Waiting", "Input Waiting(Driver)", _
                                        " Bus Fail (Multi)    ", " Service A Time      ", " Service B Time      ", " Service C Time      ", _
                                        " Service D Time      ", " Service E Time      ", " Remote Start        ", " Remote Stop         ", _
                                        " Eeprom Fail         ", " Module Order Fail   ", " Unsupported Format  ", " GPS Disconnected    ", _
                                        " GPS Signal Lost     ", "STOPPED By WeeklyWork", "STARTED By WeeklyWork", " Weekly Work Disabled", _
                                        " Temp.1 Low For Load ", "Dig.Input LoadCommand", "Dig.Inp.UnloadCommand", "Modbus Load Command  ", _
                                        "Modbus Unload Command", "Energy CutOff/Restart", " Emergency Stop      ", " Motor Overload      ", _
                                        "  Fan Thermic Blew   ", "   Inverter Fault    "}

    ''' <summary>
    ''' Eight labels, indices 0 to 7, each named one higher than its index.
    ''' </summary>
    Dim strDK70_InputAlarms() As String = {"User Input Alarm 1", "User Input Alarm 2", "User Input Alarm 3", "User Input Alarm 4", "User Input Alarm 5", "User Input Alarm 6", _
                                           "User Input Alarm 7", "User Input Alarm 8"}

    ''' <summary>
    ''' Unlike strDK70_InputAlarms, this table continues past index 7: indices 9 to 11 hold "User
    ''' Input String 1" to "User Input String 3".
    ''' </summary>
    Dim str411_InputAlarmsEvent() As String = {"User Input Alarm 1", "User Input Alarm 2", "User Input Alarm 3", "User Input Alarm 4", "User Input Alarm 5", "User Input Alarm 6", _
                                           "User Input Alarm 7", "User Input Alarm 8", "User Input Alarm 8", "User Input String 1", "User Input String 2", "User Input String 3"}

    ''' <summary>
    ''' This table and the output alarm table each hold eight labels, indices 0 to 7, numbered one
    ''' higher than the index.
    ''' </summary>
    Dim str411_InputWarnings() As String = {"User Input Warning 1", "User Input Warning 2", "User Input Warning 3", "User Input Warning 4", "User Input Warning 5", "User Input Warning 6", _
                                           "User Input Warning 7", "User Input Warning 8"}

    Dim str411_OutputAlarms() As String = {"User Output Alarm 1", "User Output Alarm 2", "User Output Alarm 3", "User Output Alarm 4", "User Output Alarm 5", "User Output Alarm 6", _
                                           "User Output Alarm 7", "User Output Alarm 8"}

    ''' <summary>
    ''' Index 0 is "Level 1 Password", so a level number n maps to index n − 1; level 3 is the last
    ''' valid one.
    ''' </summary>
    Dim str411_ProgrammingLevel() As String = {"Level 1 Password", "Level 2 Password", "Level 3 Password"}
    ''' <summary>
    ''' A new Calculations instance is created for each form.
    ''' </summary>
    Dim DK411_Measurments As New Calculations
    Dim EvntSvFileTitle As String = "Events Save To File"
    ''' <summary>
    ''' The current and last multiplier both start at 0, so a comparison between them finds them
    ''' equal until one is assigned.
    ''' </summary>
    Dim CurrentTrfRatioMul As Byte = 0
    Dim CurrenTrfRaioMulLast As Byte = 0
    ''' <summary>
    ''' Seven event type labels, from index 0 ("Alarm") to 6 ("PGM Modified").
    ''' </summary>
    Dim strDk45MKII_EventType() As String = {"Alarm", "Input Alarm", "Input Warning", "Warning", "Periodic Record", "PGM Mode Entrance", "PGM Modified"}

    ''' <summary>
    ''' Visual Basic runs field initializers before the statements of the constructor body, so the
    ''' buffers, lists, timers and data sets above already exist when InitializeComponent builds the
    ''' controls. Any code that touches controls must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures MyBase.Dispose runs even if disposing the components throws,
        ' so the form's own resources are still released.
        Try
            ' When disposing is False the call comes from the finalizer, where other managed
            ' objects may already be finalized, so only the base call runs. AndAlso also skips the
            ' call when the components container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passes the same flag on, so the base Form does the matching managed or
            ' finalizer-only cleanup.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

End Class
End Namespace
