Imports System
Imports System.ComponentModel
Imports System.IO
Imports System.IO.Ports
Imports DT_Logo.DT_SerialComms
Imports DK_MultiControls
Imports System.Math
Imports System.IO.File
Imports System.Data
Imports System.Data.OleDb
Imports D9001D.SenderChart_Glb_DK

Namespace D9001D
Partial Public Class frmGlobalMain_DK45MKII
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    ''' <summary>
    '''   DK411 configuration buffer
    ''' </summary>
    Private DK411_ConfigBuffer(4096 - 1) As Byte
    ''' <summary>
    ''' Same size as DK411_ConfigBuffer: a VB array declaration gives the upper bound, so 4096 - 1
    ''' means indices 0 to 4095, which is 4096 bytes.
    ''' </summary>
    Private DK411_ConfigBufferNoneConverted(4096 - 1) As Byte
    ''' <summary>
    ''' Indices 0 to 63, which is 64 bytes.
    ''' </summary>
    Private DK411_ConfigBuffer2(64 - 1) As Byte

    ''' <summary>
    ''' Holds week day names
    ''' </summary>
    Private Days() As String = {"Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday", "Sunday"}

    ''' <summary>
    ''' Holds a list of entirely of the parameter controls
    ''' </summary>
    Private ParameterControlsList As IList(Of Control) = New List(Of Control)

    ''' <summary>
    '''   Request action to the serial port is pending.
    ''' </summary>
    Private RequestPending As Boolean = False
    ''' <summary>
    ''' All of these flags start False for every new form.
    ''' </summary>
    Private bool_ScadaDataCancel As Boolean = False
    Private ScanModeActive As Boolean = False
    Private DeviceIsWriteable As Boolean = False
    Private FirstTimeDataReady As Boolean = False
    Private ReadSequenceSuccesfullyDone As Boolean = False


    ''' <summary>
    '''   Request type action to the serial port is pending.
    '''   Value of zero indicates a 'read' request. A value greater than zero indicates a 'write' request. 
    ''' </summary>
    Private RequestType As Integer = 0

    ''' <summary>
    '''   Dataset for configuration data
    ''' </summary>
    Private DT_Config As New DataSet

    ''' <summary>
    '''   Holds a list of all the main form's configuration tabs on the left hand side of the screen
    ''' </summary>
    Private MainForm_ConfigurationTabs As New List(Of TabControl)

    ''' <summary>
    '''   Configuration reading delay timer.
    '''   <para>
    '''     Enabled for a period of time after the device has been connected.
    '''   </para>
    ''' </summary>
    Private WithEvents DelayTimer As New Timer
    ''' <summary>
    ''' Starts at zero for each new form.
    ''' </summary>
    Private DelayCount As Integer = 0

    ''' <summary>
    '''   Polling timing variables
    ''' </summary>
    Private WithEvents PollingTimer As New Timer
    ''' <summary>
    ''' Polling counter and flags; all start at zero or False.
    ''' </summary>
    Private PollCnt As Integer = 0
    Private PollCancel As Boolean = False
    Private PollStatus As Boolean = False

    ''' <summary>
    ''' Holds a list of jobs to be done with respect to the device
    ''' </summary>
    Private JobList As IList(Of JobToDo) = New List(Of JobToDo)
    ''' <summary>
    '''   Determines the nature of a request to the serial port.
    '''   Defined by <seealso cref="SerialDataRequest"></seealso>
    ''' </summary>
    Private JobRequest As Integer = 0
    ''' <summary>
    '''   Set to true when the parameter screen is being read.
    ''' </summary>
    Private ScadaReadActive As Boolean = False  'discrete variable for scada readall handle, updated inside the scadaread subrutine when its called, and the handler gets into another loop by calling the eventhandler connected to this variable's value.

    Private ParameterRead As Boolean = False

#Region "Harmonics"

    ''' <summary>
    '''   Set to true for as long as the harmonics data are being received.
    ''' </summary>
    Private HarmonicsReadEnable As Boolean = False

    ''' <summary>
    '''   Harmonic scope active channels
    ''' </summary>
    Private HarmonicScopeChannles(11 - 1) As Boolean

    ''' <summary>
    '''   Current and Voltage channels THD activity
    ''' </summary>
    Private HarmonicTHDChannels(11 - 1) As Boolean

    ''' <summary>
    '''   THD Scale Factor
    ''' </summary>
    Private THDScaleValue As Integer = 1

    ''' <summary>
    '''   Harmonic Scope Scale Factor
    ''' </summary>
    Private ScopeScaleValue As Integer = 1


