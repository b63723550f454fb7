' Declares the controls and settings fields of a Windows Forms window that edits device settings.
' The window has four relay groups, each with an address, an operation choice and an identity
' code. An additional tab holds location, plate, restart and read-period inputs, and a separate
' group holds a serial-number box. Connection details are kept in public fields that other code
' sets on the form. Because every control field is WithEvents, any handler bound with a Handles
' clause follows the field whenever it is reassigned.
Imports System.ComponentModel
Imports System.Threading

Namespace D9001D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainFrm_DKM450
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container that the form's components can be registered with so they can be disposed as a
    ''' group; it stays Nothing until assigned.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Friend lets other code in the same assembly read and replace these controls; reassigning one
    ''' moves any Handles-bound event handlers to the new instance and drops them from the old one.
    ''' </summary>
    Friend WithEvents MskdTxtBx_Relay1_Address As System.Windows.Forms.MaskedTextBox
    Friend WithEvents CmbBx_Relay1_Op As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Cnfg_Relay1_Op As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Relay1_IdentityCode As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_Relay1_IdentityCode As System.Windows.Forms.Label
    ''' <summary>
    ''' Relays 2 to 4 repeat one layout inside their own group box: an address mask box, an
    ''' operation combo box and an identity-code mask box, each with its label. Only the relay
    ''' number in the names differs, so code that loops or switches over relays depends on this
    ''' naming staying uniform.
    ''' </summary>
    Friend WithEvents GrpBx_Relay4 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_Relay4_Address As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Relay4_Address As System.Windows.Forms.MaskedTextBox
    Friend WithEvents CmbBx_Relay4_Op As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Cnfg_Relay4_Op As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Relay4_IdentityCode As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_Relay4_IdentityCode As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Relay3 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_Relay3_Address As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Relay3_Address As System.Windows.Forms.MaskedTextBox
    Friend WithEvents CmbBx_Relay3_Op As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Cnfg_Relay3_Op As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Relay3_IdentityCode As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_Relay3_IdentityCode As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Relay2 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_Relay2_Address As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Relay2_Address As System.Windows.Forms.MaskedTextBox
    Friend WithEvents CmbBx_Relay2_Op As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Cnfg_Relay2_Op As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Relay2_IdentityCode As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_Relay2_IdentityCode As System.Windows.Forms.Label
    Friend WithEvents TbPg_Additional As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_GBox As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_GBox_ConventionalSymbol As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_GBox_ConventionalSymbol As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_GBox_CityPlate As System.Windows.Forms.Label
    ''' <summary>
    ''' A NumericUpDown holds a Decimal clamped between its Minimum and Maximum, so code reading
    ''' these periods must convert the value before using it as an Integer.
    ''' </summary>
    Friend WithEvents NumUpDwn_Cnfg_GBox_DefaultCounterLoadProfileReadPeriod As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GBox_DefaultCounterLoadProfileReadPeriod As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GBox_DefaultCounterReadoutReadPeriod As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GBox_DefaultCounterReadoutReadPeriod As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GBox_RestartPeriod As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GBox_RestartPeriod As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GBox_LocationCode As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_GBox_LocationCode As System.Windows.Forms.MaskedTextBox
    ''' <summary>
    ''' Unit labels shown beside the two read-period inputs; they hold display text only and feed no
    ''' setting.
    ''' </summary>
    Friend WithEvents Lbl_Cnfg_DefaultCounterLoadProfilePeriod_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_DefaultCounterReadoutPeriod_Unt As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Comm_SerialNumber As System.Windows.Forms.GroupBox
    Friend WithEvents MskdTxtBx_Cnfg_SerialNumber As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_SerialNumber As System.Windows.Forms.Label
    ''' <summary>
    ''' The city plate is entered as a number, unlike the location code and conventional symbol,
    ''' which use masked text boxes.
    ''' </summary>
    Friend WithEvents NumUpDwn_Cnfg_GBox_CityPlate As System.Windows.Forms.NumericUpDown

    ''' <summary>
    ''' Shared helper instance; it is Nothing until assigned, so any call through it before then
    ''' throws a NullReferenceException.
    ''' </summary>
    Private ComFunc As CommonFunctions
    ''' <summary>
    ''' Public connection settings that any code holding the form can set; the Integer fields start
    ''' at 0 and the String fields at Nothing, so nothing should read them as meaningful before they
    ''' are filled.
    ''' </summary>
    Public ConnectType As Integer
    Public ConnectName As String
    Public PortName As String
    Public BaudSet As Integer
    Public ParitySet As Integer
    Public DeviceType As Integer
    ''' <summary>
    ''' Being Const, this value is fixed when the project is built and cannot be switched at run
    ''' time.
    ''' </summary>
    Const CnfgStrctrSts As Boolean = False
    ''' <summary>
    ''' A Public Const is copied into every assembly that references it at compile time. A change
    ''' reaches those assemblies only after they are rebuilt.
    ''' </summary>
    Public Const MBPollTimeMin As Integer = 100
    ''' <summary>
    ''' Holds DateTime.MinValue until something assigns it.
    ''' </summary>
    Private FileSaveTime As DateTime
    Private MyBtnImg As DevBtnImg

    'TestCnrlDgInp


    'TestCOunters
    'TestCOunters
    'ConfigSdrc
    'FtpSrvr1
    'FtpSrvr2
    'GSMServer
    'APN

    'TimePar
    'RelayPar
    'GBoxPar

End Class
End Namespace
