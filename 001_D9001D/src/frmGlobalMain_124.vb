Imports System.ComponentModel
Imports System.Threading
Imports System.Windows.Forms
Imports System.IO 'Input and Output of written and read data
Imports Microsoft.VisualBasic.DateAndTime 'Date time funcitns
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports D9001D.Communication9001D
Imports D9001D.Communication124
Imports D9001D

Namespace D9001D


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGlobalMain_124
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Usrcnt_Min_kVArInd As usrCounter
    Friend WithEvents Usrcnt_Min_kVArCap As usrCounter
    Friend WithEvents Usrcnt_Max_V1 As usrCounter
    Friend WithEvents Usrcnt_Max_V2 As usrCounter
    Friend WithEvents Usrcnt_Max_V3 As usrCounter
    Friend WithEvents Usrcnt_Max_U12 As usrCounter
    Friend WithEvents Usrcnt_Max_U23 As usrCounter
    Friend WithEvents Usrcnt_Max_U31 As usrCounter
    Friend WithEvents Usrcnt_Max_I1 As usrCounter
    Friend WithEvents Usrcnt_Max_I2 As usrCounter
    Friend WithEvents Usrcnt_Max_I3 As usrCounter
    Friend WithEvents Usrcnt_Max_IAvg As usrCounter
    Friend WithEvents Usrcnt_Max_Freq As usrCounter
    Friend WithEvents Usrcnt_Max_kWhImp As usrCounter
    Friend WithEvents Usrcnt_Max_kWhExp As usrCounter
    Friend WithEvents Usrcnt_Max_kVArInd As usrCounter
    Friend WithEvents Usrcnt_Max_kVArCap As usrCounter
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents UsrCnt_Demand_I2 As usrCounter
    Friend WithEvents UsrCnt_Demand_I1 As usrCounter
    Friend WithEvents UsrCnt_Demand_I3 As usrCounter
    Friend WithEvents UsrCnt_Demand_IAvg As usrCounter
    Friend WithEvents UsrCnt_Demand_kW As usrCounter
    Friend WithEvents UsrCnt_Demand_kVAr As usrCounter
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents UsrCnt_InputCounter2 As usrCounter
    Friend WithEvents UsrCnt_InputCounter1 As usrCounter
    Friend WithEvents Btn_Reset_MaxCounters As System.Windows.Forms.Button
    Friend WithEvents Lbl_Mains_Val_C_Temp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_C_Temp As System.Windows.Forms.Label
    Friend WithEvents LanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

