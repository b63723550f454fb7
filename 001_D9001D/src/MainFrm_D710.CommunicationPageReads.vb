' Copies what the operator has entered on the configuration tab into the shared configuration
' records. GetPageCommConfig writes combo indexes and numeric values into SRegParam slots, scaled
' coordinates into DRegParam, check boxes into bits of BitParam(0), and text boxes into
' fixed-length byte fields spread over several records. A text longer than one field is split
' across two records, so both parts must be read back together to rebuild it. An exception ends
' the copy where it happens and is swallowed, so fields before that point hold the new values and
' the rest keep their old ones.
Imports System.Runtime.InteropServices
Imports System.IO.Ports
Imports System.Math
Imports DK_MultiControls.AxisCntrl

Imports D9001D.ComConstants_D710
Imports D9001D.CommandConstants_D710
Imports D9001D.ComTypes_D710
Imports D9001D.Constants_D710
Imports D9001D.FileStreams_D710
Imports D9001D.GlobalData_D710
Imports D9001D.SharedConstantsAndTypes
Imports D9001D.SharedFunctions
Imports D9001D.Strctrs_D710
Imports D9001D.ConfigStrctr
Imports D9001D.GlobalHelpersModule
Imports D9001D.CustomControls.FltGrpCstmCntrls


Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form