#End Region

    ''' <summary>
    ''' Holds the value of the integer value of the voltage ratios.
    ''' <para>
    ''' Integers holds the values of ratios 1 up to 25. and the channel variable translates that to the actual value in 
    ''' respect of the ratio
    ''' </para>
    ''' </summary>
    Private VoltTrfRatio As Integer = 0

    ''' <summary>
    ''' Holds the value of the integer value of the current ratios.
    ''' <para>
    ''' Integers holds the values of ratios 1 up to 25. and the channel variable translates that to the actual value in 
    ''' respect of the ratio
    ''' </para>
    ''' </summary>
    Private CurrTrfRatio As Integer = 0
    Private ActRatio As Integer = 0

    ''' <summary>
    ''' Holds the value of the integer value of the temperature mode.
    ''' <para>
    ''' True means the temperature quantities are measured in Fahrenheit 
    ''' whilst False implies the temperatures are measured in degrees celcius
    ''' </para>
    ''' </summary>
    Private UseFahrenheit As Integer = 0

    ''' <summary>
    '''   Holds retrieved DK45MKII device event logs.
    ''' </summary>
    Private Records As IList(Of EventLog) = New List(Of EventLog)

    ''' <summary>
    '''   Holds event logs sorted according to date and time, value set after records are parsed.
    '''   The newest events are at the top.
    ''' </summary>
    Private RecordsSorted As IList(Of EventLog) = New List(Of EventLog)

    ''' <summary>
    '''   Database for storing device's event logs.
    ''' </summary>
    Private EventsDataSet As New System.Data.DataSet

    ''' <summary>
    '''   Tracks which events have been parsed and sorted.
    '''   This variable is incremented with each increment in the events datagrid view row index.
    '''   A check then is made which determines wether the next event in the list has to be parsed.
    ''' </summary>
    Private EventIndexPointer As Integer = 0

    ''' <summary>
    '''   holds general step running counters for general use for the DK45MKII device
    '''   <para>
    '''     It has four fields 
    '''     <para>
    '''       Comp_ONCntr, 
    '''       Comp_STARCntr, 
    '''       Comp_DELTACntr, and 
    '''       CausticSprayCntr 
    '''     </para>
    '''   </para>
    ''' </summary>
    Private DK45MKII_Counters As New Counters()
    ''' <summary>
    ''' Three 16-bit words, all zero until a value is stored; Public, so it can be set from outside
    ''' this form.
    ''' </summary>
    Public DevicePswrdBuf() As UInt16 = {0, 0, 0}

    ''' <summary>
    ''' Upper bounds 7, 15 and 1 give 8 x 16 x 2 = 256 Int16 elements, each limited to
    ''' -32768..32767.
    ''' </summary>
    Public SndTable(7, 15, 1) As Int16
    ''' <summary>
    ''' Same 8 x 16 x 2 shape as SndTable but with Int32 elements, so values outside the Int16 range
    ''' fit here.
    ''' </summary>
    Public SndTableDK(7, 15, 1) As Int32
    Public SndPgIx As Integer = 0

