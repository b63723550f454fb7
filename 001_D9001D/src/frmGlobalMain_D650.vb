' Declares a Windows Forms main window for working with a device: the designer-built menus, bottom
' status strip, tab pages, tree views, buttons and label grids, plus the class-level state that
' the form's code shares. Dispose releases the designer's component container first and then lets
' the base form release its window and child controls. Most fields start at their language
' defaults (False, 0 or Nothing). Only the DataSet, the lists, the fixed-size buffers and the
' number-text lookup arrays are built when the form is constructed. Every control is declared
' WithEvents, so handlers can bind to it with Handles clauses.
Imports System.Windows.Forms.DataVisualization.Charting.Chart
Imports DT_Logo.LogoInfo
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Management
Imports System.IO
Imports System.Timers
Imports System.Threading

Namespace D9001D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGlobalMain_D650
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Releases the designer's components (its timers among them) with the form.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base Dispose run even if disposing the container throws, so
        ' the window handle is still released.
        Try
            ' Managed components are touched only when disposing is True; on the finalizer path
            ' they may already be collected. components stays Nothing if the designer never
            ' created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Form.Dispose tears down the handle and the child controls declared below, so it must
            ' run last.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' These are menu items under the main menu strip; their Click handlers are bound through
    ''' WithEvents.
    ''' </summary>
    Friend WithEvents MnStrp_Main As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PaswordProtectionTlStrpMnItm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnableTlStrpMnItm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisableTlStrpMnItm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtMdTlStrpMnItm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UploadLogoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LanguageMangmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These are the labels, separators and progress bar hosted on the bottom tool strip, which the
    ''' form can update to show connection and data state.
    ''' </summary>
    Friend WithEvents TlStrp_MainBot As System.Windows.Forms.ToolStrip
    Friend WithEvents TlStrpLbl5_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl6_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpLbl3_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl4_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpLbl1_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl1_DeviceID As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpSprtr4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpPrgrssBr As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents TlStrpLbl2_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpSprtr1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpLbl_CnctType As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpLbl1_DataSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrp_ReadState As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' This is the layout hierarchy: the panel holds the split container, whose left side carries a
    ''' tab control with the Scada and Parameters pages.
    ''' </summary>
    Friend WithEvents PnlMain As System.Windows.Forms.Panel
    Friend WithEvents MainSplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents Main_TabLeft As System.Windows.Forms.TabControl
    Friend WithEvents TabPg_Scada As System.Windows.Forms.TabPage
    Friend WithEvents TrVw_Scada As System.Windows.Forms.TreeView
    Friend WithEvents TabPg_Parameters As System.Windows.Forms.TabPage
    Friend WithEvents Pnl_MainConfig As System.Windows.Forms.Panel
    ''' <summary>
    ''' These four buttons sit on the Parameters page and pair device read/write with file
    ''' read/write for the configuration tree.
    ''' </summary>
    Friend WithEvents Btn_WrToDev As System.Windows.Forms.Button
    Friend WithEvents Btn_RdFrmDev As System.Windows.Forms.Button
    Friend WithEvents Btn_RdFrmFile As System.Windows.Forms.Button
    Friend WithEvents Btn_WrToFile As System.Windows.Forms.Button
    Friend WithEvents TrVw_Configuration As System.Windows.Forms.TreeView
    Friend WithEvents Pnl_Main As System.Windows.Forms.Panel
    Friend WithEvents Pnl_Scada As System.Windows.Forms.Panel
    Friend WithEvents Tab_Scada As System.Windows.Forms.TabControl
    Friend WithEvents TabPg_Mains As System.Windows.Forms.TabPage
    Friend WithEvents TabPg_General As System.Windows.Forms.TabPage
    Friend WithEvents TabPg_Alarms As System.Windows.Forms.TabPage
    Friend WithEvents TabPg_Eventlog As System.Windows.Forms.TabPage
    ''' <summary>
    ''' This is a Windows Forms timer, so its Tick event is raised on the UI thread and handlers can
    ''' update these labels directly without Invoke.
    ''' </summary>
    Friend WithEvents Tmr_Scada As System.Windows.Forms.Timer
    Friend WithEvents TabPg_Engine As System.Windows.Forms.TabPage
    ''' <summary>
    ''' In the measurement grids, labels come in pairs whose names differ only by Nm or Val; the
    ''' same suffix ties each pair together.
    ''' </summary>
    Friend WithEvents TblLytPnl_Main_PhtN As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Val_V_V3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_V_V2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_V_V1N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_V3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_V2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_V1N As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Main_PhtPh As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Val_V_U31 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_V_U23 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_V_U12 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_U31 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_U23 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_U12 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_PhtPh As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Main_FrqNCur As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Nm_Hz_NA As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_Hz_NA As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_FrqAvVolt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_PhtN As System.Windows.Forms.Label
    ''' <summary>
    ''' These are event-log buttons placed on the Eventlog tab page.
    ''' </summary>
    Friend WithEvents Btn_WriteEventsToFile As System.Windows.Forms.Button
    Friend WithEvents Btn_ReadEventLogFromDevice As System.Windows.Forms.Button
    Friend WithEvents Lbl_Alarm_Cap_Wrn As System.Windows.Forms.Label
    Friend WithEvents Lbl_Alarm_Val_Wrn As System.Windows.Forms.Label
    Friend WithEvents Lbl_Alarm_Cap_Alarm As System.Windows.Forms.Label
    Friend WithEvents Lbl_Alarm_Val_Alarm As System.Windows.Forms.Label
    Friend WithEvents TabPg_Counters As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Each counter reset button is a separate WithEvents field, so each one can have its own Click
    ''' handler.
    ''' </summary>
    Friend WithEvents Btn_Counters_AHload_Reset As System.Windows.Forms.Button
    Friend WithEvents Btn_Counters_AHdch_Reset As System.Windows.Forms.Button
    Friend WithEvents Btn_Counters_Ahchg_Reset As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Btn_Counters_DcLoadKwhCounter_Reset As System.Windows.Forms.Button
    Friend WithEvents Btn_Counters_MnsOn_Reset As System.Windows.Forms.Button
    Friend WithEvents Btn_Counters_MnsOff_Reset As System.Windows.Forms.Button
    Friend WithEvents TabPg_DigitalOut As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The output labels carry the output index as a name suffix, grouped by stt, fnc and No.
    ''' </summary>
    Friend WithEvents Panel_Output_1 As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Output_stt_5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec4_Val_Perc_Pout As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec4_Nm_Perc_Pout As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec4_Val_V_Vpfc As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec4_Nm_V_Vpfc As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec4_Val_I_Iout As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec4_Nm_I_Iout As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec4_Val_V_Vout As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec4_Nm_V_Vout As System.Windows.Forms.Label
    ''' <summary>
    ''' These menu items send device-level commands from the menu rather than from a tab page.
    ''' </summary>
    Friend WithEvents RestartDeviceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetAlarmsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Lbl_Nm_DcParams_VBat4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_DcParams_VBat4 As System.Windows.Forms.Label
    ''' <summary>
    ''' This grid holds the five Nm/Val label pairs suffixed I1 to I5.
    ''' </summary>
    Friend WithEvents TableLayoutPanel26 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Nm_CTSensor_I3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Nm_CTSensor_I1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Nm_CTSensor_I2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_CTSensor_I1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_CTSensor_I2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_CTSensor_I3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Nm_CTSensor_I5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_CTSensor_I5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Nm_CTSensor_I4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_CTSensor_I4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_CTSensorCurrent As System.Windows.Forms.Label
    ''' <summary>
    ''' The eight temperature sensors are split across two grids of four: sensors 1 to 4 here and 5
    ''' to 8 below.
    ''' </summary>
    Friend WithEvents TableLayoutPanel27 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Nm_Sens3Temp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Nm_Sens1Temp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Nm_Sens2Temp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Nm_Sens4Temp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_Sens1Temp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_Sens2Temp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_Sens4Temp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_Sens3Temp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Temp_SensorTemp1234 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel28 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Nm_Sens7Temp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Nm_Sens5Temp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Nm_Sens6Temp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Nm_Sens8Temp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_Sens5Temp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_Sens6Temp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_Sens8Temp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_Sens7Temp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Temp_SensorTemp5678 As System.Windows.Forms.Label

    'Used when writing Config R/W Parameters File
    Dim DK411_ConfigBuffer(4354) As Byte
    ''' <summary>
    ''' This array is declared without a size, so it stays Nothing until something assigns it; Dim
    ''' at class level makes it Private.
    ''' </summary>
    Dim DK411_ConfigBufferNoneConverted() As Byte
    Dim DK411_ConfigBuffer2() As Byte
    ''' <summary>
    ''' This field is a single byte, so any value stored in it must lie between 0 and 255.
    ''' </summary>
    Dim hwVersion As Byte

    ' Arrays to keep the day names.
    Private Days() As String
    'Variables
    Private ParameterControlsList As IList(Of Control) = New List(Of Control)
    ''' <summary>
    ''' These request and sequencing flags all start False and RequestType starts at 0 when the form
    ''' is created.
    ''' </summary>
    Private RequestPending As Boolean
    Private bool_ScadaDataCancel As Boolean
    Private ScanModeActive As Boolean
    Private DeviceIsWriteable As Boolean
    Private FirstTimeDataReady As Boolean
    Private ReadSequenceSuccesfullyDone As Boolean
    Private RequestType As Integer


    ''' <summary>
    ''' The DataSet exists from construction, but the three tables below stay Nothing until they are
    ''' assigned.
    ''' </summary>
    Private DT_Config As DataSet = New DataSet
    Private DT_Tables As DataTable
    Private DT_GroupBoxes As DataTable
    Private DT_ParameterControls As DataTable

    ''' <summary>
    ''' This list is created empty with the form.
    ''' </summary>
    Private MainForm_ConfigurationTabs As List(Of TabControl) = New List(Of TabControl)

    ''' <summary>
    ''' The event uses the TabControlEventHandler signature, so subscribers receive a
    ''' TabControlEventArgs; it fires only where this class raises it.
    ''' </summary>
    Public Event SelectedIndexChanged As TabControlEventHandler

    ' This delay timer is unique for D9001D
    ''' <summary>
    ''' DelayCount starts at 0 with the form.
    ''' </summary>
    Private DelayCount As Integer

    ''' <summary>
    ''' The poll counter starts at 0, and both poll flags start False.
    ''' </summary>
    Private PollCnt As Integer              ' How many times we poll a device
    Private PollCancel As Boolean
    Private PollStatus As Boolean

    ''' <summary>
    ''' The job request starts at 0, and the scada-read and parameter-read flags start False.
    ''' </summary>
    Private JobRequest As Integer
    Private ScadaReadActive As Boolean
    Private ParameterRead As Boolean


    ''' <summary>
    ''' Both channel arrays are Nothing until sized, and the scale and ratio integers all start at
    ''' 0.
    ''' </summary>
    Private HarmonicsReadEnable As Boolean
    Private HarmonicScopeChannles() As Boolean
    Private HarmonicTHDChannels() As Boolean
    Private THDScaleValue As Integer
    Private ScopeScaleValue As Integer
    Private VoltTrfRatio As Integer
    Private CurrTrfRatio As Integer
    Private ActRatio As Integer
    Private UseFahrenheit As Integer

    ''' <summary>
    ''' Both record lists are Nothing until assigned, so code must assign them before reading Count
    ''' or indexing.
    ''' </summary>
    Private Records As IList(Of EventLog)
    Private RecordsSorted As IList(Of EventLog)
    Private EventsDataSet As DataSet
    ''' <summary>
    ''' The pointer starts at 0 with the form.
    ''' </summary>
    Private EventIndexPointer As Integer

    ''' <summary>
    ''' This password buffer is unsized and Nothing until assigned.
    ''' </summary>
    Public DevicePswrdBuf() As UShort

    'Data Sending
    'Values to be sent are kept inside an array
    Public SndTable(,,) As Short
    ''' <summary>
    ''' The page index starts at 0; the value table and the two limit buffers are unsized until
    ''' allocated.
    ''' </summary>
    Public SndPgIx As Integer
    Public SndMaxValBuf() As Short
    Public SndMinValBuf() As Short
    ''' <summary>
    ''' The two Short constants are fixed at compile time and are symmetric around zero: plus 10 and
    ''' minus 10.
    ''' </summary>
    Public Const SndMaxValPrcntg As Short = 10
    Public Const SndMinValPrcntg As Short = -10

    'objSenderChart is the same object used during polling.
    Private objSenderChart_Glb As New SenderChart_D650

    ''' <summary>
    ''' EvntReadBuf(31) declares an upper bound of 31, so it holds 32 UShort words, indexed 0 to 31.
    ''' </summary>
    Public LastEventIx As Integer
    Public EvntReadBuf(31) As UShort
    Public RdEvntNum As UShort
    ''' <summary>
    ''' With 10 events per request, reaching the 400-event ceiling takes 400 / 10 = 40 requests.
    ''' </summary>
    Public Const RqstEvntScd As Integer = 10 'Default is 10event. 10event request per session...
    Public Const MaxEventNum As Integer = 400

    'Functions of the digital inputs.
    Public listOfDigitalInputFunctions As New List(Of String)

    ''LCD Update
    Private MyBtnImg As DevBtnImg
    ''' <summary>
    ''' The bitmap stays Nothing until one is created, and the read-enable flag starts False.
    ''' </summary>
    Private MyLcdBitmap As Bitmap

    Private LcdRdDataEnb As Boolean

    ''' <summary>
    ''' The path string is Nothing until set; it is not an empty string.
    ''' </summary>
    Private LangFilePathStr As String
    '--------------
    'Language Buffers
    Private LngReadBufTmp() As UShort
    ''' <summary>
    ''' The upper bound of 16383 gives 16384 UShort elements, which is 32768 bytes, allocated when
    ''' the form is constructed.
    ''' </summary>
    Private LngWriteBufTmp(16383) As UShort
    '-------------------
    'Parameter Send Struct Definitions below
    Public CnfgSnd01Prm As ConfigStrctr.Snd01PrmStrctr  'Holds Datas of the send channel 0 and 1
    Public CnfgSnd23Prm As ConfigStrctr.Snd23PrmStrctr  'Holds Datas of the send channel 2 and 3
    Public CnfgSnd45Prm As ConfigStrctr.Snd45PrmStrctr  'Holds Datas of the send channel 4 and 5
    Public CnfgSnd67Prm As ConfigStrctr.Snd67PrmStrctr  'Holds Datas of the send channel 6 and 7

    ''' <summary>
    ''' The charge stage texts, indexed by the high byte of an event's word 3: no text names them,
    ''' so each entry is its plain number.
    ''' </summary>
    Private strBatteryChargeStageD650() As String = Enumerable.Range(0, 256).Select(Function(n) CStr(n)).ToArray()
    'Measurement String arrays
    Private strDK45MKII_MtrStts() As String

    ''' <summary>
    ''' The input and output function text arrays are Nothing until filled, so indexing them earlier
    ''' throws NullReferenceException.
    ''' </summary>
    Private strDK45MKII_InputFunctions() As String
    Private strDK45MKII_OutputFunctions() As String

    ''' <summary>
    ''' These event and alarm text arrays are Nothing until filled.
    ''' </summary>
    Private Str411_EventCode() As String
    Private str411_Alarms() As String
    Private str411_Warnings() As String
    ''' <summary>
    ''' Each entry of these two tables is just the decimal text of its index, 0 to 255, so index 42
    ''' yields "42". Any byte value indexes them, but 256 or higher throws IndexOutOfRangeException.
    ''' </summary>
    Private strD650_Alarms() As String = Enumerable.Range(0, 256).Select(Function(n) CStr(n)).ToArray()
    Private strD651_Alarms() As String = Enumerable.Range(0, 256).Select(Function(n) CStr(n)).ToArray()
    ''' <summary>
    ''' This table has only 16 entries, "0" to "15": index 7 gives "7", while index 16 is out of
    ''' range.
    ''' </summary>
    Private strD650_RectifierAlarms() As String = Enumerable.Range(0, 16).Select(Function(n) CStr(n)).ToArray()
    ''' <summary>
    ''' These remaining alarm, warning and level tables are unsized and stay Nothing until assigned.
    ''' </summary>
    Private strD650_InputAlarms() As String
    Private str411_InputAlarms() As String   ''''   DI functions
    Private str411_InputAlarmsEvent() As String   ''''   DI functions in eventlog
    Private str411_InputWarnings() As String
    Private str411_OutputAlarms() As String  ''''   Output Alarms for digital outputs
    Private str411_ProgrammingLevel() As String

    'File save .CSV Settings for data log.
    Private EvntSvFileTitle As String
    ''' <summary>
    ''' A Date field defaults to DateTime.MinValue, not Nothing, until it is set.
    ''' </summary>
    Private FileSaveTime As Date
    ''''Convert current and voltage values to standart value
    Private CurrentTrfRatioMul As Byte
    ''' <summary>
    ''' Both Byte multipliers start at 0, so they compare equal until one of them changes.
    ''' </summary>
    Private CurrenTrfRaioMulLast As Byte
    ''' <summary>
    ''' The array starts empty rather than Nothing, so Length is 0 and a For Each over it runs no
    ''' iterations without needing a null check.
    ''' </summary>
    Dim blockIndices() As Integer = {}
End Class
End Namespace