#Region " TAB PAGE : CONFIGURATION   ( Was Previously TABPAGE 2 )"


    ''' <summary>
    ''' Returns nothing; its result is the set of record fields it overwrites, read from the
    ''' controls in page order.
    ''' </summary>
    Private Sub GetPageCommConfig()

        Dim bwCnfg As UShort
        Dim kk As Integer
        ' U8Ds holds the padded bytes of the current text, and U8Dots receives one slice when a
        ' text is split between two fields.
        Dim U8Dots() As Byte
        Dim U8Ds() As Byte

        Try


            ' *************************************  CONFIGURATION PAGE 
            ' _______ SREG
            CnfgPrgPrm.SRegParam(9) = CmbBx_Cnfg_MdmSlct.SelectedIndex
            CnfgPrgPrm.SRegParam(10) = CmbBx_Cnfg_MdmBaud.SelectedIndex


            ' NumericUpDown.Value is a Decimal and is converted to the slot's element type on
            ' assignment.
            CnfgPrgPrm.SRegParam(12) = NumUpDwn_Cnfg_WebRfrsh.Value
            CnfgPrgPrm.SRegParam(13) = NumUpDwn_Cnfg_ModBusAdr.Value
            CnfgPrgPrm.SRegParam(14) = CmbBx_Cnfg_Rs485_Baud.SelectedIndex


            ' _____________________________________________ Page 7 : Next 11
            CnfgPrgPrm.SRegParam(45) = NumUpDwn_Cnfg_RbwSrvrPort1.Value
            ' Between 9 and 55, slots 11, 15 to 44 and 47 to 50 are not written here and keep
            ' whatever they already held.
            CnfgPrgPrm.SRegParam(46) = NumUpDwn_Cnfg_RbwSrvrPort2.Value

            CnfgPrgPrm.SRegParam(51) = NumUpDwn_Cnfg_RbwRfrsh.Value             'Refresh Rate Ribbon Server
            CnfgPrgPrm.SRegParam(52) = NumUpDwn_Cnfg_WebSrvrPort.Value
            CnfgPrgPrm.SRegParam(53) = NumUpDwn_Cnfg_ModBusTcpPort.Value
            CnfgPrgPrm.SRegParam(54) = NumUpDwn_Cnfg_SmtpPort.Value
            CnfgPrgPrm.SRegParam(55) = NumUpDwn_Cnfg_PingPeriod.Value           'Ping Period

            ' ______ DREG
            Dim DplACnv As Decimal, DplAUI As UInt32
            ' Coordinates are stored as millionths of a degree in 32-bit slots, so 12.345678
            ' becomes 12345678.
            DplACnv = NmUpDown_Latitude.Value

            If DplACnv < 0 Then
                ' For a negative value, CInt rounds the scaled value, one is subtracted and the
                ' result is masked to 32 bits. For -1.5 this gives -1500001, stored as 4293467295,
                ' which is the bit inversion of 1500000.
                DplAUI = CUInt((-1L + CInt(DplACnv * 1000000)) And &HFFFFFFFFL)
            Else
                DplAUI = CUInt(DplACnv * 1000000)
            End If
            CnfgPrgPrm.DRegParam(0) = DplAUI

            Dim DplBCnv As Decimal, DplBUI As UInt32
            DplBCnv = NmUpDown_Longitude.Value

            ' Longitude uses the same scaling and negative encoding as latitude. For example,
            ' -0.000001 scales to -1, becomes -2, and is stored as 4294967294.
            If DplBCnv < 0 Then
                DplBUI = CUInt((-1L + CInt(DplBCnv * 1000000)) And &HFFFFFFFFL)
            Else
                DplBUI = CUInt(DplBCnv * 1000000)
            End If

            CnfgPrgPrm.DRegParam(1) = DplBUI

            ' _____________ BitParams()
            bwCnfg = CnfgPrgPrm.BitParam(0)
            ' The word is read first, so any bits not driven by these six check boxes keep their
            ' values. Each box sets its bit when checked and clears it otherwise.
            If ChckBx_Cnfg_GprsEnb.Checked Then bwCnfg = bwCnfg Or BSET(6) Else bwCnfg = bwCnfg And BCLR(6)
            If ChckBx_Cnfg_SmsEnb.Checked Then bwCnfg = bwCnfg Or BSET(5) Else bwCnfg = bwCnfg And BCLR(5)
            If ChckBx_Cnfg_SmsOnMnChng.Checked Then bwCnfg = bwCnfg Or BSET(14) Else bwCnfg = bwCnfg And BCLR(14)

            If ChckBx_Cnfg_EthrntEnb.Checked Then bwCnfg = bwCnfg Or BSET(8) Else bwCnfg = bwCnfg And BCLR(8)
            If ChckBx_Cnfg_Rs485Enb.Checked Then bwCnfg = bwCnfg Or BSET(7) Else bwCnfg = bwCnfg And BCLR(7)

            If ChckBx_Cnfg_AnctrMd.Checked Then bwCnfg = bwCnfg Or BSET(1) Else bwCnfg = bwCnfg And BCLR(1)
            ' The word is written back only after all six bits are settled.
            CnfgPrgPrm.BitParam(0) = bwCnfg


            ' _____________________________________ String Params 
            U8Ds = StrToChr(MskdTxtBx_Cnfg_EngSrlNum.Text)
            ' ReDim Preserve forces the bytes to the field's own length. Shorter text is padded
            ' with zero bytes and longer text is cut off. For a 20-byte field, an 8-byte result
            ' leaves bytes 8 to 19 at zero.
            ReDim Preserve U8Ds(CnfgCommPrm.EngineSerialNo.Length - 1)
            ' The padded array is assigned to the field, so the field's length stays as it was.
            CnfgCommPrm.EngineSerialNo = U8Ds

            U8Ds = StrToChr(MskdTxtBx_Cnfg_SiteId.Text)
            ReDim Preserve U8Ds(CnfgCommPrm.EngineSiteID.Length - 1)
            CnfgCommPrm.EngineSiteID = U8Ds


            ' The four phone numbers and the service centre number each follow the same pad-or-cut
            ' pattern, sized to their own fields.
            U8Ds = CType(StrToChr(MskdTxtBx_Cnfg_MsgNum1.Text), Byte())
            ReDim Preserve U8Ds(CnfgCommPrm.PhoneNumber1.Length - 1)
            CnfgCommPrm.PhoneNumber1 = U8Ds

            U8Ds = StrToChr(MskdTxtBx_Cnfg_MsgNum2.Text)
            ReDim Preserve U8Ds(CnfgCommPrm.PhoneNumber2.Length - 1)
            CnfgCommPrm.PhoneNumber2 = U8Ds

            U8Ds = StrToChr(MskdTxtBx_Cnfg_MsgNum3.Text)
            ReDim Preserve U8Ds(CnfgCommPrm.PhoneNumber3.Length - 1)
            CnfgCommPrm.PhoneNumber3 = U8Ds

            U8Ds = StrToChr(MskdTxtBx_Cnfg_MsgNum4.Text)
            ReDim Preserve U8Ds(CnfgCommPrm.PhoneNumber4.Length - 1)
            CnfgCommPrm.PhoneNumber4 = U8Ds

            U8Ds = StrToChr(MskdTxtBx_Cnfg_MsgSrvcNum.Text)
            ReDim Preserve U8Ds(CnfgCommPrm.SMSServCenterNo.Length - 1)
            CnfgCommPrm.SMSServCenterNo = U8Ds

            U8Ds = StrToChr(MskdTxtBx_Cnfg_ApnNm.Text)      ' APN Access Pt Name 
            ' U8Ds is padded to the combined length before slicing, so both copy loops below can
            ' index it without running past its end, even when the APN text is empty.
            ReDim Preserve U8Ds(CnfgCommPrm.APNName.Length + CnfgIOPrm.APNNameExtn.Length - 1)

            ReDim U8Dots(CnfgCommPrm.APNName.Length - 1)
            For kk = 0 To CnfgCommPrm.APNName.Length - 1
                ' The first APNName.Length bytes go to the main record, and the remainder is
                ' handled below.
                U8Dots(kk) = U8Ds(kk)
            Next
            ReDim Preserve U8Dots(CnfgCommPrm.APNName.Length - 1)
            CnfgCommPrm.APNName = U8Dots

            ' The APN text continues into the extension field of a different record. Bytes from
            ' offset APNName.Length onward go here, so with a 30-byte APNName the text's byte 30
            ' becomes byte 0 of APNNameExtn. U8Ds is padded above to both lengths combined.
            ReDim U8Dots(CnfgIOPrm.APNNameExtn.Length - 1)
            For kk = 0 To CnfgIOPrm.APNNameExtn.Length - 1
                U8Dots(kk) = U8Ds(CnfgCommPrm.APNName.Length + kk)
            Next
            ReDim Preserve U8Dots(CnfgIOPrm.APNNameExtn.Length - 1)
            CnfgIOPrm.APNNameExtn = U8Dots


            U8Ds = StrToChr(MskdTxtBx_Cnfg_ApnUsrNm.Text) 'APN User Name
            ReDim Preserve U8Ds(CnfgCommPrm.APNUserName.Length - 1)
            CnfgCommPrm.APNUserName = U8Ds

            U8Ds = StrToChr(MskdTxtBx_Cnfg_ApnUsrPsw.Text) 'APN Password
            ReDim Preserve U8Ds(CnfgCommPrm.APNPassword.Length - 1)
            CnfgCommPrm.APNPassword = U8Ds

            U8Ds = StrToChr(MskdTxtBx_Cnfg_DnsIpCnfrm.Text)    'DNS IP Confirm
            ReDim Preserve U8Ds(CnfgInStr4Prm.DNSIpConfAddress.Length - 1)
            CnfgInStr4Prm.DNSIpConfAddress = U8Ds

            U8Ds = StrToChr(MskdTxtBx_Cnfg_DnsDmnNm.Text)      'DNS Real Domain Name
            ' The domain name is split the same way as the APN. Here the first part goes to
            ' CnfgInStr4Prm.
            ReDim Preserve U8Ds(CnfgInStr4Prm.DNSDomainName.Length + CnfgCommPrm.DNSDomainNameExtn.Length - 1)
            ReDim U8Dots(CnfgInStr4Prm.DNSDomainName.Length - 1)
            For kk = 0 To CnfgInStr4Prm.DNSDomainName.Length - 1
                U8Dots(kk) = U8Ds(kk)
            Next
            ReDim Preserve U8Dots(CnfgInStr4Prm.DNSDomainName.Length - 1)
            CnfgInStr4Prm.DNSDomainName = U8Dots

            ' --------------- Resume Spliting the Domain Name 
            ReDim U8Dots(CnfgCommPrm.DNSDomainNameExtn.Length - 1)
            ' Domain name bytes from offset DNSDomainName.Length onward go to the extension, which
            ' sits in CnfgCommPrm while the first part sits in CnfgInStr4Prm. U8Ds is padded above
            ' to both lengths combined.
            For kk = 0 To CnfgCommPrm.DNSDomainNameExtn.Length - 1
                U8Dots(kk) = U8Ds(CnfgInStr4Prm.DNSDomainName.Length + kk)
            Next
            ReDim Preserve U8Dots(CnfgCommPrm.DNSDomainNameExtn.Length - 1)
            CnfgCommPrm.DNSDomainNameExtn = U8Dots

            U8Ds = StrToChr(MskdTxtBx_Cnfg_DnsMmbrs.Text)      'DNS MemberShip
            ReDim Preserve U8Ds(CnfgInStr4Prm.DNSMmbrshpAddress.Length - 1)
            ' The membership and ping addresses are single-field texts, padded or cut to their own
            ' lengths.
            CnfgInStr4Prm.DNSMmbrshpAddress = U8Ds

            U8Ds = StrToChr(MskdTxtBx_Cnfg_PingAddr.Text)      ' Ping Address
            ReDim Preserve U8Ds(CnfgCommPrm.PingAddress.Length - 1)
            CnfgCommPrm.PingAddress = U8Ds

            U8Ds = StrToChr(MskdTxtBx_Cnfg_DnsUsrNm.Text)    'DNS User Name
            ' The user name fills exactly bytes 0 to 9 of the shared field. Shorter names are
            ' padded with zero bytes, and longer names are cut to 10.
            ReDim Preserve U8Ds(9)
            For kk = 0 To 9
                CnfgInStr4Prm.DNSUsrNmPassWord(kk) = U8Ds(kk)
            Next
            ' Index 10 gets the fixed value 58, between the two ten-byte parts. The field needs at
            ' least 21 elements, because the password loop writes up to index 20.
            CnfgInStr4Prm.DNSUsrNmPassWord(10) = 58
            U8Ds = CType(StrToChr(MskdTxtBx_Cnfg_DnsUsrPsw.Text), Byte())
            ' The password is padded or cut to 10 bytes, the same way as the name, and lands at
            ' indexes 11 to 20.
            ReDim Preserve U8Ds(9)
            For kk = 0 To 9
                CnfgInStr4Prm.DNSUsrNmPassWord(11 + kk) = U8Ds(kk)
            Next

            U8Ds = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr1.Text)   ' >>>> RIBBON SERVER
            ' Both server address texts are stored in CnfgPrgPrm, each sized to its own field.
            ReDim Preserve U8Ds(CnfgPrgPrm.RbwSrvrAddr1.Length - 1)
            CnfgPrgPrm.RbwSrvrAddr1 = U8Ds

            U8Ds = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr2.Text) ' >> RIBBON SERVER 2
            ReDim Preserve U8Ds(CnfgPrgPrm.RbwSrvrAddr2.Length - 1)
            CnfgPrgPrm.RbwSrvrAddr2 = U8Ds

            ' ========================== FRAME TCP/IP   **********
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

            CnfgCommPrm.AnnunciatorIP(0) = NumUpDwn_Cnfg_AnnIpOct1.Value
            CnfgCommPrm.AnnunciatorIP(1) = NumUpDwn_Cnfg_AnnIpOct2.Value
            CnfgCommPrm.AnnunciatorIP(2) = NumUpDwn_Cnfg_AnnIpOct3.Value
            CnfgCommPrm.AnnunciatorIP(3) = NumUpDwn_Cnfg_AnnIpOct4.Value

            U8Ds = StrToChr(MskdTxtBx_Cnfg_EMailAdr1a.Text)      ' Mail 1 
            ' Of the six mail addresses, the first two go to CnfgIOPrm and the last four to
            ' CnfgExtrPrm, each padded or cut to its own field.
            ReDim Preserve U8Ds(CnfgIOPrm.EMailAddress1a.Length - 1)
            CnfgIOPrm.EMailAddress1a = U8Ds

            U8Ds = StrToChr(MskdTxtBx_Cnfg_EMailAdr1b.Text)      ' Mail 2 
            ReDim Preserve U8Ds(CnfgIOPrm.EMailAddress1b.Length - 1)
            CnfgIOPrm.EMailAddress1b = U8Ds

            U8Ds = StrToChr(MskdTxtBx_Cnfg_EMailAdr2a.Text)      ' Mail 3 
            ReDim Preserve U8Ds(CnfgExtrPrm.EMailAddress2a.Length - 1)
            CnfgExtrPrm.EMailAddress2a = U8Ds

            U8Ds = StrToChr(MskdTxtBx_Cnfg_EMailAdr2b.Text)      ' Mail 4
            ReDim Preserve U8Ds(CnfgExtrPrm.EMailAddress2b.Length - 1)
            CnfgExtrPrm.EMailAddress2b = U8Ds

            U8Ds = StrToChr(MskdTxtBx_Cnfg_EMailAdr3a.Text)      ' Mail 5 
            ReDim Preserve U8Ds(CnfgExtrPrm.EMailAddress3a.Length - 1)
            CnfgExtrPrm.EMailAddress3a = U8Ds

            U8Ds = StrToChr(MskdTxtBx_Cnfg_EMailAdr3b.Text)      ' Mail 6
            ReDim Preserve U8Ds(CnfgExtrPrm.EMailAddress3b.Length - 1)
            CnfgExtrPrm.EMailAddress3b = U8Ds

            U8Ds = StrToChr(MskdTxtBx_Cnfg_EMailServer1.Text)    ' Mail 1 Server
            ReDim Preserve U8Ds(CnfgElcPrm.EMailServerName1.Length - 1)
            ' The mail server names, account name and password go to CnfgElcPrm with the same
            ' fixed-length handling.
            CnfgElcPrm.EMailServerName1 = U8Ds

            U8Ds = StrToChr(MskdTxtBx_Cnfg_EMailServer2.Text)  ' Mail 2 Server
            ReDim Preserve U8Ds(CnfgElcPrm.EMailServerName2.Length - 1)
            CnfgElcPrm.EMailServerName2 = U8Ds

            U8Ds = StrToChr(MskdTxtBx_Cnfg_EMailAccnt.Text)    ' Mail Server Account Name
            ReDim Preserve U8Ds(CnfgElcPrm.EMailAccntName.Length - 1)
            CnfgElcPrm.EMailAccntName = U8Ds

            U8Ds = StrToChr(MskdTxtBx_Cnfg_EMailPswrd.Text)    ' Mail Server Password
            ReDim Preserve U8Ds(CnfgElcPrm.EMailPswrd.Length - 1)
            ' If any step above throws, for example an index past a field's end, the empty Catch
            ' below drops the error and the remaining fields are left as before.
            CnfgElcPrm.EMailPswrd = U8Ds

        Catch ex As Exception
        End Try
        ' ================End================  Get  CONFIGURATION PAGE 
    End Sub

#End Region





End Class

End Namespace
