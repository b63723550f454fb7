' Copies the communication settings page of the form into the shared in-memory configuration
' records: modem choices, ports, coordinates, enable flags, fixed-length text fields, IP addresses
' and SNMP settings. GetPageCommConfig reads each control once, converts its value and writes it
' into CnfgPrgPrm, CnfgElcPrm, CnfgCommPrm, CnfgIOPrm, CnfgInStr4Prm, CnfgExtrPrm or CnfgSnmpPrm.
' Text goes through StrToChr and is then resized to the length the target array already has, so
' every byte field must be allocated before this runs. All steps run in order inside one Try, and
' the catch ends the method without a message. If a step throws, fields written before it hold the
' page values and all later fields keep their previous contents.
Imports D9001D.CnvrsnMthd
Imports D9001D.Tmg
Imports System.Net
Imports System.Net.Sockets
Imports System.Exception
Imports D9001D.MainFrm_D500MK2_MSComm
Imports D9001D.SubRtns

Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing is validated here. Each control value is converted to its target element type by
    ''' assignment, and a value that type cannot hold raises an exception that skips every remaining
    ''' copy.
    ''' </summary>
    Private Sub GetPageCommConfig()
        Try
            With CnfgPrgPrm
                ' SelectedIndex is stored as the raw list position, so the order of items in the
                ' combo box defines the stored code, and -1 is stored when nothing is selected.
                .SRegParam(9) = CmbBx_Cnfg_MdmSlct.SelectedIndex
            End With

            With CnfgElcPrm
                ' The connection type goes into CnfgElcPrm at DRegParam index 11, not into
                ' CnfgPrgPrm with the other modem settings.
                .DRegParam(11) = CmbBx_Cnfg_MdmConnectionType.SelectedIndex 'ON DEMAND VALUE !!!!!!
            End With

            With CnfgPrgPrm
                .SRegParam(10) = CmbBx_Cnfg_MdmBaud.SelectedIndex
                ' NumericUpDown.Value is a Decimal and is converted to the SRegParam element type
                ' on assignment, so the control's own limits are the only range check these
                ' register values get.
                .SRegParam(12) = NumUpDwn_Cnfg_WebRfrsh.Value
                .SRegParam(13) = NumUpDwn_Cnfg_ModBusAdr.Value
                .SRegParam(14) = CmbBx_Cnfg_Rs485_Baud.SelectedIndex

                .SRegParam(45) = NumUpDwn_Cnfg_RbwSrvrPort1.Value
                .SRegParam(46) = NumUpDwn_Cnfg_RbwSrvrPort2.Value
                .SRegParam(51) = NumUpDwn_Cnfg_RbwRfrsh.Value
                .SRegParam(52) = NumUpDwn_Cnfg_WebSrvrPort.Value
                .SRegParam(53) = NumUpDwn_Cnfg_ModBusTcpPort.Value
                .SRegParam(54) = NumUpDwn_Cnfg_SmtpPort.Value
                .SRegParam(55) = NumUpDwn_Cnfg_PingPeriod.Value
            End With

            Dim dLatitude As Decimal = NmUpDown_Latitude.Value
            Dim DeciPart As UInteger

            If dLatitude < Convert.ToDecimal(0.0F) Then
                ' Negative values are scaled to millionths, rounded by Convert.ToInt32, lowered by
                ' one and masked to 32 bits, which gives the bitwise complement of the magnitude.
                ' For example, -1.5 becomes -1500000, then -1500001, which is stored as
                ' 4293467295.
                DeciPart = CUInt((-1L + Convert.ToInt32(dLatitude * Convert.ToDecimal(1000000))) And &HFFFFFFFFL)
            Else        'It must be greater or equal to zero
                ' Zero and positive values are stored directly as millionths, so 32.5 becomes
                ' 32500000. Digits past the sixth decimal are rounded by Convert.ToUInt32 (a half
                ' goes to the even neighbour).
                DeciPart = Convert.ToUInt32(dLatitude * Convert.ToDecimal(1000000))
            End If

            With CnfgPrgPrm
                .DRegParam(0) = DeciPart
            End With

            Dim dLongitude As Decimal = NmUpDown_Longitude.Value
            Dim DecimalPart As UInteger

            If dLongitude < Convert.ToDecimal(0.0F) Then
                ' Longitude uses the same encoding as latitude. For example, -0.000001 becomes -1,
                ' then -2, which is stored as 4294967294.
                DecimalPart = CUInt((-1L + Convert.ToInt32(dLongitude * Convert.ToDecimal(1000000))) And &HFFFFFFFFL)
            Else        'It must be greater or equal to zero
                DecimalPart = Convert.ToUInt32(dLongitude * Convert.ToDecimal(1000000))
            End If

            With CnfgPrgPrm
                .DRegParam(1) = DecimalPart
            End With

            Dim BFlgs As UInt16

            With CnfgPrgPrm
                ' The word starts from the stored flags, so bits this page does not own keep their
                ' current values.
                BFlgs = .BitParam(0)        'BITS   5 - SMS ENABLE  ,6 - GPRS ENABLE  ,8 - ETHERNET ENABLE, 14 - Auto Send SMS on Configuration Change

                ' Each line sets or clears exactly one bit from one check box: 6 GPRS, 5 SMS, 14
                ' send on change, 8 Ethernet, 7 RS485 and 1 for ChckBx_Cnfg_AnctrMd. The BSET mask
                ' is ORed in and the BCLR mask is ANDed in.
                BFlgs = IIf(ChckBx_Cnfg_GprsEnb.Checked, (BFlgs Or BSET(6)), (BFlgs And BCLR(6)))
                BFlgs = IIf(ChckBx_Cnfg_SmsEnb.Checked, (BFlgs Or BSET(5)), (BFlgs And BCLR(5)))
                BFlgs = IIf(ChckBx_Cnfg_SmsOnMnChng.Checked, (BFlgs Or BSET(14)), (BFlgs And BCLR(14)))
                BFlgs = IIf(ChckBx_Cnfg_EthrntEnb.Checked, (BFlgs Or BSET(8)), (BFlgs And BCLR(8)))
                BFlgs = IIf(ChckBx_Cnfg_Rs485Enb.Checked, (BFlgs Or BSET(7)), (BFlgs And BCLR(7)))
                BFlgs = IIf(ChckBx_Cnfg_AnctrMd.Checked, (BFlgs Or BSET(1)), (BFlgs And BCLR(1)))
                .BitParam(0) = BFlgs
            End With

            Dim ByteArry() As Byte
            Dim ByteArry2() As Byte
            ' Every text field below follows this pattern. StrToChr gives the bytes, and ReDim
            ' Preserve cuts them off or pads them with zero bytes to the existing field length, so
            ' the field size never changes.
            ByteArry = StrToChr(MskdTxtBx_Cnfg_EngSrlNum.Text)
            ReDim Preserve ByteArry(CnfgCommPrm.EngineSerialNo.Length - 1)
            ' The whole array reference is replaced, not copied into. Anything still holding the
            ' old array keeps the old bytes.
            CnfgCommPrm.EngineSerialNo = ByteArry

            ByteArry = StrToChr(MskdTxtBx_Cnfg_SiteId.Text)
            ReDim Preserve ByteArry(CnfgCommPrm.EngineSiteID.Length - 1)
            CnfgCommPrm.EngineSiteID = ByteArry


            ByteArry = StrToChr(MskdTxtBx_Cnfg_MsgNum1.Text)
            ReDim Preserve ByteArry(CnfgCommPrm.PhoneNumber1.Length - 1)
            CnfgCommPrm.PhoneNumber1 = ByteArry

            ByteArry = StrToChr(MskdTxtBx_Cnfg_MsgNum2.Text)
            ReDim Preserve ByteArry(CnfgCommPrm.PhoneNumber2.Length - 1)
            CnfgCommPrm.PhoneNumber2 = ByteArry

            ByteArry = StrToChr(MskdTxtBx_Cnfg_MsgNum3.Text)
            ReDim Preserve ByteArry(CnfgCommPrm.PhoneNumber3.Length - 1)
            CnfgCommPrm.PhoneNumber3 = ByteArry


            ByteArry = StrToChr(MskdTxtBx_Cnfg_MsgNum4.Text)
            ReDim Preserve ByteArry(CnfgCommPrm.PhoneNumber4.Length - 1)
            CnfgCommPrm.PhoneNumber4 = ByteArry

            ByteArry = StrToChr(MskdTxtBx_Cnfg_MsgSrvcNum.Text)
            ReDim Preserve ByteArry(CnfgCommPrm.SMSServCenterNo.Length - 1)
            CnfgCommPrm.SMSServCenterNo = ByteArry

            Dim I As Integer
            ' One APN string is split over two records. The first APNName.Length bytes go to
            ' CnfgCommPrm and the following bytes go to CnfgIOPrm.APNNameExtn. The loops read
            ' ByteArry directly, so it is padded to both lengths combined.
            ByteArry = StrToChr(MskdTxtBx_Cnfg_ApnNm.Text)
            ReDim Preserve ByteArry(CnfgCommPrm.APNName.Length + CnfgIOPrm.APNNameExtn.Length - 1)
            ReDim ByteArry2(CnfgCommPrm.APNName.Length - 1)

            ' For example, if APNName held 32 bytes and APNNameExtn 16, a 40-character name would
            ' put characters 0 to 31 in APNName, and characters 32 to 39 followed by eight zero
            ' bytes in the extension.
            For I = 0 To CnfgCommPrm.APNName.Length - 1
                ByteArry2(I) = ByteArry(I)
            Next
            ReDim Preserve ByteArry2(CnfgCommPrm.APNName.Length - 1)
            CnfgCommPrm.APNName = ByteArry2

            ReDim ByteArry2(CnfgIOPrm.APNNameExtn.Length - 1)
            For I = 0 To CnfgIOPrm.APNNameExtn.Length - 1
                ' The read index is offset by APNName.Length, so the extension continues exactly
                ' where the first record stopped.
                ByteArry2(I) = ByteArry(CnfgCommPrm.APNName.Length + I)
            Next
            ReDim Preserve ByteArry2(CnfgIOPrm.APNNameExtn.Length - 1)
            CnfgIOPrm.APNNameExtn = ByteArry2

            ByteArry = StrToChr(MskdTxtBx_Cnfg_ApnUsrNm.Text)
            ReDim Preserve ByteArry(CnfgCommPrm.APNUserName.Length - 1)
            CnfgCommPrm.APNUserName = ByteArry

            ByteArry = StrToChr(MskdTxtBx_Cnfg_ApnUsrPsw.Text)
            ReDim Preserve ByteArry(CnfgCommPrm.APNPassword.Length - 1)
            CnfgCommPrm.APNPassword = ByteArry

            ByteArry = StrToChr(MskdTxtBx_Cnfg_DnsIpCnfrm.Text)
            ReDim Preserve ByteArry(CnfgInStr4Prm.DNSIpConfAddress.Length - 1)
            CnfgInStr4Prm.DNSIpConfAddress = ByteArry

            ByteArry = StrToChr(MskdTxtBx_Cnfg_DnsDmnNm.Text)
            ' The domain name is split the same way as the APN, but the first part goes to
            ' CnfgInStr4Prm and the remainder to CnfgCommPrm.DNSDomainNameExtn, so the buffer is
            ' padded to both lengths.
            ReDim Preserve ByteArry(CnfgInStr4Prm.DNSDomainName.Length + CnfgCommPrm.DNSDomainNameExtn.Length - 1)
            ReDim ByteArry2(CnfgInStr4Prm.DNSDomainName.Length - 1)

            For I = 0 To CnfgInStr4Prm.DNSDomainName.Length - 1
                ByteArry2(I) = ByteArry(I)
            Next
            ReDim Preserve ByteArry2(CnfgInStr4Prm.DNSDomainName.Length - 1)
            CnfgInStr4Prm.DNSDomainName = ByteArry2

            ReDim ByteArry2(CnfgCommPrm.DNSDomainNameExtn.Length - 1)
            For I = 0 To CnfgCommPrm.DNSDomainNameExtn.Length - 1
                ' The offset equals the first record's length. Resizing either field changes where
                ' the second part begins.
                ByteArry2(I) = ByteArry(CnfgInStr4Prm.DNSDomainName.Length + I)
            Next
            ReDim Preserve ByteArry2(CnfgCommPrm.DNSDomainNameExtn.Length - 1)
            CnfgCommPrm.DNSDomainNameExtn = ByteArry2


            ByteArry = StrToChr(MskdTxtBx_Cnfg_DnsMmbrs.Text)
            ReDim Preserve ByteArry(CnfgInStr4Prm.DNSMmbrshpAddress.Length - 1)
            CnfgInStr4Prm.DNSMmbrshpAddress = ByteArry

            ByteArry = StrToChr(MskdTxtBx_Cnfg_PingAddr.Text)
            ReDim Preserve ByteArry(CnfgCommPrm.PingAddress.Length - 1)
            CnfgCommPrm.PingAddress = ByteArry

            ' DNS user name and password share one buffer in a fixed layout: bytes 0 to 9 hold the
            ' user name, byte 10 the ':' separator and bytes 11 to 20 the password. Each text is
            ' padded with zeros or cut to the 10 bytes the loops index.
            ByteArry = StrToChr(MskdTxtBx_Cnfg_DnsUsrNm.Text)
            ReDim Preserve ByteArry(9)
            For I = 0 To 9
                ' Unlike the other fields, this buffer is written element by element and not
                ' replaced, so any bytes after index 20 keep their old contents.
                CnfgInStr4Prm.DNSUsrNmPassWord(I) = ByteArry(I)
            Next
            CnfgInStr4Prm.DNSUsrNmPassWord(10) = &H3A       'ADD : SEPERATOR BETWEEN DNS USER NAME AND PASSWORD

            ByteArry = StrToChr(MskdTxtBx_Cnfg_DnsUsrPsw.Text)
            ReDim Preserve ByteArry(9)
            For I = 0 To 9
                ' Starting at 11 places the password directly after the separator at index 10.
                CnfgInStr4Prm.DNSUsrNmPassWord(11 + I) = ByteArry(I)
            Next

            ByteArry = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr1.Text)
            ReDim Preserve ByteArry(CnfgPrgPrm.RbwSrvrAddr1.Length - 1)
            CnfgPrgPrm.RbwSrvrAddr1 = ByteArry

            ByteArry = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr2.Text)
            ReDim Preserve ByteArry(CnfgPrgPrm.RbwSrvrAddr2.Length - 1)
            CnfgPrgPrm.RbwSrvrAddr2 = ByteArry

            ByteArry = StrToChr(MskdTxtBx_Cnfg_SSID.Text)
            ReDim Preserve ByteArry(CnfgExtrPrm.WifiSSID.Length - 1)
            CnfgExtrPrm.WifiSSID = ByteArry

            ByteArry = StrToChr(MskdTxtBx_Cnfg_WifiPass.Text)
            ReDim Preserve ByteArry(CnfgExtrPrm.WifiPassword.Length - 1)
            CnfgExtrPrm.WifiPassword = ByteArry

            ' Each address is four octet controls written in order, with octet 1 at index 0. The
            ' same pattern repeats for every IP array below.
            CnfgCommPrm.NetworkIP(0) = NumUpDwn_Cnfg_NtwIpOct1.Value
            CnfgCommPrm.NetworkIP(1) = NumUpDwn_Cnfg_NtwIpOct2.Value
            CnfgCommPrm.NetworkIP(2) = NumUpDwn_Cnfg_NtwIpOct3.Value
            CnfgCommPrm.NetworkIP(3) = NumUpDwn_Cnfg_NtwIpOct4.Value

            CnfgCommPrm.GatewayIP(0) = NumUpDwn_Cnfg_GwyIpOct1.Value
            CnfgCommPrm.GatewayIP(1) = NumUpDwn_Cnfg_GwyIpOct2.Value
            CnfgCommPrm.GatewayIP(2) = NumUpDwn_Cnfg_GwyIpOct3.Value
            CnfgCommPrm.GatewayIP(3) = NumUpDwn_Cnfg_GwyIpOct4.Value

            CnfgCommPrm.SubnetMask(0) = NumUpDwn_Cnfg_SubMskOct1.Value
            CnfgCommPrm.SubnetMask(1) = NumUpDwn_Cnfg_SubMskOct2.Value
            CnfgCommPrm.SubnetMask(2) = NumUpDwn_Cnfg_SubMskOct3.Value
            CnfgCommPrm.SubnetMask(3) = NumUpDwn_Cnfg_SubMskOct4.Value

            CnfgCommPrm.UserIPNumber1(0) = NumUpDwn_Cnfg_UsrIp1Oct1.Value
            CnfgCommPrm.UserIPNumber1(1) = NumUpDwn_Cnfg_UsrIp1Oct2.Value
            CnfgCommPrm.UserIPNumber1(2) = NumUpDwn_Cnfg_UsrIp1Oct3.Value
            CnfgCommPrm.UserIPNumber1(3) = NumUpDwn_Cnfg_UsrIp1Oct4.Value

            CnfgCommPrm.UserIPNumber2(0) = NumUpDwn_Cnfg_UsrIp2Oct1.Value
            CnfgCommPrm.UserIPNumber2(1) = NumUpDwn_Cnfg_UsrIp2Oct2.Value
            CnfgCommPrm.UserIPNumber2(2) = NumUpDwn_Cnfg_UsrIp2Oct3.Value
            CnfgCommPrm.UserIPNumber2(3) = NumUpDwn_Cnfg_UsrIp2Oct4.Value

            CnfgCommPrm.UserIPNumber3(0) = NumUpDwn_Cnfg_UsrIp3Oct1.Value
            CnfgCommPrm.UserIPNumber3(1) = NumUpDwn_Cnfg_UsrIp3Oct2.Value
            CnfgCommPrm.UserIPNumber3(2) = NumUpDwn_Cnfg_UsrIp3Oct3.Value
            CnfgCommPrm.UserIPNumber3(3) = NumUpDwn_Cnfg_UsrIp3Oct4.Value

            CnfgCommPrm.DnsServerIp(0) = NumUpDwn_Cnfg_DnsServerIpAddrOct1.Value
            CnfgCommPrm.DnsServerIp(1) = NumUpDwn_Cnfg_DnsServerIpAddrOct2.Value
            CnfgCommPrm.DnsServerIp(2) = NumUpDwn_Cnfg_DnsServerIpAddrOct3.Value
            CnfgCommPrm.DnsServerIp(3) = NumUpDwn_Cnfg_DnsServerIpAddrOct4.Value

            CnfgCommPrm.AnnunciatorIP(0) = NumUpDwn_Cnfg_AnnIpOct1.Value
            CnfgCommPrm.AnnunciatorIP(1) = NumUpDwn_Cnfg_AnnIpOct2.Value
            CnfgCommPrm.AnnunciatorIP(2) = NumUpDwn_Cnfg_AnnIpOct3.Value
            CnfgCommPrm.AnnunciatorIP(3) = NumUpDwn_Cnfg_AnnIpOct4.Value

            ByteArry = StrToChr(MskdTxtBx_Cnfg_EMailAdr1a.Text)
            ReDim Preserve ByteArry(CnfgIOPrm.EMailAddress1a.Length - 1)
            CnfgIOPrm.EMailAddress1a = ByteArry

            ByteArry = StrToChr(MskdTxtBx_Cnfg_EMailAdr1b.Text)
            ReDim Preserve ByteArry(CnfgIOPrm.EMailAddress1b.Length - 1)
            CnfgIOPrm.EMailAddress1b = ByteArry

            ' The first address pair is stored in CnfgIOPrm and the second and third pairs in
            ' CnfgExtrPrm. Each text box maps to exactly one field, and no text is split across
            ' records here.
            ByteArry = StrToChr(MskdTxtBx_Cnfg_EMailAdr2a.Text)
            ReDim Preserve ByteArry(CnfgExtrPrm.EMailAddress2a.Length - 1)
            CnfgExtrPrm.EMailAddress2a = ByteArry

            ByteArry = StrToChr(MskdTxtBx_Cnfg_EMailAdr2b.Text)
            ReDim Preserve ByteArry(CnfgExtrPrm.EMailAddress2b.Length - 1)
            CnfgExtrPrm.EMailAddress2b = ByteArry

            ByteArry = StrToChr(MskdTxtBx_Cnfg_EMailAdr3a.Text)
            ReDim Preserve ByteArry(CnfgExtrPrm.EMailAddress3a.Length - 1)
            CnfgExtrPrm.EMailAddress3a = ByteArry

            ByteArry = StrToChr(MskdTxtBx_Cnfg_EMailAdr3b.Text)
            ReDim Preserve ByteArry(CnfgExtrPrm.EMailAddress3b.Length - 1)
            CnfgExtrPrm.EMailAddress3b = ByteArry

            ' Server names, account and password go into CnfgElcPrm with the same cut-or-pad rule
            ' as the other text fields.
            ByteArry = StrToChr(MskdTxtBx_Cnfg_EMailServer1.Text)
            ReDim Preserve ByteArry(CnfgElcPrm.EMailServerName1.Length - 1)
            CnfgElcPrm.EMailServerName1 = ByteArry

            ByteArry = StrToChr(MskdTxtBx_Cnfg_EMailServer2.Text)
            ReDim Preserve ByteArry(CnfgElcPrm.EMailServerName2.Length - 1)
            CnfgElcPrm.EMailServerName2 = ByteArry

            ByteArry = StrToChr(MskdTxtBx_Cnfg_EMailAccnt.Text)
            ReDim Preserve ByteArry(CnfgElcPrm.EMailAccntName.Length - 1)
            CnfgElcPrm.EMailAccntName = ByteArry

            ByteArry = StrToChr(MskdTxtBx_Cnfg_EMailPswrd.Text)
            ReDim Preserve ByteArry(CnfgElcPrm.EMailPswrd.Length - 1)
            CnfgElcPrm.EMailPswrd = ByteArry


            ' SNMP choices are stored as raw list positions, like the modem settings. Element 0 of
            ' BitParam1 holds the trap version, and elements 1 to 4 hold the destination enables.
            CnfgSnmpPrm.BitParam0(0) = CmbBx_Cnfg_Snmp_Security_Level.SelectedIndex
            CnfgSnmpPrm.BitParam0(1) = CmbBx_Cnfg_Snmp_Auth_Algorithm.SelectedIndex
            CnfgSnmpPrm.BitParam0(2) = CmbBx_Cnfg_Snmp_Privacy_Algorithm.SelectedIndex
            CnfgSnmpPrm.BitParam1(0) = CmbBx_Cnfg_Snmp_Trap_Version.SelectedIndex

            ' Each trap destination is enabled with 1 and disabled with 0. Destination n uses
            ' BitParam1 index n.
            If ChckBx_Cnfg_Trap_Dest1_Enable.Checked Then CnfgSnmpPrm.BitParam1(1) = 1 Else CnfgSnmpPrm.BitParam1(1) = 0
            If ChckBx_Cnfg_Trap_Dest2_Enable.Checked Then CnfgSnmpPrm.BitParam1(2) = 1 Else CnfgSnmpPrm.BitParam1(2) = 0
            If ChckBx_Cnfg_Trap_Dest3_Enable.Checked Then CnfgSnmpPrm.BitParam1(3) = 1 Else CnfgSnmpPrm.BitParam1(3) = 0
            If ChckBx_Cnfg_Trap_Dest4_Enable.Checked Then CnfgSnmpPrm.BitParam1(4) = 1 Else CnfgSnmpPrm.BitParam1(4) = 0

            ByteArry = StrToChr(MskdTxtBx_Auth_Pass.Text)
            ReDim Preserve ByteArry(CnfgSnmpPrm.AuthPass.Length - 1)
            CnfgSnmpPrm.AuthPass = ByteArry

            ByteArry = StrToChr(MskdTxtBx_Privacy_Pass.Text)
            ReDim Preserve ByteArry(CnfgSnmpPrm.PrivacyPass.Length - 1)
            CnfgSnmpPrm.PrivacyPass = ByteArry

            ByteArry = StrToChr(MskdTxtBx_User_Name.Text)
            ReDim Preserve ByteArry(CnfgSnmpPrm.UserName.Length - 1)
            CnfgSnmpPrm.UserName = ByteArry

            ByteArry = StrToChr(MskdTxtBx_Context_Name.Text)
            ReDim Preserve ByteArry(CnfgSnmpPrm.ContextName.Length - 1)
            CnfgSnmpPrm.ContextName = ByteArry

            ByteArry = StrToChr(MskdTxtBx_Community_Password.Text)
            ReDim Preserve ByteArry(CnfgSnmpPrm.CommunityPass.Length - 1)
            CnfgSnmpPrm.CommunityPass = ByteArry

            ByteArry = StrToChr(MskdTxtBx_Community_Trap_Password.Text)
            ReDim Preserve ByteArry(CnfgSnmpPrm.CommunityTrapPass.Length - 1)
            CnfgSnmpPrm.CommunityTrapPass = ByteArry

            ByteArry = StrToChr(MskdTxtBx_Community_Write_Password.Text)
            ReDim Preserve ByteArry(CnfgSnmpPrm.CommunityWritePass.Length - 1)
            CnfgSnmpPrm.CommunityWritePass = ByteArry

            ByteArry = StrToChr(MskdTxtBx_Snmp_System_Name.Text)
            ReDim Preserve ByteArry(CnfgSnmpPrm.SystemName.Length - 1)
            CnfgSnmpPrm.SystemName = ByteArry

            ByteArry = StrToChr(MskdTxtBx_Snmp_System_Desc.Text)
            ReDim Preserve ByteArry(CnfgSnmpPrm.SystemDescription.Length - 1)
            CnfgSnmpPrm.SystemDescription = ByteArry

            ' Contact text is padded with zero characters to 32 and cut into two fixed
            ' 16-character halves for SystemContact and SystemContact1.
            ByteArry = StrToChr(MskdTxtBx_Snmp_System_Contact.Text.PadRight(32, ChrW(0)).Substring(0, 16))
            ReDim Preserve ByteArry(CnfgSnmpPrm.SystemContact.Length - 1)
            CnfgSnmpPrm.SystemContact = ByteArry

            ' The second half always starts at character 16. Characters past position 32 are
            ' dropped, because PadRight does not shorten longer text.
            ByteArry = StrToChr(MskdTxtBx_Snmp_System_Contact.Text.PadRight(32, ChrW(0)).Substring(16, 16))
            ReDim Preserve ByteArry(CnfgSnmpPrm.SystemContact1.Length - 1)
            CnfgSnmpPrm.SystemContact1 = ByteArry

            ' Location uses the same two 16-character halves as contact.
            ByteArry = StrToChr(MskdTxtBx_Snmp_System_Location.Text.PadRight(32, ChrW(0)).Substring(0, 16))
            ReDim Preserve ByteArry(CnfgSnmpPrm.SystemLocation.Length - 1)
            CnfgSnmpPrm.SystemLocation = ByteArry

            ByteArry = StrToChr(MskdTxtBx_Snmp_System_Location.Text.PadRight(32, ChrW(0)).Substring(16, 16))
            ReDim Preserve ByteArry(CnfgSnmpPrm.SystemLocation1.Length - 1)
            CnfgSnmpPrm.SystemLocation1 = ByteArry

            ' Trap destination addresses 1 to 4 use the same octet order as the network addresses
            ' above. These are the last values read, so any earlier exception leaves all four
            ' unchanged.
            CnfgSnmpPrm.TrapDestIP1(0) = NumUpDwn_Cnfg_TrapDestIp1Oct1.Value
            CnfgSnmpPrm.TrapDestIP1(1) = NumUpDwn_Cnfg_TrapDestIp1Oct2.Value
            CnfgSnmpPrm.TrapDestIP1(2) = NumUpDwn_Cnfg_TrapDestIp1Oct3.Value
            CnfgSnmpPrm.TrapDestIP1(3) = NumUpDwn_Cnfg_TrapDestIp1Oct4.Value

            CnfgSnmpPrm.TrapDestIP2(0) = NumUpDwn_Cnfg_TrapDestIp2Oct1.Value
            CnfgSnmpPrm.TrapDestIP2(1) = NumUpDwn_Cnfg_TrapDestIp2Oct2.Value
            CnfgSnmpPrm.TrapDestIP2(2) = NumUpDwn_Cnfg_TrapDestIp2Oct3.Value
            CnfgSnmpPrm.TrapDestIP2(3) = NumUpDwn_Cnfg_TrapDestIp2Oct4.Value

            CnfgSnmpPrm.TrapDestIP3(0) = NumUpDwn_Cnfg_TrapDestIp3Oct1.Value
            CnfgSnmpPrm.TrapDestIP3(1) = NumUpDwn_Cnfg_TrapDestIp3Oct2.Value
            CnfgSnmpPrm.TrapDestIP3(2) = NumUpDwn_Cnfg_TrapDestIp3Oct3.Value
            CnfgSnmpPrm.TrapDestIP3(3) = NumUpDwn_Cnfg_TrapDestIp3Oct4.Value

            CnfgSnmpPrm.TrapDestIP4(0) = NumUpDwn_Cnfg_TrapDestIp4Oct1.Value
            CnfgSnmpPrm.TrapDestIP4(1) = NumUpDwn_Cnfg_TrapDestIp4Oct2.Value
            CnfgSnmpPrm.TrapDestIP4(2) = NumUpDwn_Cnfg_TrapDestIp4Oct3.Value
            CnfgSnmpPrm.TrapDestIP4(3) = NumUpDwn_Cnfg_TrapDestIp4Oct4.Value

        Catch ex As System.Exception

        End Try

    End Sub

End Class
End Namespace
