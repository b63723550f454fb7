' Holds the controls and working state of the main window of a device configuration and monitoring
' tool. The controls are a menu strip, a bottom tool strip of status labels and a progress bar,
' and a split container. The split container holds tree views and tab pages for mains, digital
' inputs and outputs, general readings, alarms, event log, engine, counters, time and rectifiers.
' Dispose releases the designer's component container before the base form. The remaining fields
' carry no logic here: they are buffers, polling and read flags, event-log storage and string
' lookup tables that the form's code reads and writes.
Imports D9001D.CProject
Imports System.Drawing.Imaging
Imports System.IO
Namespace D9001D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGlobalMain_D620
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Releases the designer's components (its timers among them) with the form.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally means MyBase.Dispose still runs even if disposing the component
        ' container throws, so the form's own window resources are released either way.
        Try
            ' Components are released only on an explicit Dispose (disposing is True), not when
            ' called from finalization. The null check covers a form whose container was never
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form is disposed last, after the components it may host, and with the same
            ' disposing flag it was given.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Each control field is declared WithEvents so that methods in this class can bind to its
    ''' events with Handles clauses. Each field stays Nothing until a control object is assigned to
    ''' it, and assigning a new object moves those handlers to the new instance.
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
    ''' These tool strip labels, separators and the progress bar make up the bottom status strip.
    ''' Their text is set at run time rather than being fixed by these declarations.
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
    Friend WithEvents PnlMain As System.Windows.Forms.Panel
    ''' <summary>
    ''' The split container divides the window between Main_TabLeft, which holds the SCADA and
    ''' configuration tree views, and the content panels declared below.
    ''' </summary>
    Friend WithEvents MainSplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents Main_TabLeft As System.Windows.Forms.TabControl
    Friend WithEvents TabPg_Scada As System.Windows.Forms.TabPage
    Friend WithEvents TrVw_Scada As System.Windows.Forms.TreeView
    Friend WithEvents TabPg_Parameters As System.Windows.Forms.TabPage
    Friend WithEvents Pnl_MainConfig As System.Windows.Forms.Panel
    Friend WithEvents Btn_WrToDev As System.Windows.Forms.Button
    Friend WithEvents Btn_RdFrmDev As System.Windows.Forms.Button
    Friend WithEvents Btn_RdFrmFile As System.Windows.Forms.Button
    Friend WithEvents Btn_WrToFile As System.Windows.Forms.Button
    Friend WithEvents TrVw_Configuration As System.Windows.Forms.TreeView
    Friend WithEvents Pnl_Main As System.Windows.Forms.Panel
    Friend WithEvents Pnl_Scada As System.Windows.Forms.Panel
    Friend WithEvents Tab_Scada As System.Windows.Forms.TabControl
    Friend WithEvents TabPg_Mains As System.Windows.Forms.TabPage
    Friend WithEvents TabPg_DigitalIn As System.Windows.Forms.TabPage
    Friend WithEvents TabPg_General As System.Windows.Forms.TabPage
    Friend WithEvents TabPg_Alarms As System.Windows.Forms.TabPage
    Friend WithEvents TabPg_Eventlog As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can update these labels
    ''' directly without marshalling across threads.
    ''' </summary>
    Friend WithEvents Tmr_Scada As System.Windows.Forms.Timer
    Friend WithEvents TabPg_Engine As System.Windows.Forms.TabPage
    Friend WithEvents TblLytPnl_Main_PhtN As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Val_V_V3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_V_V2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_V_V1N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_V3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_V2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_V1N As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Main_FrqNCur As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Nm_Hz_NA As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_Hz_NA As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_FrqAvVolt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_PhtN As System.Windows.Forms.Label
    Friend WithEvents Btn_WriteEventsToFile As System.Windows.Forms.Button
    Friend WithEvents Btn_ReadEventLogFromDevice As System.Windows.Forms.Button
    Friend WithEvents Panel_Input_1 As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Input_stt_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_stt_1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_1 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Alarm_Cap_Wrn As System.Windows.Forms.Label
    Friend WithEvents Lbl_Alarm_Val_Wrn As System.Windows.Forms.Label
    Friend WithEvents Lbl_Alarm_Cap_Alarm As System.Windows.Forms.Label
    Friend WithEvents Lbl_Alarm_Val_Alarm As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Nm_BattBankTemp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Nm_AmbientTemp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_BattBankTemp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_AmbientTemp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Temp_BattTempAmbientTemp As System.Windows.Forms.Label
    Friend WithEvents TabPg_Counters As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Btn_Counters_AHload_Reset As System.Windows.Forms.Button
    Friend WithEvents Btn_Counters_AHdch_Reset As System.Windows.Forms.Button
    Friend WithEvents Btn_Counters_Ahchg_Reset As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Btn_Counters_DcLoadKwhCounter_Reset As System.Windows.Forms.Button
    Friend WithEvents Btn_Counters_MnsOn_Reset As System.Windows.Forms.Button
    Friend WithEvents Btn_Counters_MnsOff_Reset As System.Windows.Forms.Button
    Friend WithEvents Lbl_Input_stt_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_3 As System.Windows.Forms.Label
    Friend WithEvents TabPg_DigitalOut As System.Windows.Forms.TabPage
    Friend WithEvents Panel_Output_1 As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Output_stt_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_1 As System.Windows.Forms.Label
    Friend WithEvents Label345 As System.Windows.Forms.Label
    Friend WithEvents Label346 As System.Windows.Forms.Label
    Friend WithEvents Label347 As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Gnrl_KeyBrd As System.Windows.Forms.GroupBox
    Friend WithEvents Btn_Pnl_Up As System.Windows.Forms.Button
    Friend WithEvents Btn_Pnl_Down As System.Windows.Forms.Button
    Friend WithEvents Btn_Pnl_Right As System.Windows.Forms.Button
    Friend WithEvents Btn_Pnl_Left As System.Windows.Forms.Button
    Friend WithEvents GrpBx_Gnrl_Mains As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Gnrl_BatteryBankTemp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_BatteryBankTemp_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_AmbientTemp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_AmbientTemp_Val As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_BatterySoc As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_Sens1Press_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_BattCurr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_BattCurr_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_BattVolt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_BattVolt_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_P1_P2_Val As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_GnrlInp_Nm_V_L1N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_V_L1N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Nm_V_L2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_V_L2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_Gens As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Nm_V_L3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_V_L3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_Alrms As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_Alarm_Val As System.Windows.Forms.Label
    Friend WithEvents PctrBx_AlrmIcn As System.Windows.Forms.PictureBox
    Friend WithEvents Lbl_GnrlInp_Val_Hz_NA As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_Rpm As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_Rpm_Val As System.Windows.Forms.Label
    Friend WithEvents TabPg_Time As System.Windows.Forms.TabPage
    Friend WithEvents TblLytPnl_Time As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Time_Val_Sec As System.Windows.Forms.Label
    Friend WithEvents Lbl_Time_Val_Min As System.Windows.Forms.Label
    Friend WithEvents Lbl_Time_Val_Hour As System.Windows.Forms.Label
    Friend WithEvents Lbl_Time_Nm_Sec As System.Windows.Forms.Label
    Friend WithEvents Lbl_Time_Nm_Min As System.Windows.Forms.Label
    Friend WithEvents Lbl_Time_Nm_Hour As System.Windows.Forms.Label
    Friend WithEvents Lbl_Time As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Mdl_TimeAdj As System.Windows.Forms.GroupBox
    Friend WithEvents TblLytPnl_Cnfg_Gnrl_Time_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DtTmPckr_Cnfg_MdDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_Cnfg_MdTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents RdBtn_Cnfg_MdUsrTm As System.Windows.Forms.RadioButton
    Friend WithEvents RdBtn_Cnfg_MdPcTm As System.Windows.Forms.RadioButton
    Friend WithEvents Btn_Cnfg_Mdl_TimeAdj As System.Windows.Forms.Button
    Friend WithEvents UploadLanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TblLytPnl_Scada_ChargeState As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Nm_ChargeState_BatteryVolt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Nm_ChargeState_BatSoc As System.Windows.Forms.Label
    Friend WithEvents Lbl_Nm_ChargeState_Load As System.Windows.Forms.Label
    Friend WithEvents Lbl_Nm_ChargeState_BatteryCurrent As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_ChargeState_BatSoc As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_ChargeState_Load As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_ChargeState_BatteryCurrent As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_ChargeState_BatteryVolt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_ChargeState As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Nm_BattGroupParams_Load As System.Windows.Forms.Label
    Friend WithEvents Lbl_Nm_BattGroupParams_VBus As System.Windows.Forms.Label
    Friend WithEvents Lbl_Nm_BattGroupParams_IBat As System.Windows.Forms.Label
    Friend WithEvents Lbl_Nm_BattGroupParams_RemainingBattAh As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_BattGroupParams_VBus As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_BattGroupParams_IBat As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_BattGroupParams_RemainingBattAh As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_BattGroupParams_Load As System.Windows.Forms.Label
    Friend WithEvents Lbl_BatteryGroupParameters As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_P1_P2 As System.Windows.Forms.Label
    Friend WithEvents TabPg_Rectifiers As System.Windows.Forms.TabPage
    Friend WithEvents Tab_ScadaRectifiers As System.Windows.Forms.TabControl
    Friend WithEvents TabPg_Rectifier1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPg_Rectifier2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPg_Rectifier3 As System.Windows.Forms.TabPage
    Friend WithEvents Lbl_Rec4_Nm_Perc_Pout As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec4_Val_V_Vpfc As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec4_Nm_V_Vpfc As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec4_Val_I_Iout As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec4_Nm_I_Iout As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec4_Val_V_Vout As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec4_Nm_V_Vout As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Nm_Freq As System.Windows.Forms.Label
    Friend WithEvents Lbl_Nm_DcParams_Vtarget As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_DcParams_Vtarget As System.Windows.Forms.Label

