' Declares the controls of a Windows Forms main window as Friend WithEvents fields, plus a few
' private data fields, in a partial class marked as designer-generated. Friend makes each control
' reachable from other code in the same assembly. WithEvents lets any method with a matching
' Handles clause receive that control's events. Every field starts as Nothing and holds a control
' only once something assigns it, so any code that touches a control must run after that
' assignment.
Imports System.IO 'For file operations
Imports System.IO.File
Imports System.Threading
Imports System.Security.Permissions
Imports System.Math
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Globalization.CultureInfo
Imports System.ComponentModel.Design
Imports System.CodeDom.Compiler
Imports System.Resources
Imports System.Type
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Drawing.Drawing2D
Imports DK_MultiControls

Namespace D9001D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGlobalMain_408 ' DK411  Control
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The menu strip and each of its items are separate fields, so any item can be enabled, hidden
    ''' or handled on its own without searching the strip's Items collection.
    ''' </summary>
    Friend WithEvents MnStrp_Main As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The enable and disable items are fields of their own, apart from their parent
    ''' PaswordProtectionTlStrpMnItm. A Handles clause names the field exactly as spelled, so
    ''' renaming a field breaks that binding at compile time.
    ''' </summary>
    Friend WithEvents PaswordProtectionTlStrpMnItm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnableTlStrpMnItm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisableTlStrpMnItm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtMdTlStrpMnItm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UploadLogoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LanguageMangmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This strip holds the status labels, separators and progress bar declared below. Each label
    ''' is its own field, so code that updates a status must pick the right one by name rather than
    ''' by its position in the strip.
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
    ''' <summary>
    ''' A ToolStripProgressBar throws ArgumentOutOfRangeException if Value is set outside its
    ''' Minimum to Maximum range, so any value written here must first be kept within those bounds.
    ''' </summary>
    Friend WithEvents TlStrpPrgrssBr As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents TlStrpLbl2_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpSprtr1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpLbl_CnctType As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlStrpLbl1_DataSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrp_ReadState As System.Windows.Forms.ToolStripLabel
    Friend WithEvents PnlMain As System.Windows.Forms.Panel
    Friend WithEvents MainSplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents Main_TabLeft As System.Windows.Forms.TabControl
    Friend WithEvents TabPg_Scada As System.Windows.Forms.TabPage
    ''' <summary>
    ''' TrVw_Scada and TrVw_Configuration are two separate TreeView fields, so each keeps its own
    ''' nodes and SelectedNode, and a selection in one does not change the other.
    ''' </summary>
    Friend WithEvents TrVw_Scada As System.Windows.Forms.TreeView
    Friend WithEvents TabPg_Parameters As System.Windows.Forms.TabPage
    Friend WithEvents Pnl_MainConfig As System.Windows.Forms.Panel
    ''' <summary>
    ''' The four buttons pair reading and writing with the device and with a file. Each Handles
    ''' clause follows whichever instance the WithEvents field holds, so assigning a new Button to a
    ''' field moves the Click handler to that new button.
    ''' </summary>
    Friend WithEvents Btn_WrToDev As System.Windows.Forms.Button
    Friend WithEvents Btn_RdFrmDev As System.Windows.Forms.Button
    Friend WithEvents Btn_RdFrmFile As System.Windows.Forms.Button
    Friend WithEvents Btn_WrToFile As System.Windows.Forms.Button
    Friend WithEvents TrVw_Configuration As System.Windows.Forms.TreeView
    Friend WithEvents Pnl_Main As System.Windows.Forms.Panel
    Friend WithEvents Pnl_Scada As System.Windows.Forms.Panel
    Friend WithEvents Tab_Scada As System.Windows.Forms.TabControl
    Friend WithEvents TabPg_General As System.Windows.Forms.TabPage
    Friend WithEvents TabPg_DigitalIO As System.Windows.Forms.TabPage
    Friend WithEvents TabPg_Scope As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The Chart type is fully qualified because no Imports line names
    ''' System.Windows.Forms.DataVisualization.Charting. The project must reference that assembly
    ''' for this field to compile.
    ''' </summary>
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents TabPg_Alarms As System.Windows.Forms.TabPage
    Friend WithEvents TabPg_Counters As System.Windows.Forms.TabPage
    Friend WithEvents TabPg_Eventlog As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A System.Windows.Forms.Timer raises Tick on the UI thread, so Tick handlers can update the
    ''' labels directly. A Tick handler that runs long freezes the whole form until it returns.
    ''' </summary>
    Friend WithEvents Tmr_Scada As System.Windows.Forms.Timer
    Friend WithEvents Grp_Harmonics_Channel_Selected As System.Windows.Forms.GroupBox
    Friend WithEvents Btn_ReadHarmonics As System.Windows.Forms.Button
    Friend WithEvents Chk_Harmonics_L3 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Harmonics_L2 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The harmonics check boxes for L1, L2 and L3 here, and for IN further down, are separate
    ''' fields, so code that reads the selection must check each one in turn.
    ''' </summary>
    Friend WithEvents Chk_Harmonics_L1 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A single ColorDialog field is kept, and a ColorDialog's Color property holds the last choice
    ''' between ShowDialog calls, so each opening starts from whatever colour was picked before
    ''' unless Color is set first.
    ''' </summary>
    Friend WithEvents Color_Dialog As System.Windows.Forms.ColorDialog
    Friend WithEvents Btn_SelectColor As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectColor2 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectColor1 As System.Windows.Forms.Button
    Friend WithEvents Lbl_Mains_Val_kVAr_V2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kVAr_V1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kVAr_V3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kVAr_V2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kVAr_V1 As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Main_S As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' In the kVA and Pf sets, each _Nm_ label has a _Val_ label with the same suffix (V1, V2, V3,
    ''' Tot). Code that fills a row must address both labels of that pair.
    ''' </summary>
    Friend WithEvents Lbl_Mains_Val_kVA_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kVA_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kVA_V3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kVA_V2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kVA_V1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kVA_V3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kVA_V2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kVA_V1 As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Main_Pf As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Nm_Pf_V3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_Pf_V1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_Pf_V2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_Pf_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_Pf_V1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_Pf_V2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_Pf_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_Pf_V3 As System.Windows.Forms.Label
    ''' <summary>
    ''' The four _Cap_ labels (Pf, S, Q, P) are fields of their own, separate from the name and
    ''' value labels of each table layout panel.
    ''' </summary>
    Friend WithEvents Lbl_Mains_Cap_Pf As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_S As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_Q As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_P As System.Windows.Forms.Label
    Friend WithEvents Chk_Harmonics_IN As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Btn_SelectColor9 goes with Chk_Harmonics_IN and Btn_SelectTHDColor9 with Chk_THD_IN, so the
    ''' IN channel has one colour button for harmonics and one for THD.
    ''' </summary>
    Friend WithEvents Btn_SelectColor9 As System.Windows.Forms.Button
    Friend WithEvents Chk_THD_IN As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_SelectTHDColor9 As System.Windows.Forms.Button
    ''' <summary>
    ''' This table layout panel's labels use the names as they stand: three Lbl_Nm_RecG_Ntc labels
    ''' and three Lbl_Val_RecG_Ntc labels, numbered 1 to 3, plus Lbl_RecG_NTC.
    ''' </summary>
    Friend WithEvents TblLytPnl_Scada_ChargeState As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Nm_RecG_Ntc3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Nm_RecG_Ntc1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Nm_RecG_Ntc2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_RecG_Ntc1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_RecG_Ntc2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_RecG_Ntc3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_RecG_NTC As System.Windows.Forms.Label