#Region "Declarations"
    ''' <summary>
    ''' Not declared WithEvents, so any events of this object must be hooked with AddHandler.
    ''' </summary>
    Private objSenderChart_Glb As New SenderChart_Glb

    ''' <summary>
    ''' Declared without bounds, the array is Nothing until ReDim sizes it. All three dimensions are
    ''' set by that ReDim, and ReDim Preserve can change only the last one.
    ''' </summary>
    Private SndTable(,,) As Short  'Holds the config values
    ''' <summary>
    ''' As a Const this value is fixed when the code is built. Any branch tested on it is decided
    ''' then, so changing it means rebuilding rather than setting it at run time.
    ''' </summary>
    Private Const CnfgStrctrSts As Boolean = False    'Load Confg Telemetry Structure.
    Public CnfgSnd01Prm As ConfigStrctr.Snd01PrmStrctr
    Public CnfgSnd23Prm As ConfigStrctr.Snd23PrmStrctr
    Public CnfgSnd45Prm As ConfigStrctr.Snd45PrmStrctr
    Public CnfgSnd67Prm As ConfigStrctr.Snd67PrmStrctr

    ''' <summary>
    ''' Both buffers start as Nothing, so reading Length or an element throws until a buffer has
    ''' been assigned.
    ''' </summary>
    Private DK124_ConfigBuffer() As Byte 'Holds config from DK_124
    Private DK124_ConfigBufferNoneConverted() As Byte 'Holds config from DK_124 not converted
    ''' <summary>
    ''' The list is Nothing until assigned. Holding it as IList(Of Control) lets it take controls of
    ''' any type.
    ''' </summary>
    Private ParameterControlsList As IList(Of System.Windows.Forms.Control) 'Holds a list of all parameter controls

    ''' <summary>
    ''' All of these flags start as False. Before anything sets them, no request counts as pending
    ''' and no scan or read is marked active.
    ''' </summary>
    Private RequestPending As Boolean 'holds a request as long as it is pending
    Private bool_ScadaDataCancel As Boolean  'Cancels a scada read operation
    Private ScanModeActive As Boolean  'Cancels a parameter Read
    Private DeviceIsWriteable As Boolean
    Private FirstTimeDataReady As Boolean
    Private ReadSequenceSuccesfullyDone As Boolean
    ''' <summary>
    ''' Starts at 0 until assigned, as do JobRequest, DelayCount and PollCnt.
    ''' </summary>
    Private RequestType As Integer

    Private DT_Config As DataSet

    Private DT_Tables As DataTable
    Private DT_GroupBoxes As DataTable
    Private DT_ParameterControls As DataTable

    Private MainForm_ConfigurationTabs As List(Of TabControl)
    ''' <summary>
    ''' This event belongs to the form itself, not to any TabControl on it. Subscribers receive
    ''' nothing unless this class raises it with RaiseEvent and passes TabControlEventArgs.
    ''' </summary>
    Public Event SelectedIndexChanged As TabControlEventHandler

    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handler may update controls
    ''' directly. A tick cannot arrive while the UI thread is busy in another handler, and slow work
    ''' inside the handler stalls the whole form.
    ''' </summary>
    Private WithEvents DelayTimer As System.Windows.Forms.Timer  'A timer for delay operations
    Private DelayCount As Integer 'Delay count
    ''' <summary>
    ''' The same threading rule as DelayTimer applies. Poll handlers run on the UI thread one at a
    ''' time, so a poll tick never overlaps another UI event handler.
    ''' </summary>
    Private WithEvents PollingTimer As System.Windows.Forms.Timer  'A timer for polling operations
    Private PollCnt As Integer
    Private PollCancel As Boolean
    Private PollStatus As Boolean
    Private JobRequest As Integer
    Private ScadaReadActive As Boolean
    Private ParameterRead As Boolean
    Private HarmonicsReadEnable As Boolean
    ''' <summary>
    ''' Both channel arrays are Nothing until sized. Indexing either one before that throws.
    ''' </summary>
    Private HarmonicScopeChannles() As Boolean
    Private HarmonicTHDChannels() As Boolean
    ''' <summary>
    ''' These scale values and ratios are Integer, so a ratio with a fractional part cannot be
    ''' stored. Each one starts at 0 until assigned.
    ''' </summary>
    Private THDScaleValue As Integer
    Private ScopeScaleValue As Integer
    Private VoltTrfRatio As Integer
    Private CurrTrfRatio As Integer
    Private ActRatio As Integer

    ''' <summary>
    ''' Declared Integer, not Boolean, so it starts at 0 and can hold values other than 0 and 1.
    ''' </summary>
    Private UseFahrenheit As Integer

    ''' <summary>
    ''' Records and RecordsSorted are separate references, and both are Nothing until assigned.
    ''' </summary>
    Private Records As IList(Of EventLog)
    Private RecordsSorted As IList(Of EventLog)
    Private EventsDataSet As DataSet

    Private EventIndexPointer As Integer 'When using the reset list function, the pointer is used to access and display items from the short list untile the moment there is a match.
    ''' <summary>
    ''' These text arrays are Nothing until filled. A lookup by code needs the array assigned and
    ''' the index within its bounds.
    ''' </summary>
    Private str411_InputFunctions() As String
    Private str411_OutputFunctions() As String
    Private Str411_EventCode() As String

    Private str411_Alarms() As String
    Private str411_Warnings() As String
    Private str411_InputAlarms() As String
    Private str411_OutputAlarms() As String
    Private str411_ProgrammingLevel() As String

    Private str124_GensetInput_FanStatusChange() As String
    Private str124_ModeChange() As String
    Private str124_Alarms() As String  'Not saved.
    Private str124_Alarms_Screen() As String  'Default values of alarms show on screen
    Private EvntSvFileTitle As String
    ''' <summary>
    ''' DateTime is a value type, so this field is never Nothing. It holds the type's default value
    ''' until assigned.
    ''' </summary>
    Private FileSaveTime As DateTime
    ''' <summary>
    ''' These pickers are not declared WithEvents, so Handles clauses cannot bind to them. Their
    ''' events must be wired with AddHandler, and both are Nothing until created.
    ''' </summary>
    Private dtPickerDeviceTimeDate As System.Windows.Forms.DateTimePicker
    Private dtPickerDeviceTimeHour As System.Windows.Forms.DateTimePicker

#End Region

End Class
End Namespace
