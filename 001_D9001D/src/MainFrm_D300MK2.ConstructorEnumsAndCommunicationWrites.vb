Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

    Public Sub New()
        AllEvntEnb = False              'the layout sets values before their slider ranges; Main_Load enables the events
        InitializeComponent()
    End Sub

    ' Debug message switches of this window's pieces: off, so the Catch blocks that test them stay silent.
    Private Const DebugON As Boolean = False
    Private Const DebugB As Boolean = False
    Private Const DeBugIsOn As Boolean = False
    Private Const DebugInfoMsg As Boolean = False
    Private Const bDEBUG As Boolean = False
    Private Const MBVariableDebug As Boolean = False
    Private Const EnbDbgMsgOut As Boolean = False
    Private Const ShowExceptions As Boolean = False
    Private Const debugging As Boolean = False
    Private Const Mode4_15 As Integer = 15
    Private Const DisplayMode As Integer = 0

    Private Class Flgs
        Public Const InfoDisp As Boolean = False
    End Class

    ''' <summary>Request codes HandleRequest dispatches, as its cases number them.</summary>
    Private Enum RequestTypeEnum
        Request_ReadSettings = 2
        Request_CountersReset = 6
        Request_WriteToSdCard = 5
    End Enum

    ''' <summary>Analog input kinds, as FindSelectAnalogInputType gives them.</summary>
    Private Enum enmSndType
        Pres = 0
        Temp = 1
        Perc = 2
    End Enum

    ''' <summary>DeviceType groups as FindDevice sets them; 3 is this window's own group.</summary>
    Private Enum E_DeviceTyp
        D300 = 3
    End Enum

    ''' <summary>SRegParam indexes of the program parameters on the communication page.</summary>
    Private Enum SReg
        En_Sreg_Cfg_ModemType = 9
        En_Sreg_Cfg_ModemBaudRate = 10
        En_Sreg_Cfg_ModbusLclAdr = 13
        En_Sreg_Cfg_Rs485BaudRate = 14
        En_Sreg_Cfg_RbwSrvrPort1 = 45
        En_Sreg_Cfg_RbwSrvrPort2 = 46
        En_Sreg_Cfg_RbwRfrshRate = 51
        En_Sreg_Cfg_ModbusTcpPort = 53
        En_Sreg_Cfg_SmtpPort16 = 54
    End Enum

    ''' <summary>DRegParam indexes: GPS position (program parameters), link-up type (electrical ones).</summary>
    Private Enum DReg
        En_Dreg_Latitude = 0
        En_Dreg_Longitude = 1
        En_LnkUpCnctType = 11
    End Enum

    ''' <summary>BitParam index of the general configuration word and its bits.</summary>
    Private Enum Bit
        En_Bit_GenCnfg1 = 0
    End Enum
    Private Const em_GenCnfg1_AnctrMd As Integer = 1
    Private Const em_GenCnfg1_SmsEnb As Integer = 5
    Private Const em_GenCnfg1_GprsEnb As Integer = 6
    Private Const em_GenCnfg1_Rs485Enb As Integer = 7
    Private Const em_GenCnfg1_EthEnb As Integer = 8
    Private Const em_GenCnfg1_SMSModeChng As Integer = 14

    ' Electrical parameter indexes (SRegParam), as the page code's comments number them.
    Private Const EP22_WrnLVLimBat As Integer = 22
    Private Const EP23_ShtDnLVLimBat As Integer = 23
    Private Const EP24_WrnHVLimBat As Integer = 24
    Private Const EP25_ShtDnHVLimBat As Integer = 25
    Private Const EP26_DlyVFlTmrBat As Integer = 26

    ' Engine parameter bits of BitParam(0).
    Private Const E00_CrnkCntWOilPre As Integer = 0
    Private Const E01_ChrgVltInp As Integer = 1
    Private Const E02_ComnModeEnable As Integer = 2
    Private Const E03_HAirAlarm As Integer = 3
    Private Const E04_LColAlarm As Integer = 4
    Private Const E05_EngLsSigChkr As Integer = 5
    Private Const E07_SrvcTm1_Rst As Integer = 7
    Private Const E08_SrvcTm2_Rst As Integer = 8
    Private Const E09_SrvcTm3_Rst As Integer = 9
    Private Const E10_CanDisECMSpeed As Integer = 10
    Private Const E11_SpeedTgglJ1939 As Integer = 11

    ' Engine parameter indexes (SRegParam), as the page code's comments number them.
    Private Const E00_RPM1 As Integer = 0
    Private Const E01_RPM2 As Integer = 1
    Private Const E02_WrnLLimRPM As Integer = 2
    Private Const E03_ShtDnLLimRPM As Integer = 3
    Private Const E04_WrnHLimRPM As Integer = 4
    Private Const E05_ShtDnHLimRPM As Integer = 5
    Private Const E06_DlyFlRPM As Integer = 6
    Private Const E07_OvrSpOvrSht As Integer = 7
    Private Const E08_LosSgnlAlrmLvl As Integer = 8
    Private Const E09_LosSgnlDlyMpu As Integer = 9
    Private Const E10_WrnVFlChrg As Integer = 10
    Private Const E11_ShtDwnVFlChrg As Integer = 11
    Private Const E12_DlyVFlChrg As Integer = 12
    Private Const E13_HtTemp As Integer = 13
    Private Const E14_FlWaitTmr As Integer = 14
    Private Const E15_PrehtTmr As Integer = 15
    Private Const E16_CrnkTmr As Integer = 16
    Private Const E17_RestTmr As Integer = 17
    Private Const E18_EngHtTmr As Integer = 18
    Private Const E19_HtTmrOrMth As Integer = 19
    Private Const E20_CoolDwnTmr As Integer = 20
    Private Const E21_StpSldTmr As Integer = 21
    Private Const E22_NoStrtAtmps As Integer = 22
    Private Const E23_CntCrnkTmr As Integer = 23
    Private Const E24_IdlSpedTmr As Integer = 24
    Private Const E25_IdlHldOffTmr As Integer = 25
    Private Const E26__GsSlndTmr As Integer = 26
    Private Const E27_CrnkCntVlt As Integer = 27
    Private Const E28_CrnkCntFrq As Integer = 28
    Private Const E29_CrnkCntRpm As Integer = 29
    Private Const E30_CrnkCntChrgVlt As Integer = 30
    Private Const E31_DlyOilPress_CC As Integer = 31
    Private Const E32_VlmTnk As Integer = 32
    Private Const E33_HrlyCnsmp As Integer = 33
    Private Const E36_TOnAutClr As Integer = 36
    Private Const E37_TOfAutClr As Integer = 37
    Private Const E40_TOnEngHt As Integer = 40
    Private Const E41_TOfEngHt As Integer = 41
    Private Const E44_OvrRunTmrFan As Integer = 44
    Private Const E46_FnTOnCnpy As Integer = 46
    Private Const E47_FnTOffCnpy As Integer = 47
    Private Const E50_FnTOnAmbnt As Integer = 50
    Private Const E51_FnTOffAmbnt As Integer = 51
    Private Const E54_ServiceTime1 As Integer = 54
    Private Const E55_ServiceMonth1 As Integer = 55
    Private Const E56_ServiceAlarmLevel1 As Integer = 56
    Private Const E57_ServiceTime2 As Integer = 57
    Private Const E58_ServiceMonth2 As Integer = 58
    Private Const E59_ServiceAlarmLevel2 As Integer = 59
    Private Const E60_ServiceTime3 As Integer = 60
    Private Const E61_ServiceMonth3 As Integer = 61
    Private Const E62_ServiceAlarmLevel3 As Integer = 62
    Private Const E63_EngBrnd As Integer = 63
    Private Const E64_EcuTyp As Integer = 64
    Private Const E65_E65SpdAdj_J1939 As Integer = 65
    Private Const E66_HAirWrn_J1939 As Integer = 66
    Private Const E67_HAirShd_J1939 As Integer = 67
    Private Const E68_LColWrn_J1939 As Integer = 68
    Private Const E69_LColShd_J1939 As Integer = 69
    Private Const E70_BatChrgVlt As Integer = 70
    Private Const E71_BatChrgTmr As Integer = 71
    Private Const E72_FillOutTmr As Integer = 72
    Private Const E73_MultiLoadSubPrc As Integer = 73
    Private Const E74_MultiLoadAddPrc As Integer = 74
    Private Const E80_MultiLoadSubStartTimer As Integer = 80
    Private Const E81_MultiLoadSubPerTimer As Integer = 81
    Private Const E82_MultiLoadAddStartTimer As Integer = 82
    Private Const E83_MultiLoadAddPerTimer As Integer = 83
    Private Const E84_IdlSpeedStopTmr As Integer = 84
    Private Const E85_StrtReqTmOut As Integer = 85
    Private Const E86_J1939MsgDly As Integer = 86
    Private Const E87_SpeedAbs_J1939 As Integer = 87
    Private Const E88_CrnkOilPreLmt As Integer = 88
    Private Const E89_SPNMask_J1939 As Integer = 89
    Private Const E90_FMIMask_J1939 As Integer = 90

    ''' <summary>Register offsets of the 128-register configuration blocks (block n holds ChckSumBuf(n + 1)).</summary>
    Private Enum MBSvOffst
        EXTR_CONFIG_PRM_OFFST = &H180
        CONFIG_IO_PRM_OFFST = &H200
        CONFIG_LEVEL_SND0_PRM_OFFST = &H280
        CONFIG_LEVEL_SND2_PRM_OFFST = &H300
    End Enum

    ' Offsets inside a block: its mark and checksum words first.
    Private Const cINITMARK As Integer = 0
    Private Const cCHCKSUM As Integer = 1
    ' Extra parameter block: 8 double words, 60 words, the e-mail addresses 2 and 3, 8 bit words.
    Private Const cIREL As Integer = &H2
    Private Const MAX_IREL_NR As Integer = 8
    Private Const cSREL As Integer = &H12
    Private Const MAX_SREL_NR As Integer = 60
    Private Const cEMAIL2A As Integer = &H4E
    Private Const cEMAIL2B As Integer = &H59
    Private Const cEMAIL3A As Integer = &H63
    Private Const cEMAIL3B As Integer = &H6E
    Private Const cBITPAR As Integer = &H78
    Private Const MAX_BITR_NR As Integer = 8
    ' I/O block: 44 inputs, 40 outputs, 8 LEDs, e-mail address 1, the APN name's extension.
    Private Const cDIGINP As Integer = 2
    Private Const MAX_IDIG_NR As Integer = 44
    Private Const cDIGOUT As Integer = 46
    Private Const MAX_ODIG_NR As Integer = 40
    Private Const cLED As Integer = 86
    Private Const cEMAIL1A As Integer = 94
    Private Const cEMAIL1B As Integer = 105
    Private Const cAPNNAME As Integer = 115
    ' Sender block: two senders of 63 registers each (type, four limits, 32 table points, name,
    ' low and high alarm texts).
    Private Const cLSND0TYPE As Integer = 2
    Private Const cLSND0LWA As Integer = 3
    Private Const cLSND0LWW As Integer = 4
    Private Const cLSND0HIA As Integer = 5
    Private Const cLSND0HIW As Integer = 6
    Private Const cLSND0TBL As Integer = 7
    Private Const cLSND0NAME As Integer = 39
    Private Const cLSND0LWN As Integer = 47
    Private Const cLSND0HIN As Integer = 56
    Private Const cLSND1ADDR As Integer = 63

    ''' <summary>
    ''' Copies the communication settings from the loaded configuration structures into the page
    ''' controls. It reads CnfgPrgPrm, CnfgCommPrm, CnfgIOPrm, CnfgExtrPrm and CnfgElcPrm without
    ''' changing them, so they must hold the device data before this runs.
    ''' </summary>
    Private Sub SetPageCommConfig()
        Try


            SetCmbBxIndex(CmbBx_Cnfg_MdmSlct, CnfgPrgPrm.SRegParam(9))  'modem interface selection
            SetCmbBxIndex(CmbBx_Cnfg_MdmConnectionType, CnfgElcPrm.DRegParam(DReg.En_LnkUpCnctType))
            SetCmbBxIndex(CmbBx_Cnfg_MdmBaud, CnfgPrgPrm.SRegParam(10)) 'baudrate
            MskdTxtBx_Cnfg_EngSrlNum.Text = ChrToStr(CnfgCommPrm.EngineSerialNo)        'eng serial no
            MskdTxtBx_Cnfg_SiteId.Text = ChrToStr(CnfgCommPrm.EngineSiteID)             'site id

            ' Every checkbox on this page reads this one copy of BitParam(0), using bit positions
            ' 1, 5, 6, 7, 8 and 14.
            Dim TempBitParam As UInt16 = CnfgPrgPrm.BitParam(0)
            ChckBx_Cnfg_GprsEnb.Checked = ChckBitOnValue(TempBitParam, 6)     'Rainbow gprs enable
            ChckBx_Cnfg_SmsEnb.Checked = ChckBitOnValue(TempBitParam, 5)      'rainbow sms
            ChckBx_Cnfg_SmsOnMnChng.Checked = ChckBitOnValue(TempBitParam, 14)      'Rainbow SMS_Mn_Chng
            MskdTxtBx_Cnfg_MsgNum1.Text = ChrToStr(CnfgCommPrm.PhoneNumber1)      'mobile no 1
            MskdTxtBx_Cnfg_MsgNum2.Text = ChrToStr(CnfgCommPrm.PhoneNumber2)      'mobile no 2
            MskdTxtBx_Cnfg_MsgNum3.Text = ChrToStr(CnfgCommPrm.PhoneNumber3)      'mobile no 3
            MskdTxtBx_Cnfg_MsgNum4.Text = ChrToStr(CnfgCommPrm.PhoneNumber4)      'mobile no 4
            MskdTxtBx_Cnfg_MsgSrvcNum.Text = ChrToStr(CnfgCommPrm.SMSServCenterNo)
            ' The APN name is split across two structures. The CnfgCommPrm part must come first
            ' and the CnfgIOPrm extension is appended after it.
            MskdTxtBx_Cnfg_ApnNm.Text = ChrToStr(CnfgCommPrm.APNName) & ChrToStr(CnfgIOPrm.APNNameExtn)              'apn names
            MskdTxtBx_Cnfg_ApnUsrNm.Text = ChrToStr(CnfgCommPrm.APNUserName)
            MskdTxtBx_Cnfg_ApnUsrPsw.Text = ChrToStr(CnfgCommPrm.APNPassword)
            ChckBx_Cnfg_AnctrMd.Checked = ChckBitOnValue(TempBitParam, 1)
            SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusAdr, CnfgPrgPrm.SRegParam(13))
            ' Each e-mail address is held as two parts, a and b, in separate boxes. Address 1
            ' comes from CnfgIOPrm, addresses 2 and 3 from CnfgExtrPrm.
            MskdTxtBx_Cnfg_EMailAdr1a.Text = ChrToStr(CnfgIOPrm.EMailAddress1a)
            MskdTxtBx_Cnfg_EMailAdr1b.Text = ChrToStr(CnfgIOPrm.EMailAddress1b)
            MskdTxtBx_Cnfg_EMailAdr2a.Text = ChrToStr(CnfgExtrPrm.EMailAddress2a)
            MskdTxtBx_Cnfg_EMailAdr2b.Text = ChrToStr(CnfgExtrPrm.EMailAddress2b)
            MskdTxtBx_Cnfg_EMailAdr3a.Text = ChrToStr(CnfgExtrPrm.EMailAddress3a)
            MskdTxtBx_Cnfg_EMailAdr3b.Text = ChrToStr(CnfgExtrPrm.EMailAddress3b)

            MskdTxtBx_Cnfg_RbwSrvrAdr1.Text = ChrToStr(CnfgPrgPrm.RbwSrvrAddr1)
            MskdTxtBx_Cnfg_RbwSrvrAdr2.Text = ChrToStr(CnfgPrgPrm.RbwSrvrAddr2)
            SetNumUpDwnValue(NumUpDwn_Cnfg_RbwSrvrPort1, CnfgPrgPrm.SRegParam(45))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RbwSrvrPort2, CnfgPrgPrm.SRegParam(46))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RbwRfrsh, CnfgPrgPrm.SRegParam(51))

            SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusTcpPort, CnfgPrgPrm.SRegParam(53))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SmtpPort, CnfgPrgPrm.SRegParam(54))
            ChckBx_Cnfg_Rs485Enb.Checked = ChckBitOnValue(TempBitParam, 7)           'rs485 enable
            SetCmbBxIndex(CmbBx_Cnfg_Rs485_Baud, CnfgPrgPrm.SRegParam(14))           'rs485 baudrate

            MskdTxtBx_Cnfg_SSID.Text = ChrToStr(CnfgExtrPrm.WifiSSID)            'SSID NAME
            MskdTxtBx_Cnfg_WifiPass.Text = ChrToStr(CnfgExtrPrm.WifiPassword)     'WifiPassword

            ' Kept as UInt32 so the test below compares unsigned, and values at or above 2^31 can
            ' reach the negative branch.
            Dim tempDRegVal As UInt32 = CnfgPrgPrm.DRegParam(0)
            ' Values above 2^31 - 1 are shown as negative, computed as -(UInt32.MaxValue - raw) /
            ' 1000000. For example, raw 4293967295 gives -(4294967295 - 4293967295) / 1000000 =
            ' -1.0 degrees.
            If (tempDRegVal > 2147483647) Then  ''2^31 - 1     'negative latitude
                Dim Templ As Double
                Templ = CType(System.UInt32.MaxValue - tempDRegVal, Double) / 1000000 * -1
                SetNumUpDwnValue(NmUpDown_Latitude, Templ)     'latitude
            Else
                ' VB "/" returns a Double, so raw 41012345 shows as 41.012345 with no integer
                ' truncation.
                SetNumUpDwnValue(NmUpDown_Latitude, tempDRegVal / 1000000)     'latitude
            End If

            tempDRegVal = CnfgPrgPrm.DRegParam(1)
            ' Uses the same sign rule and micro-degree scale as latitude, read from DRegParam(1).
            If (tempDRegVal > 2147483647) Then  ''2^31 - 1     'negative longitude
                Dim Templ As Double
                Templ = CType(System.UInt32.MaxValue - tempDRegVal, Double) / 1000000 * -1
                SetNumUpDwnValue(NmUpDown_Longitude, Templ)     'longitude
            Else
                SetNumUpDwnValue(NmUpDown_Longitude, tempDRegVal / 1000000)     'longitude
            End If

            ' The e-mail server, account and password come from CnfgElcPrm, not from the
            ' structures that hold the addresses.
            MskdTxtBx_Cnfg_EMailServer1.Text = ChrToStr(CnfgElcPrm.EMailServerName1)
            MskdTxtBx_Cnfg_EMailServer2.Text = ChrToStr(CnfgElcPrm.EMailServerName2)
            MskdTxtBx_Cnfg_EMailAccnt.Text = ChrToStr(CnfgElcPrm.EMailAccntName)
            MskdTxtBx_Cnfg_EMailPswrd.Text = ChrToStr(CnfgElcPrm.EMailPswrd)

            ChckBx_Cnfg_EthrntEnb.Checked = ChckBitOnValue(TempBitParam, 8)

            ' Setting Value directly throws ArgumentOutOfRangeException when an octet is outside
            ' the control's Minimum..Maximum. The Catch then leaves every later octet, gateway and
            ' subnet box with its previous contents.
            NumUpDwn_Cnfg_NtwIpOct1.Value = CType(CnfgCommPrm.NetworkIP(0), Decimal)
            NumUpDwn_Cnfg_NtwIpOct2.Value = CType(CnfgCommPrm.NetworkIP(1), Decimal)
            NumUpDwn_Cnfg_NtwIpOct3.Value = CType(CnfgCommPrm.NetworkIP(2), Decimal)
            NumUpDwn_Cnfg_NtwIpOct4.Value = CType(CnfgCommPrm.NetworkIP(3), Decimal)

            NumUpDwn_Cnfg_GwyIpOct1.Value = CType(CnfgCommPrm.GatewayIP(0), Decimal)
            NumUpDwn_Cnfg_GwyIpOct2.Value = CType(CnfgCommPrm.GatewayIP(1), Decimal)
            NumUpDwn_Cnfg_GwyIpOct3.Value = CType(CnfgCommPrm.GatewayIP(2), Decimal)
            NumUpDwn_Cnfg_GwyIpOct4.Value = CType(CnfgCommPrm.GatewayIP(3), Decimal)

            NumUpDwn_Cnfg_SubMskOct1.Value = CType(CnfgCommPrm.SubnetMask(0), Decimal)
            NumUpDwn_Cnfg_SubMskOct2.Value = CType(CnfgCommPrm.SubnetMask(1), Decimal)
            NumUpDwn_Cnfg_SubMskOct3.Value = CType(CnfgCommPrm.SubnetMask(2), Decimal)
            NumUpDwn_Cnfg_SubMskOct4.Value = CType(CnfgCommPrm.SubnetMask(3), Decimal)
        Catch ex As Exception
            MessageBox.Show(("SetPageCommConfig() ---> : " & ex.ToString), MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK)
        End Try
    End Sub

End Class
End Namespace