#Region "Chart"

    ''' <summary>
    ''' Created together with the form, so it exists before any chart handler runs.
    ''' </summary>
    Private objSenderChart_Glb As New SenderChart_Glb_DK

#End Region



    ''' <summary>
    ''' Dim at class level is Private, like the other Dim fields below.
    ''' </summary>
    Dim LcdRdDataEnb As Boolean = False                                                      '' holds the value for the reading of screens to enable from one thread.
    Private LangFilePathStr As String = ""

    ''' <summary>
    ''' 1024 * 16 - 1 is the upper bound, so this holds 16384 UInt16 words (32768 bytes), indices 0
    ''' to 16383; Dim at class level makes it Private.
    ''' </summary>
    Dim LngReadBufTmp(1024 * 16 - 1) As UInt16
    ''' <summary>
    ''' Same size as LngReadBufTmp: 16384 words, indices 0 to 16383.
    ''' </summary>
    Dim LngWriteBufTmp(1024 * 16 - 1) As UInt16

#Region "411 Contrl Global Variables"

    ''' <summary>
    ''' Each text sits at a fixed index, so inserting, removing or reordering an entry shifts the
    ''' text for every later index; index 0 here is "Wait".
    ''' </summary>
    Dim strDK45MKII_MtrStts() As String = {"Wait", "Star Relay", "Running without load before loading", "Running loaded", "Running without load after loading ", "Engine Stop"}
    ''' <summary>
    ''' The last entry, "Not Used", is at index 21 of 22.
    ''' </summary>
    Dim strDK45MKII_InputFunctions() As String = {" User Functions 1", " User Functions 2", " User Functions 3", " User Functions 4", " User Functions 5", " User Functions 6", " User Functions 7", " User Functions 8", " Alarm Mute", " Panel Lock", " Emergency Stop", " Remote Start/Stop", " Air Filter Chocked", " Motor Overload", " Input Waiting(Drive)", " Seperator Pressure W", " Load Command", "MainRelay Aux.Contact", "Fan Relay Aux.Contact", " Fan Thermic Blew", " Inverter Fault", "Not Used"}
    Dim strDK45MKII_OutputFunctions() As String = {" Horn", " Phase Order Fail", "Alarm", "Warning", "Low Voltage Alarm", "High Voltage Alarm", "Voltage Alarm", "Low Frequency Alarm", "High Frequency Alarm", "Frequency Alarm", "Voltage Unbalance", "MPTC High Temp. Alarm", "Hi Temp Alarm Sensor1", "Lo Temp Alarm Sensor1", "Hi Temp Alarm Sensor2", "Lo Temp Alarm Sensor2", "Delta Temp Alarm Sns2", "Hi Press Alarm Snsr-1", "Hi Press Alarm Snsr-2", "DeltaPress Alarm Sns2", "Lo Press Alarm Snsr-2", "Temp. Alarm Sensor-1", "Temp. Alarm Sensor-2", "Press.Alarm Sensor-1", "Press.Alarm Sensor-2", "Temprtr. Sensor Fail", "Pressure Sensor Fail", "HighTemperatureAlarm", "Low TemperatureAlarm", "High Pressure Alarm", "Temperature Alarm", "Pressure Alarm", "User Input Alarm 1", "User Input Alarm 2", "User Input Alarm 3", "User Input Alarm 4", "User Input Alarm 5", "User Input Alarm 6", "User Input Alarm 7", "User Input Alarm 8", "UP Button Press.", "DOWN Button Press.", "MENU Button Press.", "RUN Button Press.", "STOP Button Press.", "Input 1 Simulation", "Input 2 Simulation", "Input 3 Simulation", "Input 4 Simulation", "Remote Control Out 1", "Remote Control Out 2", "Remote Control Out 3", "Remote Control Out 4", "Remote Control Out 5", "Compressor LINE", "Compressor DELTA", "Compressor STAR", "Compressor LOAD", "FAN", "Flashing Relay", "Main Pressure Normal", "DRYER", "High Temprtr.Warning", "Service Warning", "Wait1HourToStopWarn.", "MultiWorkBusFailWarn", "Water Venting", "HEATER", "Not Used"}
    ''' <summary>
    ''' This list and strDk45MKII_EventType differ in length and order, so an index valid in one
    ''' does not select the same kind of event in the other.
    ''' </summary>
    Dim Str411_EventCode() As String = {"Alarm", "Input Alarm", "Warning", "Periodic", "Power On", "Programming Entry", "Output Change", "Input Change"}
    ''' <summary>
    ''' "Undefined Alarm" is the last entry; as in the other tables, position gives meaning, so new
    ''' texts belong before it only if every later index is shifted to match.
    ''' </summary>
    Dim str411_Alarms() As String = {"High Voltage Alarm", "Low Voltage Alarm", "High Frequency Alarm", "Low Frequency Alarm", "Voltage Unbalance", "Phase Sequence Alarm", "MPTC High Temp. Alarm", "Temp. Sensor-1 Fail", "Hi Temp Alarm Sensor1", "Lo Temp Alarm Sensor1", "Temp. Sensor-2 Fail", "Hi Temp Alarm Sensor2", "Lo Temp Alarm Sensor2", "Delta Temp Alamm Sns2", "Press. Sensor-1 Fail", "Hi Press Alarm Snsr-1", "Press. Sensor-2 Fail", "Hi Press Alarm Snsr-2", "DeltaPress Alarm Sns2", "Lo Press Alarm Snsr-2", "Emergency Stop", "Motor Overload", "MainContactor Not ON", "MainContactor Not OFF", "Fan Contactor Not ON", "Fan Contactor Not OFF", "Fan Thermic Blew", "Inverter Fault", "Air Filter Chocked", "Input Waiting(Driver)", "Seprtr.Press.Waiting", "Undefined Alarm"}
    ''' <summary>
    ''' "Undefined Warning" is the last entry; the same rule on keeping positions applies.
    ''' </summary>
    Dim str411_Warnings() As String = {"High Temp.1 Warning", "High Temp.2 Warning", "Wait 1 Hour To Stop", "Air Filter Chocked", "Seprtr.Press.Waiting", "Input Waiting(Driver)", "Bus Fail (Multi)", "Service A Time", "Service B Time", "Service C Time", "Service D Time", "Service E Time", "Remote Start", "Remote Stop", "Energy CutOff/Restart", "STOPPED By WeeklyWork", "STARTED By WeeklyWork", "Weekly Work Disabled", "Temp.1 Low For Load ", "Dig.Input LoadCommand", "Dig.Inp.UnloadCommand", "Modbus Load Command  ", "Modbus Unload Command", "Emergency Stop", "Motor Overload", "Fan Thermic Blew", "Inverter Fault", "Undefined Warning"}
    Dim str411_InputAlarms() As String = {"User Input Alarm 1", "User Input Alarm 2", "User Input Alarm 3", "User Input Alarm 4"}
    Dim str411_InputAlarmsEvent() As String = {"User Input Alarm 1", "User Input Alarm 2", "User Input Alarm 3", "User Input Alarm 4", "User Input Alarm 5", "User Input Alarm 6", "User Input Alarm 7", "User Input Alarm 8", "User Input Alarm 8", "User Input String 1", "User Input String 2", "User Input String 3"}
    Dim str411_InputWarnings() As String = {"User Input Warning 1", "User Input Warning 2", "User Input Warning 3", "User Input Warning 4", "User Input Warning 5", "User Input Warning 6", "User Input Warning 7", "User Input Warning 8"}
    Dim str411_OutputAlarms() As String = {"User Output Alarm 1", "User Output Alarm 2", "User Output Alarm 3", "User Output Alarm 4", "User Output Alarm 5", "User Output Alarm 6", "User Output Alarm 7", "User Output Alarm 8"}
    Dim str411_ProgrammingLevel() As String = {"Level 1 Password", "Level 2 Password", "Level 3 Password"}
    ''' <summary>
    ''' One Calculations instance for each form, created with the form.
    ''' </summary>
    Dim DK411_Measurments As Calculations = New Calculations
    Dim EvntSvFileTitle As String = "Events Save To File"
    ''' <summary>
    ''' A Byte holds only 0 to 255; both multiplier fields start at zero.
    ''' </summary>
    Dim CurrentTrfRatioMul As Byte = 0
    Dim CurrenTrfRaioMulLast As Byte = 0

#End Region
    Dim strDk45MKII_EventType() As String = {"Alarm", "Input Alarm", "Input Warning", "Warning", "Periodic Record", "PGM Mode Entrance", "PGM Modified"}

    ''' <summary>
    ''' Field initializers (buffers, lists, timers, the chart object) run before
    ''' InitializeComponent, so they already exist when the designer code and any handlers it wires
    ''' up first touch them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure MyBase.Dispose still runs if disposing the components throws.
        Try
            ' components stays Nothing when the designer added no components, and when disposing
            ' is False (finalizer path) other managed objects must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
