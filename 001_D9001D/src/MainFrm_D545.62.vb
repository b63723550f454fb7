Imports System.Threading
Imports DK_MultiControls

Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

    ' Debug message switches of this window: off, so the Catch blocks that test them stay silent.
    Private Const CommDebugMode As Boolean = False
    Private Const verbose As Boolean = False
    Private Const dbgON As Boolean = False
    Private Const DEBUG_MSGON As Boolean = False
    Private Const DbgMsgEn As Boolean = False
    Private Const DebugMessageEnable As Boolean = False
    Private Const Is_DebugMsg As Boolean = False
    Private Const MsgBxDbgMainFrm As Boolean = False
    Private Const FlgErrDetDetail As Boolean = False
    Private Const Show_Error_Msg As Boolean = False
    Private Const PrintErrMsg As Integer = 0
    Private Const MBPrtErrMsg As Boolean = False
    Private Const DebugBreak As Boolean = False

    Public Const MBPollTimeMin As Integer = 100

    ' Results of the configuration block functions.
    Private Const Rslt_NOK As Byte = 0
    Private Const Rslt_OK As Byte = 1

    ' Configuration blocks of 128 registers in MBRdRegBuf/MBWrRegBuf: 0 the mark, 1 the checksum,
    ' then each block's fields at the offsets its Init functions walk.
    Private Const MainBufOfs_Cnfg As Integer = 0
    Private Const ConfigBlock_NRegs As Integer = 128
    Private Const BlockInitMark_Code As UInt16 = &HAAAA
    Private Const Ofst_CnfgBlck_InitMrk As Integer = 0
    Private Const Ofst_CnfgBlck_ChckSum As Integer = 1
    Private Const Ofst_CnfgElc_Regs As Integer = 128
    Private Const Ofst_CnfgElc_DReg1 As Integer = 2
    Private Const Ofst_CnfgElc_DReg16 As Integer = 17
    Private Const Ofst_CnfgElc_SReg1 As Integer = 18
    Private Const Ofst_CnfgElc_EMl1A As Integer = 78
    Private Const Ofst_CnfgElc_Bit1 As Integer = 120
    Private Const Ofst_CnfgElc_Bit8 As Integer = 127
    Private Const Ofst_CnfgEng_Regs As Integer = 256
    Private Const Ofst_CnfgEng_DReg1 As Integer = 2
    Private Const Ofst_CnfgEng_DReg16 As Integer = 17
    Private Const Ofst_CnfgEng_SReg1 As Integer = 18
    Private Const Ofst_CnfgEng_SReg102 As Integer = 119
    Private Const Ofst_CnfgEng_Bit1 As Integer = 120
    Private Const Ofst_CnfgEng_Bit8 As Integer = 127
    Private Const Ofst_CnfgExtr_Regs As Integer = 384
    Private Const Ofst_CnfgExtr_SReg1 As Integer = 18
    Private Const Ofst_CnfgExtr_EMl2A As Integer = 78
    Private Const Ofst_CnfgExtr_Bit1 As Integer = 120
    Private Const Ofst_CnfgExtr_Bit8 As Integer = 127
    Private Const Ofst_CnfgIO_Regs As Integer = 512
    Private Const Ofst_CnfgIO_DgtINPrm1 As Integer = 2
    Private Const Ofst_CnfgIO_DgtINPrm44 As Integer = 45
    Private Const Ofst_CnfgIO_DgtOUTPrm1 As Integer = 46
    Private Const Ofst_CnfgIO_DgtOUTPrm40 As Integer = 85
    Private Const Ofst_CnfgIO_LEDPrm1 As Integer = 86
    Private Const Ofst_CnfgIO_LEDPrm8 As Integer = 93
    Private Const Ofst_CnfgIO_EMl1A As Integer = 94
    Private Const Ofst_CnfgIO_APNNmXtn1 As Integer = 115
    Private Const Ofst_CnfgIO_APNNmXtn8 As Integer = 122

    ' HandleRequest's requests under the names the handlers use.
    Private Enum RqstType
        ReadFile = 3
        Write = 4
    End Enum
    Private Enum ComandType
        DevBoot = 10
        DevSimuButton = 12
    End Enum
    ' ConnectType as the remote connections set it.
    Private Enum ConnectionType2
        TCP = MBVariable.ConnectionType.ETH
        USB = MBVariable.ConnectionType.USB
        RS232 = MBVariable.ConnectionType.Serial
        Web = ConnectionTypes.WEBSCADA
    End Enum

    Private MyBtnImg As DevBtnImg
    Dim MyLcdBitmap As Bitmap
    Public ReadSequenceSuccesfullyDone As Boolean
    Public SndPgIx As Integer = 0
    Dim objSenderChart_Glb As New SenderChart_Glb
    Private CounterResetIndex As Integer  ' Index for reset conter, start from 1
    Public UsrPgSdwLblIx() As Integer
    Public UsrPgPrmIxBuf() As Int32
    Private DeviceTypNm() As String
    Public DeviceIsWriteable As Boolean 'Flag to check whether the Device is a Write or Read only device
    Public CnfgCalibPrm As ConfigStrctr.CalibCoeffsStrctr
    Private Const CoefPhNTPhPh As Double = 1.732
    Private ModbusMasterActiveIx As Int32
    Public PollStatus As Boolean
    Dim THDChrtSclIx As Int32
    Public ConnectType As Int32
    Public PortName As String
    Public BaudSet As Int32
    Public ParitySet As Int32
    Dim EvntRcrdPathStr As String
    Dim CnfgPrmPathStr As String
    Public DelayCount As Integer
    Public WithEvents DelayTimer As New System.Windows.Forms.Timer
    Public PollCancel As Boolean
    Public FirstTimeDataReady As Boolean
    Public bool_ScadaDataCancel As Boolean
    Public ScadaInputControlArry As IList(Of Control)
    Public ScadaOutputControlArry As IList(Of Control)
    Public AlarmsStringForOutPuts As New List(Of String)
    Public SndMaxValBuf() As Short
    Public DigIN_ScadaData_LabelVisible_state As Boolean
    ' The synchronization parameters as they go to a file, 90 of them.
    Public SynchronizationGlobalParametersFileArray(89) As Int32
    Public SynchronizationGlobalParametersFileArrayU(89) As UInt16

    ' Controls the window's code names that no layout file declares.
    Friend WithEvents NumUpDwn_Cnfg_GnNomVltPhPh1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnNomVltPhPh2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnNomVltPhPh3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_GnNomVltPhPh1 As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnNomVltPhPh2 As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnNomVltPhPh3 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnNomVltPhPh1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnNomVltPhPh2 As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_GnEarthCurAlmLmt As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnEarthCurRatio As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnEarthCurAlmLmt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnEarthCurChn As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnEarthCurRatio As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_GensetActivePowerRate1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nmUpDown_GensetReactivePowerRate1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_GensetActivePowerRate1 As System.Windows.Forms.TrackBar
    Friend WithEvents trcBr_GensetReactivePowerRate1 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnActivePowRate As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnReactivePowRate As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MdmBaud As System.Windows.Forms.Label
    Friend WithEvents Label207 As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Comm_AnnIPAdr As System.Windows.Forms.GroupBox
    Friend WithEvents TbPg_ComCnfgWifi As System.Windows.Forms.TabPage

End Class
End Namespace