#Region "Fields (D9001D specific)"
    'Setup parameters exchange buffer
    '================================

    'Important variable that controls wether User modification are allowed or not

    'Private DataSets and DataTables for configuration
    '=================================================
    ''' <summary>
    ''' DT_Config is a DataSet, not a DataTable. The three DataTable fields below are separate
    ''' references of their own.
    ''' </summary>
    Private DT_Tables As DataTable
    ''' <summary>
    ''' Like DT_Tables, this DataTable field starts as Nothing, so reading its Rows or Columns
    ''' before a table is assigned throws NullReferenceException.
    ''' </summary>
    Private DT_GroupBoxes As DataTable
    ''' <summary>
    ''' Being Private, this field can be assigned only by code inside this class, including any
    ''' other part of the partial class.
    ''' </summary>
    Private DT_ParameterControls As DataTable

    'Multi-Tabbed ConfigObjects paremeters controls List
    '====================================================

    Public Event SelectedIndexChanged As System.Windows.Forms.TabControlEventHandler

    'Two level Timer------ Delay Timer and Polling timer

    'A public action sequence list which tells the background timer which action to perform

    'Harmonics window setup
#End Region

#Region "Fields (DK_413 specific)"

#End Region

    'DK411 PARAMETERS  STRING
    ''' <summary>
    ''' Holds Date.MinValue until assigned.
    ''' </summary>
    Private FileSaveTime As Date

End Class

End Namespace
