' Declares the main form's working state: a 4096-byte configuration buffer, flags and counters
' that start cleared, two WinForms timers, job and event-record lists, DataSets, and fixed name
' tables for alarms, channels and voltage types. Every field is set at construction, so the lists
' and DataSets are usable before any handler runs. The constructor only builds the designer
' controls, and Dispose releases the designer components before the base form.
Imports System.IO.Ports
Imports system.io
Imports System.Collections.Generic
Imports System.Threading
Imports System.ComponentModel

Namespace D9001D
Partial Public Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private DK124_ConfigBuffer(4095) As Byte
    ''' <summary>
    ''' Created empty at construction, so it can be added to without a null check.
    ''' </summary>
    Private ParameterControlsList As IList(Of Control) = New List(Of Control)

    ''' <summary>
    ''' Starts False; every flag below also starts False or zero until other code sets it.
    ''' </summary>
    Private RequestPending As Boolean = False
    Dim bool_ScadaDataCancel As Boolean = False

    Dim ScanModeActive As Boolean = False
    Dim DeviceIsWriteable As Boolean = False

    Dim FirstTimeDataReady As Boolean = False
    Dim ReadSequenceSuccesfullyDone As Boolean = False


    Dim DT_Config As New DataSet


    Dim MainForm_ConfigurationTabs As New List(Of TabControl)
    ''' <summary>
    ''' Declared WithEvents so handlers elsewhere in the class can attach with a Handles clause;
    ''' each timer is created here but only ticks once enabled.
    ''' </summary>
    Private WithEvents DelayTimer As System.Windows.Forms.Timer = New System.Windows.Forms.Timer
    Private WithEvents PollingTimer As System.Windows.Forms.Timer = New System.Windows.Forms.Timer

    Dim JobList As IList(Of JobToDo) = New List(Of JobToDo)
    Dim ParameterRead As Boolean = False
    ''' <summary>
    ''' VB array bounds are inclusive, so (35) gives 36 entries, indices 0 to 35; the THD array
    ''' below has the same size.
    ''' </summary>
    Dim HarmonicScopeChannles(35) As Boolean
    Dim HarmonicTHDChannels(35) As Boolean
    ''' <summary>
    ''' Both scale values start at 1, while the ratio fields below start at 0.
    ''' </summary>
    Dim THDScaleValue As Integer = 1
    Dim ScopeScaleValue As Integer = 1
    Dim VoltTrfRatio As Integer = 0
    Dim CurrTrfRatio As Integer = 0
    Dim ActRatio As Integer = 0
    Dim UseFahrenheit As Integer = 0
    ''' <summary>
    ''' Records and RecordsSorted are two separate empty lists, so filling one does not fill the
    ''' other.
    ''' </summary>
    Dim Records As IList(Of EventLog) = New List(Of EventLog)
    Dim RecordsSorted As IList(Of EventLog) = New List(Of EventLog)
    Dim EventsDataSet As New DataSet
    Dim EventIndexPointer As Integer = 0
    Dim DK411_Counters As New Counters
    Dim str411_InputAlarms() As String = New String() {"User Input Alarm 1", "User Input Alarm 2", "User Input Alarm 3", "User Input Alarm 4", "User Input Alarm 5", "User Input Alarm 6",
                                                       "User Input Alarm 7", "User Input Alarm 8"}
    Dim str411_ProgrammingLevel() As String = New String() {"Level 0 Password", "Level 1 Password", "Level 2 Password", "Level 3 Password"}
    ''' <summary>
    ''' Entry 0 is an empty string, so the first named alarm, "Line Not 3 Phase", sits at index 1;
    ''' the 33 entries run from index 0 to 32.
    ''' </summary>
    Dim str124_Alarms() As String = New String() {"", "Line Not 3 Phase", "1. Not 3 Phase", "L123 --> L231", "High Voltage",
                                                  "Low Voltage", "High Frequency", "Low Frequency", "High Active Power", "Low Active Power", "Over Compensation",
                                                  "Insufficient Compensation", "Cos Over Comp.", "Cos Insufficient Comp.", "High Current", "High THDV",
                                                  "High THDI", "Deflect Ratio Relay", "Voltage Unbalance", "Current Unbalance", "Deflect Ratio TR.",
                                                  "Deflect Ratio SVC", "Phase Sequence", "Capacitor Error", "High Temp.", "Temperature Rs.", "Low Temp.",
                                                  "Temp. Sensor F.", "L123 --> L312", "Reserved Alarm 01", "Reserved Alarm 02", "Reserved Alarm 03",
                                                  "Reserved Alarm 04"}
    ''' <summary>
    ''' 32 entries, indices 0 to 31, with the last eight being reserved names.
    ''' </summary>
    Dim str409Pro_Alarms() As String = New String() {"High Voltage", "Low Voltage", "High Frequency", "Low Frequency", "High Active Power", "Low Active Power",
                                                     "Inductive Reactive Power", "Capacitive Reactive Power", "Inductive Power Factor", "Capacitive Power Factor",
                                                     "High Current", "High THDV", "High THDI", "Voltage Unbalance",
                                                     "Current Unbalance", "Phase Sequence", "Input 1 Alarm", "Input 2 Alarm", "Input 3 Alarm", "Input 4 Alarm", "SD Not Fat32",
                                                     "High Neutral Current", "High Ground Current", "Panel Lock", "Reserved Alarm 01", "Reserved Alarm 02",
                                                     "Reserved Alarm 03", "Reserved Alarm 04", "Reserved Alarm 05", "Reserved Alarm 06", "Reserved Alarm 07",
                                                     "Reserved Alarm 08"}
    ''' <summary>
    ''' 13 entries, indices 0 to 12.
    ''' </summary>
    Dim str430_Alarms() As String = New String() {"High Voltage", "Low Voltage", "High Frequency", "Low Frequency", "High THDV",
                                                  "Voltage Unbalance",
                                                  "Phase Sequence", "Input 1 Alarm", "Input 2 Alarm", "Panel Lock", "High Temperature", "Ext Voltage Alarm", "Ext Input Alarm"}
    ''' <summary>
    ''' 30 names, "Channel 1" at index 0 through "Channel 30" at index 29, the same length as
    ''' channelCnfgVoltType.
    ''' </summary>
    Dim str430_Channels() As String = New String() {"Channel 1", "Channel 2", "Channel 3", "Channel 4", "Channel 5", "Channel 6", "Channel 7", "Channel 8", "Channel 9", "Channel 10",
                                                    "Channel 11", "Channel 12", "Channel 13", "Channel 14", "Channel 15", "Channel 16", "Channel 17", "Channel 18",
                                                    "Channel 19", "Channel 20", "Channel 21", "Channel 22", "Channel 23", "Channel 24", "Channel 25",
                                                    "Channel 26", "Channel 27", "Channel 28", "Channel 29", "Channel 30"}
    ''' <summary>
    ''' 8 entries, indices 0 to 7.
    ''' </summary>
    Dim str430_Alarms_Channels() As String = New String() {"High KW", "Low KW", "High KVAr", "Low KVAr", "Inductive Power Factor", "Capacitive Power Factor",
                                                  "High Current", "High THDI"}

    ''' <summary>
    ''' Has no entries, so any index into it is out of range.
    ''' </summary>
    Dim str430_Warnings() As String = New String() {}


    Dim DK411_Measurments As New Calculations
    Dim ScopeChannel As Integer = 0

    Dim EvntSvFileTitle As String = "Events Save To File"
    Dim DtLgSvFileTitle As String = "Data Log Save To File"

    ''' <summary>
    ''' (29) gives 30 integers, one per name in str430_Channels, all starting at 0.
    ''' </summary>
    Dim channelCnfgVoltType(29) As Integer

    ''' <summary>
    ''' Three names, indices 0 to 2.
    ''' </summary>
    Dim channelCnfgVoltName() As String = New String() {"V-1", "V-2", "V-3"}

    ''' <summary>
    ''' InitializeComponent builds the designer controls after the field initializers above have
    ''' already run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form dispose even if disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose call, and only when the designer
            ' created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