#Region "variables declaration"

    ''' <summary>
    ''' 0 To (&amp;H1000 - 1) gives indices 0 through 4095, so this buffer holds exactly 4096 bytes.
    ''' It is allocated when the form is constructed, unlike the two buffers below.
    ''' </summary>
    Private DK411_ConfigBuffer(0 To (&H1000 - 1)) As Byte  'Usefull when need to save  byte buffer from
    ''' <summary>
    ''' Declared without a size, so it is Nothing until an array is assigned. Indexing it before
    ''' then throws a NullReferenceException.
    ''' </summary>
    Private DK411_ConfigBufferNoneConverted() As Byte   'device to PC in  D411 non convertred
    'format
    Private DK411_ConfigBuffer2() As Byte
    'Aux months buffer
    Private Days() As String

    ''' <summary>
    ''' Created at construction, so controls can be added to it straight away without first checking
    ''' for Nothing.
    ''' </summary>
    Private ParameterControlsList As IList(Of Control) = New List(Of Control)
    'Variable used to detec pending request to avoid polling interfernprd
    Private RequestPending As Boolean
    ''' <summary>
    ''' All of these Boolean flags start as False when the form is created and change only when code
    ''' assigns them.
    ''' </summary>
    Private bool_ScadaDataCancel As Boolean
    Private ScanModeActive As Boolean
    Private DeviceIsWriteable As Boolean
    Private FirstTimeDataReady As Boolean
    Private ReadSequenceSuccesfullyDone As Boolean
    'variable used to idetify the policy arrangement
    Private RequestType As Integer
    ''' <summary>
    ''' Created empty at construction. DT_Tables, DT_GroupBoxes and DT_ParameterControls are only
    ''' declared, so they remain Nothing until tables are assigned.
    ''' </summary>
    Private DT_Config As DataSet = New DataSet
    'Data table that holdds all tables of configuration
    Private DT_Tables As DataTable
    'Data table that holdas all groupboxes controls
    Private DT_GroupBoxes As DataTable
    'Data table thaat holds every single parameter control
    Private DT_ParameterControls As DataTable
    'Holds all tabs from main form
    Private MainForm_ConfigurationTabs As List(Of TabControl) = New List(Of TabControl)
    ''' <summary>
    ''' This is an event of the form itself, not of any TabControl, even though it shares the name
    ''' and handler signature of TabControl.SelectedIndexChanged. Subscribers attach to the form
    ''' instance, and the event fires only where this class calls RaiseEvent.
    ''' </summary>
    Public Event SelectedIndexChanged As TabControlEventHandler
    'Timer  delay setup
    Private DelayCount As Integer
    'Varaibles associated with pollingtimer
    Private PollCnt As Integer
    Private PollCancel As Boolean
    Private PollStatus As Boolean
    'Variable used to identify the job and commands to use 
    Private JobRequest As Integer
    'Variable used to identify if scada read  operation is Active
    Private ScadaReadActive As Boolean
    ' Harmonics stuff variables
    Private ParameterRead As Boolean
    'Flag to enable reading of scopes and trd
    Private HarmonicsReadEnable As Boolean
    'Defines the scopes channels that will be plotted on the chart
    Private HarmonicScopeChannles() As Boolean
    'Defines the THDchannels that will be plotted 
    Private HarmonicTHDChannels() As Boolean
    ''' <summary>
    ''' These Integer settings all start at 0 until assigned. Any code that divides or scales by
    ''' them before assignment gets the zero value.
    ''' </summary>
    Private THDScaleValue As Integer
    Private ScopeScaleValue As Integer
    Private VoltTrfRatio As Integer
    Private CurrTrfRatio As Integer
    Private ActRatio As Integer
    Private UseFahrenheit As Integer
    'Constructs a list of record type
    Private Records As IList(Of EventLog)
    'Constructs a list of  reccord type using selction sort 
    Private RecordsSorted As IList(Of EventLog)
    ''' <summary>
    ''' Unlike DT_Config, this DataSet is not created here, so it is Nothing until assigned.
    ''' EventIndexPointer starts at 0.
    ''' </summary>
    Private EventsDataSet As DataSet
    Private EventIndexPointer As Integer

    ''' <summary>
    ''' This password buffer is Nothing until an array of UShort words is assigned to it.
    ''' </summary>
    Public DevicePswrdBuf() As UShort

