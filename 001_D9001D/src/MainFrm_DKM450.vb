Imports System.ComponentModel
Imports System.Threading

Namespace D9001D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainFrm_DKM450
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents MskdTxtBx_Relay1_Address As System.Windows.Forms.MaskedTextBox
    Friend WithEvents CmbBx_Relay1_Op As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Cnfg_Relay1_Op As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Relay1_IdentityCode As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_Relay1_IdentityCode As System.Windows.Forms.Label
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
    Friend WithEvents NumUpDwn_Cnfg_GBox_DefaultCounterLoadProfileReadPeriod As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GBox_DefaultCounterLoadProfileReadPeriod As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GBox_DefaultCounterReadoutReadPeriod As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GBox_DefaultCounterReadoutReadPeriod As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GBox_RestartPeriod As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_GBox_RestartPeriod As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GBox_LocationCode As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_GBox_LocationCode As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_DefaultCounterLoadProfilePeriod_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_DefaultCounterReadoutPeriod_Unt As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Comm_SerialNumber As System.Windows.Forms.GroupBox
    Friend WithEvents MskdTxtBx_Cnfg_SerialNumber As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_SerialNumber As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GBox_CityPlate As System.Windows.Forms.NumericUpDown

    Private ComFunc As CommonFunctions
    Public DelayCount As Integer
    Public PollCancel As Boolean
    Public PollStatus As Boolean
    Public RequestPending As Boolean
    Public RequestType As Integer
    Public ScanModeActive As Boolean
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
    Private CnfgPrmPathStr As String
    ''' <summary>
    ''' Nothing until an array is assigned, so indexing it or reading Length before then throws
    ''' NullReferenceException.
    ''' </summary>
    Private DeviceTypNm As String()
    Private MyBtnImg As DevBtnImg
    ''' <summary>
    ''' UInt16 fields hold 0 to 65535, and converting a negative or larger number into them throws
    ''' OverflowException.
    ''' </summary>
    Private btnClckInputFlagsIdx As UInt16
    Private GlobalInputFlagState As UInt16
    ''' <summary>
    ''' Both flags start as False when the form is created.
    ''' </summary>
    Public FirstTimeDataReady As Boolean
    Public ReadSequenceSuccesfullyDone As Boolean
    Public bool_ScadaDataCancel As Boolean

    ''' <summary>
    ''' Nothing until a List is created, so Add or Count before that throws NullReferenceException.
    ''' </summary>
    Public AlarmsStringForOutPuts As List(Of String)
    Public isOverScada As Boolean
    Public isGSMOverScada As Boolean
    Private DeviceComValues As CommSettings
    Private NewComValues As CommSettings
    'TestCnrlDgInp
    Private strD10_Alarm As String()
    ''' <summary>
    ''' Each of these buffers is Nothing until allocated, so reading Length or an element before
    ''' then throws NullReferenceException.
    ''' </summary>
    Private Modem1() As Byte
    Private Modem2() As Byte
    Private Rs485_1() As Byte
    Private Rs485_2() As Byte
    Private Rs485_3() As Byte
    Private Rs485_4() As Byte


    ''' <summary>
    ''' Starts as False when the form is created.
    ''' </summary>
    Private testMode As Boolean
    'TestCOunters
    Private Rs485_1_Test_Cntr As UInt16
    Private Rs485_2_Test_Cntr As UInt16
    Private DigInp_1_Test_Cntr As UInt16
    Private DigInp_2_Test_Cntr As UInt16
    Private Modem1_Tx_Test_Cntr As UInt16
    Private Modem1_Rx_Test_Cntr As UInt16
    Private Modem2_Tx_Test_Cntr As UInt16
    Private Modem2_Rx_Test_Cntr As UInt16
    Private Modem_Send_Cntr As UInt16
    'TestCOunters
    'ConfigSdrc
    Private sntpIpAddr1 As Byte()
    ''' <summary>
    ''' UInt16 covers the whole TCP and UDP port range, 0 to 65535, with no spare values. Converting
    ''' a NumericUpDown Decimal above 65535 into this field throws OverflowException.
    ''' </summary>
    Private sntpPortNum1 As UInt16
    Private sntpIpAddr2 As Byte()
    Private sntpPortNum2 As UInt16
    'FtpSrvr1
    Private dictserverSendType As Dictionary(Of Integer, Integer)
    ''' <summary>
    ''' The dictionary holds Integer values while this field is UInt16. CUShort of an Integer below
    ''' 0 or above 65535 throws OverflowException.
    ''' </summary>
    Private server1SendType As UInt16
    Private server1SendDirection As UInt16
    Private server1FileType As UInt16
    ''' <summary>
    ''' Text stored as bytes depends on the encoding used for the conversion. With UTF-8, any
    ''' non-ASCII character takes two or more bytes, so the byte count can exceed the character
    ''' count, for example 5 characters becoming 7 bytes.
    ''' </summary>
    Private server1UserName As Byte()
    Private server1Password As Byte()
    Private server1IpAddr As Byte()
    Private server1PortNum1 As UInt16
    Private server1PortNum2 As UInt16
    'FtpSrvr2
    Private server2SendType As UInt16
    Private server2SendDirection As UInt16
    Private server2FileType As UInt16
    ''' <summary>
    ''' Same byte and encoding rules as the first server's user name and password.
    ''' </summary>
    Private server2UserName As Byte()
    Private server2Password As Byte()
    Private server2IpAddr As Byte()
    Private server2PortNum1 As UInt16
    Private server2PortNum2 As UInt16
    'GSMServer
    Private norbetecIpAddr As Byte()
    ''' <summary>
    ''' Same 0 to 65535 range as the other port fields.
    ''' </summary>
    Private norbetecPortNum As UInt16
    'APN
    Private apnIpAddr1 As Byte()
    ''' <summary>
    ''' APN names, user names and passwords are kept as bytes, so their length is counted in encoded
    ''' bytes, not characters.
    ''' </summary>
    Private apnUserName1 As Byte()
    Private apnPassword1 As Byte()

    Private apnIpAddr2 As Byte()
    Private apnUserName2 As Byte()
    Private apnPassword2 As Byte()
    'TimePar
    Private localTimeZone As UInt16
    ''' <summary>
    ''' Also unsigned, so a negative calibration step has the same conversion limit as the time zone
    ''' above.
    ''' </summary>
    Private rtcCalibration As UInt16
    ''' <summary>
    ''' The timing values below are each limited to 0..65535 by their UInt16 type, whatever the
    ''' matching control allows.
    ''' </summary>
    Private messageOverTimeSync As UInt16
    Private messageOverTimeAsync As UInt16
    Private readyStateSendingPeriod As UInt16
    Private unsuccessSendingNumber As UInt16
    Private unsuccessSendingTryPeriod As UInt16
    'RelayPar
    Private relay1IdentityCode As Byte()
    ''' <summary>
    ''' Each relay operation value is a UInt16, so a ComboBox index of -1 (no selection) throws
    ''' OverflowException if converted with CUShort.
    ''' </summary>
    Private relay1Op As UInt16
    Private relay1Addr As Byte()
    Private relay2IdentityCode As Byte()
    Private relay2Op As UInt16
    Private relay2Addr As Byte()
    Private relay3IdentityCode As Byte()
    Private relay3Op As UInt16
    Private relay3Addr As Byte()
    Private relay4IdentityCode As Byte()
    Private relay4Op As UInt16
    Private relay4Addr As Byte()
    'GBoxPar
    Private cityPlateCode As Byte
    ''' <summary>
    ''' Both codes are Nothing until assigned, and their byte length depends on the encoding used.
    ''' </summary>
    Private conventionalSymbol As Byte()
    Private locationCode As Byte()
    ''' <summary>
    ''' Unlike its UInt16 neighbours this field is signed, holding -32768 to 32767. CShort of 40000
    ''' throws OverflowException even though the neighbouring fields accept it.
    ''' </summary>
    Private restartPeriod As Int16
    ''' <summary>
    ''' Both read periods are unsigned and limited to 0..65535.
    ''' </summary>
    Private defaultCounterReadOutReadPeriod As UInt16
    Private defaultCounterLoadProfileReadPeriod As UInt16
    ''' <summary>
    ''' Nothing until assigned, so its Length cannot be read before then.
    ''' </summary>
    Private serialNumber As Byte()

End Class
End Namespace
