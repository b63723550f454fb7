' Fills the communication configuration page from parameter blocks already held in memory
' (CnfgPrgPrm, CnfgCommPrm, CnfgIOPrm, CnfgExtrPrm, CnfgElcPrm, CnfgInStr4Prm and CnfgSnmpPrm), so
' those blocks must be loaded before SetPageCommConfig is called. Byte or char buffers become text
' through ChrToStr. Single flags are read out of a shared bit word with ChckBitOnValue. Combo
' boxes and numeric boxes are set through SetCmbBxIndex and SetNumUpDwnValue, while IP octets are
' assigned straight to the controls. The controls are set one after another, so a failure part way
' through leaves the earlier controls updated and the later ones unchanged.
Imports System.Net.Mail
Imports System.IO.Ports
Imports System.Text.Encoding
Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits Form
#Region "Form Level Variables and constants etc..."

#End Region

#Region "Functions..."
    Private Sub SetPageCommConfig()
        Try
            'D Register..
            Dim DValue32 As UInt32
            ' Holds the signed coordinate in degrees after a stored value above &H7FFFFFFF has
            ' been turned negative.
            Dim DConValue As Double
#Region "System Configuration.."
            'Page should be read...
            SetCmbBxIndex(CmbBx_Cnfg_MdmSlct, CnfgPrgPrm.SRegParam(eSReg.MODEM_TYP))
            ' The connection type comes from a D register in CnfgElcPrm, not from the S registers
            ' of CnfgPrgPrm that the neighbouring modem settings use.
            SetCmbBxIndex(CmbBx_Cnfg_MdmConnectionType, CnfgElcPrm.DRegParam(eDReg.GSM_CONNECTION_TYPE))
            SetCmbBxIndex(CmbBx_Cnfg_MdmBaud, CnfgPrgPrm.SRegParam(eSReg.BAUD_RATE))
            MskdTxtBx_Cnfg_EngSrlNum.Text = ChrToStr(CnfgCommPrm.EngineSerialNo)
            MskdTxtBx_Cnfg_SiteId.Text = ChrToStr(CnfgCommPrm.EngineSiteID)
            ' GPRS, SMS, transducer-fail SMS, Ethernet, RS485 and annunciator mode all live in the
            ' one Msg_Bit_Parameters word, and each check box tests only its own bit.
            ChckBx_Cnfg_GprsEnb.Checked = ChckBitOnValue(CnfgPrgPrm.BitParam(eBitParam.Msg_Bit_Parameters), eMsgBit.GPRS_ENABLE)
            ChckBx_Cnfg_SmsEnb.Checked = ChckBitOnValue(CnfgPrgPrm.BitParam(eBitParam.Msg_Bit_Parameters), eMsgBit.SMS_ENABLE)
            ChckBx_Cnfg_SmsOnMnChng.Checked = ChckBitOnValue(CnfgPrgPrm.BitParam(eBitParam.Msg_Bit_Parameters), eMsgBit.SMS_TRANSDUCER_FAIL_MODE)
            MskdTxtBx_Cnfg_MsgNum1.Text = ChrToStr(CnfgCommPrm.PhoneNumber1)
            MskdTxtBx_Cnfg_MsgNum2.Text = ChrToStr(CnfgCommPrm.PhoneNumber2)
            MskdTxtBx_Cnfg_MsgNum3.Text = ChrToStr(CnfgCommPrm.PhoneNumber3)
            MskdTxtBx_Cnfg_MsgNum4.Text = ChrToStr(CnfgCommPrm.PhoneNumber4)
            MskdTxtBx_Cnfg_MsgSrvcNum.Text = ChrToStr(CnfgCommPrm.SMSServCenterNo)
            ' The APN name spans two buffers in different blocks, so the box shows the CnfgCommPrm
            ' part followed directly by the extension kept in CnfgIOPrm.
            MskdTxtBx_Cnfg_ApnNm.Text = ChrToStr(CnfgCommPrm.APNName) + ChrToStr(CnfgIOPrm.APNNameExtn)
            MskdTxtBx_Cnfg_ApnUsrNm.Text = ChrToStr(CnfgCommPrm.APNUserName)
            MskdTxtBx_Cnfg_ApnUsrPsw.Text = ChrToStr(CnfgCommPrm.APNPassword)
            MskdTxtBx_Cnfg_DnsIpCnfrm.Text = ChrToStr(CnfgInStr4Prm.DNSIpConfAddress)
            ' The domain name likewise joins the CnfgInStr4Prm buffer with the extension held in
            ' CnfgCommPrm.
            MskdTxtBx_Cnfg_DnsDmnNm.Text = ChrToStr(CnfgInStr4Prm.DNSDomainName) + ChrToStr(CnfgCommPrm.DNSDomainNameExtn)
            MskdTxtBx_Cnfg_DnsMmbrs.Text = ChrToStr(CnfgInStr4Prm.DNSMmbrshpAddress)
            ' One buffer holds both DNS credentials: Mid is 1-based, so characters 1 to 10 are the
            ' user name and, on the next line, characters 12 to 21 are the password, with
            ' character 11 left out of both; a shorter text gives a shorter or empty result rather
            ' than an error.
            MskdTxtBx_Cnfg_DnsUsrNm.Text = Mid(ChrToStr(CnfgInStr4Prm.DNSUsrNmPassWord), 1, 10)
            MskdTxtBx_Cnfg_DnsUsrPsw.Text = Mid(ChrToStr(CnfgInStr4Prm.DNSUsrNmPassWord), 12, 10)
            MskdTxtBx_Cnfg_PingAddr.Text = ChrToStr(CnfgCommPrm.PingAddress)
            ChckBx_Cnfg_EthrntEnb.Checked = ChckBitOnValue(CnfgPrgPrm.BitParam(eBitParam.Msg_Bit_Parameters), eMsgBit.ETHERNET_ENABLE)
            SetNumUpDwnValue(NumUpDwn_Cnfg_WebRfrsh, CnfgPrgPrm.SRegParam(eSReg.WEB_REFRESH_PERIOD))
            ' Element 0 is the first octet. Assigning Value directly throws
            ' ArgumentOutOfRangeException if a byte lies outside the control's Minimum and
            ' Maximum, which jumps to the Catch and leaves every later control unset.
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
            NumUpDwn_Cnfg_DnsServerIpAddrOct1.Value = CnfgCommPrm.DnsServerIp(0)
            NumUpDwn_Cnfg_DnsServerIpAddrOct2.Value = CnfgCommPrm.DnsServerIp(1)
            NumUpDwn_Cnfg_DnsServerIpAddrOct3.Value = CnfgCommPrm.DnsServerIp(2)
            NumUpDwn_Cnfg_DnsServerIpAddrOct4.Value = CnfgCommPrm.DnsServerIp(3)
            NumUpDwn_Cnfg_AnnIpOct1.Value = CnfgCommPrm.AnnunciatorIP(0)
            NumUpDwn_Cnfg_AnnIpOct2.Value = CnfgCommPrm.AnnunciatorIP(1)
            NumUpDwn_Cnfg_AnnIpOct3.Value = CnfgCommPrm.AnnunciatorIP(2)
            NumUpDwn_Cnfg_AnnIpOct4.Value = CnfgCommPrm.AnnunciatorIP(3)
            ChckBx_Cnfg_Rs485Enb.Checked = ChckBitOnValue(CnfgPrgPrm.BitParam(eBitParam.Msg_Bit_Parameters), eMsgBit.RS485_ENABLE)
            ChckBx_Cnfg_AnctrMd.Checked = ChckBitOnValue(CnfgPrgPrm.BitParam(eBitParam.Msg_Bit_Parameters), eMsgBit.ANNUNCIATOR_MODE)
            SetCmbBxIndex(CmbBx_Cnfg_Rs485_Baud, CnfgPrgPrm.SRegParam(eSReg.RS485_BAUD_RATE))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusAdr, CnfgPrgPrm.SRegParam(eSReg.MODBUS_ADDRESS))
            MskdTxtBx_Cnfg_EMailAdr1a.Text = ChrToStr(CnfgIOPrm.EMailAddress1a)
            MskdTxtBx_Cnfg_EMailAdr1b.Text = ChrToStr(CnfgIOPrm.EMailAddress1b)
            MskdTxtBx_Cnfg_EMailAdr2a.Text = ChrToStr(CnfgExtrPrm.EMailAddress2a)
            MskdTxtBx_Cnfg_EMailAdr2b.Text = ChrToStr(CnfgExtrPrm.EMailAddress2b)
            MskdTxtBx_Cnfg_EMailAdr3a.Text = ChrToStr(CnfgExtrPrm.EMailAddress3a)
            MskdTxtBx_Cnfg_EMailAdr3b.Text = ChrToStr(CnfgExtrPrm.EMailAddress3b)
            MskdTxtBx_Cnfg_RbwSrvrAdr1.Text = ChrToStr(CnfgPrgPrm.RbwSrvrAddr1)
            MskdTxtBx_Cnfg_RbwSrvrAdr2.Text = ChrToStr(CnfgPrgPrm.RbwSrvrAddr2)
            SetNumUpDwnValue(NumUpDwn_Cnfg_RbwSrvrPort1, CnfgPrgPrm.SRegParam(eSReg.RBW_SERVER_PORT1))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RbwSrvrPort2, CnfgPrgPrm.SRegParam(eSReg.RBW_SERVER_PORT2))
            SetNumUpDwnValue(NumUpDwn_Cnfg_RbwRfrsh, CnfgPrgPrm.SRegParam(eSReg.RBW_SERVER_UPLOAD_WAIT_TIME))
            SetNumUpDwnValue(NumUpDwn_Cnfg_WebSrvrPort, CnfgPrgPrm.SRegParam(eSReg.WEB_SERVER_PORT))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusTcpPort, CnfgPrgPrm.SRegParam(eSReg.ETHERNET_SERVER_PORT))
            SetNumUpDwnValue(NumUpDwn_Cnfg_SmtpPort, CnfgPrgPrm.SRegParam(eSReg.SMTP_SERVER_PORT))
            SetNumUpDwnValue(NumUpDwn_Cnfg_PingPeriod, CnfgPrgPrm.SRegParam(eSReg.PING_PERIOD))
            ' Latitude is stored as a UInt32 in millionths of a degree, with values above
            ' &H7FFFFFFF taken as negative.
            DValue32 = CnfgPrgPrm.DRegParam(eDReg.GPS_LATITUTE)
            If DValue32 > &H7FFFFFFF Then
                ' Negative case, worked: a stored 4282621617 gives 4294967295 - 4282621617 =
                ' 12345678, then 12.345678, then -12.345678 degrees.
                DConValue = ((UInt32.MaxValue - DValue32) / 1000000) * (-1) '1000000
                SetNumUpDwnValue(NmUpDown_Latitude, DConValue)
            Else
                ' Positive case: the / operator yields a Double, so a stored 51500000 shows as
                ' 51.5.
                SetNumUpDwnValue(NmUpDown_Latitude, DValue32 / 1000000) '1000000
            End If
            ' Longitude uses the same millionths-of-a-degree encoding and negative rule as
            ' latitude.
            DValue32 = CnfgPrgPrm.DRegParam(eDReg.GPS_LONGITUTE)
            If DValue32 > &H7FFFFFFF Then
                DConValue = (UInt32.MaxValue - DValue32) / 1000000 * (-1) '1000000
                SetNumUpDwnValue(NmUpDown_Longitude, DConValue)
            Else
                SetNumUpDwnValue(NmUpDown_Longitude, DValue32 / 1000000) '1000000
            End If
            MskdTxtBx_Cnfg_EMailServer1.Text = ChrToStr(CnfgElcPrm.EMailServerName1)
            MskdTxtBx_Cnfg_EMailServer2.Text = ChrToStr(CnfgElcPrm.EMailServerName2)
            MskdTxtBx_Cnfg_EMailAccnt.Text = ChrToStr(CnfgElcPrm.EMailAccntName)
            MskdTxtBx_Cnfg_EMailPswrd.Text = ChrToStr(CnfgElcPrm.EMailPswrd)
            ' The Wi-Fi boxes are filled only for device types &HD502 and &HD512; for any other
            ' type they keep whatever text they held before.
            If PrmTypInfo(eCnfgPart.DeviceType) = &HD502 Or PrmTypInfo(eCnfgPart.DeviceType) = &HD512 Then
                MskdTxtBx_Cnfg_SSID.Text = ChrToStr(CnfgExtrPrm.WifiSSID)
                MskdTxtBx_Cnfg_WifiPass.Text = ChrToStr(CnfgExtrPrm.WifiPassword)
            End If
            ' SNMP security level, authentication algorithm and privacy algorithm are separate
            ' entries of BitParam0, and each entry is used directly as a combo index.
            SetCmbBxIndex(CmbBx_Cnfg_Snmp_Security_Level, CnfgSnmpPrm.BitParam0(eBitParameterSnmp.SecLev))
            SetCmbBxIndex(CmbBx_Cnfg_Snmp_Auth_Algorithm, CnfgSnmpPrm.BitParam0(eBitParameterSnmp.AuthAlg))
            SetCmbBxIndex(CmbBx_Cnfg_Snmp_Privacy_Algorithm, CnfgSnmpPrm.BitParam0(eBitParameterSnmp.PrivacyAlg))
            SetCmbBxIndex(CmbBx_Cnfg_Snmp_Trap_Version, CnfgSnmpPrm.BitParam1(eBitParameterSnmp.TrapVer))
            ' CBool makes any nonzero entry a checked box and zero an unchecked one.
            ChckBx_Cnfg_Trap_Dest1_Enable.Checked = CBool(CnfgSnmpPrm.BitParam1(eBitParameterSnmp.TrapDest1))
            ChckBx_Cnfg_Trap_Dest2_Enable.Checked = CBool(CnfgSnmpPrm.BitParam1(eBitParameterSnmp.TrapDest2))
            ChckBx_Cnfg_Trap_Dest3_Enable.Checked = CBool(CnfgSnmpPrm.BitParam1(eBitParameterSnmp.TrapDest3))
            ChckBx_Cnfg_Trap_Dest4_Enable.Checked = CBool(CnfgSnmpPrm.BitParam1(eBitParameterSnmp.TrapDest4))


            MskdTxtBx_Auth_Pass.Text = ChrToStr(CnfgSnmpPrm.AuthPass)
            MskdTxtBx_Privacy_Pass.Text = ChrToStr(CnfgSnmpPrm.PrivacyPass)
            MskdTxtBx_User_Name.Text = ChrToStr(CnfgSnmpPrm.UserName)
            MskdTxtBx_Context_Name.Text = ChrToStr(CnfgSnmpPrm.ContextName)
            MskdTxtBx_Community_Password.Text = ChrToStr(CnfgSnmpPrm.CommunityPass)
            MskdTxtBx_Community_Trap_Password.Text = ChrToStr(CnfgSnmpPrm.CommunityTrapPass)
            MskdTxtBx_Community_Write_Password.Text = ChrToStr(CnfgSnmpPrm.CommunityWritePass)
            MskdTxtBx_Snmp_System_Name.Text = ChrToStr(CnfgSnmpPrm.SystemName)
            MskdTxtBx_Snmp_System_Desc.Text = ChrToStr(CnfgSnmpPrm.SystemDescription)
            ' Contact and location are each split over two byte arrays. Concat joins the first
            ' array and then the second into a new array, so ChrToStr sees one continuous buffer.
            Dim Cont() As Byte = CnfgSnmpPrm.SystemContact.Concat(CnfgSnmpPrm.SystemContact1).ToArray()
            Dim Loc() As Byte = CnfgSnmpPrm.SystemLocation.Concat(CnfgSnmpPrm.SystemLocation1).ToArray()
            MskdTxtBx_Snmp_System_Contact.Text = ChrToStr(Cont)
            MskdTxtBx_Snmp_System_Location.Text = ChrToStr(Loc)

            ' Trap destination addresses follow the same octet order and the same range rule as
            ' the network addresses above.
            NumUpDwn_Cnfg_TrapDestIp1Oct1.Value = CnfgSnmpPrm.TrapDestIP1(0)
            NumUpDwn_Cnfg_TrapDestIp1Oct2.Value = CnfgSnmpPrm.TrapDestIP1(1)
            NumUpDwn_Cnfg_TrapDestIp1Oct3.Value = CnfgSnmpPrm.TrapDestIP1(2)
            NumUpDwn_Cnfg_TrapDestIp1Oct4.Value = CnfgSnmpPrm.TrapDestIP1(3)

            NumUpDwn_Cnfg_TrapDestIp2Oct1.Value = CnfgSnmpPrm.TrapDestIP2(0)
            NumUpDwn_Cnfg_TrapDestIp2Oct2.Value = CnfgSnmpPrm.TrapDestIP2(1)
            NumUpDwn_Cnfg_TrapDestIp2Oct3.Value = CnfgSnmpPrm.TrapDestIP2(2)
            NumUpDwn_Cnfg_TrapDestIp2Oct4.Value = CnfgSnmpPrm.TrapDestIP2(3)

            NumUpDwn_Cnfg_TrapDestIp3Oct1.Value = CnfgSnmpPrm.TrapDestIP3(0)
            NumUpDwn_Cnfg_TrapDestIp3Oct2.Value = CnfgSnmpPrm.TrapDestIP3(1)
            NumUpDwn_Cnfg_TrapDestIp3Oct3.Value = CnfgSnmpPrm.TrapDestIP3(2)
            NumUpDwn_Cnfg_TrapDestIp3Oct4.Value = CnfgSnmpPrm.TrapDestIP3(3)

            NumUpDwn_Cnfg_TrapDestIp4Oct1.Value = CnfgSnmpPrm.TrapDestIP4(0)
            NumUpDwn_Cnfg_TrapDestIp4Oct2.Value = CnfgSnmpPrm.TrapDestIP4(1)
            NumUpDwn_Cnfg_TrapDestIp4Oct3.Value = CnfgSnmpPrm.TrapDestIP4(2)
            NumUpDwn_Cnfg_TrapDestIp4Oct4.Value = CnfgSnmpPrm.TrapDestIP4(3)
#End Region

        Catch ex As Exception
            ' The full exception text, stack included, is shown and the method then returns
            ' normally, so the page can be left partly refreshed with no error passed to the
            ' caller.
            MessageBox.Show("SetPageCommConfig() ---> : " + ex.ToString, _
                            "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub
#End Region
End Class
End Namespace