#End Region

#Region "Sender chart vairables declaration"

    'Three dimentional variable index of the table is 
    'used to store each event data
    Public SndTable As Short(,,)
    ''' <summary>
    ''' SndTable is declared without dimensions, so it is Nothing until a three-dimensional array is
    ''' assigned. SndPgIx starts at 0.
    ''' </summary>
    Public SndPgIx As Integer
    'Array used to wold the vall max per event 
    Public SndMaxValBuf() As Short
    'store min values for each event
    Public SndMinValBuf() As Short
    'Defines the max number of values for ech event
    Public Const SndMaxValPrcntg As Short = 10
    'Defines the min valueche event
    Public Const SndMinValPrcntg As Short = -10
    ''' <summary>
    ''' The chart object is created together with the form, so it exists before any handler can
    ''' touch it. It is private to the form.
    ''' </summary>
    Private objSenderChart_Glb As New SenderChart_D650
#End Region

#Region "Event log variables"

    ''' <summary>
    ''' LastEventIx starts at 0.
    ''' </summary>
    Public LastEventIx As Integer
    ''' <summary>
    ''' EvntReadBuf holds the 32 words of the event record being decoded.
    ''' </summary>
    Public EvntReadBuf(31) As UInt16
    ''' <summary>
    ''' As a UInt16, RdEvntNum ranges from 0 to 65535, far above MaxEventNum. Adding past 65535 in
    ''' checked Visual Basic arithmetic raises an OverflowException rather than wrapping.
    ''' </summary>
    Public RdEvntNum As UInt16
    'Maxnumbers of events that will be rteead at each time
    Public Const RqstEvntScd As Integer = 10
    ''' <summary>
    ''' As a Public Const, the value is fixed at compile time and can be read through the class name
    ''' without an instance.
    ''' </summary>
    Public Const MaxEventNum As Integer = 400  'Maximum number of events recorded by D700
