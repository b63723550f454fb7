' Copies what the user set on the communication, standard input and output pages of the form into
' the shared configuration structures (CnfgPrgPrm, CnfgCommPrm, CnfgIOPrm, CnfgExtrPrm,
' CnfgElcPrm, CnfgInStr1Prm). Data only flows from controls to structures; nothing here reads the
' structures back into the controls. Numbers go in as-is, combo boxes as their index, check boxes
' as single bits of a shared word, and text through StrToChr and then ReDim Preserve to the exact
' length of the target field. Each method wraps its work in a Try, so an exception ends it early
' and shows no message.
Imports System
Imports System.Math
Imports System.Drawing.Color
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Management


Imports NSPrimaryFunction
Imports NSModbusInfo
Imports D9001D.MainFrm_D470

Namespace D9001D
Partial Public Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    'D470_sub1 : Ok
    Private Sub GetPageCommConfig()

        ' TxtWrd is a working copy of BitParam(0), so the check box bits can be changed without
        ' losing the other bits stored in that word.
        Dim TxtWrd As UInt16
        Dim k As Integer
        ' AscArr0 is reused as scratch for every text field; AscArr1 and AscArr2 are used only to
        ' split the APN name over its two fields.
        Dim AscArr0(), AscArr1(), AscArr2() As Byte
        Dim Latitude_d As Decimal
        Dim Latitude_u As UInt32
        Dim Longitude_d As Decimal
        Dim Longitude_u As UInt32

        ' Fields are written in the order below. If any step throws, control jumps to the Catch,
        ' so fields before that step keep their new values and fields after it keep their old
        ' ones.
        Try

            'GPRS modem properties:
            CnfgPrgPrm.SRegParam(9) = CType(CmbBx_Cnfg_MdmSlct.SelectedIndex, UInt16)    'Slct
            ' Combo boxes store their zero-based SelectedIndex, not the text shown, so reordering
            ' the list items changes the stored codes. An index of -1 (nothing selected) cannot be
            ' converted to UInt16, so it raises an overflow that ends the method here.
            CnfgPrgPrm.SRegParam(10) = CType(CmbBx_Cnfg_MdmBaud.SelectedIndex, UInt16)    'Baud

            'Web Server refresh rate
            CnfgPrgPrm.SRegParam(12) = CType(NumUpDwn_Cnfg_WebRfrsh.Value, UInt16)

            'MbusAdr
            CnfgPrgPrm.SRegParam(13) = CType(NumUpDwn_Cnfg_ModBusAdr.Value, UInt16)

            'Baud
            CnfgPrgPrm.SRegParam(14) = CType(CmbBx_Cnfg_Rs485_Baud.SelectedIndex, UInt16)


            'rebewServ1Port
            CnfgPrgPrm.SRegParam(45) = CType(NumUpDwn_Cnfg_RbwSrvrPort1.Value, UInt16)

            'rebewServ2Port
            CnfgPrgPrm.SRegParam(46) = CType(NumUpDwn_Cnfg_RbwSrvrPort2.Value, UInt16)

            'rebewRefresh
            CnfgPrgPrm.SRegParam(51) = CType(NumUpDwn_Cnfg_RbwRfrsh.Value, UInt16)

            'WebServerPort
            CnfgPrgPrm.SRegParam(52) = CType(NumUpDwn_Cnfg_WebSrvrPort.Value, UInt16)

            'ModBusTcpPort
            CnfgPrgPrm.SRegParam(53) = CType(NumUpDwn_Cnfg_ModBusTcpPort.Value, UInt16)

            'Smtp
            CnfgPrgPrm.SRegParam(54) = CType(NumUpDwn_Cnfg_SmtpPort.Value, UInt16)

            'PingPeriod
            CnfgPrgPrm.SRegParam(55) = CType(NumUpDwn_Cnfg_PingPeriod.Value, UInt16)

            ' The latitude is stored as millionths of a degree, rounded to an integer. For
            ' example, 45.123456 becomes 45123456.
            Latitude_d = NmUpDown_Latitude.Value
            ' For a negative value, one is subtracted from the scaled integer and the result is
            ' masked to 32 bits. For example, -1.5 gives -1500000, then -1500001, which is stored
            ' as 4293467295.
            If Latitude_d < 0 Then Latitude_u = CUInt((-1L + CType(Latitude_d * 1000000, Integer)) And &HFFFFFFFFL) Else Latitude_u = CType(Latitude_d * 1000000, UInt32)
            CnfgPrgPrm.DRegParam(0) = Latitude_u
            Longitude_d = NmUpDown_Longitude.Value
            ' Uses the same scaling and negative handling as latitude. For example, -73.5 gives
            ' -73500000, then -73500001, which is stored as 4221467295.
            If Longitude_d < 0 Then Longitude_u = CUInt((-1L + CType(Longitude_d * 1000000, Integer)) And &HFFFFFFFFL) Else Longitude_u = CType(Longitude_d * 1000000, UInt32)
            CnfgPrgPrm.DRegParam(1) = Longitude_u

            ' Reading the stored word first means the Or/And updates below change only bit
            ' positions 6, 5, 14, 8 and 7, and every other bit of BitParam(0) stays as it was.
            TxtWrd = CnfgPrgPrm.BitParam(0)
            If ChckBx_Cnfg_GprsEnb.Checked Then TxtWrd = TxtWrd Or BSET(6) Else TxtWrd = TxtWrd And BCLR(6)
            If ChckBx_Cnfg_SmsEnb.Checked Then TxtWrd = TxtWrd Or BSET(5) Else TxtWrd = TxtWrd And BCLR(5)
            If ChckBx_Cnfg_SmsOnMnChng.Checked Then TxtWrd = TxtWrd Or BSET(14) Else TxtWrd = TxtWrd And BCLR(14)
            If ChckBx_Cnfg_EthrntEnb.Checked Then TxtWrd = TxtWrd Or BSET(8) Else TxtWrd = TxtWrd And BCLR(8)
            If ChckBx_Cnfg_Rs485Enb.Checked Then TxtWrd = TxtWrd Or BSET(7) Else TxtWrd = TxtWrd And BCLR(7)

            ' The word is written back only after all five bits are set, so BitParam(0) never
            ' holds a partly updated value.
            CnfgPrgPrm.BitParam(0) = TxtWrd

            'Setting the SerialNo of the engine:
            AscArr0 = StrToChr(MskdTxtBx_Cnfg_EngSrlNum.Text)
            ' ReDim Preserve fits the bytes to the fixed field length. A shorter text is padded
            ' with zero bytes and a longer one is cut off. For example, 8 characters in a 20-byte
            ' field leave 12 trailing zeros. The same pattern is used for every text field below.
            ReDim Preserve AscArr0(CnfgCommPrm.EngineSerialNo.Length - 1)
            CnfgCommPrm.EngineSerialNo = AscArr0

            'Setting Site ID NAme string:
            AscArr0 = StrToChr(MskdTxtBx_Cnfg_SiteId.Text)
            ReDim Preserve AscArr0(CnfgCommPrm.EngineSiteID.Length - 1)
            CnfgCommPrm.EngineSiteID = AscArr0

            AscArr0 = StrToChr(MskdTxtBx_Cnfg_MsgNum1.Text)
            ReDim Preserve AscArr0(CnfgCommPrm.PhoneNumber1.Length - 1)
            CnfgCommPrm.PhoneNumber1 = AscArr0

            AscArr0 = StrToChr(MskdTxtBx_Cnfg_MsgNum2.Text)
            ReDim Preserve AscArr0(CnfgCommPrm.PhoneNumber2.Length - 1)
            CnfgCommPrm.PhoneNumber2 = AscArr0

            AscArr0 = StrToChr(MskdTxtBx_Cnfg_MsgNum3.Text)
            ReDim Preserve AscArr0(CnfgCommPrm.PhoneNumber3.Length - 1)
            CnfgCommPrm.PhoneNumber3 = AscArr0

            AscArr0 = StrToChr(MskdTxtBx_Cnfg_MsgNum4.Text)
            ReDim Preserve AscArr0(CnfgCommPrm.PhoneNumber4.Length - 1)
            CnfgCommPrm.PhoneNumber4 = AscArr0

            'SMSServCenter
            AscArr0 = StrToChr(MskdTxtBx_Cnfg_MsgSrvcNum.Text)
            ReDim Preserve AscArr0(CnfgCommPrm.SMSServCenterNo.Length - 1)
            CnfgCommPrm.SMSServCenterNo = AscArr0


            'Setting APN Name string:
            AscArr0 = StrToChr(MskdTxtBx_Cnfg_ApnNm.Text)
            ' The APN text spans two fields in two structures. AscArr0 is sized to both lengths
            ' together, so the text fills APNName first and then continues into APNNameExtn, with
            ' zero padding at the end. For example, with two 16-byte fields, a 20-character name
            ' puts 16 bytes in the first field and 4 bytes plus 12 zeros in the second.
            ReDim Preserve AscArr0(CnfgCommPrm.APNName.Length + CnfgIOPrm.APNNameExtn.Length - 1)
            ReDim AscArr1(CnfgCommPrm.APNName.Length - 1)
            ' Copies the first APNName.Length bytes, which are the start of the name.
            For k = 0 To CnfgCommPrm.APNName.Length - 1 Step 1
                ' AscArr0 is padded above to the length of both fields together.
                AscArr1(k) = AscArr0(k)
            Next
            ReDim Preserve AscArr1(CnfgCommPrm.APNName.Length - 1)
            CnfgCommPrm.APNName = AscArr1


            ReDim AscArr2(CnfgIOPrm.APNNameExtn.Length - 1)
            For k = 0 To CnfgIOPrm.APNNameExtn.Length - 1 Step 1
                ' The offset APNName.Length continues the copy right where the first field
                ' stopped, so no byte is skipped or repeated.
                AscArr2(k) = AscArr0(CnfgCommPrm.APNName.Length + k)
            Next
            ReDim Preserve AscArr2(CnfgIOPrm.APNNameExtn.Length - 1)
            CnfgIOPrm.APNNameExtn = AscArr2



            'Setting APN User Name string:
            AscArr0 = StrToChr(MskdTxtBx_Cnfg_ApnUsrNm.Text)
            ReDim Preserve AscArr0(CnfgCommPrm.APNUserName.Length - 1)
            CnfgCommPrm.APNUserName = AscArr0

            'Setting APN Password string:
            AscArr0 = StrToChr(MskdTxtBx_Cnfg_ApnUsrPsw.Text)
            ReDim Preserve AscArr0(CnfgCommPrm.APNPassword.Length - 1)
            CnfgCommPrm.APNPassword = AscArr0


            'Setting Rebew Server address 1 string:
            AscArr0 = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr1.Text)
            ReDim Preserve AscArr0(CnfgPrgPrm.RbwSrvrAddr1.Length - 1)
            CnfgPrgPrm.RbwSrvrAddr1 = AscArr0

            'Setting Rebew Server address 2 string:
            AscArr0 = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr2.Text)
            ReDim Preserve AscArr0(CnfgPrgPrm.RbwSrvrAddr2.Length - 1)
            CnfgPrgPrm.RbwSrvrAddr2 = AscArr0

            'SSID
            AscArr0 = StrToChr(MskdTxtBx_Cnfg_SSID.Text)
            ReDim Preserve AscArr0(CnfgExtrPrm.WifiSSID.Length - 1)
            CnfgExtrPrm.WifiSSID = AscArr0

            'WifiPassword
            AscArr0 = StrToChr(MskdTxtBx_Cnfg_WifiPass.Text)
            ReDim Preserve AscArr0(CnfgExtrPrm.WifiPassword.Length - 1)
            CnfgExtrPrm.WifiPassword = AscArr0


            'Setting the Network IP Address n°1:
            CnfgCommPrm.NetworkIP(0) = CType(NumUpDwn_Cnfg_NtwIpOct1.Value, Byte)
            ' Each octet control's Decimal value is converted to Byte. A value outside 0 to 255
            ' raises an overflow, which skips every field after it. The four octets are stored in
            ' display order, from index 0 to 3.
            CnfgCommPrm.NetworkIP(1) = CType(NumUpDwn_Cnfg_NtwIpOct2.Value, Byte)
            CnfgCommPrm.NetworkIP(2) = CType(NumUpDwn_Cnfg_NtwIpOct3.Value, Byte)
            CnfgCommPrm.NetworkIP(3) = CType(NumUpDwn_Cnfg_NtwIpOct4.Value, Byte)

            'Setting the Gateway IP, byte:
            CnfgCommPrm.GatewayIP(0) = CType(NumUpDwn_Cnfg_GwyIpOct1.Value, Byte)
            CnfgCommPrm.GatewayIP(1) = CType(NumUpDwn_Cnfg_GwyIpOct2.Value, Byte)
            CnfgCommPrm.GatewayIP(2) = CType(NumUpDwn_Cnfg_GwyIpOct3.Value, Byte)
            CnfgCommPrm.GatewayIP(3) = CType(NumUpDwn_Cnfg_GwyIpOct4.Value, Byte)


            'Setting the Network Subnet Mask Address:
            CnfgCommPrm.SubnetMask(0) = CType(NumUpDwn_Cnfg_SubMskOct1.Value, Byte)
            CnfgCommPrm.SubnetMask(1) = CType(NumUpDwn_Cnfg_SubMskOct2.Value, Byte)
            CnfgCommPrm.SubnetMask(2) = CType(NumUpDwn_Cnfg_SubMskOct3.Value, Byte)
            CnfgCommPrm.SubnetMask(3) = CType(NumUpDwn_Cnfg_SubMskOct4.Value, Byte)

            'Setting the User IP Address n°1:
            CnfgCommPrm.UserIPNumber1(0) = CType(NumUpDwn_Cnfg_UsrIp1Oct1.Value, Byte)
            CnfgCommPrm.UserIPNumber1(1) = CType(NumUpDwn_Cnfg_UsrIp1Oct2.Value, Byte)
            CnfgCommPrm.UserIPNumber1(2) = CType(NumUpDwn_Cnfg_UsrIp1Oct3.Value, Byte)
            CnfgCommPrm.UserIPNumber1(3) = CType(NumUpDwn_Cnfg_UsrIp1Oct4.Value, Byte)
            ' The second and third user IP addresses are filled in the same octet order as the
            ' first.
            CnfgCommPrm.UserIPNumber2(0) = CType(NumUpDwn_Cnfg_UsrIp2Oct1.Value, Byte)
            CnfgCommPrm.UserIPNumber2(1) = CType(NumUpDwn_Cnfg_UsrIp2Oct2.Value, Byte)
            CnfgCommPrm.UserIPNumber2(2) = CType(NumUpDwn_Cnfg_UsrIp2Oct3.Value, Byte)
            CnfgCommPrm.UserIPNumber2(3) = CType(NumUpDwn_Cnfg_UsrIp2Oct4.Value, Byte)
            CnfgCommPrm.UserIPNumber3(0) = CType(NumUpDwn_Cnfg_UsrIp3Oct1.Value, Byte)
            CnfgCommPrm.UserIPNumber3(1) = CType(NumUpDwn_Cnfg_UsrIp3Oct2.Value, Byte)
            CnfgCommPrm.UserIPNumber3(2) = CType(NumUpDwn_Cnfg_UsrIp3Oct3.Value, Byte)
            CnfgCommPrm.UserIPNumber3(3) = CType(NumUpDwn_Cnfg_UsrIp3Oct4.Value, Byte)


            'Setting the Annunciator IP Address
            CnfgCommPrm.AnnunciatorIP(0) = CType(NumUpDwn_Cnfg_AnnIpOct1.Value, Byte)
            CnfgCommPrm.AnnunciatorIP(1) = CType(NumUpDwn_Cnfg_AnnIpOct2.Value, Byte)
            CnfgCommPrm.AnnunciatorIP(2) = CType(NumUpDwn_Cnfg_AnnIpOct3.Value, Byte)
            CnfgCommPrm.AnnunciatorIP(3) = CType(NumUpDwn_Cnfg_AnnIpOct4.Value, Byte)


            'Setting the EMail text string:
            AscArr0 = StrToChr(MskdTxtBx_Cnfg_EMailAdr1a.Text)
            ' Each e-mail address is entered as two halves, a and b, in separate text boxes.
            ' Unlike the APN, each half is padded or cut to its own field. Address 1 goes to
            ' CnfgIOPrm, while addresses 2 and 3 go to CnfgExtrPrm.
            ReDim Preserve AscArr0(CnfgIOPrm.EMailAddress1a.Length - 1)
            CnfgIOPrm.EMailAddress1a = AscArr0

            AscArr0 = StrToChr(MskdTxtBx_Cnfg_EMailAdr1b.Text)
            ReDim Preserve AscArr0(CnfgIOPrm.EMailAddress1b.Length - 1)
            CnfgIOPrm.EMailAddress1b = AscArr0

            'Setting the EMail text string:
            AscArr0 = StrToChr(MskdTxtBx_Cnfg_EMailAdr2a.Text)
            ReDim Preserve AscArr0(CnfgExtrPrm.EMailAddress2a.Length - 1)
            CnfgExtrPrm.EMailAddress2a = AscArr0

            AscArr0 = StrToChr(MskdTxtBx_Cnfg_EMailAdr2b.Text)
            ReDim Preserve AscArr0(CnfgExtrPrm.EMailAddress2b.Length - 1)
            CnfgExtrPrm.EMailAddress2b = AscArr0


            'Setting the EMail text string:
            AscArr0 = StrToChr(MskdTxtBx_Cnfg_EMailAdr3a.Text)
            ReDim Preserve AscArr0(CnfgExtrPrm.EMailAddress3a.Length - 1)
            CnfgExtrPrm.EMailAddress3a = AscArr0

            AscArr0 = StrToChr(MskdTxtBx_Cnfg_EMailAdr3b.Text)
            ReDim Preserve AscArr0(CnfgExtrPrm.EMailAddress3b.Length - 1)
            CnfgExtrPrm.EMailAddress3b = AscArr0

            'Set the email server name:
            AscArr0 = StrToChr(MskdTxtBx_Cnfg_EMailServer1.Text)
            ' The server names, account name and password are stored in CnfgElcPrm, using the same
            ' padding and cutting rules as the other text fields.
            ReDim Preserve AscArr0(CnfgElcPrm.EMailServerName1.Length - 1)
            CnfgElcPrm.EMailServerName1 = AscArr0

            AscArr0 = StrToChr(MskdTxtBx_Cnfg_EMailServer2.Text)
            ReDim Preserve AscArr0(CnfgElcPrm.EMailServerName2.Length - 1)
            CnfgElcPrm.EMailServerName2 = AscArr0

            AscArr0 = StrToChr(MskdTxtBx_Cnfg_EMailAccnt.Text)
            ReDim Preserve AscArr0(CnfgElcPrm.EMailAccntName.Length - 1)
            CnfgElcPrm.EMailAccntName = AscArr0

            AscArr0 = StrToChr(MskdTxtBx_Cnfg_EMailPswrd.Text)
            ReDim Preserve AscArr0(CnfgElcPrm.EMailPswrd.Length - 1)
            CnfgElcPrm.EMailPswrd = AscArr0

        Catch ex As Exception
            ' The message is behind If (False), so a failure here is silent. The only sign of it
            ' is that the later fields keep their old values.
            If (False) Then MsgBox("GetPageCommConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub
    'D470_sub2 : Ok
    Private Sub GetPageStdInConfig()

        ' One Ipd is reused for all five inputs.
        Dim Ipd As INDataPars
        Dim StdINWrd As UInt16
        Dim HoldArr1() As Byte

        Try

            'Digital Configuration inputs:

            'Digital input #1:
            Ipd.InpFunc = CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex
            Ipd.LatchTyp = CmbBx_Cnfg_Ltch_DigIN01.SelectedIndex
            Ipd.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN01.SelectedIndex
            Ipd.SmplTyp = CmbBx_Cnfg_Smpl_DigIN01.SelectedIndex
            Ipd.ContcTyp = CmbBx_Cnfg_Cntc_DigIN01.SelectedIndex
            Ipd.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN01.SelectedIndex
            Ipd.InpDly = CmbBx_Cnfg_IDly_DigIN01.SelectedIndex
            ' RevParseInputData combines the seven selections in Ipd into the UInt16 that is
            ' stored as this input's parameter word.
            StdINWrd = RevParseInputData(Ipd)
            ' DigINParam uses zero-based indexes, so input #1 goes to index 0 and input #5 to
            ' index 4.
            CnfgIOPrm.DigINParam(0) = StdINWrd
            ' The label text is saved only when the function index is 0. With any other function,
            ' the label bytes stored before stay as they were.
            If CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex = 0 Then
                HoldArr1 = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN01.Text)
                ' The label is padded with zero bytes or cut to the fixed length of its field.
                ReDim Preserve HoldArr1(CnfgInStr1Prm.DigIN01Str.Length - 1)
                CnfgInStr1Prm.DigIN01Str = HoldArr1
            End If

            'Digital input #2:
            Ipd.InpFunc = CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex
            ' Each input block sets all seven fields of Ipd before packing, so no value carries
            ' over from the previous input.
            Ipd.LatchTyp = CmbBx_Cnfg_Ltch_DigIN02.SelectedIndex
            Ipd.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN02.SelectedIndex
            Ipd.SmplTyp = CmbBx_Cnfg_Smpl_DigIN02.SelectedIndex
            Ipd.ContcTyp = CmbBx_Cnfg_Cntc_DigIN02.SelectedIndex
            Ipd.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN02.SelectedIndex
            Ipd.InpDly = CmbBx_Cnfg_IDly_DigIN02.SelectedIndex
            StdINWrd = RevParseInputData(Ipd)
            CnfgIOPrm.DigINParam(1) = StdINWrd
            If CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex = 0 Then
                HoldArr1 = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN02.Text)
                ReDim Preserve HoldArr1(CnfgInStr1Prm.DigIN02Str.Length - 1)
                CnfgInStr1Prm.DigIN02Str = HoldArr1
            End If

            'Digital input #3:
            Ipd.InpFunc = CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex
            Ipd.LatchTyp = CmbBx_Cnfg_Ltch_DigIN03.SelectedIndex
            Ipd.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN03.SelectedIndex
            Ipd.SmplTyp = CmbBx_Cnfg_Smpl_DigIN03.SelectedIndex
            Ipd.ContcTyp = CmbBx_Cnfg_Cntc_DigIN03.SelectedIndex
            Ipd.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN03.SelectedIndex
            Ipd.InpDly = CmbBx_Cnfg_IDly_DigIN03.SelectedIndex
            StdINWrd = RevParseInputData(Ipd)
            CnfgIOPrm.DigINParam(2) = StdINWrd
            If CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex = 0 Then
                HoldArr1 = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN03.Text)
                ReDim Preserve HoldArr1(CnfgInStr1Prm.DigIN03Str.Length - 1)
                CnfgInStr1Prm.DigIN03Str = HoldArr1
            End If

            'Digital input #4:
            Ipd.InpFunc = CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex
            Ipd.LatchTyp = CmbBx_Cnfg_Ltch_DigIN04.SelectedIndex
            Ipd.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN04.SelectedIndex
            Ipd.SmplTyp = CmbBx_Cnfg_Smpl_DigIN04.SelectedIndex
            Ipd.ContcTyp = CmbBx_Cnfg_Cntc_DigIN04.SelectedIndex
            Ipd.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN04.SelectedIndex
            Ipd.InpDly = CmbBx_Cnfg_IDly_DigIN04.SelectedIndex
            StdINWrd = RevParseInputData(Ipd)
            CnfgIOPrm.DigINParam(3) = StdINWrd
            If CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex = 0 Then
                HoldArr1 = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN04.Text)
                ReDim Preserve HoldArr1(CnfgInStr1Prm.DigIN04Str.Length - 1)
                CnfgInStr1Prm.DigIN04Str = HoldArr1
            End If

            'Digital input #5:
            Ipd.InpFunc = CmbBx_Cnfg_Fnc_DigIN05.SelectedIndex
            Ipd.LatchTyp = CmbBx_Cnfg_Ltch_DigIN05.SelectedIndex
            Ipd.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN05.SelectedIndex
            Ipd.SmplTyp = CmbBx_Cnfg_Smpl_DigIN05.SelectedIndex
            Ipd.ContcTyp = CmbBx_Cnfg_Cntc_DigIN05.SelectedIndex
            Ipd.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN05.SelectedIndex
            Ipd.InpDly = CmbBx_Cnfg_IDly_DigIN05.SelectedIndex
            StdINWrd = RevParseInputData(Ipd)
            CnfgIOPrm.DigINParam(4) = StdINWrd
            ' Input #5 follows the same rule as the others: its label is saved only for function
            ' index 0.
            If CmbBx_Cnfg_Fnc_DigIN05.SelectedIndex = 0 Then
                HoldArr1 = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN05.Text)
                ReDim Preserve HoldArr1(CnfgInStr1Prm.DigIN05Str.Length - 1)
                CnfgInStr1Prm.DigIN05Str = HoldArr1
            End If

        Catch ex As Exception
            ' The message never shows, so a bad selection here leaves the later inputs unchanged
            ' without any notice.
            If (False) Then MsgBox("MainFrm_D500/GetPageStdInConfig() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub
    'D470_sub3 : Ok
    Private Sub GetPageStdOutConfig()

        Try

            ' Standard outputs 1 and 2 are stored at indexes 0 and 1. An empty selection (-1)
            ' overflows in the conversion and leaves the rest unwritten.
            CnfgIOPrm.DigOUTParam(0) = CType(CmbBx_Cnfg_Fnc_DigOUT01.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(1) = CType(CmbBx_Cnfg_Fnc_DigOUT02.SelectedIndex, UInt16)

        Catch ex As Exception
            If (False) Then MsgBox("GetPageStdOutConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub
    'D470_sub5 : Ok
    Private Sub GetPageExtOutConfig()

        Try

            ' Extended outputs 9 to 40 are stored at indexes 8 to 39, so each index is the output
            ' number minus one. Indexes 2 to 7 are not written by this method.
            CnfgIOPrm.DigOUTParam(8) = CType(CmbBx_Cnfg_Fnc_DigOUT09.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(9) = CType(CmbBx_Cnfg_Fnc_DigOUT10.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(10) = CType(CmbBx_Cnfg_Fnc_DigOUT11.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(11) = CType(CmbBx_Cnfg_Fnc_DigOUT12.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(12) = CType(CmbBx_Cnfg_Fnc_DigOUT13.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(13) = CType(CmbBx_Cnfg_Fnc_DigOUT14.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(14) = CType(CmbBx_Cnfg_Fnc_DigOUT15.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(15) = CType(CmbBx_Cnfg_Fnc_DigOUT16.SelectedIndex, UInt16)

            ' Outputs 17 to 24 follow the same numbering, at indexes 16 to 23.
            CnfgIOPrm.DigOUTParam(16) = CType(CmbBx_Cnfg_Fnc_DigOUT17.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(17) = CType(CmbBx_Cnfg_Fnc_DigOUT18.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(18) = CType(CmbBx_Cnfg_Fnc_DigOUT19.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(19) = CType(CmbBx_Cnfg_Fnc_DigOUT20.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(20) = CType(CmbBx_Cnfg_Fnc_DigOUT21.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(21) = CType(CmbBx_Cnfg_Fnc_DigOUT22.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(22) = CType(CmbBx_Cnfg_Fnc_DigOUT23.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(23) = CType(CmbBx_Cnfg_Fnc_DigOUT24.SelectedIndex, UInt16)

            CnfgIOPrm.DigOUTParam(24) = CType(CmbBx_Cnfg_Fnc_DigOUT25.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(25) = CType(CmbBx_Cnfg_Fnc_DigOUT26.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(26) = CType(CmbBx_Cnfg_Fnc_DigOUT27.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(27) = CType(CmbBx_Cnfg_Fnc_DigOUT28.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(28) = CType(CmbBx_Cnfg_Fnc_DigOUT29.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(29) = CType(CmbBx_Cnfg_Fnc_DigOUT30.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(30) = CType(CmbBx_Cnfg_Fnc_DigOUT31.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(31) = CType(CmbBx_Cnfg_Fnc_DigOUT32.SelectedIndex, UInt16)

            CnfgIOPrm.DigOUTParam(32) = CType(CmbBx_Cnfg_Fnc_DigOUT33.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(33) = CType(CmbBx_Cnfg_Fnc_DigOUT34.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(34) = CType(CmbBx_Cnfg_Fnc_DigOUT35.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(35) = CType(CmbBx_Cnfg_Fnc_DigOUT36.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(36) = CType(CmbBx_Cnfg_Fnc_DigOUT37.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(37) = CType(CmbBx_Cnfg_Fnc_DigOUT38.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(38) = CType(CmbBx_Cnfg_Fnc_DigOUT39.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(39) = CType(CmbBx_Cnfg_Fnc_DigOUT40.SelectedIndex, UInt16)

        Catch ex As Exception
            ' If this fails, the output indexes before the failing conversion are already updated
            ' and the ones after it are not.
            If (False) Then MsgBox("GetPageExtOutConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub

End Class
End Namespace
