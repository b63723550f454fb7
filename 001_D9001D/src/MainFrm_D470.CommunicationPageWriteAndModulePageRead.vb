' Moves configuration between the in-memory parameter structures and two settings pages of the
' form. SetPageCommConfig reads CnfgPrgPrm, CnfgCommPrm, CnfgIOPrm, CnfgExtrPrm and CnfgElcPrm and
' fills the communication controls. GetPageModuleConfig goes the other way: it reads the module
' controls and writes scalar registers, packed bit words, packed exerciser schedule words and
' fixed-length byte fields into CnfgPrgPrm and CnfgExtrPrm. The two methods share state only
' through these structures and the form's controls. Each traps any exception in one Catch that
' shows the text and abandons the remaining steps. Option Strict Off lets the many Decimal,
' Integer and register assignments convert implicitly, so a value that does not fit its target
' fails at run time, not at compile time.
Option Strict Off
Option Explicit On
Namespace D9001D
Partial Public Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    '--------------------------------------------------------------------------
    'Displays communication paramters in ConfigCommTab page
    '--------------------------------------------------------------------------
    Private Sub SetPageCommConfig()
        Dim xUShv As UShort
        Dim xUIntv1 As UInt32
        Dim xUIntv2 As UInt32
        Dim xDblv As Double

        ' Controls are filled top to bottom, and an exception from any helper or setter stops the
        ' fill at that point. Controls below that point keep whatever they showed before, and only
        ' the exception text is reported.
        Try

            SetCmbBxIndex(CmbBx_Cnfg_MdmSlct, CnfgPrgPrm.SRegParam(9))
            SetCmbBxIndex(CmbBx_Cnfg_MdmBaud, CnfgPrgPrm.SRegParam(10))

            ' ChrToStr turns each stored character field into text for the masked boxes, and every
            ' text field on this page goes through that same conversion.
            MskdTxtBx_Cnfg_EngSrlNum.Text = ChrToStr(CnfgCommPrm.EngineSerialNo)
            MskdTxtBx_Cnfg_SiteId.Text = ChrToStr(CnfgCommPrm.EngineSiteID)
            'Configuration communication enable modem paramters
            xUShv = CnfgPrgPrm.BitParam(0) 'enable modem paramters
            ' BitParam(0) is read once into xUShv and reused for every check box on this page:
            ' bits 6, 5 and 14 here, and 8 and 7 further down. All five boxes therefore reflect
            ' the same snapshot of the word.
            ChckBx_Cnfg_GprsEnb.Checked = ChckBitOnValue(xUShv, 6) 'enable modem GPRS
            ChckBx_Cnfg_SmsEnb.Checked = ChckBitOnValue(xUShv, 5) 'enable modem SMS
            ChckBx_Cnfg_SmsOnMnChng.Checked = ChckBitOnValue(xUShv, 14) 'enable send SMS on main change

            MskdTxtBx_Cnfg_MsgNum1.Text = ChrToStr(CnfgCommPrm.PhoneNumber1)
            MskdTxtBx_Cnfg_MsgNum2.Text = ChrToStr(CnfgCommPrm.PhoneNumber2)
            MskdTxtBx_Cnfg_MsgNum3.Text = ChrToStr(CnfgCommPrm.PhoneNumber3)
            MskdTxtBx_Cnfg_MsgNum4.Text = ChrToStr(CnfgCommPrm.PhoneNumber4)
            MskdTxtBx_Cnfg_MsgSrvcNum.Text = ChrToStr(CnfgCommPrm.SMSServCenterNo)
            ' The APN name is split across two structures: the CnfgCommPrm field is followed by
            ' the extension kept in CnfgIOPrm, and the box shows their concatenation.
            MskdTxtBx_Cnfg_ApnNm.Text = ChrToStr(CnfgCommPrm.APNName) + ChrToStr(CnfgIOPrm.APNNameExtn)
            MskdTxtBx_Cnfg_ApnUsrNm.Text = ChrToStr(CnfgCommPrm.APNUserName)
            MskdTxtBx_Cnfg_ApnUsrPsw.Text = ChrToStr(CnfgCommPrm.APNPassword)

            ChckBx_Cnfg_EthrntEnb.Checked = ChckBitOnValue(xUShv, 8) 'enable modem ETHERNET
            ' The web refresh spinner goes through SetNumUpDwnValue, whereas the IP octets below
            ' assign Value directly.
            SetNumUpDwnValue(NumUpDwn_Cnfg_WebRfrsh, CnfgPrgPrm.SRegParam(12))

            ' NumericUpDown.Value throws ArgumentOutOfRangeException for a number outside the
            ' control's Minimum to Maximum range. An out-of-range octet therefore ends the whole
            ' fill in the Catch, and the later octets and fields are not shown.
            NumUpDwn_Cnfg_NtwIpOct1.Value = CnfgCommPrm.NetworkIP(0)
            NumUpDwn_Cnfg_NtwIpOct2.Value = CnfgCommPrm.NetworkIP(1)
            NumUpDwn_Cnfg_NtwIpOct3.Value = CnfgCommPrm.NetworkIP(2)
            NumUpDwn_Cnfg_NtwIpOct4.Value = CnfgCommPrm.NetworkIP(3)

            NumUpDwn_Cnfg_GwyIpOct1.Value = CnfgCommPrm.GatewayIP(0)
            NumUpDwn_Cnfg_GwyIpOct2.Value = CnfgCommPrm.GatewayIP(1)
            NumUpDwn_Cnfg_GwyIpOct3.Value = CnfgCommPrm.GatewayIP(2)
            NumUpDwn_Cnfg_GwyIpOct4.Value = CnfgCommPrm.GatewayIP(3)

            NumUpDwn_Cnfg_SubMskOct1.Value = CnfgCommPrm.SubnetMask(0)
            NumUpDwn_Cnfg_SubMskOct2.Value = CnfgCommPrm.SubnetMask(1)
            NumUpDwn_Cnfg_SubMskOct3.Value = CnfgCommPrm.SubnetMask(2)
            NumUpDwn_Cnfg_SubMskOct4.Value = CnfgCommPrm.SubnetMask(3)

            NumUpDwn_Cnfg_UsrIp1Oct1.Value = CnfgCommPrm.UserIPNumber1(0)
            NumUpDwn_Cnfg_UsrIp1Oct2.Value = CnfgCommPrm.UserIPNumber1(1)
            NumUpDwn_Cnfg_UsrIp1Oct3.Value = CnfgCommPrm.UserIPNumber1(2)
            NumUpDwn_Cnfg_UsrIp1Oct4.Value = CnfgCommPrm.UserIPNumber1(3)

            NumUpDwn_Cnfg_UsrIp2Oct1.Value = CnfgCommPrm.UserIPNumber2(0)
            NumUpDwn_Cnfg_UsrIp2Oct2.Value = CnfgCommPrm.UserIPNumber2(1)
            NumUpDwn_Cnfg_UsrIp2Oct3.Value = CnfgCommPrm.UserIPNumber2(2)
            NumUpDwn_Cnfg_UsrIp2Oct4.Value = CnfgCommPrm.UserIPNumber2(3)

            NumUpDwn_Cnfg_UsrIp3Oct1.Value = CnfgCommPrm.UserIPNumber3(0)
            NumUpDwn_Cnfg_UsrIp3Oct2.Value = CnfgCommPrm.UserIPNumber3(1)
            NumUpDwn_Cnfg_UsrIp3Oct3.Value = CnfgCommPrm.UserIPNumber3(2)
            NumUpDwn_Cnfg_UsrIp3Oct4.Value = CnfgCommPrm.UserIPNumber3(3)

            NumUpDwn_Cnfg_AnnIpOct1.Value = CnfgCommPrm.AnnunciatorIP(0)
            NumUpDwn_Cnfg_AnnIpOct2.Value = CnfgCommPrm.AnnunciatorIP(1)
            NumUpDwn_Cnfg_AnnIpOct3.Value = CnfgCommPrm.AnnunciatorIP(2)
            NumUpDwn_Cnfg_AnnIpOct4.Value = CnfgCommPrm.AnnunciatorIP(3)

            ' Bit 7 of the same BitParam(0) snapshot drives RS-485, while its baud rate and Modbus
            ' address come from SRegParam 14 and 13.
            ChckBx_Cnfg_Rs485Enb.Checked = ChckBitOnValue(xUShv, 7)
            Call SetCmbBxIndex(CmbBx_Cnfg_Rs485_Baud, CnfgPrgPrm.SRegParam(14))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusAdr, CnfgPrgPrm.SRegParam(13))

            'email list for G200
            MskdTxtBx_Cnfg_EMailAdr1a.Text = ChrToStr(CnfgIOPrm.EMailAddress1a)
            MskdTxtBx_Cnfg_EMailAdr1b.Text = ChrToStr(CnfgIOPrm.EMailAddress1b)
            ' Email address 1 lives in CnfgIOPrm, while addresses 2 and 3 live in CnfgExtrPrm.
            ' Each address is split into an a and a b field, each with its own box.
            MskdTxtBx_Cnfg_EMailAdr2a.Text = ChrToStr(CnfgExtrPrm.EMailAddress2a)
            MskdTxtBx_Cnfg_EMailAdr2b.Text = ChrToStr(CnfgExtrPrm.EMailAddress2b)
            MskdTxtBx_Cnfg_EMailAdr3a.Text = ChrToStr(CnfgExtrPrm.EMailAddress3a)
            MskdTxtBx_Cnfg_EMailAdr3b.Text = ChrToStr(CnfgExtrPrm.EMailAddress3b)

            MskdTxtBx_Cnfg_RbwSrvrAdr1.Text = ChrToStr(CnfgPrgPrm.RbwSrvrAddr1)
            MskdTxtBx_Cnfg_RbwSrvrAdr2.Text = ChrToStr(CnfgPrgPrm.RbwSrvrAddr2)

            SetNumUpDwnValue(NumUpDwn_Cnfg_RbwSrvrPort1, CnfgPrgPrm.SRegParam(45))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RbwSrvrPort2, CnfgPrgPrm.SRegParam(46))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RbwRfrsh, CnfgPrgPrm.SRegParam(51))
            SetNumUpDwnValue(NumUpDwn_Cnfg_WebSrvrPort, CnfgPrgPrm.SRegParam(52))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusTcpPort, CnfgPrgPrm.SRegParam(53))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SmtpPort, CnfgPrgPrm.SRegParam(54))
            SetNumUpDwnValue(NumUpDwn_Cnfg_PingPeriod, CnfgPrgPrm.SRegParam(55))

            'WiFi Router
            MskdTxtBx_Cnfg_SSID.Text = ChrToStr(CnfgExtrPrm.WifiSSID)
            MskdTxtBx_Cnfg_WifiPass.Text = ChrToStr(CnfgExtrPrm.WifiPassword)

            'Position
            xUIntv1 = CnfgPrgPrm.DRegParam(0)
            ' A DRegParam word above Int32.MaxValue is shown as a negative value computed as
            ' -(UInt32.MaxValue - raw) / 1,000,000. For example, raw 4,260,467,295 gives
            ' -(34,500,000) / 1,000,000 = -34.5. The subtraction stays in UInt32 and cannot
            ' overflow, because raw is never larger than UInt32.MaxValue.
            If (xUIntv1 > Int32.MaxValue) Then
                xDblv = (UInt32.MaxValue - xUIntv1) / 1000000.0 * -1
                SetNumUpDwnValue(NmUpDown_Latitude, xDblv)
            Else
                ' Raw values up to Int32.MaxValue are divided by one million and shown as
                ' positive; for example, raw 51,500,000 shows 51.5.
                SetNumUpDwnValue(NmUpDown_Latitude, xUIntv1 / 1000000.0)
            End If
            xUIntv2 = CnfgPrgPrm.DRegParam(1)
            ' Longitude uses the same mapping as latitude, applied to DRegParam(1).
            If (xUIntv2 > Int32.MaxValue) Then
                xDblv = (UInt32.MaxValue - xUIntv2) / 1000000.0 * -1
                SetNumUpDwnValue(NmUpDown_Longitude, xDblv)
            Else
                SetNumUpDwnValue(NmUpDown_Longitude, xUIntv2 / 1000000.0)
            End If
            'email list for G316
            MskdTxtBx_Cnfg_EMailServer1.Text = ChrToStr(CnfgElcPrm.EMailServerName1)
            ' The mail server names, account and password come from CnfgElcPrm, a different
            ' structure from the address fields above.
            MskdTxtBx_Cnfg_EMailServer2.Text = ChrToStr(CnfgElcPrm.EMailServerName2)
            MskdTxtBx_Cnfg_EMailAccnt.Text = ChrToStr(CnfgElcPrm.EMailAccntName)
            MskdTxtBx_Cnfg_EMailPswrd.Text = ChrToStr(CnfgElcPrm.EMailPswrd)

        Catch ex As Exception
            ' ex.ToString includes the exception type and stack trace, whereas the handler in
            ' GetPageModuleConfig shows only the Message.
            MessageBox.Show("SetPageCommConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub

    '--------------------------------------------------------------------------
    'Get data from page ConfigModuleTab
    'NOTE: an error stops the save and shows a message
    '--------------------------------------------------------------------------
    Private Sub GetPageModuleConfig()
        ' xUShv1 carries each packed bit word between its load and its store, and xUShv2 carries
        ' each packed exerciser word.
        Dim xUShv1 As UShort
        Dim xUShv2 As UShort
        Dim xStrv() As Byte
        ' The handler at the end reuses this local as its Catch variable instead of declaring one
        ' in the Catch clause.
        Dim e As System.Exception
        Dim TTicks As Date
        Dim bTmp As Boolean

        ' Registers are written in order. Any exception jumps to the Catch, so registers
        ' before the failing step hold the new values, those after keep their old ones, and a
        ' message is shown.
        Try
            'G200
            CnfgPrgPrm.SRegParam(0) = NumUpDwn_Cnfg_LcdCntrst.Value 'LCDRefreshRateIx = 0
            ' SelectedIndex is -1 when nothing is chosen. The raw index is what gets stored, so
            ' the register's meaning follows the combo's list order.
            CnfgPrgPrm.SRegParam(2) = CmbBx_Cnfg_Lng.SelectedIndex 'EngineLanguageIx = 2 
            CnfgPrgPrm.SRegParam(3) = CmbBx_Cnfg_GDefDsply.SelectedIndex 'DisplayMasterIx = 3
            CnfgPrgPrm.SRegParam(4) = NumUpDwn_Cnfg_FltHldOf.Value 'FltHoldOffTimeIx = 4
            CnfgPrgPrm.SRegParam(5) = NumUpDwn_Cnfg_AlrmRly.Value 'AlarmRelayONTimeIx = 5
            'E200 Engine Fuel Flow
            CnfgPrgPrm.SRegParam(6) = CUShort(ChckBx_Cnfg_Eng_FuelVolumePerInputPulses.Checked)  'EngFlowRateRegIx = 6
            'G200
            If MskdTxtBx_Cnfg_SimCPin.Text = "" Then
                CnfgPrgPrm.SRegParam(11) = 0 'SIMPinIx = 11
            Else
                ' Text that is not a whole number from 0 to 65535 is reported, the register keeps
                ' its earlier value, and the writes after this one still run.
                Dim SimPin As UShort
                If UShort.TryParse(MskdTxtBx_Cnfg_SimCPin.Text, SimPin) Then
                    CnfgPrgPrm.SRegParam(11) = SimPin 'SIMPinIx = 11
                Else
                    ' Both parts of the warning are looked up in languageDict, so the message
                    ' follows the selected language.
                    MsgBox(languageDict("GSMSimCardPinNo") & " : " & languageDict("CntrsSetClearMsg3"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            End If
            ' The flash relay on and off times are divided by 5 before storage, so the registers
            ' hold fifths of the displayed numbers; for example, 25 on screen stores 5.
            CnfgPrgPrm.SRegParam(15) = NumUpDwn_Cnfg_FlshRlyOn.Value / 5 'FlashRlyOnIx = 15
            CnfgPrgPrm.SRegParam(43) = NumUpDwn_Cnfg_FlshRlyOff.Value / 5 'FlashRlyOffIx = 43
            CnfgPrgPrm.SRegParam(16) = NumUpDwn_Cnfg_RtcCoef.Value 'RTCCalibrCoefIx = 16
            CnfgPrgPrm.SRegParam(56) = NumUpDwn_Cnfg_DtLogPeriod.Value  'DataLogPeriodIx = 56
            CnfgPrgPrm.SRegParam(57) = NumUpDwn_Cnfg_BckLghOffTmr.Value  'BacklightOffTimerIx = 57
            ' TrackBar.Value is an Integer, so the time zone is stored as the bar position itself,
            ' with no scaling.
            CnfgPrgPrm.SRegParam(59) = TrckBr_Cnfg_LclTmZn.Value 'TimeZoneIx = 59

            ' The SNTP rate and ports go to WRegParam, a separate register array from SRegParam,
            ' with the rate at index 3 and the ports at 1 and 2.
            CnfgPrgPrm.WRegParam(3) = NumUpDwn_Cnfg_SNTP_RfrshRt.Value 'SNTPUpdateRateIx = 3 'minutes
            CnfgPrgPrm.WRegParam(1) = NumUpDwn_Cnfg_SNTPPort1.Value 'SNTPPort01Ix = 1
            CnfgPrgPrm.WRegParam(2) = NumUpDwn_Cnfg_SNTPPort2.Value 'SNTPPort02Ix = 2

            'Configuration Program: BitParam(1) "Module Parameter"
            xUShv1 = CnfgPrgPrm.BitParam(1)
            ' Each bit word is updated read-modify-write. It starts from the stored value, each
            ' control ORs in BSET(n) when ticked or ANDs with BCLR(n) when not, and the result is
            ' written back, so anything the masks leave alone keeps its earlier value. The same
            ' bit number means different things in different words: bit 12 here is remote control,
            ' while in BitParam(0) it is the warning before start.
            If (ChckBx_Cnfg_RemConEn.Checked = True) Then
                xUShv1 = xUShv1 Or BSET(12) 'Remote control enable
            Else
                xUShv1 = xUShv1 And BCLR(12)
            End If
            If (ChckBx_Cnfg_EvntPrdc.Checked = True) Then
                xUShv1 = xUShv1 Or BSET(5) 'Periodic Events
            Else
                xUShv1 = xUShv1 And BCLR(5)
            End If
            If (ChckBx_Cnfg_EvntShtDwn.Checked = True) Then
                xUShv1 = xUShv1 Or BSET(9) 'Shutdown Events
            Else
                xUShv1 = xUShv1 And BCLR(9)
            End If
            If (ChckBx_Cnfg_EvntWrn.Checked = True) Then
                xUShv1 = xUShv1 Or BSET(11) 'Warning Events
            Else
                xUShv1 = xUShv1 And BCLR(11)
            End If
            If (ChckBx_Cnfg_EvntPgmEnt.Checked = True) Then
                xUShv1 = xUShv1 Or BSET(15) 'Programming Events
            Else
                xUShv1 = xUShv1 And BCLR(15)
            End If
            ' Only index 1 sets bit 4. Index 0, any higher index and -1 for no selection all clear
            ' it.
            If (CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1) Then
                xUShv1 = xUShv1 Or BSET(4) 'Module exerciser period
            Else
                xUShv1 = xUShv1 And BCLR(4)
            End If
            ' Writing the word back is the only step that changes BitParam(1). An exception before
            ' this point leaves the register untouched, even if some boxes were already processed
            ' into the local copy.
            CnfgPrgPrm.BitParam(1) = xUShv1

            'Configuration Program: BitParam(0) "Module Parameter"
            xUShv1 = (CnfgPrgPrm.BitParam(0))
            ' SetPageCommConfig reads bits 5, 6, 7, 8 and 14 of this same word for its modem and
            ' RS-485 boxes. None of them overlaps with bits 0, 4, 9, 12, 13 and 15 set here, and
            ' starting from the stored value carries them across.
            If (ChckBx_Cnfg_IntAlrmRly.Checked = True) Then
                xUShv1 = xUShv1 Or BSET(0) 'Internal Alarm Relay On
            Else
                xUShv1 = xUShv1 And BCLR(0)
            End If
            If (ChckBx_Cnfg_WrnBfrStrt.Checked = True) Then
                xUShv1 = xUShv1 Or BSET(12) 'Warning ON Before Start
            Else
                xUShv1 = xUShv1 And BCLR(12)
            End If
            If (ChckBx_Cnfg_LtchAllWrn.Checked = True) Then
                xUShv1 = xUShv1 Or BSET(13) 'Latch all Warning
            Else
                xUShv1 = xUShv1 And BCLR(13)
            End If
            If (ChckBx_Cnfg_DlydSimMain.Checked = True) Then
                xUShv1 = xUShv1 Or BSET(4) ' Deleyed SIM main
            Else
                xUShv1 = xUShv1 And BCLR(4)
            End If
            If (ChckBx_Cnfg_OilPrsSwPr.Checked = True) Then
                xUShv1 = xUShv1 Or BSET(9) 'Oil Pressure Pre-Heat
            Else
                xUShv1 = xUShv1 And BCLR(9)
            End If
            If (ChckBx_Cnfg_MdExrEnb.Checked = True) Then
                xUShv1 = xUShv1 Or BSET(15) 'Module exerciser enable
            Else
                xUShv1 = xUShv1 And BCLR(15)
            End If
            CnfgPrgPrm.BitParam(0) = xUShv1

            'Configuration Program: BitParam(2) "Module Parameter"
            xUShv1 = CnfgPrgPrm.BitParam(2)
            ' BitParam(2) gathers the IP-change notices, web access, the two gateway enables and,
            ' at bits 13 and 14, two engine checks. Bits 0, 1, 8 to 12 and 15 are not named by any
            ' control here.
            If (ChckBx_Cnfg_SmsOnIPChng.Checked = True) Then
                xUShv1 = xUShv1 Or BSET(2) 'SMS On IP Change
            Else
                xUShv1 = xUShv1 And BCLR(2)
            End If
            If (ChckBx_Cnfg_EMailOnIPChng.Checked = True) Then
                xUShv1 = xUShv1 Or BSET(3) 'EMail On IP Change
            Else
                xUShv1 = xUShv1 And BCLR(3)
            End If
            If (ChckBx_Cnfg_WebCntrl.Checked = True) Then
                xUShv1 = xUShv1 Or BSET(4) 'Web – Control
            Else
                xUShv1 = xUShv1 And BCLR(4)
            End If
            If (ChckBx_Cnfg_WebPrgrm.Checked = True) Then
                xUShv1 = xUShv1 Or BSET(5) 'Web – Programming
            Else
                xUShv1 = xUShv1 And BCLR(5)
            End If
            If (ChckBx_Cnfg_EthrntGtwyEnb.Checked = True) Then
                xUShv1 = xUShv1 Or BSET(6) 'Ethernet Gateway Enable
            Else
                xUShv1 = xUShv1 And BCLR(6)
            End If
            If (ChckBx_Cnfg_GprsGtWyEnb.Checked = True) Then
                xUShv1 = xUShv1 Or BSET(7) 'GPRS Gateway Enable
            Else
                xUShv1 = xUShv1 And BCLR(7)
            End If

            If (ChckBx_Cnfg_CheckUnitNotTested.Checked = True) Then
                xUShv1 = xUShv1 Or BSET(13) 'Check Engine Enable
            Else
                xUShv1 = xUShv1 And BCLR(13)
            End If
            If (ChckBx_Cnfg_DisStopLoadDump.Checked = True) Then
                xUShv1 = xUShv1 Or BSET(14) 'Disable Stop Load Dump
            Else
                xUShv1 = xUShv1 And BCLR(14)
            End If

            CnfgPrgPrm.BitParam(2) = xUShv1

            'Configuration Program: BitParam(3) "Module Parameter"
            xUShv1 = CnfgPrgPrm.BitParam(3)
            If (ChckBx_Cnfg_SmsCommandsEnb.Checked = True) Then
                xUShv1 = xUShv1 Or BSET(0) 'SMS Commands Enable
            Else
                xUShv1 = xUShv1 And BCLR(0)
            End If

            If (ChckBx_Cnfg_OpenWithLastMode.Checked = True) Then
                xUShv1 = xUShv1 Or BSET(1) 'Power ON with Last Mode
            Else
                xUShv1 = xUShv1 And BCLR(1)
            End If

            If (ChckBx_Cnfg_EMailOnMainsChange.Checked = True) Then
                xUShv1 = xUShv1 Or BSET(2) 'E-mail on Mains present/restored
            Else
                xUShv1 = xUShv1 And BCLR(2)
            End If

            If (ChckBx_Cnfg_CheckAutoNotReady.Checked = True) Then
                xUShv1 = xUShv1 Or BSET(3) 'Check Auto Mode Not Ready Enable
            Else
                xUShv1 = xUShv1 And BCLR(3)
            End If
            If (ChckBx_FuelCounterPulsesFromMPU.Checked = True) Then
                xUShv1 = xUShv1 Or BSET(4) 'Fuel Counter pulses from MPU
            Else
                xUShv1 = xUShv1 And BCLR(4)
            End If
            ' This test and the fuel count type test below both use > 0. Any entry after the first
            ' sets the bit, and index 0 or no selection clears it.
            If (CmbBx_FuelVolumeUnit.SelectedIndex > 0) Then
                xUShv1 = xUShv1 Or BSET(5) 'Fuel Volume in liters
            Else
                xUShv1 = xUShv1 And BCLR(5)
            End If
            If (ChckBx_Cnfg_SmsOnEngineRunStop.Checked = True) Then
                xUShv1 = xUShv1 Or BSET(6) 'SMS on Engine Run/Stop
            Else
                xUShv1 = xUShv1 And BCLR(6)
            End If

            If (ChckBx_Cnfg_EMailOnEngineRunStop.Checked = True) Then
                xUShv1 = xUShv1 Or BSET(7) 'E–mail on Engine Run/Stop
            Else
                xUShv1 = xUShv1 And BCLR(7)
            End If
            If (CmbBx_FuelCntType.SelectedIndex > 0) Then
                xUShv1 = xUShv1 Or BSET(8) 'Count fuel in ml.
            Else
                xUShv1 = xUShv1 And BCLR(8)
            End If

            If (ChckBx_Cnfg_CTSec.Checked = True) Then
                xUShv1 = xUShv1 Or BSET(10) 'Enable CTSec. Logic
            Else
                xUShv1 = xUShv1 And BCLR(10)
            End If

            If (ChckBx_Cnfg_GSMLocActive.Checked = True) Then
                xUShv1 = xUShv1 Or BSET(14) 'GSM Location service
            Else
                xUShv1 = xUShv1 And BCLR(14)
            End If

            CnfgPrgPrm.BitParam(3) = xUShv1
            'Module exerciser 1
            xUShv2 = 0
            ' Each exerciser day and week pair is packed into one word, with the day index in the
            ' high byte and the week index in the low byte. For example, day 3 and week 2 give (3
            ' << 8) And &HFF00 = 768, plus 2, which is 770 (&H0302). A combo with nothing selected
            ' gives -1, which the masks turn into &HFF00 or &HFF, so two empty combos store 65535
            ' instead of failing.
            xUShv2 = CmbBx_Cnfg_MdExrDay1.SelectedIndex << 8 And &HFF00
            xUShv2 = xUShv2 + (CmbBx_Cnfg_MdExrWk1.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(30) = xUShv2

            ' The start time is packed with the minute in the high byte and the hour in the low
            ' byte; for example, 06:30 gives 30 << 8 = 7680, plus 6, which is 7686 (&H1E06). Only
            ' the time part of the picker's DateTime is used, and its date is ignored.
            xUShv2 = DtTmPckr_ExrStrTm1.Value.Minute << 8 And &HFF00
            xUShv2 = xUShv2 + (DtTmPckr_ExrStrTm1.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(31) = xUShv2

            ' The duration picker's DateTime is packed the same way, so a duration is limited to
            ' what its hour and minute fields can hold, 23:59 at most.
            xUShv2 = DtTmPckr_ExrDrtTm1.Value.Minute << 8 And &HFF00
            xUShv2 = xUShv2 + (DtTmPckr_ExrDrtTm1.Value.Hour And &HFF)
            ' Exerciser 1 writes SRegParam 30, 31 and the register named by GnrlSer2TimeCntrRst.
            ' Exercisers 2 to 7 each take three consecutive registers from 33 through 50, in
            ' day/week, start, duration order.
            CnfgExtrPrm.SRegParam(GnrlSer2TimeCntrRst) = xUShv2

            'Module exerciser 2
            xUShv2 = CmbBx_Cnfg_MdExrDay2.SelectedIndex << 8 And &HFF00
            xUShv2 = xUShv2 + (CmbBx_Cnfg_MdExrWk2.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(33) = xUShv2

            xUShv2 = DtTmPckr_ExrStrTm2.Value.Minute << 8 And &HFF00
            xUShv2 = xUShv2 + (DtTmPckr_ExrStrTm2.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(34) = xUShv2

            xUShv2 = DtTmPckr_ExrDrtTm2.Value.Minute << 8 And &HFF00
            xUShv2 = xUShv2 + (DtTmPckr_ExrDrtTm2.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(35) = xUShv2

            'Module exerciser 3
            xUShv2 = CmbBx_Cnfg_MdExrDay3.SelectedIndex << 8 And &HFF00
            xUShv2 = xUShv2 + (CmbBx_Cnfg_MdExrWk3.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(36) = xUShv2

            xUShv2 = DtTmPckr_ExrStrTm3.Value.Minute << 8 And &HFF00
            xUShv2 = xUShv2 + (DtTmPckr_ExrStrTm3.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(37) = xUShv2

            xUShv2 = DtTmPckr_ExrDrtTm3.Value.Minute << 8 And &HFF00
            xUShv2 = xUShv2 + (DtTmPckr_ExrDrtTm3.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(38) = xUShv2

            'Module exerciser 4
            xUShv2 = CmbBx_Cnfg_MdExrDay4.SelectedIndex << 8 And &HFF00
            xUShv2 = xUShv2 + (CmbBx_Cnfg_MdExrWk4.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(39) = xUShv2

            xUShv2 = DtTmPckr_ExrStrTm4.Value.Minute << 8 And &HFF00
            xUShv2 = xUShv2 + (DtTmPckr_ExrStrTm4.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(40) = xUShv2

            xUShv2 = DtTmPckr_ExrDrtTm4.Value.Minute << 8 And &HFF00
            xUShv2 = xUShv2 + (DtTmPckr_ExrDrtTm4.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(41) = xUShv2

            'Module exerciser 5
            xUShv2 = CmbBx_Cnfg_MdExrDay5.SelectedIndex << 8 And &HFF00
            xUShv2 = xUShv2 + (CmbBx_Cnfg_MdExrWk5.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(42) = xUShv2

            xUShv2 = DtTmPckr_ExrStrTm5.Value.Minute << 8 And &HFF00
            xUShv2 = xUShv2 + (DtTmPckr_ExrStrTm5.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(43) = xUShv2

            xUShv2 = DtTmPckr_ExrDrtTm5.Value.Minute << 8 And &HFF00
            xUShv2 = xUShv2 + (DtTmPckr_ExrDrtTm5.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(44) = xUShv2

            'Module exerciser 6
            xUShv2 = CmbBx_Cnfg_MdExrDay6.SelectedIndex << 8 And &HFF00
            xUShv2 = xUShv2 + (CmbBx_Cnfg_MdExrWk6.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(45) = xUShv2

            xUShv2 = DtTmPckr_ExrStrTm6.Value.Minute << 8 And &HFF00
            xUShv2 = xUShv2 + (DtTmPckr_ExrStrTm6.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(46) = xUShv2

            xUShv2 = DtTmPckr_ExrDrtTm6.Value.Minute << 8 And &HFF00
            xUShv2 = xUShv2 + (DtTmPckr_ExrDrtTm6.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(47) = xUShv2

            'Module exerciser 7
            xUShv2 = CmbBx_Cnfg_MdExrDay7.SelectedIndex << 8 And &HFF00
            xUShv2 = xUShv2 + (CmbBx_Cnfg_MdExrWk7.SelectedIndex And &HFF)
            CnfgExtrPrm.SRegParam(48) = xUShv2

            xUShv2 = DtTmPckr_ExrStrTm7.Value.Minute << 8 And &HFF00
            xUShv2 = xUShv2 + (DtTmPckr_ExrStrTm7.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(49) = xUShv2

            xUShv2 = DtTmPckr_ExrDrtTm7.Value.Minute << 8 And &HFF00
            xUShv2 = xUShv2 + (DtTmPckr_ExrDrtTm7.Value.Hour And &HFF)
            CnfgExtrPrm.SRegParam(50) = xUShv2

            ' Unlike the other bit words, BitParam(4) is rebuilt from zero. Every bit except
            ' ModbusMasterActiveIx is cleared on each save, and the BCLR branch just leaves 0.
            xUShv1 = 0
            If (ChckBx_Cnfg_MdbMstrAct.Checked = True) Then
                xUShv1 = xUShv1 Or BSET(ModbusMasterActiveIx) 'enable master modbus
            Else
                xUShv1 = xUShv1 And BCLR(ModbusMasterActiveIx)
            End If
            CnfgPrgPrm.BitParam(4) = xUShv1

            ' StrToChr turns the text into bytes, and ReDim Preserve resizes the array to the
            ' length of the existing SNTPAddr1 field. Longer input is cut off and shorter input is
            ' padded with zero bytes, so the field keeps its fixed size. The length is read from
            ' the old array before the assignment replaces it.
            xStrv = StrToChr(MskdTxtBx_Cnfg_SNTPAdr1.Text)
            ReDim Preserve xStrv(CnfgPrgPrm.SNTPAddr1.Length - 1)
            CnfgPrgPrm.SNTPAddr1 = xStrv
            ' SNTPAddr2 gets the same fixed-length treatment, sized from its own current array.
            xStrv = StrToChr(MskdTxtBx_Cnfg_SNTPAdr2.Text)
            ReDim Preserve xStrv(CnfgPrgPrm.SNTPAddr2.Length - 1)
            CnfgPrgPrm.SNTPAddr2 = xStrv

        Catch e
            ' Only e.Message is shown, without the stack trace. The Sub then returns normally, so
            ' a caller learns of the failure only through this message.
            MessageBox.Show("GetPageModuleConfig() ---> : " & e.Message, "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub 'Get config module

End Class
End Namespace