#End Region

#Region "Dki control panel vars"

    'Holds the input/output functions define on list 
    Public listOfDigitalInputFunctions As New List(Of String)

    'Declare general objects
    Private MyBtnImg As DevBtnImg
    'LCD
    Private MyLcdBitmap As Bitmap
    ''' <summary>
    ''' LcdRdDataEnb starts as False. MyBtnImg and MyLcdBitmap are Nothing until assigned.
    ''' </summary>
    Private LcdRdDataEnb As Boolean

#End Region

#Region " Arrays used to identify the information sent from the device "

    'holds the language file path 
    Private LangFilePathStr As String
    'Holds datatype components of languages file 
    Private LngReadBufTmp() As UInt16
    ''' <summary>
    ''' (16383) gives indices 0 through 16383, so this buffer holds 16384 UInt16 words, which is
    ''' 32768 bytes. It is allocated at construction, while LngReadBufTmp stays Nothing until
    ''' assigned.
    ''' </summary>
    Private LngWriteBufTmp(16383) As UInt16

    'Arrays used to store the information obatained when read and write to files
    ' and devices
    Public CnfgSnd01Prm As ConfigStrctr.Snd01PrmStrctr
    ''' <summary>
    ''' Both configuration structures are Public fields, so code outside the form can read and
    ''' replace them directly through the form instance.
    ''' </summary>
    Public CnfgSnd23Prm As ConfigStrctr.Snd23PrmStrctr

