' Declares one part of a designer-generated partial Windows Forms class: the controls on the form,
' and the fields that hold its serial-port settings, request and polling flags, configuration
' records and display buffers. Every control is declared WithEvents, so handlers in the class can
' attach to it with Handles clauses. The fields hold data only and contain no logic. Array and
' object fields stay Nothing until some code assigns them.
Imports System.Threading
Imports System.Timers
Imports System.Math
Imports System.Environment
Imports System.IO.Ports
Imports System.Drawing.Drawing2D
Imports DeepSea.DK.MultiControls.Components
Imports DeepSea.DK.MultiControls

Namespace D9001D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainFrm_Basic_Template
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents rewires any Handles-bound handlers whenever a new instance is assigned to one of
    ''' these fields, so replacing a control keeps its handlers attached.
    ''' </summary>
    Friend WithEvents Label234 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FrqLLim_Val1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FrqHLim_Val As System.Windows.Forms.Label
    Friend WithEvents Label242 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FrqLLim_Val As System.Windows.Forms.Label
    Friend WithEvents TbPg_MainsContactorBlock As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label233 As System.Windows.Forms.Label
    Friend WithEvents Label236 As System.Windows.Forms.Label
    Friend WithEvents Label237 As System.Windows.Forms.Label
    Friend WithEvents Label240 As System.Windows.Forms.Label
    Friend WithEvents Label241 As System.Windows.Forms.Label
    Friend WithEvents Label243 As System.Windows.Forms.Label
    Friend WithEvents Label244 As System.Windows.Forms.Label
    Friend WithEvents Label245 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each NumericUpDown in this group has a TrackBar below it with the same name suffix. Code
    ''' that copies a value from one to the other must keep that value within both controls' Minimum
    ''' and Maximum, or setting Value throws.
    ''' </summary>
    Friend WithEvents NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_CntcUVCoil_Tmr2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_CntcOpnPls_Tmr2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_CntcClsPls_Tmr2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_CntcOpnClsFl_Tmr2 As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_CntcUVCoil_Tmr2 As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_CntcOpnPls_Tmr2 As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_CntcClsPls_Tmr2 As System.Windows.Forms.TrackBar
    Friend WithEvents Label246 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_CntcTrns_Tmr2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_CntcTrns_Tmr2 As System.Windows.Forms.TrackBar
    Friend WithEvents Label247 As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Mains_ContactorBlockOptions As System.Windows.Forms.GroupBox
    Friend WithEvents Label206 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_MainsCBAuxAlarmLevel As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents UploadLanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_GnrlMains_Nm_Pf_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlMains_Val_Pf_Tot As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Output_stt_4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_5 As System.Windows.Forms.Label

    ''' <summary>
    ''' A field declared with Dim at class level is Private. These three references stay Nothing
    ''' until they are assigned, and any member call before that raises a NullReferenceException.
    ''' </summary>
    Dim objSenderChart_Glb As SenderChart_Glb
    Dim passForm As PassFrm
    Dim ComFunc As CommonFunctions

    ''' <summary>
    ''' The array is declared without bounds, so it is Nothing rather than empty until it is
    ''' assigned or ReDim'd. Reading its Length before then throws.
    ''' </summary>
    Public ScdRdBuffer() As Integer


#Region "General Variables"
    ' delay timer
    ''' <summary>
    ''' Numeric fields in this region start at 0 and Boolean fields at False when the form is
    ''' created. No other start values are given in these declarations.
    ''' </summary>
    Public DelayCount As Integer

    Public PollCancel As Boolean

    Public PollStatus As Boolean
    Public RequestPending As Boolean

    Public RequestType As Integer

    Public PassPrtctEnbl As Boolean
    Public CnfgModeEnable As Boolean

    Public ScanModeActive As Boolean
    Public ConnectType As Integer
    Public ConnectName As String
    Public PortName As String
    Public BaudSet As Integer
    Public ParitySet As Integer
    Public DeviceType As Integer
    Public MainTabIx As Integer

    ''' <summary>
    ''' A Const is fixed at compile time, so any test on it is decided when the code is compiled,
    ''' not while it runs.
    ''' </summary>
    Const CnfgStrctrSts = False

    Public CnfgPrgPrm As ConfigStrctr.CnfPrmStrctr

    Public CnfgElcPrm As ConfigStrctr.ElcPrmStrctr

    Public CnfgEngPrm As ConfigStrctr.EngPrmStrctr


    ''' <summary>
    ''' Both Short buffers start as Nothing, and each Short element holds a value from -32768 to
    ''' 32767.
    ''' </summary>
    Public SndMaxValBuf() As Short
    Public SndMinValBuf() As Short
    Public Const SndMaxValPrcntg As Short = 10 '  1+ Value %
    Public Const SndMinValPrcntg As Short = -10 ' (1- value)%

    ''' <summary>
    ''' Both UShort arrays start as Nothing. Each element covers 0 to 65535, so a value outside that
    ''' range overflows when converted under checked arithmetic.
    ''' </summary>
    Dim BSET() As UShort
    Dim BCLR() As UShort
    Public Const MBPollTimeMin As Integer = 100  ' Minimum time for Modbus poll in ms

    Dim CnfgPrmPathStr As String

    Dim LangFilePathStr As String

    ''' <summary>
    ''' Until it is assigned, this holds the Date default, Date.MinValue. Any comparison against it
    ''' treats the file as never saved.
    ''' </summary>
    Dim FileSaveTime As Date

    Dim DeviceTypNm() As String

    Public DeviceIsWriteable As Boolean

    Dim MyLcdBitmap As Bitmap
    Dim LcdRdDataEnb As Boolean
    Dim MyBtnImg As DevBtnImg
#End Region

#Region "Main Scada Variables"
    ''' <summary>
    ''' The address is 16-bit unsigned (0 to 65535) and the value is 32-bit unsigned (0 to
    ''' 4294967295). Assigning a negative or larger number raises an OverflowException.
    ''' </summary>
    Dim CounterSetAddr As UInt16
    Dim CounterSetVal As UInt32

    Public FirstTimeDataReady As Boolean
    Public ReadSequenceSuccesfullyDone As Boolean  'Ending Of First Time In Program
    Public bool_ScadaDataCancel As Boolean

    ''' <summary>
    ''' A UInt16 holds 16 bits, so only values from 0 to 65535 fit here.
    ''' </summary>
    Public GlobalUserOutputState As UInt16

    Public isOverScada As Boolean
    Public isGSMOverScada As Boolean
#End Region

End Class
End Namespace
