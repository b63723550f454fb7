' Declares the instance state that the rest of this partial form class shares: two raw
' configuration byte buffers, request and polling flags, two Windows Forms timers, job and
' event-record lists, harmonics display settings, and fixed text tables grouped under the 411,
' 124, 409Pro and 410 prefixes. VB runs these field initializers right after the base Form
' constructor and before the body of New. As a result, the lists, data sets and buffers already
' exist when InitializeComponent builds the controls. The constructor does nothing else, and
' Dispose releases the designer component container before the base form cleans up.
Imports D9001D.Global_VariableClass
Imports D9001D.CommunicationClass
Imports System.IO.Ports
Imports System.Windows.Forms.DataVisualization.Charting
Imports D9001D.DK124_Class
Imports D9001D.DK411_Class
Imports D9001D.GensetDataBase
Imports D9001D.ClassCSV
Imports System.IO
Imports System.ComponentModel
Imports D9001D.DK124_DataBase
Imports D9001D.DK124_DataRead
Imports System.Threading

Namespace D9001D
Partial Public Class frmGlobalMain_410
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both buffers are declared with an upper bound of 4095, so each holds 4096 bytes, indices 0
    ''' to 4095, and every byte starts at zero.
    ''' </summary>
    Dim DK124_ConfigBuffer(4095) As Byte
    Dim DK124_ConfigBufferNoneConverted(4095) As Byte
    ''' <summary>
    ''' Starts empty and holds Control references only, so no control is disposed through this list.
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
    Dim MainForm_ConfigurationTabs As New List(Of TabControl)

    ''' <summary>
    ''' With WithEvents, Handles clauses elsewhere can bind to this timer's Tick. A Windows Forms
    ''' timer raises Tick on the UI thread.
    ''' </summary>
    Dim WithEvents DelayTimer As New System.Windows.Forms.Timer
    Dim DelayCount As Integer = 0
    ''' <summary>
    ''' Unlike DelayTimer, this timer has its own set of fields: PollCnt, PollCancel and PollStatus.
    ''' </summary>
    Dim WithEvents PollingTimer As New System.Windows.Forms.Timer
    Dim PollCnt As Integer = 0
    Dim PollCancel As Boolean = False
    Dim PollStatus As Boolean = False

    ''' <summary>
    ''' Starts empty. JobRequest is a separate integer that begins at 0.
    ''' </summary>
    Dim JobList As IList(Of JobToDo) = New List(Of JobToDo)
    Dim JobRequest As Integer = 0
    Dim ScadaReadActive As Boolean = False
    Dim ParameterRead As Boolean = False

    'Harmonics Plots
    Dim HarmonicsReadEnable As Boolean = False
    ''' <summary>
    ''' An upper bound of 10 gives 11 flags, indices 0 to 10, and all of them start False.
    ''' HarmonicTHDChannels has the same size.
    ''' </summary>
    Dim HarmonicScopeChannles(10) As Boolean
    Dim HarmonicTHDChannels(10) As Boolean
    ''' <summary>
    ''' Both scale values start at 1, not 0.
    ''' </summary>
    Dim THDScaleValue As Integer = 1
    Dim ScopeScaleValue As Integer = 1
    ''' <summary>
    ''' These three ratios and UseFahrenheit are Integers that start at 0 and keep that value until
    ''' some code assigns them.
    ''' </summary>
    Dim VoltTrfRatio As Integer = 0
    Dim CurrTrfRatio As Integer = 0
    Dim ActRatio As Integer = 0
    Dim UseFahrenheit As Integer = 0

    'Data log and events
    Dim Records As IList(Of EventLog) = New List(Of EventLog)
    ''' <summary>
    ''' A second list, separate from Records, that also starts empty. Sorting into it leaves the
    ''' order of Records unchanged.
    ''' </summary>
    Dim RecordsSorted As IList(Of EventLog) = New List(Of EventLog)
    Dim EventsDataSet As New DataSet
    ''' <summary>
    ''' This index and FlashDataLogIndexPointer both start at 0.
    ''' </summary>
    Dim EventIndexPointer As Integer = 0
    Dim DK411_Counters As New Counters
    Dim FlashDataLogIndexPointer As Integer = 0

    ''' <summary>
    ''' 16 entries, indices 0 to 15. For example, index 8 is "Reset Input Counter 1" and index 15 is
    ''' "Panel Lock".
    ''' </summary>
    Dim str411_InputFunctions() As String = {"User Functions 1", "User Functions 2", "User Functions 3", "User Functions 4", "User Functions 5", "User Functions 6", "User Functions 7", "User Functions 8", "Reset Input Counter 1", "Incrmnt Input Countr1", "Reset Input Counter 2",
                                            "Incrmnt Input Countr2", "Switch Counter", "Alarm Mute", "High Temp. Switch", "Panel Lock"}

    ''' <summary>
    ''' 46 entries, indices 0 to 45. Index 0 is "Horn" and index 45 is "Input 2 Simulation".
    ''' </summary>
    Dim str411_OutputFunctions() As String = {"Horn", "Flashing Relay", "Phase Order Fail", "Voltage Fail", "Voltage Ok", "Internal Alarm", "Input Alarm", "Warning", "Internal & Input Alarm", "kWh Tick", "kVArh Tick",
                                                    "Low Voltage Alarm", "High Voltage Alarm", "Low Frequency Alarm", "High Frequency Alarm", "Frequency Alarm", "Low Active Power", "High Active Power",
                                                    "Active Power Alarm", "Cap. Reactive", "Ind. Reactive", "Reactive Power Alarm", "Cap. Cos Alarm", "Ind. Cos Alarm", "Cos Alarm", "High Current Alarm", "THDV Alarm",
                                                    "THDI Alarm", "THD Alarm", "Voltage Unbalance", "Current Unbalance", "Unbalance Alarm", "User Input Alarm 1", "User Input Alarm 2", "User Input Alarm 3",
                                                    "User Input Alarm 4", "User Input Alarm 5", "User Input Alarm 6", "User Input Alarm 7", "User Input Alarm 8", "Button 1 Simulation", "Button 2 Simulation", "Button 3 Simulation",
                                                    "Button 4 Simulation", "Input 1 Simulation", "Input 2 Simulation"}
    ''' <summary>
    ''' 8 entries, indices 0 to 7.
    ''' </summary>
    Dim Str411_EventCode() As String = {"Alarm", "Input Alarm", "Warning", "Periodic", "Power On", "Programming Entry", "Output Change", "Input Change"}
    ''' <summary>
    ''' 32 entries. Indices 0 to 15 are named alarms and 16 to 31 are reserved placeholders.
    ''' </summary>
    Dim str411_Alarms() As String = {"High Voltage Alarm", "Low Voltage Alarm", "High Frequency Alarm", "Low Frequency Alarm", "Hi Active Power Alarm", "Lo Active Power Alarm", "Reactive Capacitive A",
                                     "Reactive Inductive Al", "Cos Capacitive Alarm", "Cos Inductive Alarm", "High Current Alarm", "High THDV Alarm", "High THDI Alarm", "Voltage Unbalance Alarm",
                                     "Current Unbalance Alarm", "Phase Sequence Alarm", "Rsrvd Alarm 01", "Rsrvd Alarm 02", "Rsrvd Alarm 03", "Rsrvd Alarm 04", "Rsrvd Alarm 05", "Rsrvd Alarm 06",
                                     "Rsrvd Alarm 07", "Rsrvd Alarm 08", "Rsrvd Alarm 09", "Rsrvd Alarm 10", "Rsrvd Alarm 11", "Rsrvd Alarm 12", "Rsrvd Alarm 13", "Rsrvd Alarm 14", "Rsrvd Alarm 15", "Rsrvd Alarm 16"}
    ''' <summary>
    ''' Follows the same 32-entry layout as str411_Alarms, so an index gives the warning that
    ''' matches the alarm at the same index. For example, 0 is "High Voltage Warning" against "High
    ''' Voltage Alarm".
    ''' </summary>
    Dim str411_Warnings() As String = {"High Voltage Warning", "Low Voltage Warning", "High Frequency Warning", "Low Frequency Warning", "Hi Active Power Warning", "Lo Active Power Warning", "Reactive Capacitive A",
                                      "Reactive Inductive Al", "Cos Capacitive Warning", "Cos Inductive Warning", "High Current Warning", "High THDV Warning", "High THDI Warning", "Voltage Unbalance Warning",
                                      "Current Unbalance Warning", "Phase Sequence Warning", "Rsrvd Warning 01", "Rsrvd Warning 02", "Rsrvd Warning 03", "Rsrvd Warning 04", "Rsrvd Warning 05", "Rsrvd Warning 06",
                                      "Rsrvd Warning 07", "Rsrvd Warning 08", "Rsrvd Warning 09", "Rsrvd Warning 10", "Rsrvd Warning 11", "Rsrvd Warning 12", "Rsrvd Warning 13", "Rsrvd Warning 14", "Rsrvd Warning 15", "Rsrvd Warning 16"}

    Dim str411_InputAlarms() As String = {"User Input Alarm 1", "User Input Alarm 2", "User Input Alarm 3", "User Input Alarm 4", "User Input Alarm 5", "User Input Alarm 6", "User Input Alarm 7", "User Input Alarm 8"}
    Dim str411_OutputAlarms() As String = {"User Output Alarm 1", "User Output Alarm 2", "User Output Alarm 3", "User Output Alarm 4", "User Output Alarm 5", "User Output Alarm 6", "User Output Alarm 7", "User Output Alarm 8"}
    Dim str411_ProgrammingLevel() As String = {"Level 0 Password", "Level 1 Password", "Level 2 Password", "Level 3 Password"}
    Dim str124_GensetInput_FanStatusChange() As String = {"Deactive", "Active"}
    Dim str124_ModeChange() As String = {"Manuel Mode", "Auto Mode"}
    ''' <summary>
    ''' Has 33 entries because index 0 is an empty string. Every later index n matches
    ''' str124_Alarms_Screen(n - 1). For example, str124_Alarms(4) and str124_Alarms_Screen(3) are
    ''' both "High Voltage".
    ''' </summary>
    Dim str124_Alarms() As String = {"", "Line Not 3 Phase", "1. Not 3 Phase", "L123 --> L231", "High Voltage", "Low Voltage", "High Frequency", "Low Frequency", "High Active Power", "Low Active Power", "Over Compensation", "Insufficient Compensation",
                                     "Cos Over Comp.", "Cos Insufficient Comp.", "High Current", "High THDV", "High THDI", "Deflect Ratio Relay", "Voltage Unbalance", "Current Unbalance", "Deflect Ratio TR.",
                                     "Deflect Ratio SVC", "Phase Sequence", "Capacitor Error", "High Temp.", "Temperature Rs.", "Low Temp.", "Temp. Sensor F.", "L123 --> L312", "Reserved Alarm 01", "Reserved Alarm 02", "Reserved Alarm 03", "Reserved Alarm 04"}
    ''' <summary>
    ''' The same 32 texts as str124_Alarms without the leading blank, indices 0 to 31.
    ''' </summary>
    Dim str124_Alarms_Screen() As String = {"Line Not 3 Phase", "1. Not 3 Phase", "L123 --> L231", "High Voltage", "Low Voltage", "High Frequency", "Low Frequency", "High Active Power", "Low Active Power", "Over Compensation", "Insufficient Compensation",
                                     "Cos Over Comp.", "Cos Insufficient Comp.", "High Current", "High THDV", "High THDI", "Deflect Ratio Relay", "Voltage Unbalance", "Current Unbalance", "Deflect Ratio TR.",
                                     "Deflect Ratio SVC", "Phase Sequence", "Capacitor Error", "High Temp.", "Temperature Rs.", "Low Temp.", "Temp. Sensor F.", "L123 --> L312", "Reserved Alarm 01", "Reserved Alarm 02", "Reserved Alarm 03", "Reserved Alarm 04"}

    ''' <summary>
    ''' 32 entries. The last eight, indices 24 to 31, are reserved placeholders.
    ''' </summary>
    Dim str409Pro_Alarms() As String = {"High Voltage", "Low Voltage", "High Frequency", "Low Frequency", "High Active Power", "Low Active Power", "Inductive Reactive Power", "Capacitive Reactive Power", "Inductive Power Factor", "Capacitive Power Factor", "High Current", "High THDV",
                                     "High THDI", "Voltage Unbalance", "Current Unbalance", "Phase Sequence", "Input 1 Alarm", "Input 2 Alarm", "Input 3 Alarm", "Input 4 Alarm", "SD Not Fat32", "High Neutral Current", "High Ground Current", "Panel Lock", "Reserved Alarm 01", "Reserved Alarm 02", "Reserved Alarm 03", "Reserved Alarm 04", "Reserved Alarm 05", "Reserved Alarm 06", "Reserved Alarm 07", "Reserved Alarm 08"}


    ''' <summary>
    ''' One entry, so the only valid index is 0.
    ''' </summary>
    Dim str410_Warnings() As String = {"High Ground Current"}

    'DK411 Calculations Class
    Dim DK411_Measurments As New Calculations
    Dim ScopeChannel As Integer = 0

    Dim EvntSvFileTitle As String = "Events Save To File"
    Dim DtLgSvFileTitle As String = "Data Log Save To File"

    ''' <summary>
    ''' A plain object instance whose only use can be as a SyncLock target. It is created once per
    ''' form, so every lock taken on it refers to the same monitor.
    ''' </summary>
    Private timerAccessLock As Object = New Object

    ''' <summary>
    ''' Field initializers have already run when InitializeComponent is called, so the designer code
    ''' sees the lists and data sets already created.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The component container is released only on an explicit Dispose (disposing True),
            ' not from the finalizer path. The Nothing check covers forms whose designer never
            ' created the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The Finally block makes the base Form dispose even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

End Namespace