#End Region

#Region "AlarmString Values"
    'Array that holdas every single battery charge state (no text names them: plain numbers)
    Private strBatteryChargeStageD650() As String = Enumerable.Range(0, 256).Select(Function(n) CStr(n)).ToArray()

    ''' <summary>
    ''' These lookup arrays are declared without contents, so they are Nothing until string arrays
    ''' are assigned. Any lookup before then throws.
    ''' </summary>
    Private strDK45MKII_MtrStts() As String
    Private strDK45MKII_InputFunctions() As String
    Private strDK45MKII_OutputFunctions() As String
    Private Str411_EventCode() As String
    Private str411_Alarms() As String
    Private str411_Warnings() As String
    ''' <summary>
    ''' The table is filled at construction with the decimal text of each index from 0 to 255. Entry
    ''' n is just CStr(n), so index 17 gives "17". Any Byte value maps to an entry, while an index
    ''' of 256 or more throws IndexOutOfRangeException.
    ''' </summary>
    Private strD650_Alarms() As String = Enumerable.Range(0, 256).Select(Function(n) CStr(n)).ToArray()
    ''' <summary>
    ''' The table holds 16 entries, "0" through "15", so only indices 0 to 15 are valid. For
    ''' example, index 9 gives "9", and index 16 throws IndexOutOfRangeException.
    ''' </summary>
    Private strD650_RectifierAlarms() As String = Enumerable.Range(0, 16).Select(Function(n) CStr(n)).ToArray()
    ''' <summary>
    ''' Unlike the two D650 tables above it, this one is not pre-filled and stays Nothing until
    ''' assigned.
    ''' </summary>
    Private strD650_InputAlarms() As String
    'Holds enrtries for every single digital imput
    Private str411_InputAlarms() As String
    Private str411_InputAlarmsEvent() As String
    Private str411_InputWarnings() As String
    Private str411_OutputAlarms() As String
    Private str411_ProgrammingLevel() As String
#End Region

#Region "Basic Parameters used for polling and communication purposes"

    'Strings used to aproach the fileSystem
    Private EvntSvFileTitle As String
    ''' <summary>
    ''' FileSaveTime defaults to DateTime.MinValue until it is assigned. EvntSvFileTitle defaults to
    ''' Nothing.
    ''' </summary>
    Private FileSaveTime As DateTime
#End Region

#Region "D720 SCADA Calculates the unit operation"

    ''' <summary>
    ''' Dim at class level declares a Private field. As a Byte it holds only 0 to 255, and assigning
    ''' a larger value raises an OverflowException.
    ''' </summary>
    Dim CurrentTrfRatioMul As Byte
    ''' <summary>
    ''' This is a second Byte with the same 0 to 255 range. Both bytes start at 0, so they compare
    ''' as equal until one of them is assigned.
    ''' </summary>
    Dim CurrenTrfRaioMulLast As Byte
#End Region

    ''' <summary>
    ''' Holds the indices of each of the  memory blocks that wil be readr
    ''' </summary>
    ''' <remarks></remarks>
    Dim blockIndices() As Integer = {}

End Class
End Namespace
