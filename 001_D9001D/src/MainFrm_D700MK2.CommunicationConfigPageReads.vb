' Copies the values on the communication configuration page of the form into the parameter
' structures CnfgPrgPrm, CnfgElcPrm, CnfgCommPrm, CnfgIOPrm, CnfgInStr4Prm and CnfgExtrPrm. Combo
' boxes give their selected index, numeric boxes give their value, check boxes set or clear bits,
' and text boxes become fixed-length byte arrays through StrToChr. One sub does all of this in a
' fixed order inside a single Try block. The only state involved is those structures and the
' form's controls.
Imports System.IO
Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.Math
Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

#Region "-------- Communication configuration --------"

#Region "-------- Comm configuration ----------"
    ''' <summary>
    ''' Validates nothing. Each value goes straight into its structure field. A failure partway
    ''' leaves the fields before it updated and the fields after it unchanged.
    ''' </summary>
    Private Sub GetPageCommConfig()
        Try
            Dim JJ As Integer
            Dim JJJ As Integer
            Dim CharConfig() As Byte

            Dim tmpMsgWebServerByte() As Byte

            Dim tmpMsgN1N2N3Byte() As Byte


            ' Stores the combo box's index, not its text. ComboBox.SelectedIndex is -1 when
            ' nothing is selected, so that value can reach the register.
            CnfgPrgPrm.SRegParam(9) = CmbBx_Cnfg_MdmSlct.SelectedIndex
            CnfgElcPrm.DRegParam(11) = CmbBx_Cnfg_MdmConnectionType.SelectedIndex
            CnfgPrgPrm.SRegParam(10) = CmbBx_Cnfg_MdmBaud.SelectedIndex
            ' NumericUpDown.Value is a Decimal and is converted implicitly to the register element
            ' type. A value too large for that type raises an exception, which ends the rest of
            ' the sub.
            CnfgPrgPrm.SRegParam(12) = NumUpDwn_Cnfg_WebRfrsh.Value
            CnfgPrgPrm.SRegParam(13) = NumUpDwn_Cnfg_ModBusAdr.Value
            CnfgPrgPrm.SRegParam(14) = CmbBx_Cnfg_Rs485_Baud.SelectedIndex
            CnfgPrgPrm.SRegParam(45) = NumUpDwn_Cnfg_RbwSrvrPort1.Value
            CnfgPrgPrm.SRegParam(46) = NumUpDwn_Cnfg_RbwSrvrPort2.Value
            CnfgPrgPrm.SRegParam(51) = NumUpDwn_Cnfg_RbwRfrsh.Value
            CnfgPrgPrm.SRegParam(52) = NumUpDwn_Cnfg_WebSrvrPort.Value
            ' Added the below line to configure the TCP port for the MODBUS TCP protocol.
            CnfgPrgPrm.SRegParam(53) = NumUpDwn_Cnfg_ModBusTcpPort.Value
            CnfgPrgPrm.SRegParam(54) = NumUpDwn_Cnfg_SmtpPort.Value
            CnfgPrgPrm.SRegParam(55) = NumUpDwn_Cnfg_PingPeriod.Value
            If NmUpDown_Latitude.Value < 0 Then
                ' Negative degrees are scaled by a million and stored as an unsigned 32-bit
                ' pattern one below the two's complement. For example, -1.5 gives CInt(-1500000).
                ' Adding -1 gives -1500001, and masking with &HFFFFFFFF gives 4293467295.
                CnfgPrgPrm.DRegParam(0) = CUInt((-1L + CInt(NmUpDown_Latitude.Value * 1000000)) And &HFFFFFFFFL)
            Else
                ' Positive degrees are scaled by a million, so 12.345678 is stored as 12345678.
                ' Digits past the sixth decimal place are rounded away when converted to the
                ' register type.
                CnfgPrgPrm.DRegParam(0) = NmUpDown_Latitude.Value * 1000000
            End If
            ' Longitude follows the same encoding as latitude, so -1.5 again becomes 4293467295.
            If NmUpDown_Longitude.Value < 0 Then
                CnfgPrgPrm.DRegParam(1) = CUInt((-1L + CInt(NmUpDown_Longitude.Value * 1000000)) And &HFFFFFFFFL)
            Else
                CnfgPrgPrm.DRegParam(1) = NmUpDown_Longitude.Value * 1000000
            End If

            ' BitParam(0) is read, modified and written back. When checked, the value is ORed with
            ' BSET(n); when unchecked, it is ANDed with BCLR(n). Bits this page does not touch
            ' keep their current value.
            If (ChckBx_Cnfg_GprsEnb.Checked) Then
                CnfgPrgPrm.BitParam(0) = CnfgPrgPrm.BitParam(0) Or BSET(6)
            Else
                CnfgPrgPrm.BitParam(0) = CnfgPrgPrm.BitParam(0) And BCLR(6)
            End If

            If (ChckBx_Cnfg_SmsEnb.Checked) Then
                CnfgPrgPrm.BitParam(0) = CnfgPrgPrm.BitParam(0) Or BSET(5)
            Else
                CnfgPrgPrm.BitParam(0) = CnfgPrgPrm.BitParam(0) And BCLR(5)
            End If

            If (ChckBx_Cnfg_SmsOnMnChng.Checked) Then
                CnfgPrgPrm.BitParam(0) = CnfgPrgPrm.BitParam(0) Or BSET(14)
            Else
                CnfgPrgPrm.BitParam(0) = CnfgPrgPrm.BitParam(0) And BCLR(14)
            End If

            If (ChckBx_Cnfg_EthrntEnb.Checked) Then
                CnfgPrgPrm.BitParam(0) = CnfgPrgPrm.BitParam(0) Or BSET(8)
            Else
                CnfgPrgPrm.BitParam(0) = CnfgPrgPrm.BitParam(0) And BCLR(8)
            End If

            If (ChckBx_Cnfg_Rs485Enb.Checked) Then
                CnfgPrgPrm.BitParam(0) = CnfgPrgPrm.BitParam(0) Or BSET(7)
            Else
                CnfgPrgPrm.BitParam(0) = CnfgPrgPrm.BitParam(0) And BCLR(7)
            End If

            If (ChckBx_Cnfg_AnctrMd.Checked) Then
                CnfgPrgPrm.BitParam(0) = CnfgPrgPrm.BitParam(0) Or BSET(1)
            Else
                CnfgPrgPrm.BitParam(0) = CnfgPrgPrm.BitParam(0) And BCLR(1)
            End If

            ' Each text field is converted to bytes and resized to the target field's length.
            ' ReDim Preserve cuts off longer text and fills shorter text with zero bytes. A
            ' 3-character serial number in a 10-byte field therefore ends with 7 zeros.
            CharConfig = StrToChr(MskdTxtBx_Cnfg_EngSrlNum.Text)
            ReDim Preserve CharConfig(CnfgCommPrm.EngineSerialNo.Length - 1)

            ' Assigns the resized array itself to the field. The next StrToChr call returns a new
            ' array, so later steps do not alias this field.
            CnfgCommPrm.EngineSerialNo = CharConfig

            CharConfig = StrToChr(MskdTxtBx_Cnfg_SiteId.Text)
            ReDim Preserve CharConfig(CnfgCommPrm.EngineSiteID.Length - 1)
            CnfgCommPrm.EngineSiteID = CharConfig


            CharConfig = StrToChr(MskdTxtBx_Cnfg_MsgNum1.Text)
            ReDim Preserve CharConfig(CnfgCommPrm.PhoneNumber1.Length - 1)
            CnfgCommPrm.PhoneNumber1 = CharConfig

            CharConfig = StrToChr(MskdTxtBx_Cnfg_MsgNum2.Text)
            ReDim Preserve CharConfig(CnfgCommPrm.PhoneNumber2.Length - 1)
            CnfgCommPrm.PhoneNumber2 = CharConfig

            CharConfig = StrToChr(MskdTxtBx_Cnfg_MsgNum3.Text)
            ReDim Preserve CharConfig(CnfgCommPrm.PhoneNumber3.Length - 1)
            CnfgCommPrm.PhoneNumber3 = CharConfig

            CharConfig = StrToChr(MskdTxtBx_Cnfg_MsgNum4.Text)
            ReDim Preserve CharConfig(CnfgCommPrm.PhoneNumber4.Length - 1)
            CnfgCommPrm.PhoneNumber4 = CharConfig

            CharConfig = StrToChr(MskdTxtBx_Cnfg_MsgSrvcNum.Text)
            ReDim Preserve CharConfig(CnfgCommPrm.SMSServCenterNo.Length - 1)

            CnfgCommPrm.SMSServCenterNo = CharConfig

            ' Hasil convert ke bentuk stream of ASCII Code
            tmpMsgWebServerByte = StrToChr((MskdTxtBx_Cnfg_ApnNm.Text))
            ' The APN text is spread over two fields. The converted bytes are padded or cut to the
            ' combined length of APNName and APNNameExtn, so both copy loops below stay in range.
            ReDim Preserve tmpMsgWebServerByte(CnfgCommPrm.APNName.Length + CnfgIOPrm.APNNameExtn.Length - 1)

            ' ReDim Preserve always allocates a new array. Because of this, filling CharConfig
            ' here does not change SMSServCenterNo, which still refers to the previous array.
            ReDim Preserve CharConfig(CnfgCommPrm.APNName.Length - 1)
            For JJ = 0 To (CnfgCommPrm.APNName.Length - 1)
                CharConfig(JJ) = tmpMsgWebServerByte(JJ)
            Next
            ReDim Preserve CharConfig(CnfgCommPrm.APNName.Length - 1)
            ' Gets the first APNName.Length bytes of the APN text.
            CnfgCommPrm.APNName = CharConfig

            ' The new array allocated here keeps APNName separate from APNNameExtn. Writing into
            ' the same array would change both fields.
            ReDim Preserve CharConfig(CnfgIOPrm.APNNameExtn.Length - 1)
            For JJ = 0 To (CnfgIOPrm.APNNameExtn.Length - 1)
                ' Reads up to index APNName.Length + APNNameExtn.Length - 1. With a 20-byte
                ' APNName, text byte 25 lands in APNNameExtn(5). The converted text is padded
                ' above to both fields together.
                CharConfig(JJ) = tmpMsgWebServerByte(CnfgCommPrm.APNName.Length + JJ)
            Next
            ReDim Preserve CharConfig(CnfgIOPrm.APNNameExtn.Length - 1)
            CnfgIOPrm.APNNameExtn = CharConfig


            CharConfig = StrToChr(MskdTxtBx_Cnfg_ApnUsrNm.Text)
            ReDim Preserve CharConfig(CnfgCommPrm.APNUserName.Length - 1)
            CnfgCommPrm.APNUserName = CharConfig


            CharConfig = StrToChr(MskdTxtBx_Cnfg_ApnUsrPsw.Text)
            ReDim Preserve CharConfig(CnfgCommPrm.APNPassword.Length - 1)
            CnfgCommPrm.APNPassword = CharConfig


            CharConfig = StrToChr(MskdTxtBx_Cnfg_DnsIpCnfrm.Text)
            ReDim Preserve CharConfig(CnfgInStr4Prm.DNSIpConfAddress.Length - 1)
            CnfgInStr4Prm.DNSIpConfAddress = CharConfig

            ' Hasil convert ke bentuk stream of ASCII Code
            tmpMsgN1N2N3Byte = StrToChr(MskdTxtBx_Cnfg_DnsDmnNm.Text)
            ' The DNS domain name is split the same way as the APN. The first DNSDomainName.Length
            ' bytes go to CnfgInStr4Prm, and the rest go to CnfgCommPrm.DNSDomainNameExtn.
            ReDim Preserve tmpMsgN1N2N3Byte(CnfgInStr4Prm.DNSDomainName.Length + CnfgCommPrm.DNSDomainNameExtn.Length - 1)

            ' Copy ASCII Code ke structure DNSDomainName
            ReDim Preserve CharConfig(CnfgInStr4Prm.DNSDomainName.Length - 1)
            ' Copies the leading part of the domain name. Text shorter than this field leaves zero
            ' bytes here and in the whole extension.
            For JJJ = 0 To (CnfgInStr4Prm.DNSDomainName.Length - 1)
                CharConfig(JJJ) = tmpMsgN1N2N3Byte(JJJ)
            Next
            ReDim Preserve CharConfig(CnfgInStr4Prm.DNSDomainName.Length - 1)
            CnfgInStr4Prm.DNSDomainName = CharConfig

            ' Copy ASCII Code ke structure DNSDomainNameExtn
            ReDim Preserve CharConfig(CnfgCommPrm.DNSDomainNameExtn.Length - 1)
            For JJJ = 0 To (CnfgCommPrm.DNSDomainNameExtn.Length - 1)
                ' The converted bytes were padded to DNSDomainName.Length + DNSDomainNameExtn.Length,
                ' so this index is always in range.
                CharConfig(JJJ) = tmpMsgN1N2N3Byte(CnfgInStr4Prm.DNSDomainName.Length + JJJ)
            Next
            ReDim Preserve CharConfig(CnfgCommPrm.DNSDomainNameExtn.Length - 1)
            ' The extension is stored in CnfgCommPrm, while the main part is stored in
            ' CnfgInStr4Prm.
            CnfgCommPrm.DNSDomainNameExtn = CharConfig


            ' Membership address, ping address and the remaining single-field texts use the
            ' pad-or-cut pattern with no split.
            CharConfig = StrToChr(MskdTxtBx_Cnfg_DnsMmbrs.Text)
            ReDim Preserve CharConfig(CnfgInStr4Prm.DNSMmbrshpAddress.Length - 1)
            CnfgInStr4Prm.DNSMmbrshpAddress = CharConfig

            CharConfig = StrToChr(MskdTxtBx_Cnfg_PingAddr.Text)
            ReDim Preserve CharConfig(CnfgCommPrm.PingAddress.Length - 1)
            CnfgCommPrm.PingAddress = CharConfig

            CharConfig = StrToChr(MskdTxtBx_Cnfg_DnsUsrNm.Text)
            ' Cuts or pads the DNS user name to exactly 10 bytes, so that the fixed colon position
            ' at index 10 holds.
            ReDim Preserve CharConfig(9)
            ' The user name and password share one buffer laid out as 10 name bytes, ":" at index
            ' 10, then 10 password bytes at 11 to 20. Each converted text is padded with zero
            ' bytes or cut to 10 bytes.
            For JJ = 0 To 9
                ' Writes into the existing DNSUsrNmPassWord array in place instead of replacing
                ' it. That array must already have at least 21 elements, or indexing throws.
                CnfgInStr4Prm.DNSUsrNmPassWord(JJ) = CharConfig(JJ)
            Next
            ' Asc(":") is 58, so byte 58 separates the name from the password.
            CnfgInStr4Prm.DNSUsrNmPassWord(10) = CByte(Asc(":"))

            CharConfig = StrToChr(MskdTxtBx_Cnfg_DnsUsrPsw.Text)
            ReDim Preserve CharConfig(9)
            For JJ = 0 To 9
                ' Index 11 + JJ covers positions 11 through 20, which places the password right
                ' after the separator.
                CnfgInStr4Prm.DNSUsrNmPassWord(11 + JJ) = CharConfig(JJ)
            Next

            ' The two server addresses share one pattern but have separate fields and lengths.
            CharConfig = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr1.Text)
            ReDim Preserve CharConfig(CnfgPrgPrm.RbwSrvrAddr1.Length - 1)
            CnfgPrgPrm.RbwSrvrAddr1 = CharConfig

            CharConfig = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr2.Text)
            ReDim Preserve CharConfig(CnfgPrgPrm.RbwSrvrAddr2.Length - 1)
            CnfgPrgPrm.RbwSrvrAddr2 = CharConfig

            ' Wi-Fi SSID and password go to CnfgExtrPrm, each padded or cut to its own length.
            CharConfig = StrToChr(MskdTxtBx_Cnfg_SSID.Text)
            ReDim Preserve CharConfig(CnfgExtrPrm.WifiSSID.Length - 1)
            CnfgExtrPrm.WifiSSID = CharConfig

            CharConfig = StrToChr(MskdTxtBx_Cnfg_WifiPass.Text)
            ReDim Preserve CharConfig(CnfgExtrPrm.WifiPassword.Length - 1)
            CnfgExtrPrm.WifiPassword = CharConfig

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


            ' Annunciator address octets are stored in the same order as the other addresses.
            CnfgCommPrm.AnnunciatorIP(0) = NumUpDwn_Cnfg_AnnIpOct1.Value
            CnfgCommPrm.AnnunciatorIP(1) = NumUpDwn_Cnfg_AnnIpOct2.Value
            CnfgCommPrm.AnnunciatorIP(2) = NumUpDwn_Cnfg_AnnIpOct3.Value
            CnfgCommPrm.AnnunciatorIP(3) = NumUpDwn_Cnfg_AnnIpOct4.Value


            ' Each email address has separate a and b fields filled from separate text boxes.
            ' Unlike the APN, one text is never split across both fields.
            CharConfig = StrToChr(MskdTxtBx_Cnfg_EMailAdr1a.Text)
            ReDim Preserve CharConfig(CnfgIOPrm.EMailAddress1a.Length - 1)
            CnfgIOPrm.EMailAddress1a = CharConfig

            CharConfig = StrToChr(MskdTxtBx_Cnfg_EMailAdr1b.Text)
            ReDim Preserve CharConfig(CnfgIOPrm.EMailAddress1b.Length - 1)
            CnfgIOPrm.EMailAddress1b = CharConfig

            CharConfig = StrToChr(MskdTxtBx_Cnfg_EMailAdr2a.Text)
            ' The second and third email addresses are stored in CnfgExtrPrm, while the first is
            ' stored in CnfgIOPrm.
            ReDim Preserve CharConfig(CnfgExtrPrm.EMailAddress2a.Length - 1)
            CnfgExtrPrm.EMailAddress2a = CharConfig

            CharConfig = StrToChr(MskdTxtBx_Cnfg_EMailAdr2b.Text)
            ReDim Preserve CharConfig(CnfgExtrPrm.EMailAddress2b.Length - 1)
            CnfgExtrPrm.EMailAddress2b = CharConfig

            CharConfig = StrToChr(MskdTxtBx_Cnfg_EMailAdr3a.Text)
            ReDim Preserve CharConfig(CnfgExtrPrm.EMailAddress3a.Length - 1)
            CnfgExtrPrm.EMailAddress3a = CharConfig

            CharConfig = StrToChr(MskdTxtBx_Cnfg_EMailAdr3b.Text)
            ReDim Preserve CharConfig(CnfgExtrPrm.EMailAddress3b.Length - 1)
            CnfgExtrPrm.EMailAddress3b = CharConfig

            ' Server names, account name and password are stored in CnfgElcPrm, each padded or cut
            ' to its field length.
            CharConfig = StrToChr(MskdTxtBx_Cnfg_EMailServer1.Text)
            ReDim Preserve CharConfig(CnfgElcPrm.EMailServerName1.Length - 1)
            CnfgElcPrm.EMailServerName1 = CharConfig

            CharConfig = StrToChr(MskdTxtBx_Cnfg_EMailServer2.Text)
            ReDim Preserve CharConfig(CnfgElcPrm.EMailServerName2.Length - 1)
            CnfgElcPrm.EMailServerName2 = CharConfig


            CharConfig = StrToChr(MskdTxtBx_Cnfg_EMailAccnt.Text)
            ReDim Preserve CharConfig(CnfgElcPrm.EMailAccntName.Length - 1)
            CnfgElcPrm.EMailAccntName = CharConfig

            CharConfig = StrToChr(MskdTxtBx_Cnfg_EMailPswrd.Text)
            ReDim Preserve CharConfig(CnfgElcPrm.EMailPswrd.Length - 1)
            CnfgElcPrm.EMailPswrd = CharConfig

        Catch ex As Exception
            ' The exception is caught and shown only when SysErrPopup is set. Otherwise it is
            ' silent, and the caller cannot tell that later fields were never written.
            If (SysErrPopup) Then MsgBox("GetPageCommConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

#End Region
#End Region

End Class
End Namespace
