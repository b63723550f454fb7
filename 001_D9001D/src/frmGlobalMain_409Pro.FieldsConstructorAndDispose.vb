' Holds the state and fixed text tables of a Windows Forms window, together with its constructor
' and Dispose. Two 4096-byte buffers, a list of parameter controls, two data sets, a job queue and
' a set of flags and counters all start empty, False or zero, so a new form begins with nothing
' requested, polled or read. Two Windows Forms timers are declared WithEvents, so handlers in
' other parts of this partial class can attach to them with Handles clauses. The string arrays map
' a position to display text for functions, event codes, alarms, warnings and programming levels
' named for DK411, DK124 and DK409. Because they are positional, an entry's index is its meaning,
' and inserting or reordering entries changes the text shown for every later index.
Imports System.Management 
Imports System.ComponentModel
Imports System.Threading
Imports System.Data.OleDb
Imports System.Data
Imports System.IO
Imports System.Linq
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class frmGlobalMain_409Pro
    Inherits System.Windows.Forms.Form

    ''Portal Variables
    Private DK124_ConfigBuffer(4095) As Byte
    ''' <summary>
    ''' In VB the number in parentheses is the upper bound, so this buffer and DK124_ConfigBuffer
    ''' each hold 4096 bytes, indices 0 to 4095, and the same offset addresses the matching byte in
    ''' both.
    ''' </summary>
    Private DK124_ConfigBufferNoneConverted(4095) As Byte
    ''' <summary>
    ''' Declared as the IList interface but backed by a List, so controls keep the order in which
    ''' they are added; it starts empty.
    ''' </summary>
    Private ParameterControlsList As IList(Of System.Windows.Forms.Control) = New List(Of System.Windows.Forms.Control)
    ''' <summary>
    ''' These flags all start False and RequestType starts at 0; code reading them before anything
    ''' sets them sees that idle state.
    ''' </summary>
    Private RequestPending As Boolean = False
    Private bool_ScadaDataCancel As Boolean = False
    Private ScanModeActive As Boolean = False
    Private DeviceIsWriteable As Boolean = False
    Private FirstTimeDataReady As Boolean = False
    Private ReadSequenceSuccesfullyDone As Boolean = False
    Private RequestType As Integer = 0
    ''' <summary>
    ''' Despite the DT prefix this is a whole DataSet, and it holds no tables when the form is
    ''' built.
    ''' </summary>
    Private DT_Config As New DataSet
    ''' <summary>
    ''' Starts empty; tab controls must be added before any code can walk them through this list.
    ''' </summary>
    Private MainForm_ConfigurationTabs As New List(Of TabControl)
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handlers may touch controls
    ''' directly; it is created disabled and does nothing until something enables it.
    ''' </summary>
    Private WithEvents DelayTimer As New System.Windows.Forms.Timer
    ''' <summary>
    ''' Starts at 0.
    ''' </summary>
    Private DelayCount As Integer = 0
    ''' <summary>
    ''' Created disabled like DelayTimer; its Tick also runs on the UI thread, so the two timers'
    ''' handlers never run at the same moment.
    ''' </summary>
    Private WithEvents PollingTimer As New System.Windows.Forms.Timer
    ''' <summary>
    ''' The poll counter and both poll flags start at 0 and False.
    ''' </summary>
    Private PollCnt As Integer = 0
    Private PollCancel As Boolean = False
    Private PollStatus As Boolean = False
    ''' <summary>
    ''' Starts empty; jobs run in whatever order they are added to the list.
    ''' </summary>
    Private JobList As IList(Of JobToDo) = New List(Of JobToDo)
    Private JobRequest As Integer = 0
    ''' <summary>
    ''' Both start False.
    ''' </summary>
    Private ScadaReadActive As Boolean = False
    Private ParameterRead As Boolean = False
    ''' <summary>
    ''' Starts False.
    ''' </summary>
    Private HarmonicsReadEnable As Boolean = False

    ''' <summary>
    ''' An upper bound of 10 gives 11 Booleans, indices 0 to 10, all False at first.
    ''' </summary>
    Private HarmonicScopeChannles(10) As Boolean
    ''' <summary>
    ''' Same size as HarmonicScopeChannles, so one channel index is valid in both arrays.
    ''' </summary>
    Private HarmonicTHDChannels(10) As Boolean
    ''' <summary>
    ''' Both scale values start at 1, not 0.
    ''' </summary>
    Private THDScaleValue As Integer = 1
    Private ScopeScaleValue As Integer = 1

    ''' <summary>
    ''' Both transformer ratios and ActRatio start at 0.
    ''' </summary>
    Private VoltTrfRatio As Integer = 0
    Private CurrTrfRatio As Integer = 0
    Private ActRatio As Integer = 0
    ''' <summary>
    ''' Held as an Integer, not a Boolean, and starts at 0.
    ''' </summary>
    Private UseFahrenheit As Integer = 0

    ''DK411 Controler definitions ''
    Private Records As IList(Of EventLog) = New List(Of EventLog)  'Holds the events until all data is collected and been prepared for storing in the data base
    Private RecordsSorted As IList(Of EventLog) = New List(Of EventLog) 'Holds the events after sorting by event index in ascending order and ready for DB storing
    Private EventsDataSet As New DataSet 'Holds event log info to be sent to the DB
    Private EventIndexPointer As Integer = 0 'DoWork Function uses this memeber to pick the exact order of events to be read from the controler
    Private DK411_Counters As New Counters
    ''' <summary>
    ''' Starts at 0, the first index of the flash data sequence.
    ''' </summary>
    Private FlashDataLogIndexPointer As Integer = 0 'Read Function uses this memeber to pick the exact order of flash data to be read from the controler


    ''' <summary>
    ''' 16 entries, indices 0 to 15: eight user functions, then reset and increment pairs for
    ''' counters 1 and 2 at indices 8 to 11, then four single functions, so index 15 is "Panel
    ''' Lock".
    ''' </summary>
    Private str411_InputFunctions() As String = {"User Functions 1", "User Functions 2", _
                                                 "User Functions 3", "User Functions 4", _
                                                 "User Functions 5", "User Functions 6", _
                                                 "User Functions 7", "User Functions 8", _
                                                 "Reset Input Counter 1", "Incrmnt Input Countr1", _
                                                 "Reset Input Counter 2", "Incrmnt Input Countr2", _
                                                 "Switch Counter", "Alarm Mute", "High Temp. Switch", _
                                                 "Panel Lock"}

    ''' <summary>
    ''' 46 entries, indices 0 to 45. Many conditions come as a low, high and combined triple; for
    ''' example index 13 is "Low Frequency Alarm", 14 "High Frequency Alarm" and 15 "Frequency
    ''' Alarm". The eight user input alarms occupy indices 32 to 39.
    ''' </summary>
    Private str411_OutputFunctions() As String = {"Horn", "Flashing Relay", "Phase Order Fail", _
                                                  "Voltage Fail", "Voltage Ok", "Internal Alarm", _
                                                  "Input Alarm", "Warning", "Internal & Input Alarm", _
                                                  "kWh Tick", "kVArh Tick", "Low Voltage Alarm", _
                                                  "High Voltage Alarm", "Low Frequency Alarm", _
                                                  "High Frequency Alarm", "Frequency Alarm", _
                                                  "Low Active Power", "High Active Power", "Active Power Alarm", _
                                                  "Cap. Reactive", "Ind. Reactive", "Reactive Power Alarm", _
                                                  "Cap. Cos Alarm", "Ind. Cos Alarm", "Cos Alarm", _
                                                  "High Current Alarm", "THDV Alarm", "THDI Alarm", "THD Alarm", _
                                                  "Voltage Unbalance", "Current Unbalance", "Unbalance Alarm", _
                                                  "User Input Alarm 1", "User Input Alarm 2", "User Input Alarm 3", "User Input Alarm 4", _
                                                  "User Input Alarm 5", "User Input Alarm 6", "User Input Alarm 7", "User Input Alarm 8", _
                                                  "Button 1 Simulation", "Button 2 Simulation", "Button 3 Simulation", "Button 4 Simulation", _
                                                  "Input 1 Simulation", "Input 2 Simulation"}

    ''' <summary>
    ''' 8 event codes, indices 0 to 7; for example index 4 is "Power On" and index 7 is "Input
    ''' Change".
    ''' </summary>
    Private Str411_EventCode() As String = {"Alarm", "Input Alarm", "Warning", "Periodic", "Power On", _
                                            "Programming Entry", "Output Change", "Input Change"}

    ''' <summary>
    ''' 32 entries: 16 named alarms at indices 0 to 15, ending with "Phase Sequence Alarm", then 16
    ''' reserved names at 16 to 31.
    ''' </summary>
    Private str411_Alarms As String() = {"High Voltage Alarm", _
                                         "Low Voltage Alarm", _
                                         "High Frequency Alarm", _
                                         "Low Frequency Alarm", _
                                         "Hi Active Power Alarm", _
                                         "Lo Active Power Alarm", _
                                         "Reactive Capacitive A", _
                                         "Reactive Inductive Al", _
                                         "Cos Capacitive Alarm", _
                                         "Cos Inductive Alarm", _
                                         "High Current Alarm", _
                                         "High THDV Alarm", _
                                         "High THDI Alarm", _
                                         "Voltage Unbalance Alarm", _
                                         "Current Unbalance Alarm", _
                                         "Phase Sequence Alarm", _
                                         "Rsrvd Alarm 01", _
                                         "Rsrvd Alarm 02", _
                                         "Rsrvd Alarm 03", _
                                         "Rsrvd Alarm 04", _
                                         "Rsrvd Alarm 05", _
                                         "Rsrvd Alarm 06", _
                                         "Rsrvd Alarm 07", _
                                         "Rsrvd Alarm 08", _
                                         "Rsrvd Alarm 09", _
                                         "Rsrvd Alarm 10", _
                                         "Rsrvd Alarm 11", _
                                         "Rsrvd Alarm 12", _
                                         "Rsrvd Alarm 13", _
                                         "Rsrvd Alarm 14", _
                                         "Rsrvd Alarm 15", _
                                         "Rsrvd Alarm 16"}

    ''' <summary>
    ''' Parallel to str411_Alarms, with the same 32 entries in the same order, so one index names
    ''' the alarm and the warning for the same condition; index 0 is high voltage in both.
    ''' </summary>
    Private str411_Warnings As String() = {"High Voltage Warning", _
                                           "Low Voltage Warning", _
                                           "High Frequency Warning", _
                                           "Low Frequency Warning", _
                                           "Hi Active Power Warning", _
                                           "Lo Active Power Warning", _
                                           "Reactive Capacitive A", _
                                           "Reactive Inductive Al", _
                                           "Cos Capacitive Warning", _
                                           "Cos Inductive Warning", _
                                           "High Current Warning", _
                                           "High THDV Warning", _
                                           "High THDI Warning", _
                                           "Voltage Unbalance Warning", _
                                           "Current Unbalance Warning", _
                                           "Phase Sequence Warning", _
                                           "Rsrvd Warning 01", _
                                           "Rsrvd Warning 02", _
                                           "Rsrvd Warning 03", _
                                           "Rsrvd Warning 04", _
                                           "Rsrvd Warning 05", _
                                           "Rsrvd Warning 06", _
                                           "Rsrvd Warning 07", _
                                           "Rsrvd Warning 08", _
                                           "Rsrvd Warning 09", _
                                           "Rsrvd Warning 10", _
                                           "Rsrvd Warning 11", _
                                           "Rsrvd Warning 12", _
                                           "Rsrvd Warning 13", _
                                           "Rsrvd Warning 14", _
                                           "Rsrvd Warning 15", _
                                           "Rsrvd Warning 16"}

    ''' <summary>
    ''' 8 entries; index n holds "User Input Alarm n+1", so index 0 is alarm 1.
    ''' </summary>
    Private str411_InputAlarms() As String = {"User Input Alarm 1", _
                                              "User Input Alarm 2", _
                                              "User Input Alarm 3", _
                                              "User Input Alarm 4", _
                                              "User Input Alarm 5", _
                                              "User Input Alarm 6", _
                                              "User Input Alarm 7", _
                                              "User Input Alarm 8"}

    ''' <summary>
    ''' Numbered the same way as the input alarms: index 0 is "User Output Alarm 1" and index 7 is
    ''' alarm 8.
    ''' </summary>
    Private str411_OutputAlarms() As String = {"User Output Alarm 1", _
                                              "User Output Alarm 2", _
                                              "User Output Alarm 3", _
                                              "User Output Alarm 4", _
                                              "User Output Alarm 5", _
                                              "User Output Alarm 6", _
                                              "User Output Alarm 7", _
                                              "User Output Alarm 8"}

    ''' <summary>
    ''' 4 entries, and each index equals the level number in its text, from 0 to 3.
    ''' </summary>
    Private str411_ProgrammingLevel() As String = {"Level 0 Password", _
                                                 "Level 1 Password", _
                                                 "Level 2 Password", _
                                                 "Level 3 Password"}

    'DK124 enum strings
    Private str124_GensetInput_FanStatusChange() As String = {"Deactive", "Active"}
    ''' <summary>
    ''' Index 0 is the manual mode text and index 1 the auto mode text.
    ''' </summary>
    Private str124_ModeChange() As String = {"Manuel Mode", "Auto Mode"}
    ''' <summary>
    ''' 33 entries: an empty entry at index 0 and 32 texts after it, so every name sits one place
    ''' higher than in str124_Alarms_Screen. For example "High Voltage" is index 4 here and index 3
    ''' there.
    ''' </summary>
    Private str124_Alarms() As String = {"", _
                                          "Line Not 3 Phase", _
                                          "1. Not 3 Phase", _
                                          "L123 --> L231", _
                                          "High Voltage", _
                                          "Low Voltage", _
                                          "High Frequency", _
                                          "Low Frequency", _
                                          "High Active Power", _
                                          "Low Active Power", _
                                          "Over Compensation", _
                                          "Insufficient Compensation", _
                                          "Cos Over Comp.", _
                                          "Cos Insufficient Comp.", _
                                          "High Current", _
                                          "High THDV", _
                                          "High THDI", _
                                          "Deflect Ratio Relay", _
                                          "Voltage Unbalance", _
                                          "Current Unbalance", _
                                          "Deflect Ratio TR.", _
                                          "Deflect Ratio SVC", _
                                          "Phase Sequence", _
                                          "Capacitor Error", _
                                          "High Temp.", _
                                          "Temperature Rs.", _
                                          "Low Temp.", _
                                          "Temp. Sensor F.", _
                                          "L123 --> L312", _
                                          "Reserved Alarm 01", _
                                          "Reserved Alarm 02", _
                                          "Reserved Alarm 03", _
                                          "Reserved Alarm 04"}

    ''' <summary>
    ''' The same 32 texts as str124_Alarms in the same order but without the leading empty entry,
    ''' indices 0 to 31, ending with the four reserved alarms at 28 to 31.
    ''' </summary>
    Private str124_Alarms_Screen() As String = {"Line Not 3 Phase", _
                                          "1. Not 3 Phase", _
                                          "L123 --> L231", _
                                          "High Voltage", _
                                          "Low Voltage", _
                                          "High Frequency", _
                                          "Low Frequency", _
                                          "High Active Power", _
                                          "Low Active Power", _
                                          "Over Compensation", _
                                          "Insufficient Compensation", _
                                          "Cos Over Comp.", _
                                          "Cos Insufficient Comp.", _
                                          "High Current", _
                                          "High THDV", _
                                          "High THDI", _
                                          "Deflect Ratio Relay", _
                                          "Voltage Unbalance", _
                                          "Current Unbalance", _
                                          "Deflect Ratio TR.", _
                                          "Deflect Ratio SVC", _
                                          "Phase Sequence", _
                                          "Capacitor Error", _
                                          "High Temp.", _
                                          "Temperature Rs.", _
                                          "Low Temp.", _
                                          "Temp. Sensor F.", _
                                          "L123 --> L312", _
                                          "Reserved Alarm 01", _
                                          "Reserved Alarm 02", _
                                          "Reserved Alarm 03", _
                                          "Reserved Alarm 04"}

    'DK409 Alarm string field
    Private str409Pro_Alarms() As String = {"High Voltage", _
                                            "Low Voltage", _
                                            "High Frequency", _
                                            "Low Frequency", _
                                            "High Active Power", _
                                            "Low Active Power", _
                                            "Inductive Reactive Power", _
                                            "Capacitive Reactive Power", _
                                            "Inductive Power Factor", _
                                            "Capacitive Power Factor", _
                                            "High Current", _
                                            "High THDV", _
                                            "High THDI", _
                                            "Voltage Unbalance", _
                                            "Current Unbalance", _
                                            "Phase Sequence", _
                                            "Input 1 Alarm", _
                                            "Input 2 Alarm", _
                                            "Input 3 Alarm", _
                                            "Input 4 Alarm", _
                                            "SD Not Fat32", _
                                            "High Neutral Current", _
                                            "High Ground Current", _
                                            "Panel Lock", _
                                            "Reserved Alarm 01", _
                                            "Reserved Alarm 02", _
                                            "Reserved Alarm 03", _
                                            "Reserved Alarm 04", _
                                            "Reserved Alarm 05", _
                                            "Reserved Alarm 06", _
                                            "Reserved Alarm 07", _
                                            "Reserved Alarm 08"}

    Private DK411_Measurments As New Calculations
    ''' <summary>
    ''' Starts at channel 0.
    ''' </summary>
    Private ScopeChannel As Integer = 0

    ''' <summary>
    ''' Both title texts are set here and are not changed in this part of the class.
    ''' </summary>
    Private EvntSvFileTitle As String = "Events Save To File"
    Private DtLgSvFileTitle As String = "Data Log Save To File"

    ''' <summary>
    ''' VB runs all the field initializers above after the base constructor and before this body, so
    ''' every list, data set and timer already exists when InitializeComponent builds the designer
    ''' controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The attribute makes the debugger treat Dispose as non-user code, so stepping passes over it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures the base Form is disposed even if disposing the components
        ' container throws.
        Try
            ' disposing is False when called from the finalizer, and then only the base runs;
            ' components stays Nothing when the designer added no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs on every path so the base Form releases its own resources and child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
