Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form

#Region "Variables"

    'Variables for bit functions
    ''' <summary>
    ''' These are masks indexed by bit number. OR with BSET(n) sets bit n, and AND with BCLR(n)
    ''' clears it. BCLR(n) must differ from all ones only at bit n, or the clears below also wipe
    ''' other flags. Both arrays need at least 15 entries, because bit 14 is used.
    ''' </summary>
    Private BCLR() As UInt16

#End Region

#Region "Controls"

#End Region

#Region "Communication Configure Update to File functions"

    ''' <summary>
    ''' Copies every value on this page into the parameter blocks CnfgPrgPrm, CnfgCommPrm,
    ''' CnfgIOPrm, CnfgInStr4Prm, CnfgExtrPrm and CnfgElcPrm. An exception ends the copy at the
    ''' failing step and no message is shown. Fields already copied keep their new values, and all
    ''' later fields keep their old ones. A short text field can therefore leave half of this page's
    ''' settings unwritten.
    ''' </summary>
    Private Sub GetPageCommConfig()
        Try
            Dim BitParam As UInt16
            Dim TmpPhnNumTxtArr(), TmpPhnNumTxtArr1() As Byte
            Dim DecVal As Decimal
            Dim IpLatVal, IpLgVal As UInt32
            Dim Idx1 As Int32

            With CnfgPrgPrm
                '+ Engine and Call configuration/identification parameters
                .SRegParam(9) = CmbBx_Cnfg_MdmSlct.SelectedIndex
                ' This is the list position of the baud rate, not the rate itself.
                .SRegParam(10) = CmbBx_Cnfg_MdmBaud.SelectedIndex

                '+ Web parameters
                .SRegParam(12) = NumUpDwn_Cnfg_WebRfrsh.Value
                .SRegParam(13) = NumUpDwn_Cnfg_ModBusAdr.Value
                ' Like the modem baud, this stores the list position, so the list order must match
                ' the device coding.
                .SRegParam(14) = CmbBx_Cnfg_Rs485_Baud.SelectedIndex

                '+ Rbw server settings
                .SRegParam(45) = NumUpDwn_Cnfg_RbwSrvrPort1.Value
                .SRegParam(46) = NumUpDwn_Cnfg_RbwSrvrPort2.Value
                .SRegParam(51) = NumUpDwn_Cnfg_RbwRfrsh.Value

                '+Communication configurations
                '++Ethernet: Network configuration
                '++++P: WORD offset 52 - Web server port
                .SRegParam(52) = NumUpDwn_Cnfg_WebSrvrPort.Value

                '++++P: WORD offset 53 - Modbus TCP server port
                .SRegParam(53) = NumUpDwn_Cnfg_ModBusTcpPort.Value

                '++++P: WORD offset 54 - SMTP server port
                .SRegParam(54) = NumUpDwn_Cnfg_SmtpPort.Value

                '++++P: WORD offset 55 - Ping period
                .SRegParam(55) = NumUpDwn_Cnfg_PingPeriod.Value

                '++++P: DWORD offset 0 - Geographical latitude
                DecVal = NmUpDown_Latitude.Value
                ' The DWORD holds degrees times 1,000,000. For example, 12.345678 is stored as
                ' 12345678. Convert.ToUInt32 rounds to nearest with ties to even, so 12.3456785
                ' becomes 12345678.
                If (DecVal < 0) Then
                    IpLatVal = CUInt((-1L + Convert.ToInt32(DecVal * 1000000)) And &HFFFFFFFFL)
                Else
                    IpLatVal = Convert.ToUInt32(DecVal * 1000000)
                End If
                .DRegParam(0) = IpLatVal

                '++++P: DWORD offset 1 - Geographical longitude
                DecVal = NmUpDown_Longitude.Value
                If (DecVal < 0) Then
                    IpLgVal = CUInt((-1L + Convert.ToInt32(DecVal * 1000000)) And &HFFFFFFFFL)
                Else
                    IpLgVal = Convert.ToUInt32(DecVal * 1000000)
                End If
                .DRegParam(1) = IpLgVal

                '++++P: WORD offset 0 - Communication parameters
                BitParam = .BitParam(0)
                ' Bit 6 is GPRS enable.
                If (ChckBx_Cnfg_GprsEnb.Checked = True) Then
                    BitParam = BitParam Or BSET(6)
                Else
                    BitParam = BitParam And BCLR(6)
                End If
                ' Bit 5 is SMS enable.
                If (ChckBx_Cnfg_SmsEnb.Checked = True) Then
                    BitParam = BitParam Or BSET(5)
                Else
                    BitParam = BitParam And BCLR(5)
                End If
                ' Bit 14 sends an SMS when the mains state changes.
                If (ChckBx_Cnfg_SmsOnMnChng.Checked = True) Then
                    BitParam = BitParam Or BSET(14)
                Else
                    BitParam = BitParam And BCLR(14)
                End If
                ' Bit 8 is Ethernet enable.
                If (ChckBx_Cnfg_EthrntEnb.Checked = True) Then
                    BitParam = BitParam Or BSET(8)
                Else
                    BitParam = BitParam And BCLR(8)
                End If
                ' Bit 7 is RS485 enable.
                If (ChckBx_Cnfg_Rs485Enb.Checked = True) Then
                    BitParam = BitParam Or BSET(7)
                Else
                    BitParam = BitParam And BCLR(7)
                End If
                ' Bit 1 follows ChckBx_Cnfg_AnctrMd.
                If (ChckBx_Cnfg_AnctrMd.Checked = True) Then
                    BitParam = BitParam Or BSET(1)
                Else
                    BitParam = BitParam And BCLR(1)
                End If
                .BitParam(0) = BitParam

                '+Communication configurations
                '+++Comm: Engine serial number
                TmpPhnNumTxtArr = StrToChr(MskdTxtBx_Cnfg_EngSrlNum.Text)
                ' ReDim Preserve fits the text bytes to the fixed field length. Shorter text is
                ' padded with zero bytes and longer text is cut. For example, 5 characters in a
                ' 16-byte field give 5 bytes and then 11 zeros. Text that exactly fills the field,
                ' or is longer, leaves no trailing zero. The same pattern repeats for each text
                ' field below.
                ReDim Preserve TmpPhnNumTxtArr(0 To (CnfgCommPrm.EngineSerialNo.Length - 1))
                CnfgCommPrm.EngineSerialNo = TmpPhnNumTxtArr

                '+++Comm: Engine Site ID
                TmpPhnNumTxtArr = StrToChr(MskdTxtBx_Cnfg_SiteId.Text)
                ReDim Preserve TmpPhnNumTxtArr(0 To (CnfgCommPrm.EngineSiteID.Length - 1))
                CnfgCommPrm.EngineSiteID = TmpPhnNumTxtArr

                '+++Comm: Phone number 1
                TmpPhnNumTxtArr = StrToChr(MskdTxtBx_Cnfg_MsgNum1.Text)
                ReDim Preserve TmpPhnNumTxtArr(0 To (CnfgCommPrm.PhoneNumber1.Length - 1))
                CnfgCommPrm.PhoneNumber1 = TmpPhnNumTxtArr

                '+++Comm: Phone number 2
                TmpPhnNumTxtArr = StrToChr(MskdTxtBx_Cnfg_MsgNum2.Text)
                ReDim Preserve TmpPhnNumTxtArr(0 To (CnfgCommPrm.PhoneNumber2.Length - 1))
                CnfgCommPrm.PhoneNumber2 = TmpPhnNumTxtArr

                '+++Comm: Phone number 3
                TmpPhnNumTxtArr = StrToChr(MskdTxtBx_Cnfg_MsgNum3.Text)
                ReDim Preserve TmpPhnNumTxtArr(0 To (CnfgCommPrm.PhoneNumber3.Length - 1))
                CnfgCommPrm.PhoneNumber3 = TmpPhnNumTxtArr

                '+++Comm: Phone number 4
                TmpPhnNumTxtArr = StrToChr(MskdTxtBx_Cnfg_MsgNum4.Text)
                ReDim Preserve TmpPhnNumTxtArr(0 To (CnfgCommPrm.PhoneNumber4.Length - 1))
                CnfgCommPrm.PhoneNumber4 = TmpPhnNumTxtArr

                '+++Comm: SMS service center number
                TmpPhnNumTxtArr = StrToChr(MskdTxtBx_Cnfg_MsgSrvcNum.Text)
                ReDim Preserve TmpPhnNumTxtArr(0 To (CnfgCommPrm.SMSServCenterNo.Length - 1))
                CnfgCommPrm.SMSServCenterNo = TmpPhnNumTxtArr

                '+++Comm: APN name
                TmpPhnNumTxtArr = StrToChr(MskdTxtBx_Cnfg_ApnNm.Text)
                ReDim Preserve TmpPhnNumTxtArr(0 To (CnfgCommPrm.APNName.Length + CnfgIOPrm.APNNameExtn.Length - 1))
                ' The APN name is split across two blocks. The first APNName.Length bytes go to
                ' CnfgCommPrm.APNName, and the next APNNameExtn.Length bytes go to
                ' CnfgIOPrm.APNNameExtn. With a 20-byte APNName, byte 20 of the text becomes byte
                ' 0 of the extension.
                TmpPhnNumTxtArr1 = New Byte(0 To (CnfgCommPrm.APNName.Length - 1)) {}
                For Idx1 = 0 To (CnfgCommPrm.APNName.Length - 1)
                    TmpPhnNumTxtArr1(Idx1) = TmpPhnNumTxtArr(Idx1)
                Next
                ReDim Preserve TmpPhnNumTxtArr1(0 To (CnfgCommPrm.APNName.Length - 1))
                CnfgCommPrm.APNName = TmpPhnNumTxtArr1
                ' A fresh array is built for the extension so that APNName does not share storage
                ' with it.
                TmpPhnNumTxtArr1 = New Byte(0 To (CnfgIOPrm.APNNameExtn.Length - 1)) {}
                For Idx1 = 0 To (CnfgIOPrm.APNNameExtn.Length - 1)
                    TmpPhnNumTxtArr1(Idx1) = TmpPhnNumTxtArr((CnfgCommPrm.APNName.Length) + Idx1)
                Next
                ReDim Preserve TmpPhnNumTxtArr1(0 To (CnfgIOPrm.APNNameExtn.Length - 1))
                CnfgIOPrm.APNNameExtn = TmpPhnNumTxtArr1

                '+++Comm: APN username
                TmpPhnNumTxtArr = StrToChr(MskdTxtBx_Cnfg_ApnUsrNm.Text)
                ReDim Preserve TmpPhnNumTxtArr(0 To (CnfgCommPrm.APNUserName.Length - 1))
                CnfgCommPrm.APNUserName = TmpPhnNumTxtArr

                '+++Comm: APN password
                TmpPhnNumTxtArr = StrToChr(MskdTxtBx_Cnfg_ApnUsrPsw.Text)
                ReDim Preserve TmpPhnNumTxtArr(0 To (CnfgCommPrm.APNPassword.Length - 1))
                CnfgCommPrm.APNPassword = TmpPhnNumTxtArr

                '+++Comm: Primary DNS IP address
                TmpPhnNumTxtArr = StrToChr(MskdTxtBx_Cnfg_DnsIpCnfrm.Text)
                ' This DNS address is stored as text bytes, not as the four-octet arrays used for
                ' the Ethernet addresses.
                ReDim Preserve TmpPhnNumTxtArr(0 To (CnfgInStr4Prm.DNSIpConfAddress.Length - 1))
                CnfgInStr4Prm.DNSIpConfAddress = TmpPhnNumTxtArr

                '+++Comm: DNS domain name
                TmpPhnNumTxtArr = StrToChr(MskdTxtBx_Cnfg_DnsDmnNm.Text)
                ' This split runs the other way from the APN split. The first part goes to
                ' CnfgInStr4Prm.DNSDomainName and the rest goes to CnfgCommPrm.DNSDomainNameExtn.
                ' The text is padded with zeros to both lengths combined.
                ReDim Preserve TmpPhnNumTxtArr(0 To (CnfgInStr4Prm.DNSDomainName.Length + CnfgCommPrm.DNSDomainNameExtn.Length - 1))
                TmpPhnNumTxtArr1 = New Byte(0 To (CnfgInStr4Prm.DNSDomainName.Length - 1)) {}
                For Idx1 = 0 To (CnfgInStr4Prm.DNSDomainName.Length - 1)
                    TmpPhnNumTxtArr1(Idx1) = TmpPhnNumTxtArr(Idx1)
                Next
                ReDim Preserve TmpPhnNumTxtArr1(0 To (CnfgInStr4Prm.DNSDomainName.Length - 1))
                CnfgInStr4Prm.DNSDomainName = TmpPhnNumTxtArr1
                TmpPhnNumTxtArr1 = New Byte(0 To (CnfgCommPrm.DNSDomainNameExtn.Length - 1)) {}
                For Idx1 = 0 To (CnfgCommPrm.DNSDomainNameExtn.Length - 1)
                    TmpPhnNumTxtArr1(Idx1) = TmpPhnNumTxtArr((CnfgInStr4Prm.DNSDomainName.Length) + Idx1)
                Next
                ReDim Preserve TmpPhnNumTxtArr1(0 To (CnfgCommPrm.DNSDomainNameExtn.Length - 1))
                CnfgCommPrm.DNSDomainNameExtn = TmpPhnNumTxtArr1

                '+++Comm: DNS membership address
                TmpPhnNumTxtArr = StrToChr(MskdTxtBx_Cnfg_DnsMmbrs.Text)
                ReDim Preserve TmpPhnNumTxtArr(0 To (CnfgInStr4Prm.DNSMmbrshpAddress.Length - 1))
                CnfgInStr4Prm.DNSMmbrshpAddress = TmpPhnNumTxtArr

                '+++Comm: Ping address
                TmpPhnNumTxtArr = StrToChr(MskdTxtBx_Cnfg_PingAddr.Text)
                ReDim Preserve TmpPhnNumTxtArr(0 To (CnfgCommPrm.PingAddress.Length - 1))
                CnfgCommPrm.PingAddress = TmpPhnNumTxtArr

                '+++Comm: DNS username password
                TmpPhnNumTxtArr = StrToChr(MskdTxtBx_Cnfg_DnsUsrNm.Text)
                ' The user name and password share one field laid out as "user:password". Bytes
                ' 0-9 hold the name, byte 10 holds ':' and bytes 11-20 hold the password. Each
                ' text is padded with zeros or cut to 10 bytes. Bytes after 20 in
                ' DNSUsrNmPassWord are left unchanged.
                ReDim Preserve TmpPhnNumTxtArr(0 To 9)
                For Idx1 = 0 To 9
                    CnfgInStr4Prm.DNSUsrNmPassWord(Idx1) = TmpPhnNumTxtArr(Idx1)
                Next
                CnfgInStr4Prm.DNSUsrNmPassWord(10) = AscW(":"c)
                TmpPhnNumTxtArr = StrToChr(MskdTxtBx_Cnfg_DnsUsrPsw.Text)
                ReDim Preserve TmpPhnNumTxtArr(0 To 9)
                For Idx1 = 0 To 9
                    CnfgInStr4Prm.DNSUsrNmPassWord(11 + Idx1) = TmpPhnNumTxtArr(Idx1)
                Next

                '+++Comm: Rbw server address 1
                TmpPhnNumTxtArr = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr1.Text)
                ' Rbw server addresses go in the CnfgPrgPrm block, not the communication block.
                ReDim Preserve TmpPhnNumTxtArr(0 To (CnfgPrgPrm.RbwSrvrAddr1.Length - 1))
                CnfgPrgPrm.RbwSrvrAddr1 = TmpPhnNumTxtArr

                '+++Comm: Rbw server address 2
                TmpPhnNumTxtArr = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr2.Text)
                ReDim Preserve TmpPhnNumTxtArr(0 To (CnfgPrgPrm.RbwSrvrAddr2.Length - 1))
                CnfgPrgPrm.RbwSrvrAddr2 = TmpPhnNumTxtArr

                '++++Comm: Ethernet
                '++++P: Network IP
                CnfgCommPrm.NetworkIP(0) = NumUpDwn_Cnfg_NtwIpOct1.Value
                CnfgCommPrm.NetworkIP(1) = NumUpDwn_Cnfg_NtwIpOct2.Value
                CnfgCommPrm.NetworkIP(2) = NumUpDwn_Cnfg_NtwIpOct3.Value
                CnfgCommPrm.NetworkIP(3) = NumUpDwn_Cnfg_NtwIpOct4.Value

                '++++P: Gateway IP
                CnfgCommPrm.GatewayIP(0) = NumUpDwn_Cnfg_GwyIpOct1.Value
                CnfgCommPrm.GatewayIP(1) = NumUpDwn_Cnfg_GwyIpOct2.Value
                CnfgCommPrm.GatewayIP(2) = NumUpDwn_Cnfg_GwyIpOct3.Value
                CnfgCommPrm.GatewayIP(3) = NumUpDwn_Cnfg_GwyIpOct4.Value

                '++++P: Subnet mask
                CnfgCommPrm.SubnetMask(0) = NumUpDwn_Cnfg_SubMskOct1.Value
                CnfgCommPrm.SubnetMask(1) = NumUpDwn_Cnfg_SubMskOct2.Value
                CnfgCommPrm.SubnetMask(2) = NumUpDwn_Cnfg_SubMskOct3.Value
                CnfgCommPrm.SubnetMask(3) = NumUpDwn_Cnfg_SubMskOct4.Value

                '++++P: Users IP 1
                CnfgCommPrm.UserIPNumber1(0) = NumUpDwn_Cnfg_UsrIp1Oct1.Value
                CnfgCommPrm.UserIPNumber1(1) = NumUpDwn_Cnfg_UsrIp1Oct2.Value
                CnfgCommPrm.UserIPNumber1(2) = NumUpDwn_Cnfg_UsrIp1Oct3.Value
                CnfgCommPrm.UserIPNumber1(3) = NumUpDwn_Cnfg_UsrIp1Oct4.Value

                '++++P: Users IP 2
                CnfgCommPrm.UserIPNumber2(0) = NumUpDwn_Cnfg_UsrIp2Oct1.Value
                CnfgCommPrm.UserIPNumber2(1) = NumUpDwn_Cnfg_UsrIp2Oct2.Value
                CnfgCommPrm.UserIPNumber2(2) = NumUpDwn_Cnfg_UsrIp2Oct3.Value
                CnfgCommPrm.UserIPNumber2(3) = NumUpDwn_Cnfg_UsrIp2Oct4.Value

                '++++P: Users IP 3
                CnfgCommPrm.UserIPNumber3(0) = NumUpDwn_Cnfg_UsrIp3Oct1.Value
                CnfgCommPrm.UserIPNumber3(1) = NumUpDwn_Cnfg_UsrIp3Oct2.Value
                CnfgCommPrm.UserIPNumber3(2) = NumUpDwn_Cnfg_UsrIp3Oct3.Value
                CnfgCommPrm.UserIPNumber3(3) = NumUpDwn_Cnfg_UsrIp3Oct4.Value

                '+P: Annunciator IP
                CnfgCommPrm.AnnunciatorIP(0) = NumUpDwn_Cnfg_AnnIpOct1.Value
                CnfgCommPrm.AnnunciatorIP(1) = NumUpDwn_Cnfg_AnnIpOct2.Value
                CnfgCommPrm.AnnunciatorIP(2) = NumUpDwn_Cnfg_AnnIpOct3.Value
                CnfgCommPrm.AnnunciatorIP(3) = NumUpDwn_Cnfg_AnnIpOct4.Value

                'E-mail addresses
                TmpPhnNumTxtArr = StrToChr(MskdTxtBx_Cnfg_EMailAdr1a.Text)
                ReDim Preserve TmpPhnNumTxtArr(0 To (CnfgIOPrm.EMailAddress1a.Length - 1))
                CnfgIOPrm.EMailAddress1a = TmpPhnNumTxtArr

                TmpPhnNumTxtArr = StrToChr(MskdTxtBx_Cnfg_EMailAdr1b.Text)
                ReDim Preserve TmpPhnNumTxtArr(0 To (CnfgIOPrm.EMailAddress1b.Length - 1))
                CnfgIOPrm.EMailAddress1b = TmpPhnNumTxtArr

                TmpPhnNumTxtArr = StrToChr(MskdTxtBx_Cnfg_EMailAdr2a.Text)
                ReDim Preserve TmpPhnNumTxtArr(0 To (CnfgExtrPrm.EMailAddress2a.Length - 1))
                CnfgExtrPrm.EMailAddress2a = TmpPhnNumTxtArr

                TmpPhnNumTxtArr = StrToChr(MskdTxtBx_Cnfg_EMailAdr2b.Text)
                ReDim Preserve TmpPhnNumTxtArr(0 To (CnfgExtrPrm.EMailAddress2b.Length - 1))
                CnfgExtrPrm.EMailAddress2b = TmpPhnNumTxtArr

                TmpPhnNumTxtArr = StrToChr(MskdTxtBx_Cnfg_EMailAdr3a.Text)
                ReDim Preserve TmpPhnNumTxtArr(0 To (CnfgExtrPrm.EMailAddress3a.Length - 1))
                CnfgExtrPrm.EMailAddress3a = TmpPhnNumTxtArr

                TmpPhnNumTxtArr = StrToChr(MskdTxtBx_Cnfg_EMailAdr3b.Text)
                ReDim Preserve TmpPhnNumTxtArr(0 To (CnfgExtrPrm.EMailAddress3b.Length - 1))
                CnfgExtrPrm.EMailAddress3b = TmpPhnNumTxtArr

                ' Server names, account and password go to CnfgElcPrm, each fitted to its own
                ' fixed length.
                TmpPhnNumTxtArr = StrToChr(MskdTxtBx_Cnfg_EMailServer1.Text)
                ReDim Preserve TmpPhnNumTxtArr(0 To (CnfgElcPrm.EMailServerName1.Length - 1))
                CnfgElcPrm.EMailServerName1 = TmpPhnNumTxtArr

                TmpPhnNumTxtArr = StrToChr(MskdTxtBx_Cnfg_EMailServer2.Text)
                ReDim Preserve TmpPhnNumTxtArr(0 To (CnfgElcPrm.EMailServerName2.Length - 1))
                CnfgElcPrm.EMailServerName2 = TmpPhnNumTxtArr

                TmpPhnNumTxtArr = StrToChr(MskdTxtBx_Cnfg_EMailAccnt.Text)
                ReDim Preserve TmpPhnNumTxtArr(0 To (CnfgElcPrm.EMailAccntName.Length - 1))
                CnfgElcPrm.EMailAccntName = TmpPhnNumTxtArr

                TmpPhnNumTxtArr = StrToChr(MskdTxtBx_Cnfg_EMailPswrd.Text)
                ReDim Preserve TmpPhnNumTxtArr(0 To (CnfgElcPrm.EMailPswrd.Length - 1))
                CnfgElcPrm.EMailPswrd = TmpPhnNumTxtArr

            End With
        Catch ex As Exception
            If (1 = 2) Then MsgBox("GetPageCommConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

#End Region

End Class
End Namespace
