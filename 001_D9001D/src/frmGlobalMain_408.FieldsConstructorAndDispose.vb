' Declares the shared state of a partial Windows Forms form and gives it its constructor and
' disposal. Two 4096-byte configuration buffers, a set of Boolean flags, counters and two
' WithEvents timers hold the form's request, polling and scan state across its members. Fixed
' string arrays turn zero-based codes into display text for events, alarms, warnings, inputs and
' outputs. The constructor builds the designer controls, and Dispose releases the designer
' component container before the base form cleans up.
Imports System.ComponentModel
Imports System.IO
Imports System.IO.Ports
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Media
Imports Microsoft.Win32
Imports System.Management

Namespace D9001D
Partial Public Class frmGlobalMain_408
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' VB array bounds are upper indexes, so (4095) gives 4096 bytes, indexes 0 to 4095; both
    ''' configuration buffers have this size, so an offset used in one is also in range in the
    ''' other.
    ''' </summary>
    Dim DK124_ConfigBuffer(4095) As Byte
    Dim DK124_ConfigBufferNoneConverted(4095) As Byte
    ''' <summary>
    ''' Typed as IList but backed by a List, so controls can be added and removed at run time; it
    ''' starts empty.
    ''' </summary>
    Dim ParameterControlsList As IList(Of Control) = New List(Of Control)
    Dim RequestPending As Boolean = False
    Dim bool_ScadaDataCancel As Boolean = False
    Dim ScanModeActive As Boolean = False
    Dim DeviceIsWriteable As Boolean = False
    Dim FirstTimeDataReady As Boolean = False
    Dim ReadSequenceSuccesfullyDone As Boolean = False
    Dim RequestType As Integer = 0
    Dim DT_Config As New DataSet
    Dim MainForm_ConfigurationTabs As New List(Of TabControl)()
    ''' <summary>
    ''' System.Windows.Forms.Timer raises Tick on the UI thread, so Tick handlers can touch controls
    ''' directly; WithEvents lets Handles clauses in the partial class attach to this instance.
    ''' </summary>
    Private WithEvents DelayTimer As New System.Windows.Forms.Timer
    Dim DelayCount As Integer = 0
    Private WithEvents PollingTimer As New System.Windows.Forms.Timer
    Dim PollCnt As Integer = 0
    Dim PollCancel As Boolean = False
    Dim PollStatus As Boolean = False
    Dim JobList As IList(Of JobToDo) = New List(Of JobToDo)()
    Dim JobRequest As Integer = 0
    Dim ScadaReadActive As Boolean = False
    Dim ParameterRead As Boolean = False
    Private HarmonicsReadEnable As Boolean = False
    ''' <summary>
    ''' Upper bound 10 gives 11 flags, indexes 0 to 10, all False until set; the THD channel array
    ''' has the same size.
    ''' </summary>
    Private HarmonicScopeChannles(10) As Boolean
    Private HarmonicTHDChannels(10) As Boolean
    ''' <summary>
    ''' Both scale values start at 1, while the ratio fields below start at 0 until they are given
    ''' values.
    ''' </summary>
    Private THDScaleValue As Integer = 1
    Private ScopeScaleValue As Integer = 1
    Private VoltTrfRatio As Integer = 0
    Private CurrTrfRatio As Integer = 0
    Private ActRatio As Integer = 0
    Private UseFahrenheit As Integer = 0
    Private Records As IList(Of EventLog) = New List(Of EventLog)()
    Private RecordsSorted As IList(Of EventLog) = New List(Of EventLog)()
    Private EventsDataSet As New DataSet
    Private EventIndexPointer As Integer = 0
    Dim DK411_Counters As Counters = New Counters()
    Private FlashDataLogIndexPointer As Integer = 0
    ''' <summary>
    ''' Sixteen entries, so valid function codes are 0 to 15; the first eight are the user
    ''' functions.
    ''' </summary>
    Private str411_InputFunctions() As String = {"User Functions 1", "User Functions 2", "User Functions 3", "User Functions 4", "User Functions 5", "User Functions 6", "User Functions 7", "User Functions 8", "Reset Input Counter 1", "Incrmnt Input Countr1", "Reset Input Counter 2", "Incrmnt Input Countr2", "Switch Counter", "Alarm Mute", "High Temp. Switch", "Panel Lock"}
    ''' <summary>
    ''' Forty-six entries, indexes 0 to 45; for example index 0 is "Horn" and index 45 is "Input 2
    ''' Simulation".
    ''' </summary>
    Private str411_OutputFunctions() As String = {"Horn", "Flashing Relay", "Phase Order Fail", "Voltage Fail", "Voltage Ok", "Internal Alarm", "Input Alarm", "Warning", "Internal & Input Alarm", "kWh Tick", "kVArh Tick", "Low Voltage Alarm", "High Voltage Alarm", "Low Frequency Alarm", _
        "High Frequency Alarm", "Frequency Alarm", "Low Active Power", "High Active Power", "Active Power Alarm", "Cap. Reactive", "Ind. Reactive", "Reactive Power Alarm", "Cap. Cos Alarm", "Ind. Cos Alarm", "Cos Alarm", _
        "High Current Alarm", "THDV Alarm", "THDI Alarm", "THD Alarm", "Voltage Unbalance", "Current Unbalance", "Unbalance Alarm", "User Input Alarm 1", "User Input Alarm 2", "User Input Alarm 3", "User Input Alarm 4", "User Input Alarm 5",
        "User Input Alarm 6", "User Input Alarm 7", "User Input Alarm 8", "Button 1 Simulation", "Button 2 Simulation", "Button 3 Simulation", "Button 4 Simulation", "Input 1 Simulation", "Input 2 Simulation"}
    ''' <summary>
    ''' Eight event codes, indexes 0 to 7; index 4 is "Power On".
    ''' </summary>
    Private Str411_EventCode() As String = {"Alarm", "Input Alarm", "Warning", "Periodic", "Power On", "Programming Entry", "Output Change", "Input Change"}
    ''' <summary>
    ''' Thirty-two entries: 16 named alarms at indexes 0 to 15, then 16 reserved ones at 16 to 31;
    ''' the warnings table below uses the same layout, so one index selects matching alarm and
    ''' warning text.
    ''' </summary>
    Private str411_Alarms() As String = {"High Voltage Alarm", "Low Voltage Alarm", "High Frequency Alarm", "Low Frequency Alarm", "Hi Active Power Alarm", "Lo Active Power Alarm", "Reactive Capacitive A", "Reactive Inductive Al", "Cos Capacitive Alarm", "Cos Inductive Alarm", "High Current Alarm", "High THDV Alarm",
                                         "High THDI Alarm", "Voltage Unbalance Alarm", "Current Unbalance Alarm", "Phase Sequence Alarm", "Rsrvd Alarm 01", "Rsrvd Alarm 02", "Rsrvd Alarm 03", "Rsrvd Alarm 04", "Rsrvd Alarm 05", "Rsrvd Alarm 06", "Rsrvd Alarm 07", "Rsrvd Alarm 08", "Rsrvd Alarm 09", "Rsrvd Alarm 10", "Rsrvd Alarm 11", "Rsrvd Alarm 12", "Rsrvd Alarm 13", "Rsrvd Alarm 14", "Rsrvd Alarm 15", "Rsrvd Alarm 16"}
    Private str411_Warnings() As String = {"High Voltage Warning", "Low Voltage Warning", "High Frequency Warning", "Low Frequency Warning", "Hi Active Power Warning", "Lo Active Power Warning", "Reactive Capacitive A", "Reactive Inductive Al", "Cos Capacitive Warning", "Cos Inductive Warning", "High Current Warning", "High THDV Warning",
                                          "High THDI Warning", "Voltage Unbalance Warning", "Current Unbalance Warning", "Phase Sequence Warning", "Rsrvd Warning 01", "Rsrvd Warning 02", "Rsrvd Warning 03", "Rsrvd Warning 04", "Rsrvd Warning 05", "Rsrvd Warning 06", "Rsrvd Warning 07", "Rsrvd Warning 08", "Rsrvd Warning 09", "Rsrvd Warning 10", "Rsrvd Warning 11", "Rsrvd Warning 12", "Rsrvd Warning 13", "Rsrvd Warning 14", "Rsrvd Warning 15", "Rsrvd Warning 16"}
    Private str411_InputAlarms() As String = {"User Input Alarm 1", "User Input Alarm 2", "User Input Alarm 3", "User Input Alarm 4", "User Input Alarm 5", "User Input Alarm 6", "User Input Alarm 7", "User Input Alarm 8"}
    Private str411_OutputAlarms() As String = {"User Output Alarm 1", "User Output Alarm 2", "User Output Alarm 3", "User Output Alarm 4", "User Output Alarm 5", "User Output Alarm 6", "User Output Alarm 7", "User Output Alarm 8"}
    Private str411_ProgrammingLevel() As String = {"Level 0 Password", "Level 1 Password", "Level 2 Password", "Level 3 Password"}
    Private str124_GensetInput_FanStatusChange() As String = {"Deactive", "Active"}
    Private str124_ModeChange() As String = {"Manuel Mode", "Auto Mode"}
    ''' <summary>
    ''' Index 0 is an empty string, so the named alarms start at 1; with 33 entries the valid
    ''' indexes are 0 to 32.
    ''' </summary>
    Private str124_Alarms() As String = {"", "Line Not 3 Phase", "1. Not 3 Phase", "L123 --> L231", "High Voltage", "Low Voltage", "High Frequency", "Low Frequency", "High Active Power", "Low Active Power", _
                                         "Over Compensation", "Insufficient Compensation", "Cos Over Comp.", "Cos Insufficient Comp.", "High Current", "High THDV", "High THDI", "Deflect Ratio Relay", "Voltage Unbalance", "Current Unbalance", "Deflect Ratio TR.", "Deflect Ratio SVC", "Phase Sequence", _
                                         "Capacitor Error", "High Temp.", "Temperature Rs.", "Low Temp.", "Temp. Sensor F.", "L123 --> L312", "Reserved Alarm 01", "Reserved Alarm 02", "Reserved Alarm 03", "Reserved Alarm 04"}
    ''' <summary>
    ''' Same texts as str124_Alarms without the leading empty entry, so str124_Alarms(i + 1) equals
    ''' str124_Alarms_Screen(i); for example "High Voltage" is index 4 there and index 3 here.
    ''' </summary>
    Private str124_Alarms_Screen() As String = {"Line Not 3 Phase", "1. Not 3 Phase", "L123 --> L231", "High Voltage", "Low Voltage", "High Frequency", "Low Frequency", "High Active Power", "Low Active Power", _
                                                "Over Compensation", "Insufficient Compensation", "Cos Over Comp.", "Cos Insufficient Comp.", "High Current", "High THDV", "High THDI", "Deflect Ratio Relay", "Voltage Unbalance", "Current Unbalance", "Deflect Ratio TR.", "Deflect Ratio SVC", "Phase Sequence", _
                                                "Capacitor Error", "High Temp.", "Temperature Rs.", "Low Temp.", "Temp. Sensor F.", "L123 --> L312", "Reserved Alarm 01", "Reserved Alarm 02", "Reserved Alarm 03", "Reserved Alarm 04"}
    ''' <summary>
    ''' Thirty-two entries: 24 named alarms at indexes 0 to 23, then eight reserved at 24 to 31;
    ''' index 15 is "Phase Sequence" and 16 to 19 are the four input alarms.
    ''' </summary>
    Private str409Pro_Alarms() As String = {"High Voltage", "Low Voltage", "High Frequency", "Low Frequency", "High Active Power", "Low Active Power", "Inductive Reactive Power", "Capacitive Reactive Power", "Inductive Power Factor", "Capacitive Power Factor", "High Current", "High THDV",
                                            "High THDI", "Voltage Unbalance", "Current Unbalance", "Phase Sequence", "Input 1 Alarm", "Input 2 Alarm", "Input 3 Alarm", "Input 4 Alarm", "SD Not Fat32", "High Neutral Current", "High Ground Current", "Panel Lock", "Reserved Alarm 01", "Reserved Alarm 02", "Reserved Alarm 03", "Reserved Alarm 04", "Reserved Alarm 05", "Reserved Alarm 06", "Reserved Alarm 07", "Reserved Alarm 08"}
    ''' <summary>
    ''' A single entry, so only index 0 is in range.
    ''' </summary>
    Private str410_Warnings() As String = {"High Ground Current"}
    Private DK411_Measurments As Calculations = New Calculations()
    Private ScopeChannel As Integer = 0
    Private EvntSvFileTitle As String = "Events Save To File"
    Private DtLgSvFileTitle As String = "Data Log Save To File"
    ''' <summary>
    ''' A stateless Object suited to SyncLock; it is created once per form, so every lock on it
    ''' within this form uses the same instance.
    ''' </summary>
    Dim timerAccessLock As New Object

    ''' <summary>
    ''' Field initializers above run before this body, so the timers, lists and data sets already
    ''' exist when InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The debugger steps over this method instead of stopping in it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components is only non-null when the designer created the container, and managed
            ' resources are released only on an explicit Dispose call, not from finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Inside Finally so the base form is disposed even when releasing the component
            ' container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
