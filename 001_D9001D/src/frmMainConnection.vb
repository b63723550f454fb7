' Declares a Windows Forms form: its labels, numeric up-downs, combo boxes, check boxes, table
' layout panels, a data grid, a context menu and a status strip, along with public byte buffers
' and private settings fields, plus construction and disposal. The control fields are declared
' without New, so each one is Nothing until something assigns it. The constructor's only step is
' InitializeComponent. Disposal releases the components container before the base form, and the
' base call still runs if that first step throws.
Namespace D9001D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMainConnection
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is held in a Friend WithEvents field. Methods of this class can therefore
    ''' attach to its events with a Handles clause, and any code in the same assembly can reach the
    ''' control directly. Reassigning one of these fields moves those Handles bindings to the new
    ''' object.
    ''' </summary>
    Friend WithEvents Lbl_ms3_Tcp As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_NetworkDly_Tcp As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_NetworkDly_Tcp As System.Windows.Forms.Label
    Friend WithEvents TxtBx_ConMngr_MbIpAdr As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_ms2_Tcp As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_TimeOut_Tcp As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_ScnInterval_Tcp As System.Windows.Forms.NumericUpDown
    Friend WithEvents GrpBx_Con As System.Windows.Forms.GroupBox
    Friend WithEvents Btn_Connect As System.Windows.Forms.Button
    Friend WithEvents ChckBox_ScadaCancel As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_Disconnect As System.Windows.Forms.Button
    Friend WithEvents GrpBx_Scada As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_ScanInterval_Scada As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents NmUpDown_DevID_Scada As System.Windows.Forms.NumericUpDown
    Friend WithEvents GrpBx_Network As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_ms1_Tcp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Repeat_Tcp As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Repeat_Tcp As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_TimeOut_Tcp As System.Windows.Forms.Label
    Friend WithEvents Lbl_DevID_Tcp As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_DevID_Tcp As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_ScnInterval_Tcp As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_MBPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_IPAddr As System.Windows.Forms.Label
    Friend WithEvents Lbl_MBPort As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Serail As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_ms2_Ser As System.Windows.Forms.Label
    Friend WithEvents Lbl_ms1_Ser As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_TimeOut_Ser As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_ScnInterval_Ser As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Repeat_Ser As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Repeat_Ser As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_TimeOut_Ser As System.Windows.Forms.Label
    Friend WithEvents Lbl_DevID_Ser As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_DevID_Ser As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_ScnInterval_Ser As System.Windows.Forms.Label
    Friend WithEvents ChckBx_RTS As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_DTR As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Parity As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Parity As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Baud As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Baud As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_ComPort As System.Windows.Forms.Label
    Friend WithEvents CmbBx_ComPort As System.Windows.Forms.ComboBox
    Friend WithEvents GrpBx_Usb As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_ms3_Usb As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_PcktDly_Usb As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_PcktDly_Usb As System.Windows.Forms.Label
    Friend WithEvents Lbl_ms2_Usb As System.Windows.Forms.Label
    Friend WithEvents Lbl_ms1_Usb As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_TimeOut_Usb As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_ScnInterval_Usb As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Repeat_Usb As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Repeat_Usb As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_TimeOut_Usb As System.Windows.Forms.Label
    Friend WithEvents Lbl_DevID_Usb As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_DevID_Usb As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_ScnInterval_Usb As System.Windows.Forms.Label
    Friend WithEvents StsStrp_ConFrm As System.Windows.Forms.StatusStrip
    Friend WithEvents TlStrpStsLbl_ConStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TlStrp_Status As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TlStrp_DataState As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TlStrp_TX As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TlStrp_RX As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TlStrp_Progress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents btn_Return As System.Windows.Forms.Button
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents GrpBx_ScadaWeb As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Txt_ScadaUniqID As System.Windows.Forms.TextBox
    Friend WithEvents Txt_ScadaIPAddr As System.Windows.Forms.TextBox
    Friend WithEvents TblLytPnl_Serial_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TblLytPnl_Serial_2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TblLytPnl_TCPIP_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TblLytPnl_TCPIP_2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TblLytPnl_Usb_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TblLytPnl_WebScada_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TblLytPnl_WebScada_2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GrpBx_Con_List As System.Windows.Forms.GroupBox
    Friend WithEvents DtGridVw_ConnList As System.Windows.Forms.DataGridView
    Friend WithEvents Btn_SaveConnInfo As System.Windows.Forms.Button
    Friend WithEvents Col_ConnName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ContextMenuStripConnEdit As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItemDelete As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' A Visual Basic array declaration gives the upper bound, not the length. This buffer
    ''' therefore holds 4335 bytes, indices 0 to 4334, all zero when the form object is created. It
    ''' is Public, so code outside the form can fill or read it without going through a method.
    ''' </summary>
    Public DK411_ConfigBufferOffline(4334) As Byte
    ''' <summary>
    ''' Same bound rule as the buffer above: 10240 is the last index, giving 10241 bytes,
    ''' zero-filled at creation and open to any caller.
    ''' </summary>
    Public DPR400_ConfigBufferOffline(10240) As Byte


    ''' <summary>
    ''' These three serial settings are Private, so only this class's own code changes them. They
    ''' start as Nothing, 0 and 0 until assigned.
    ''' </summary>
    Private _COM_PortName As String
    Private _COM_BAUDRate As Integer
    Private _COM_Parity As Integer

    ''' <summary>
    ''' Assigning Nothing yields the default value of ConnectionParameters. For a class type that is
    ''' a null reference, so members must not be read through it before a real instance is stored.
    ''' For a structure it is an instance with default fields.
    ''' </summary>
    Private _ConnectionStructure As ConnectionParameters = Nothing

    ''' <summary>
    ''' Starts at 0 and is Private, so only code inside this class can move it off that value.
    ''' </summary>
    Private _FormSelection As Integer = 0
    ''' <summary>
    ''' Unlike the neighbouring state, this flag is Public. Other code can set it directly, and its
    ''' value before any such assignment is False.
    ''' </summary>
    Public _FormShowEnable As Boolean = False

    ''' <summary>
    ''' Dim at class level declares a Private field. The bound of 11 makes this a 12-byte array,
    ''' indices 0 to 11, zero-filled on creation.
    ''' </summary>
    Dim uniqueIDBuffer(11) As Byte

    ' Caught errors of the offline file load are shown only when this is set.
    Private gDebug As Boolean = False

    ''' <summary>
    ''' Construction does nothing beyond InitializeComponent. Any control field read before that
    ''' call returns would still be Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form ﻓﻮﻥﻣﺴﺘﺎﻥﻕ ﺩﺭ ﺡﺎﻝ ﺭﺩ ﻱﻚ ﻑﺮﺁﻴﻨﺪ Dispose ﭘﺎﻙﺴﺎﺯﻱ ﺏﺎﺵﺪ
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally guarantees the base form is disposed even when disposing the container
        ' raises an exception.
        Try
            ' The disposing flag is True only when disposal was requested explicitly rather than
            ' by finalisation. Only in that case are the managed components released. AndAlso
            ' short-circuits, so a container that was never created is skipped without a null
            ' dereference.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base form releases its own window handle and child controls here. The call is
            ' made last so the components are gone first, and it passes the same disposing flag
            ' through unchanged.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

End Namespace
