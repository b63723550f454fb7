' Copies the values of two configuration pages of the form into shared in-memory parameter tables
' (CnfgPrgPrm, CnfgCommPrm, CnfgIOPrm, CnfgInStr1Prm, CnfgInStr4Prm, CnfgExtrPrm, CnfgElcPrm).
' GetPageCommConfig handles the communication page, and GetPageStdInConfig handles digital inputs
' 01-06. Each text box is turned into a byte array with StrToChr and then padded with zero bytes
' or cut to the length the destination array already has. Those tables must therefore be allocated
' before either method runs, and their array lengths fix each field's width. Some long texts are
' split across two tables, and some settings are packed into bit flags or scaled integers.
Imports Microsoft.VisualBasic
Imports System.Security.Permissions
Imports System.Drawing.Printing
Imports System.IO.Ports

Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

#Region "Convert Page Configuration"

    ''' <summary>
    ''' Copies the communication page controls into the parameter tables. Any exception ends the
    ''' method and is shown. Fields assigned before the failing step keep their new values, and
    ''' fields after it keep their old ones.
    ''' </summary>
    Private Sub GetPageCommConfig()
        Try
#Region "Com Page Configuration"

            ' SelectedIndex is stored as a raw list position, so the order of items in each combo
            ' box defines the code written here. Reordering a list changes the stored values.
            CnfgPrgPrm.SRegParam(9) = CmbBx_Cnfg_MdmSlct.SelectedIndex
            CnfgPrgPrm.SRegParam(10) = CmbBx_Cnfg_MdmBaud.SelectedIndex
            ' NumericUpDown.Value is a Decimal, and it is narrowed to the element type of
            ' SRegParam on assignment.
            CnfgPrgPrm.SRegParam(12) = NumUpDwn_Cnfg_WebRfrsh.Value
            CnfgPrgPrm.SRegParam(13) = NumUpDwn_Cnfg_ModBusAdr.Value
            CnfgPrgPrm.SRegParam(14) = CmbBx_Cnfg_Rs485_Baud.SelectedIndex
            ' Ports and refresh periods come from NumericUpDown controls. Their range is set by
            ' each control's Minimum and Maximum and is not checked here.
            CnfgPrgPrm.SRegParam(45) = NumUpDwn_Cnfg_RbwSrvrPort1.Value
            CnfgPrgPrm.SRegParam(46) = NumUpDwn_Cnfg_RbwSrvrPort2.Value
            CnfgPrgPrm.SRegParam(51) = NumUpDwn_Cnfg_RbwRfrsh.Value
            CnfgPrgPrm.SRegParam(52) = NumUpDwn_Cnfg_WebSrvrPort.Value
            CnfgPrgPrm.SRegParam(53) = NumUpDwn_Cnfg_ModBusTcpPort.Value
            CnfgPrgPrm.SRegParam(54) = NumUpDwn_Cnfg_SmtpPort.Value
            CnfgPrgPrm.SRegParam(55) = NumUpDwn_Cnfg_PingPeriod.Value

            ' Both coordinates are stored as millionths of a degree in DRegParam(0) and
            ' DRegParam(1), as 32-bit unsigned values.
            Dim LatitudeDec As Decimal = NmUpDown_Latitude.Value
            Dim LongitudeDec As Decimal = NmUpDown_Longitude.Value
            Dim LatitudeUI As UInt32
            Dim LongitudeUI As UInt32

            ' A negative value is scaled, rounded to Int32 by CInt, reduced by one and masked to
            ' the low 32 bits. For example, -12.5 gives -12500000, then -12500001, which masks to
            ' 4282467295. If the scaled magnitude does not fit in Int32, CInt throws
            ' OverflowException, and the method ends through the Catch with DRegParam unchanged.
            If (LatitudeDec < 0) Then
                LatitudeUI = CUInt((-1L + CInt(LatitudeDec * 1000000)) And &HFFFFFFFFL)
            Else
                ' For a positive value, 45.123456 gives 45123456 directly, and CUInt rounds any
                ' remaining fraction to the nearest integer.
                LatitudeUI = CUInt(LatitudeDec * 1000000)
            End If
            CnfgPrgPrm.DRegParam(0) = LatitudeUI

            ' Longitude uses the same scaling and the same negative encoding as latitude.
            If (LongitudeDec < 0) Then
                LongitudeUI = CUInt((-1L + CInt(LongitudeDec * 1000000)) And &HFFFFFFFFL)
            Else
                LongitudeUI = CUInt(LongitudeDec * 1000000)
            End If
            CnfgPrgPrm.DRegParam(1) = LongitudeUI

            ' TempWorkBit starts from the stored word, not from zero, so bits that no check box
            ' below touches keep their old values in the word written back.
            Dim TempWorkBit As UInt16 = CnfgPrgPrm.BitParam(0)

            ' Each check box drives one bit of BitParam(0): bits 6, 5, 14, 8, 7 and 1, in that
            ' order. Changing an index here changes which flag the stored word reports.
            If (ChckBx_Cnfg_GprsEnb.Checked) Then                   ' GPRS_ENABLE
                TempWorkBit = TempWorkBit Or BSET(6)
            Else
                TempWorkBit = TempWorkBit And BCLR(6)
            End If

            If (ChckBx_Cnfg_SmsEnb.Checked) Then                    ' SMS_ENABLE
                TempWorkBit = TempWorkBit Or BSET(5)
            Else
                TempWorkBit = TempWorkBit And BCLR(5)
            End If

            If (ChckBx_Cnfg_SmsOnMnChng.Checked) Then               ' SND_SMS_ON_MAIN_CHG
                TempWorkBit = TempWorkBit Or BSET(14)
            Else
                TempWorkBit = TempWorkBit And BCLR(14)
            End If

            If (ChckBx_Cnfg_EthrntEnb.Checked) Then                 ' ETHRNET_UDP_ENABLE
                TempWorkBit = TempWorkBit Or BSET(8)
            Else
                TempWorkBit = TempWorkBit And BCLR(8)
            End If

            If (ChckBx_Cnfg_Rs485Enb.Checked) Then                  ' MODBUS SLAVE
                TempWorkBit = TempWorkBit Or BSET(7)
            Else
                TempWorkBit = TempWorkBit And BCLR(7)
            End If

            If (ChckBx_Cnfg_AnctrMd.Checked) Then                   ' ANCTOR ENABLE
                TempWorkBit = TempWorkBit Or BSET(1)
            Else
                TempWorkBit = TempWorkBit And BCLR(1)
            End If
            ' The word is written once, after all six flags are applied, so a failure before this
            ' line leaves BitParam(0) as it was.
            CnfgPrgPrm.BitParam(0) = TempWorkBit

            Dim TempStrArray As Byte()
            Dim TempPhnArray As Byte()

            ' StrToChr returns a byte array of whatever length it produces. ReDim Preserve then
            ' pads it with zero bytes or truncates it to the destination's current length, so text
            ' longer than the field is cut without warning.
            TempStrArray = StrToChr(MskdTxtBx_Cnfg_EngSrlNum.Text)
            ReDim Preserve TempStrArray(CnfgCommPrm.EngineSerialNo.Length - 1)
            ' The field receives the new array and not a copy into the old one. Its length stays
            ' the same only because of the ReDim above.
            CnfgCommPrm.EngineSerialNo = TempStrArray

            TempStrArray = StrToChr(MskdTxtBx_Cnfg_SiteId.Text)
            ReDim Preserve TempStrArray(CnfgCommPrm.EngineSiteID.Length - 1)
            CnfgCommPrm.EngineSiteID = TempStrArray

            TempStrArray = StrToChr(MskdTxtBx_Cnfg_MsgNum1.Text)
            ReDim Preserve TempStrArray(CnfgCommPrm.PhoneNumber1.Length - 1)
            CnfgCommPrm.PhoneNumber1 = TempStrArray

            TempStrArray = StrToChr(MskdTxtBx_Cnfg_MsgNum2.Text)
            ReDim Preserve TempStrArray(CnfgCommPrm.PhoneNumber2.Length - 1)
            CnfgCommPrm.PhoneNumber2 = TempStrArray

            TempStrArray = StrToChr(MskdTxtBx_Cnfg_MsgNum3.Text)
            ReDim Preserve TempStrArray(CnfgCommPrm.PhoneNumber3.Length - 1)
            CnfgCommPrm.PhoneNumber3 = TempStrArray

            TempStrArray = StrToChr(MskdTxtBx_Cnfg_MsgNum4.Text)
            ReDim Preserve TempStrArray(CnfgCommPrm.PhoneNumber4.Length - 1)
            CnfgCommPrm.PhoneNumber4 = TempStrArray

            TempStrArray = StrToChr(MskdTxtBx_Cnfg_MsgSrvcNum.Text)
            ReDim Preserve TempStrArray(CnfgCommPrm.SMSServCenterNo.Length - 1)
            CnfgCommPrm.SMSServCenterNo = TempStrArray

            ' The APN text is split across two fields: the first APNName.Length bytes go to
            ' APNName, and the next APNNameExtn.Length bytes go to CnfgIOPrm.APNNameExtn. The text
            ' is padded to the sum of both lengths.
            TempStrArray = StrToChr(MskdTxtBx_Cnfg_ApnNm.Text)
            ' Worked case with APNName of 20 bytes and APNNameExtn of 12 bytes: a 25-byte result
            ' is padded to 32 bytes. Bytes 0-19 go to APNName, and bytes 20-24 plus seven zero
            ' bytes go to the extension. A shorter text leaves the extension all zero bytes.
            ReDim Preserve TempStrArray(CnfgCommPrm.APNName.Length + CnfgIOPrm.APNNameExtn.Length - 1)
            ' ReDim without Preserve creates a new zero-filled array, so APNName is replaced and
            ' not overwritten in place.
            ReDim TempPhnArray(CnfgCommPrm.APNName.Length - 1)
            For k As Int32 = 0 To (CnfgCommPrm.APNName.Length - 1)
                TempPhnArray(k) = TempStrArray(k)
            Next
            ReDim Preserve TempPhnArray(CnfgCommPrm.APNName.Length - 1)
            CnfgCommPrm.APNName = TempPhnArray

            ReDim TempPhnArray(CnfgIOPrm.APNNameExtn.Length - 1)
            For k As Int32 = 0 To (CnfgIOPrm.APNNameExtn.Length - 1)
                ' The array assigned to APNName above has the same length as before, so this
                ' offset starts exactly where the first copy loop stopped.
                TempPhnArray(k) = TempStrArray(CnfgCommPrm.APNName.Length + k)
            Next
            ReDim Preserve TempPhnArray(CnfgIOPrm.APNNameExtn.Length - 1)
            CnfgIOPrm.APNNameExtn = TempPhnArray

            TempStrArray = StrToChr(MskdTxtBx_Cnfg_ApnUsrNm.Text)
            ReDim Preserve TempStrArray(CnfgCommPrm.APNUserName.Length - 1)
            CnfgCommPrm.APNUserName = TempStrArray

            TempStrArray = StrToChr(MskdTxtBx_Cnfg_ApnUsrPsw.Text)
            ReDim Preserve TempStrArray(CnfgCommPrm.APNPassword.Length - 1)
            CnfgCommPrm.APNPassword = TempStrArray

            ' The DNS confirmation address is a single field in CnfgInStr4Prm and follows the
            ' plain pad-or-cut rule.
            TempStrArray = StrToChr(MskdTxtBx_Cnfg_DnsIpCnfrm.Text)
            ReDim Preserve TempStrArray(CnfgInStr4Prm.DNSIpConfAddress.Length - 1)
            CnfgInStr4Prm.DNSIpConfAddress = TempStrArray
            ' The domain name is split like the APN. The first DNSDomainName.Length bytes go to
            ' CnfgInStr4Prm, and the remainder goes to CnfgCommPrm.DNSDomainNameExtn. The text
            ' is padded to the sum of both lengths.
            TempStrArray = StrToChr(MskdTxtBx_Cnfg_DnsDmnNm.Text)
            ' Worked case with DNSDomainName of 30 entries and an extension of 20: a 35-byte
            ' result fills all 30 entries of the first part. The extension gets 5 bytes followed
            ' by 15 zero bytes.
            ReDim Preserve TempStrArray(CnfgInStr4Prm.DNSDomainName.Length + CnfgCommPrm.DNSDomainNameExtn.Length - 1)

            ReDim TempPhnArray(CnfgInStr4Prm.DNSDomainName.Length - 1)
            For k As Int32 = 0 To (CnfgInStr4Prm.DNSDomainName.Length - 1)
                TempPhnArray(k) = TempStrArray(k)
            Next
            ReDim Preserve TempPhnArray(CnfgInStr4Prm.DNSDomainName.Length - 1)
            CnfgInStr4Prm.DNSDomainName = TempPhnArray

            ReDim TempPhnArray(CnfgCommPrm.DNSDomainNameExtn.Length - 1)
            For k As Int32 = 0 To (CnfgCommPrm.DNSDomainNameExtn.Length - 1)
                ' The offset relies on CnfgInStr4Prm.DNSDomainName keeping its length after the
                ' assignment above, as with the APN split.
                TempPhnArray(k) = TempStrArray(CnfgInStr4Prm.DNSDomainName.Length + k)
            Next
            ReDim Preserve TempPhnArray(CnfgCommPrm.DNSDomainNameExtn.Length - 1)
            CnfgCommPrm.DNSDomainNameExtn = TempPhnArray

            TempStrArray = StrToChr(MskdTxtBx_Cnfg_DnsMmbrs.Text)
            ReDim Preserve TempStrArray(CnfgInStr4Prm.DNSMmbrshpAddress.Length - 1)
            CnfgInStr4Prm.DNSMmbrshpAddress = TempStrArray

            TempStrArray = StrToChr(MskdTxtBx_Cnfg_PingAddr.Text)
            ReDim Preserve TempStrArray(CnfgCommPrm.PingAddress.Length - 1)
            CnfgCommPrm.PingAddress = TempStrArray

            ' Fixed 21-byte layout: bytes 0-9 hold the user name, byte 10 holds the constant 58,
            ' and bytes 11-20 hold the password. Each text is padded or cut to 10 bytes.
            TempStrArray = StrToChr(MskdTxtBx_Cnfg_DnsUsrNm.Text)
            ' An upper bound of 9 gives exactly 10 bytes, so the copy loop below cannot read past
            ' the array, and a longer user name is cut to 10.
            ReDim Preserve TempStrArray(9)
            For k As Int32 = 0 To 9
                CnfgInStr4Prm.DNSUsrNmPassWord(k) = TempStrArray(k)       ' MSKDTXTBX_CNFG_DNSUSRNM
            Next
            CnfgInStr4Prm.DNSUsrNmPassWord(10) = 58

            TempStrArray = StrToChr(MskdTxtBx_Cnfg_DnsUsrPsw.Text)
            ReDim Preserve TempStrArray(9)
            For k As Int32 = 0 To 9
                ' DNSUsrNmPassWord must already hold at least 21 entries. These writes change the
                ' existing array in place, unlike the fields above, which are replaced by new
                ' arrays.
                CnfgInStr4Prm.DNSUsrNmPassWord(11 + k) = TempStrArray(k)  ' MSKDTXTBX_CNFG_DNSUSRPSW
            Next

            ' Both server addresses live in CnfgPrgPrm, next to their port numbers set at the top
            ' of the method, and use the same pad-or-cut rule.
            TempStrArray = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr1.Text)
            ReDim Preserve TempStrArray(CnfgPrgPrm.RbwSrvrAddr1.Length - 1)
            CnfgPrgPrm.RbwSrvrAddr1 = TempStrArray

            TempStrArray = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr2.Text)
            ReDim Preserve TempStrArray(CnfgPrgPrm.RbwSrvrAddr2.Length - 1)
            CnfgPrgPrm.RbwSrvrAddr2 = TempStrArray

            ' The Wi-Fi SSID and password go to CnfgExtrPrm, and a password longer than the field
            ' is cut without warning.
            TempStrArray = StrToChr(MskdTxtBx_Cnfg_SSID.Text)
            ReDim Preserve TempStrArray(CnfgExtrPrm.WifiSSID.Length - 1)
            CnfgExtrPrm.WifiSSID = TempStrArray

            TempStrArray = StrToChr(MskdTxtBx_Cnfg_WifiPass.Text)
            ReDim Preserve TempStrArray(CnfgExtrPrm.WifiPassword.Length - 1)
            CnfgExtrPrm.WifiPassword = TempStrArray

            ' Each octet is a NumericUpDown Decimal narrowed to the array's element type. Entries
            ' 0-3 of every address come from the Oct1 to Oct4 controls in order.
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

            ' The e-mail addresses are spread over CnfgIOPrm and CnfgExtrPrm, and the server and
            ' account fields sit in CnfgElcPrm. Each field's width is the length already allocated
            ' in its table.
            TempStrArray = StrToChr(MskdTxtBx_Cnfg_EMailAdr1a.Text)
            ReDim Preserve TempStrArray(CnfgIOPrm.EMailAddress1a.Length - 1)
            CnfgIOPrm.EMailAddress1a = TempStrArray

            TempStrArray = StrToChr(MskdTxtBx_Cnfg_EMailAdr1b.Text)
            ReDim Preserve TempStrArray(CnfgIOPrm.EMailAddress1b.Length - 1)
            CnfgIOPrm.EMailAddress1b = TempStrArray

            TempStrArray = StrToChr(MskdTxtBx_Cnfg_EMailAdr2a.Text)
            ReDim Preserve TempStrArray(CnfgExtrPrm.EMailAddress2a.Length - 1)
            CnfgExtrPrm.EMailAddress2a = TempStrArray

            TempStrArray = StrToChr(MskdTxtBx_Cnfg_EMailAdr2b.Text)
            ReDim Preserve TempStrArray(CnfgExtrPrm.EMailAddress2b.Length - 1)
            CnfgExtrPrm.EMailAddress2b = TempStrArray

            TempStrArray = StrToChr(MskdTxtBx_Cnfg_EMailAdr3a.Text)
            ReDim Preserve TempStrArray(CnfgExtrPrm.EMailAddress3a.Length - 1)
            CnfgExtrPrm.EMailAddress3a = TempStrArray

            TempStrArray = StrToChr(MskdTxtBx_Cnfg_EMailAdr3b.Text)
            ReDim Preserve TempStrArray(CnfgExtrPrm.EMailAddress3b.Length - 1)
            CnfgExtrPrm.EMailAddress3b = TempStrArray

            TempStrArray = StrToChr(MskdTxtBx_Cnfg_EMailServer1.Text)
            ReDim Preserve TempStrArray(CnfgElcPrm.EMailServerName1.Length - 1)
            CnfgElcPrm.EMailServerName1 = TempStrArray

            TempStrArray = StrToChr(MskdTxtBx_Cnfg_EMailServer2.Text)
            ReDim Preserve TempStrArray(CnfgElcPrm.EMailServerName2.Length - 1)
            CnfgElcPrm.EMailServerName2 = TempStrArray

            TempStrArray = StrToChr(MskdTxtBx_Cnfg_EMailAccnt.Text)
            ReDim Preserve TempStrArray(CnfgElcPrm.EMailAccntName.Length - 1)
            CnfgElcPrm.EMailAccntName = TempStrArray

            TempStrArray = StrToChr(MskdTxtBx_Cnfg_EMailPswrd.Text)
            ReDim Preserve TempStrArray(CnfgElcPrm.EMailPswrd.Length - 1)
            CnfgElcPrm.EMailPswrd = TempStrArray

#End Region
        Catch ex As Exception
            ' Only the first failure is reported. The method name prefix tells this message apart
            ' from other configuration messages.
            MsgBox("GetPageCommConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

#End Region

#Region "Convert Page Stadard Input Configuration"

    ''' <summary>
    ''' Copies the settings of digital inputs 01-06 into CnfgIOPrm.DigINParam(0-5).
    ''' RevParseInputData packs each input's seven combo indices into one UInt16. An exception
    ''' ends the method silently and leaves later inputs unchanged.
    ''' </summary>
    Private Sub GetPageStdInConfig()
        Try
            ' StructData is reused for all six inputs, and all seven fields set here are
            ' overwritten before each RevParseInputData call, so values from one input do not
            ' carry into the next.
            Dim StructData As INDataPars
            Dim tempValue As UInt16
            Dim TempStrArray As Byte()

            StructData.InpFunc = CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex
            StructData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN01.SelectedIndex
            StructData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN01.SelectedIndex
            StructData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN01.SelectedIndex
            StructData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN01.SelectedIndex
            StructData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN01.SelectedIndex
            StructData.InpDly = CmbBx_Cnfg_IDly_DigIN01.SelectedIndex
            ' RevParseInputData packs the seven combo indices into the single UInt16 stored for
            ' this input. A SelectedIndex of -1 from an empty combo box is passed in as it stands.
            tempValue = RevParseInputData(StructData)
            CnfgIOPrm.DigINParam(0) = tempValue
            ' The label text is copied only when the function index is 0. For any other function,
            ' the stored label keeps its previous bytes.
            If (CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex = 0) Then
                ' This method calls ComFunc.StrToChr explicitly, and the label is padded or cut to
                ' DigIN01Str's current length, as in GetPageCommConfig.
                TempStrArray = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN01.Text)
                ReDim Preserve TempStrArray(CnfgInStr1Prm.DigIN01Str.Length - 1)
                CnfgInStr1Prm.DigIN01Str = TempStrArray
            End If


            ' Inputs 02-06 repeat the same steps with their own controls and table index. Each
            ' input is written before the next is read, so a failure leaves earlier inputs updated
            ' and later ones unchanged.
            StructData.InpFunc = CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex
            StructData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN02.SelectedIndex
            StructData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN02.SelectedIndex
            StructData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN02.SelectedIndex
            StructData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN02.SelectedIndex
            StructData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN02.SelectedIndex
            StructData.InpDly = CmbBx_Cnfg_IDly_DigIN02.SelectedIndex
            tempValue = RevParseInputData(StructData)
            CnfgIOPrm.DigINParam(1) = tempValue
            If (CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex = 0) Then
                TempStrArray = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN02.Text)
                ReDim Preserve TempStrArray(CnfgInStr1Prm.DigIN02Str.Length - 1)
                CnfgInStr1Prm.DigIN02Str = TempStrArray
            End If


            StructData.InpFunc = CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex
            StructData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN03.SelectedIndex
            StructData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN03.SelectedIndex
            StructData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN03.SelectedIndex
            StructData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN03.SelectedIndex
            StructData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN03.SelectedIndex
            StructData.InpDly = CmbBx_Cnfg_IDly_DigIN03.SelectedIndex
            tempValue = RevParseInputData(StructData)
            CnfgIOPrm.DigINParam(2) = tempValue
            If (CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex = 0) Then
                TempStrArray = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN03.Text)
                ReDim Preserve TempStrArray(CnfgInStr1Prm.DigIN03Str.Length - 1)
                CnfgInStr1Prm.DigIN03Str = TempStrArray
            End If


            StructData.InpFunc = CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex
            StructData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN04.SelectedIndex
            StructData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN04.SelectedIndex
            StructData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN04.SelectedIndex
            StructData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN04.SelectedIndex
            StructData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN04.SelectedIndex
            StructData.InpDly = CmbBx_Cnfg_IDly_DigIN04.SelectedIndex
            tempValue = RevParseInputData(StructData)
            CnfgIOPrm.DigINParam(3) = tempValue
            If (CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex = 0) Then
                TempStrArray = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN04.Text)
                ReDim Preserve TempStrArray(CnfgInStr1Prm.DigIN04Str.Length - 1)
                CnfgInStr1Prm.DigIN04Str = TempStrArray
            End If


            StructData.InpFunc = CmbBx_Cnfg_Fnc_DigIN05.SelectedIndex
            StructData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN05.SelectedIndex
            StructData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN05.SelectedIndex
            StructData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN05.SelectedIndex
            StructData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN05.SelectedIndex
            StructData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN05.SelectedIndex
            StructData.InpDly = CmbBx_Cnfg_IDly_DigIN05.SelectedIndex
            tempValue = RevParseInputData(StructData)
            CnfgIOPrm.DigINParam(4) = tempValue
            If (CmbBx_Cnfg_Fnc_DigIN05.SelectedIndex = 0) Then
                TempStrArray = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN05.Text)
                ReDim Preserve TempStrArray(CnfgInStr1Prm.DigIN05Str.Length - 1)
                CnfgInStr1Prm.DigIN05Str = TempStrArray
            End If


            ' This is the last input. An exception anywhere above reaches the empty Catch and is
            ' dropped without a message, unlike in GetPageCommConfig.
            StructData.InpFunc = CmbBx_Cnfg_Fnc_DigIN06.SelectedIndex
            StructData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN06.SelectedIndex
            StructData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN06.SelectedIndex
            StructData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN06.SelectedIndex
            StructData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN06.SelectedIndex
            StructData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN06.SelectedIndex
            StructData.InpDly = CmbBx_Cnfg_IDly_DigIN06.SelectedIndex
            tempValue = RevParseInputData(StructData)
            CnfgIOPrm.DigINParam(5) = tempValue
            If (CmbBx_Cnfg_Fnc_DigIN06.SelectedIndex = 0) Then
                TempStrArray = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN06.Text)
                ReDim Preserve TempStrArray(CnfgInStr1Prm.DigIN06Str.Length - 1)
                CnfgInStr1Prm.DigIN06Str = TempStrArray
            End If

        Catch ex As Exception
        End Try

    End Sub

#End Region

End Class
End Namespace
