Imports System.Windows
Imports System.IO
Imports D9001D.PublicFunctions
Imports System.Management

Namespace D9001D
Partial Public Class frmGlobalMain_411
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    'DK411/DL 4.11
    Private DK411_ConfigBuffer(0 To (&H1000 - 1)) As Byte 'Buffer for Data Types ,stores configuration from EEPROM of the Device
    ''' <summary>
    ''' This is sized like DK411_ConfigBuffer, 4096 bytes with indices 0 to &amp;HFFF, so the same
    ''' offset is valid in both buffers.
    ''' </summary>
    Private DK411_ConfigBufferNoneConverted(0 To (&H1000 - 1)) As Byte 'Buffer for Data Types ,stores configuration from EEPROM of the Device
    
    ''' <summary>
    ''' The upper bound is 31 + 32 = 63, so this holds 64 bytes, indices 0 to 63.
    ''' </summary>
    Private DK411_ConfigBuffer2(0 To 31 + 32) As Byte 'Second Buffer for Data Types ,reserving space for controls that read more that one register 

    Private ParameterControlsList As IList(Of Control) = New List(Of Control) 'A List of Controls

    Private RequestPending As Boolean = False
    Private bool_ScadaDataCancel As Boolean = False ' We don't want to request a SCADA_DATA read immidiately after stoping to to a CancellAll command         
    Private ScanModeActive As Boolean = False  'Scan Mode is not active when the applications loads up.
    Private DeviceIsWriteable As Boolean = False

    Private FirstTimeDataReady As Boolean = False

    Private ReadSequenceSuccesfullyDone As Boolean = False

    Private RequestType As Integer = 0

    Private DT_Config As DataSet = New DataSet
    Private MainForm_ConfigurationTabs As List(Of TabControl) = New List(Of TabControl)

    ''' <summary>
    ''' Because this field is WithEvents, assigning a new Timer to it moves any Handles-bound
    ''' handlers to the new object.
    ''' </summary>
    Private WithEvents DelayTimer As Timer = New Timer
    Private DelayCount As Integer = 0



    Private WithEvents PollingTimer As Timer = New Timer
    Private PollCnt As Integer = 0
    Private PollCancel As Boolean = False
    Private PollStatus As Boolean = False


    Private JobList As IList(Of JobToDo) = New List(Of JobToDo)
    Private JobRequest As Integer = 0

    Private ScadaReadActive As Boolean = False

    Private ParameterRead As Boolean = False

    'Variables for ranges
    Private HarmonicsReadEnable As Boolean = False 'Range Limits in EEPROM for Current Numerical and Modbus Types are increased so we need this format. 
    ''' <summary>
    ''' This holds 11 entries so each channel code from 0 to 10 is its own index; a new channel code
    ''' needs a larger bound here.
    ''' </summary>
    Private HarmonicScopeChannles() As Boolean = New Boolean(0 To 10) {} '0-->Off 1-->IL1 2-->IL2 3-->IL3 4-->Un 5-->V1 6-->V2 7-->V3 8-->U12 9-->U23 10-->U31
    ''' <summary>
    ''' This has the same 11-entry layout as HarmonicScopeChannles, with index 0 for Off.
    ''' </summary>
    Private HarmonicTHDChannels() As Boolean = New Boolean(0 To 10) {} '0-->Off 1-->THDI1 2-->THDI2 3-->THDI3 4-->THDUn 5-->THDU1 6-->THDU2 7-->THDU3 8-->THDU12 9-->THDU23 10-->THDU31
    Private THDScaleValue As Integer = 1
    Private ScopeScaleValue As Integer = 1

    Private VoltTrfRatio As Integer = 0
    Private CurrTrfRatio As Integer = 0

    Private ActRatio As Integer = 0

    Private UseFahrenheit As Integer = 0


    'Counters Structure to keep the counters byte offsets in EEPROM, the Counter Amplitude,
    ' its type and its value
    Private DK411_Counters As Counters = New Counters


    'Strings
    'Input Functions
    Private str411_InputFunctions As String() = New String() _
    {"User Functions 1", "User Functions 2", "User Functions 3", "User Functions 4",
"User Functions 5", "User Functions 6", "User Functions 7", "User Functions 8",
"Reset Input Counter 1", "Incrmnt Input Countr1", "Reset Input Counter 2",
"Incrmnt Input Countr2", "Switch Counter",
"Alarm Mute", "High Temp. Switch", "Panel Lock"}

    ''' <summary>
    ''' There are 46 names, positions 0 to 45; the User Input Alarm names run from position 32 to
    ''' 39.
    ''' </summary>
    Private str411_OutputFunctions As String() = New String() _
     {"Horn", "Flashing Relay", "Phase Order Fail",
"Voltage Fail", "Voltage Ok", "Internal Alarm", "Input Alarm", "Warning", "Internal & Input Alarm", "kWh Tick",
"kVArh Tick", "Low Voltage Alarm", "High Voltage Alarm", "Low Frequency Alarm",
"High Frequency Alarm", "Frequency Alarm", "Low Active Power", "High Active Power", "Active Power Alarm",
"Cap. Reactive", "Ind. Reactive", "Reactive Power Alarm", "Cap. Cos Alarm", "Ind. Cos Alarm", "Cos Alarm", "High Current Alarm",
"THDV Alarm", "THDI Alarm", "THD Alarm", "Voltage Unbalance", "Current Unbalance", "Unbalance Alarm", "User Input Alarm 1",
"User Input Alarm 2", "User Input Alarm 3", "User Input Alarm 4", "User Input Alarm 5", "User Input Alarm 6", "User Input Alarm 7",
"User Input Alarm 8", "Button 1 Simulation", "Button 2 Simulation", "Button 3 Simulation", "Button 4 Simulation",
"Input 1 Simulation", "Input 2 Simulation"}

    Private Str411_EventCode As String() = New String() {"Alarm", "Input Alarm", "Warning", "Periodic", "Power On", "Programming Entry", "Output Change", "Input Change"}


    ''' <summary>
    ''' There are 32 names: 16 named alarms at 0 to 15 and reserved ones at 16 to 31. Each position
    ''' matches the same position in str411_Warnings.
    ''' </summary>
    Private str411_Alarms As String() = New String() _
         {"High Voltage Alarm", "Low Voltage Alarm", "High Frequency Alarm", "Low Frequency Alarm", "Hi Active Power Alarm", "Lo Active Power Alarm", _
          "Reactive Capacitive A", "Reactive Inductive Al", "Cos Capacitive Alarm", "Cos Inductive Alarm", "High Current Alarm", "High THDV Alarm", _
          "High THDI Alarm", "Voltage Unbalance Alarm", "Current Unbalance Alarm", "Phase Sequence Alarm", "Rsrvd Alarm 01", "Rsrvd Alarm 02", _
          "Rsrvd Alarm 03", "Rsrvd Alarm 04", "Rsrvd Alarm 05", "Rsrvd Alarm 06", "Rsrvd Alarm 07", "Rsrvd Alarm 08", "Rsrvd Alarm 09", "Rsrvd Alarm 10", _
          "Rsrvd Alarm 11", "Rsrvd Alarm 12", "Rsrvd Alarm 13", "Rsrvd Alarm 14", "Rsrvd Alarm 15", "Rsrvd Alarm 16"}


    ''' <summary>
    ''' This keeps the same 32-entry order as str411_Alarms, so a position names the same condition
    ''' in both.
    ''' </summary>
    Private str411_Warnings As String() = New String() _
         {"High Voltage Warning", "Low Voltage Warning", "High Frequency Warning", "Low Frequency Warning", "Hi Active Power Warning", "Lo Active Power Warning", _
          "Reactive Capacitive A", "Reactive Inductive Al", "Cos Capacitive Warning", "Cos Inductive Warning", "High Current Warning", "High THDV Warning", _
          "High THDI Warning", "Voltage Unbalance Warning", "Current Unbalance Warning", "Phase Sequence Warning", "Rsrvd Warning 01", "Rsrvd Warning 02", _
          "Rsrvd Warning 03", "Rsrvd Warning 04", "Rsrvd Warning 05", "Rsrvd Warning 06", "Rsrvd Warning 07", "Rsrvd Warning 08", "Rsrvd Warning 09", "Rsrvd Warning 10", _
          "Rsrvd Warning 11", "Rsrvd Warning 12", "Rsrvd Warning 13", "Rsrvd Warning 14", "Rsrvd Warning 15", "Rsrvd Warning 16"}


    ''' <summary>
    ''' There are eight entries, positions 0 to 7, one for each user input alarm.
    ''' </summary>
    Private str411_InputAlarms As String() = New String() _
             {"User Input Alarm 1", "User Input Alarm 2", "User Input Alarm 3", "User Input Alarm 4", "User Input Alarm 5", _
              "User Input Alarm 6", "User Input Alarm 7", "User Input Alarm 8"}

    Private str411_OutputAlarms As String() = New String() _
             {"User Output Alarm 1", "User Output Alarm 2", "User Output Alarm 3", "User Output Alarm 4", "User Output Alarm 5", _
              "User Output Alarm 6", "User Output Alarm 7", "User Output Alarm 8"}
    Private str411_ProgrammingLevel As String() = New String() _
                 {"Level 1 Password", "Level 2 Password", "Level 3 Password"}

    Private DK411_Measurments As Calculations = New Calculations

    Private EvntSvFileTitle As String = "Events Save To File"

    'CT Multiplier variables
    Private CurrentTrfRatioMul As Byte = 0
    Private FirstReadStts As Boolean = True
    Private CurrenTrfRaioMulLast As Byte = 0


    Private Records As IList(Of EventLog) = New List(Of EventLog)
    Private RecordsSorted As IList(Of EventLog) = New List(Of EventLog)

    Private EventsDataSet As DataSet = New DataSet
    Private EventIndexPointer As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Keeps the debugger from stepping into this designer cleanup.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The components are released only on an explicit Dispose, not when called from the
            ' finalizer.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This runs in Finally so the base form is disposed even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
