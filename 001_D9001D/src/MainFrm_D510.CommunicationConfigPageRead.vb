' Copies the communication configuration page of the form into the in-memory parameter blocks, in
' a single pass with no validation beyond the type conversions. Combo-box indexes and numeric
' boxes go into SRegParam words. Latitude and longitude are scaled into DRegParam. Six checkboxes
' set or clear bits of BitParam(0) through the BSET and BCLR mask tables, which must be filled
' before GetPageCommConfig runs. Each text box is turned into bytes and fitted to the length of
' its target array in CnfgCommPrm, CnfgIOPrm, CnfgInStr4Prm, CnfgPrgPrm, CnfgExtrPrm or
' CnfgElcPrm.
Option Explicit On
Option Strict On
Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

#Region "Get-Put each Communication Configuration Page"
    ''' <summary>
    ''' Mask table indexed by bit number and OR-ed into BitLocal to set that bit; only entries 1, 5,
    ''' 6, 7, 8 and 14 are read here, so it needs at least 15 elements.
    ''' </summary>
    Private BSET() As UInt16
    ''' <summary>
    ''' Mask table AND-ed into BitLocal; the clear branch removes only the bits that are zero in the
    ''' entry and keeps those that are one.
    ''' </summary>
    Private BCLR() As UInt16
    Private Sub GetPageCommConfig()
        Dim BitLocal As UInt16, IdxV As Int32
        Dim Chrz() As Byte, Chrz1() As Byte

        Try
            ' SelectedIndex is -1 when nothing is selected, and CUShort(-1) throws
            ' OverflowException under the default overflow checks; the Catch then skips every
            ' field after this one.
            CnfgPrgPrm.SRegParam(9) = CUShort(CmbBx_Cnfg_MdmSlct.SelectedIndex)
            CnfgPrgPrm.SRegParam(10) = CUShort(CmbBx_Cnfg_MdmBaud.SelectedIndex)
            ' NumericUpDown.Value is Decimal; CType rounds it to the nearest integer (ties to
            ' even) and throws if the result falls outside 0 to 65535.
            CnfgPrgPrm.SRegParam(12) = CType(NumUpDwn_Cnfg_WebRfrsh.Value, UInt16)
            CnfgPrgPrm.SRegParam(13) = CType(NumUpDwn_Cnfg_ModBusAdr.Value, UInt16)
            CnfgPrgPrm.SRegParam(14) = CUShort(CmbBx_Cnfg_Rs485_Baud.SelectedIndex)

            ' Port numbers and refresh or ping periods all share the one 16-bit register width, so
            ' any value above 65535 aborts the copy.
            CnfgPrgPrm.SRegParam(45) = CType(NumUpDwn_Cnfg_RbwSrvrPort1.Value, UInt16)
            CnfgPrgPrm.SRegParam(46) = CType(NumUpDwn_Cnfg_RbwSrvrPort2.Value, UInt16)
            CnfgPrgPrm.SRegParam(51) = CType(NumUpDwn_Cnfg_RbwRfrsh.Value, UInt16)
            CnfgPrgPrm.SRegParam(52) = CType(NumUpDwn_Cnfg_WebSrvrPort.Value, UInt16)
            CnfgPrgPrm.SRegParam(53) = CType(NumUpDwn_Cnfg_ModBusTcpPort.Value, UInt16)
            CnfgPrgPrm.SRegParam(54) = CType(NumUpDwn_Cnfg_SmtpPort.Value, UInt16)
            CnfgPrgPrm.SRegParam(55) = CType(NumUpDwn_Cnfg_PingPeriod.Value, UInt16)

            ' A negative coordinate is stored as the bitwise complement of its scaled magnitude,
            ' one less than plain two's complement: -1.5 gives -1500000, then -1500001, masked to
            ' 32 bits as 4293467295.
            If NmUpDown_Latitude.Value < 0 Then
                CnfgPrgPrm.DRegParam(0) = CUInt((-1L + CInt((NmUpDown_Latitude.Value * 1000000))) And &HFFFFFFFFL)
            Else
                ' Positive values are scaled to millionths of a degree and rounded, so 45.123456
                ' becomes 45123456.
                CnfgPrgPrm.DRegParam(0) = CUInt(NmUpDown_Latitude.Value * 1000000)
            End If

            ' Same encoding as latitude: -73.5 becomes -73500000, then -73500001, stored as
            ' 4221467295.
            If NmUpDown_Longitude.Value < 0 Then
                CnfgPrgPrm.DRegParam(1) = CUInt((-1L + CInt((NmUpDown_Longitude.Value * 1000000))) And &HFFFFFFFFL)
            Else
                CnfgPrgPrm.DRegParam(1) = CUInt(NmUpDown_Longitude.Value * 1000000)
            End If
            '------------------------------------------------------
            BitLocal = CnfgPrgPrm.BitParam(0)

            ' BitLocal starts from the current BitParam(0), so bits that no checkbox on this page
            ' controls keep their old values; GPRS maps to bit 6, SMS to 5, SmsOnMnChng to 14,
            ' Ethernet to 8, RS485 to 7 and AnctrMd to 1.
            If ChckBx_Cnfg_GprsEnb.Checked = True Then
                BitLocal = BitLocal Or BSET(6)
            Else
                BitLocal = BitLocal And BCLR(6)
            End If

            If ChckBx_Cnfg_SmsEnb.Checked = True Then
                BitLocal = BitLocal Or BSET(5)
            Else
                BitLocal = BitLocal And BCLR(5)
            End If

            If ChckBx_Cnfg_SmsOnMnChng.Checked = True Then
                BitLocal = BitLocal Or BSET(14)
            Else
                BitLocal = BitLocal And BCLR(14)
            End If

            If ChckBx_Cnfg_EthrntEnb.Checked = True Then
                BitLocal = BitLocal Or BSET(8)
            Else
                BitLocal = BitLocal And BCLR(8)
            End If

            If ChckBx_Cnfg_Rs485Enb.Checked = True Then
                BitLocal = BitLocal Or BSET(7)
            Else
                BitLocal = BitLocal And BCLR(7)
            End If

            If ChckBx_Cnfg_AnctrMd.Checked = True Then
                BitLocal = BitLocal Or BSET(1)
            Else
                BitLocal = BitLocal And BCLR(1)
            End If
            ' Written back once, after all six bits are decided, so an exception before this point
            ' leaves BitParam(0) untouched.
            CnfgPrgPrm.BitParam(0) = BitLocal
            '------------------------------------------------------

            Chrz = StrToChr(CStr(MskdTxtBx_Cnfg_EngSrlNum.Text))
            ' ReDim Preserve to the target's current length truncates longer text and zero-pads
            ' shorter text, so each field keeps its fixed size: 4 characters into a 10-byte field
            ' give 4 bytes followed by 6 zeros.
            ReDim Preserve Chrz(CnfgCommPrm.EngineSerialNo.Length - 1)
            CnfgCommPrm.EngineSerialNo = Chrz

            Chrz = StrToChr(CStr(MskdTxtBx_Cnfg_SiteId.Text))
            ReDim Preserve Chrz(CnfgCommPrm.EngineSiteID.Length - 1)
            CnfgCommPrm.EngineSiteID = Chrz

            Chrz = StrToChr(CStr(MskdTxtBx_Cnfg_MsgNum1.Text))
            ReDim Preserve Chrz(CnfgCommPrm.PhoneNumber1.Length - 1)
            CnfgCommPrm.PhoneNumber1 = Chrz

            Chrz = StrToChr(CStr(MskdTxtBx_Cnfg_MsgNum2.Text))
            ReDim Preserve Chrz(CnfgCommPrm.PhoneNumber2.Length - 1)
            CnfgCommPrm.PhoneNumber2 = Chrz

            Chrz = StrToChr(CStr(MskdTxtBx_Cnfg_MsgNum3.Text))
            ReDim Preserve Chrz(CnfgCommPrm.PhoneNumber3.Length - 1)
            CnfgCommPrm.PhoneNumber3 = Chrz

            Chrz = StrToChr(CStr(MskdTxtBx_Cnfg_MsgNum4.Text))
            ReDim Preserve Chrz(CnfgCommPrm.PhoneNumber4.Length - 1)
            CnfgCommPrm.PhoneNumber4 = Chrz

            Chrz = StrToChr(CStr(MskdTxtBx_Cnfg_MsgSrvcNum.Text))
            ReDim Preserve Chrz(CnfgCommPrm.SMSServCenterNo.Length - 1)
            CnfgCommPrm.SMSServCenterNo = Chrz

            ' The APN text fills APNName first and continues into CnfgIOPrm.APNNameExtn. With
            ' lengths of, say, 20 and 10, a 25-character name puts characters 0-19 in APNName and
            ' 20-24 plus five zeros in the extension.
            Chrz = StrToChr(CStr(MskdTxtBx_Cnfg_ApnNm.Text))

            ' Both copies below index Chrz directly, so it is padded to APNName.Length +
            ' APNNameExtn.Length bytes.
            ReDim Preserve Chrz(CnfgCommPrm.APNName.Length + CnfgIOPrm.APNNameExtn.Length - 1)
            ' A fresh array is built rather than slicing Chrz, so APNName gets exactly its own
            ' length.
            Chrz1 = New Byte((CnfgCommPrm.APNName.Length) - 1) {}
            For IdxV = 0 To CnfgCommPrm.APNName.Length - 1
                Chrz1(IdxV) = Chrz(IdxV)
            Next
            ReDim Preserve Chrz1(CnfgCommPrm.APNName.Length - 1)
            CnfgCommPrm.APNName = Chrz1
            Chrz1 = New Byte((CnfgIOPrm.APNNameExtn.Length) - 1) {}
            For IdxV = 0 To CnfgIOPrm.APNNameExtn.Length - 1
                ' Reads continue at offset APNName.Length, picking up where the first copy
                ' stopped.
                Chrz1(IdxV) = Chrz(CnfgCommPrm.APNName.Length + IdxV)
            Next
            ReDim Preserve Chrz1(CnfgIOPrm.APNNameExtn.Length - 1)
            CnfgIOPrm.APNNameExtn = Chrz1

            Chrz = StrToChr(CStr(MskdTxtBx_Cnfg_ApnUsrNm.Text))
            ReDim Preserve Chrz(CnfgCommPrm.APNUserName.Length - 1)
            CnfgCommPrm.APNUserName = Chrz

            Chrz = StrToChr(CStr(MskdTxtBx_Cnfg_ApnUsrPsw.Text))
            ReDim Preserve Chrz(CnfgCommPrm.APNPassword.Length - 1)
            CnfgCommPrm.APNPassword = Chrz

            ' This field and the DNS fields after it live in CnfgInStr4Prm, apart from the
            ' domain-name extension, which lives in CnfgCommPrm.
            Chrz = StrToChr(CStr(MskdTxtBx_Cnfg_DnsIpCnfrm.Text))
            ReDim Preserve Chrz(CnfgInStr4Prm.DNSIpConfAddress.Length - 1)
            CnfgInStr4Prm.DNSIpConfAddress = Chrz

            Chrz = StrToChr(CStr(MskdTxtBx_Cnfg_DnsDmnNm.Text))
            ' The domain name is split the same way as the APN: DNSDomainName takes the leading
            ' bytes and CnfgCommPrm.DNSDomainNameExtn takes the rest, zero-padded.
            ReDim Preserve Chrz(CnfgInStr4Prm.DNSDomainName.Length + CnfgCommPrm.DNSDomainNameExtn.Length - 1)
            Chrz1 = New Byte((CnfgInStr4Prm.DNSDomainName.Length) - 1) {}
            For IdxV = 0 To CnfgInStr4Prm.DNSDomainName.Length - 1
                Chrz1(IdxV) = Chrz(IdxV)
            Next
            ReDim Preserve Chrz1(CnfgInStr4Prm.DNSDomainName.Length - 1)
            CnfgInStr4Prm.DNSDomainName = Chrz1

            Chrz1 = New Byte((CnfgCommPrm.DNSDomainNameExtn.Length) - 1) {}
            For IdxV = 0 To CnfgCommPrm.DNSDomainNameExtn.Length - 1
                ' The offset is DNSDomainName.Length, so the two arrays together hold one
                ' contiguous string.
                Chrz1(IdxV) = Chrz(CnfgInStr4Prm.DNSDomainName.Length + IdxV)
            Next
            ReDim Preserve Chrz1(CnfgCommPrm.DNSDomainNameExtn.Length - 1)
            CnfgCommPrm.DNSDomainNameExtn = Chrz1

            Chrz = StrToChr(CStr(MskdTxtBx_Cnfg_DnsMmbrs.Text))
            ReDim Preserve Chrz(CnfgInStr4Prm.DNSMmbrshpAddress.Length - 1)
            CnfgInStr4Prm.DNSMmbrshpAddress = Chrz

            Chrz = StrToChr(CStr(MskdTxtBx_Cnfg_PingAddr.Text))
            ReDim Preserve Chrz(CnfgCommPrm.PingAddress.Length - 1)
            CnfgCommPrm.PingAddress = Chrz

            ' Packs user name and password into one buffer: bytes 0-9 hold the name, byte 10 holds
            ' ":", bytes 11-20 hold the password. Each text is fitted to 10 bytes first, since
            ' Chrz is indexed directly.
            Chrz = StrToChr(CStr(MskdTxtBx_Cnfg_DnsUsrNm.Text))
            ReDim Preserve Chrz(9)
            For IdxV = 0 To 9
                ' Only bytes 0 to 20 of DNSUsrNmPassWord are written, so the array needs at least
                ' 21 elements; later bytes keep their old values.
                CnfgInStr4Prm.DNSUsrNmPassWord(IdxV) = Chrz(IdxV)
            Next
            CnfgInStr4Prm.DNSUsrNmPassWord(10) = CByte(58) ' ":"
            Chrz = StrToChr(CStr(MskdTxtBx_Cnfg_DnsUsrPsw.Text))
            ' A short password is zero-padded, so "ab" fills bytes 11 and 12 and leaves zeros in
            ' bytes 13 to 20.
            ReDim Preserve Chrz(9)
            For IdxV = 0 To 9
                CnfgInStr4Prm.DNSUsrNmPassWord(11 + IdxV) = Chrz(IdxV)
            Next

            ' The two server addresses go into CnfgPrgPrm next to the port registers set above.
            Chrz = StrToChr(CStr(MskdTxtBx_Cnfg_RbwSrvrAdr1.Text))
            ReDim Preserve Chrz(CnfgPrgPrm.RbwSrvrAddr1.Length - 1)
            CnfgPrgPrm.RbwSrvrAddr1 = Chrz

            Chrz = StrToChr(CStr(MskdTxtBx_Cnfg_RbwSrvrAdr2.Text))
            ReDim Preserve Chrz(CnfgPrgPrm.RbwSrvrAddr2.Length - 1)
            CnfgPrgPrm.RbwSrvrAddr2 = Chrz

            CnfgCommPrm.NetworkIP(0) = Convert.ToByte(NumUpDwn_Cnfg_NtwIpOct1.Value)
            CnfgCommPrm.NetworkIP(1) = Convert.ToByte(NumUpDwn_Cnfg_NtwIpOct2.Value)
            CnfgCommPrm.NetworkIP(2) = Convert.ToByte(NumUpDwn_Cnfg_NtwIpOct3.Value)
            CnfgCommPrm.NetworkIP(3) = Convert.ToByte(NumUpDwn_Cnfg_NtwIpOct4.Value)

            CnfgCommPrm.GatewayIP(0) = Convert.ToByte(NumUpDwn_Cnfg_GwyIpOct1.Value)
            CnfgCommPrm.GatewayIP(1) = Convert.ToByte(NumUpDwn_Cnfg_GwyIpOct2.Value)
            CnfgCommPrm.GatewayIP(2) = Convert.ToByte(NumUpDwn_Cnfg_GwyIpOct3.Value)
            CnfgCommPrm.GatewayIP(3) = Convert.ToByte(NumUpDwn_Cnfg_GwyIpOct4.Value)

            CnfgCommPrm.SubnetMask(0) = Convert.ToByte(NumUpDwn_Cnfg_SubMskOct1.Value)
            CnfgCommPrm.SubnetMask(1) = Convert.ToByte(NumUpDwn_Cnfg_SubMskOct2.Value)
            CnfgCommPrm.SubnetMask(2) = Convert.ToByte(NumUpDwn_Cnfg_SubMskOct3.Value)
            CnfgCommPrm.SubnetMask(3) = Convert.ToByte(NumUpDwn_Cnfg_SubMskOct4.Value)

            CnfgCommPrm.UserIPNumber1(0) = Convert.ToByte(NumUpDwn_Cnfg_UsrIp1Oct1.Value)
            CnfgCommPrm.UserIPNumber1(1) = Convert.ToByte(NumUpDwn_Cnfg_UsrIp1Oct2.Value)
            CnfgCommPrm.UserIPNumber1(2) = Convert.ToByte(NumUpDwn_Cnfg_UsrIp1Oct3.Value)
            CnfgCommPrm.UserIPNumber1(3) = Convert.ToByte(NumUpDwn_Cnfg_UsrIp1Oct4.Value)

            CnfgCommPrm.UserIPNumber2(0) = Convert.ToByte(NumUpDwn_Cnfg_UsrIp2Oct1.Value)
            CnfgCommPrm.UserIPNumber2(1) = Convert.ToByte(NumUpDwn_Cnfg_UsrIp2Oct2.Value)
            CnfgCommPrm.UserIPNumber2(2) = Convert.ToByte(NumUpDwn_Cnfg_UsrIp2Oct3.Value)
            CnfgCommPrm.UserIPNumber2(3) = Convert.ToByte(NumUpDwn_Cnfg_UsrIp2Oct4.Value)

            CnfgCommPrm.UserIPNumber3(0) = Convert.ToByte(NumUpDwn_Cnfg_UsrIp3Oct1.Value)
            CnfgCommPrm.UserIPNumber3(1) = Convert.ToByte(NumUpDwn_Cnfg_UsrIp3Oct2.Value)
            CnfgCommPrm.UserIPNumber3(2) = Convert.ToByte(NumUpDwn_Cnfg_UsrIp3Oct3.Value)
            CnfgCommPrm.UserIPNumber3(3) = Convert.ToByte(NumUpDwn_Cnfg_UsrIp3Oct4.Value)

            CnfgCommPrm.AnnunciatorIP(0) = Convert.ToByte(NumUpDwn_Cnfg_AnnIpOct1.Value)
            CnfgCommPrm.AnnunciatorIP(1) = Convert.ToByte(NumUpDwn_Cnfg_AnnIpOct2.Value)
            CnfgCommPrm.AnnunciatorIP(2) = Convert.ToByte(NumUpDwn_Cnfg_AnnIpOct3.Value)
            CnfgCommPrm.AnnunciatorIP(3) = Convert.ToByte(NumUpDwn_Cnfg_AnnIpOct4.Value)

            ' Each e-mail address comes from two separate boxes, a and b, stored in separate fixed
            ' arrays. The first pair goes to CnfgIOPrm and the second and third pairs go to
            ' CnfgExtrPrm.
            Chrz = StrToChr(CStr(MskdTxtBx_Cnfg_EMailAdr1a.Text))
            ReDim Preserve Chrz(CnfgIOPrm.EMailAddress1a.Length - 1)
            CnfgIOPrm.EMailAddress1a = Chrz

            Chrz = StrToChr(CStr(MskdTxtBx_Cnfg_EMailAdr1b.Text))
            ReDim Preserve Chrz(CnfgIOPrm.EMailAddress1b.Length - 1)
            CnfgIOPrm.EMailAddress1b = Chrz

            Chrz = StrToChr(CStr(MskdTxtBx_Cnfg_EMailAdr2a.Text))
            ReDim Preserve Chrz(CnfgExtrPrm.EMailAddress2a.Length - 1)
            CnfgExtrPrm.EMailAddress2a = Chrz

            Chrz = StrToChr(CStr(MskdTxtBx_Cnfg_EMailAdr2b.Text))
            ReDim Preserve Chrz(CnfgExtrPrm.EMailAddress2b.Length - 1)
            CnfgExtrPrm.EMailAddress2b = Chrz

            Chrz = StrToChr(CStr(MskdTxtBx_Cnfg_EMailAdr3a.Text))
            ReDim Preserve Chrz(CnfgExtrPrm.EMailAddress3a.Length - 1)
            CnfgExtrPrm.EMailAddress3a = Chrz

            Chrz = StrToChr(CStr(MskdTxtBx_Cnfg_EMailAdr3b.Text))
            ReDim Preserve Chrz(CnfgExtrPrm.EMailAddress3b.Length - 1)
            CnfgExtrPrm.EMailAddress3b = Chrz

            ' Server names, account name and password all go to CnfgElcPrm with the same
            ' truncate-or-pad rule.
            Chrz = StrToChr(CStr(MskdTxtBx_Cnfg_EMailServer1.Text))
            ReDim Preserve Chrz(CnfgElcPrm.EMailServerName1.Length - 1)
            CnfgElcPrm.EMailServerName1 = Chrz

            Chrz = StrToChr(CStr(MskdTxtBx_Cnfg_EMailServer2.Text))
            ReDim Preserve Chrz(CnfgElcPrm.EMailServerName2.Length - 1)
            CnfgElcPrm.EMailServerName2 = Chrz

            Chrz = StrToChr(CStr(MskdTxtBx_Cnfg_EMailAccnt.Text))
            ReDim Preserve Chrz(CnfgElcPrm.EMailAccntName.Length - 1)
            CnfgElcPrm.EMailAccntName = Chrz

            Chrz = StrToChr(CStr(MskdTxtBx_Cnfg_EMailPswrd.Text))
            ReDim Preserve Chrz(CnfgElcPrm.EMailPswrd.Length - 1)
            CnfgElcPrm.EMailPswrd = Chrz

        Catch ex As Exception
            ' The exception is reported and not rethrown, so the caller cannot tell that the copy
            ' failed. Fields assigned before the failing one keep their new values, and the rest
            ' keep their old ones.
            [MsgBox]("GetPageCommConfig() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
        End Try
    End Sub

#End Region

End Class
End Namespace
