' Copies the values on the communication and standard-input configuration pages back into the
' form's shared parameter structures (CnfgPrgPrm, CnfgCommPrm, CnfgIOPrm, CnfgExtrPrm, CnfgElcPrm
' and CnfgInStr1Prm). Numeric and combo-box values go into register arrays, and check boxes set or
' clear bits in a packed word. Text boxes become byte arrays trimmed or zero-padded to the length
' their destination already has. Each method wraps its whole body in a Try with an empty Catch, so
' the first exception silently skips every later assignment and leaves the structures partly
' updated.
Imports DT_Logo

Imports DK_MultiControls
Imports DK_MultiControls.MultiLabel
Imports DK_MultiControls.DK_MultiControls
Imports AquaGaugeCntrl



Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

    '================================================================================================================================
    '================================================================================================================================
    Private Sub GetPageCommConfig()
        ' A destination array that was never allocated makes its .Length throw here. The empty
        ' Catch then swallows it, and every field after that point keeps its old value.
        Try
            Dim i As Integer
            Dim B As UInt16
            Dim ArrayBytes(), tmpArr() As Byte
            Dim totalDegree As Decimal
            Dim degrees As UInt32

            '---------------------------------------------------------------------
            '  COMMS 
            '---------------------------------------------------------------------
            '   MODEM
            CnfgPrgPrm.SRegParam(9) = CmbBx_Cnfg_MdmSlct.SelectedIndex
            ' Combo boxes are stored by SelectedIndex, not by text, so the order of items in each
            ' list is the encoding the register expects. Reordering the items changes what gets
            ' saved.
            CnfgPrgPrm.SRegParam(10) = CmbBx_Cnfg_MdmBaud.SelectedIndex
            ' CType from the control's Decimal rounds to the nearest whole number and throws
            ' OverflowException outside 0 to 65535. Because of the Catch, that aborts the rest of
            ' the method.
            CnfgPrgPrm.SRegParam(13) = CType(NumUpDwn_Cnfg_ModBusAdr.Value, UInt16)
            CnfgPrgPrm.SRegParam(14) = CmbBx_Cnfg_Rs485_Baud.SelectedIndex

            ' SERVER
            CnfgPrgPrm.SRegParam(45) = CType(NumUpDwn_Cnfg_RbwSrvrPort1.Value, UInt16)
            CnfgPrgPrm.SRegParam(46) = CType(NumUpDwn_Cnfg_RbwSrvrPort2.Value, UInt16)
            CnfgPrgPrm.SRegParam(51) = CType(NumUpDwn_Cnfg_RbwRfrsh.Value, UInt16)
            CnfgPrgPrm.SRegParam(53) = CType(NumUpDwn_Cnfg_ModBusTcpPort.Value, UInt16)
            CnfgPrgPrm.SRegParam(54) = CType(NumUpDwn_Cnfg_SmtpPort.Value, UInt16)

            ' NETWORK
            totalDegree = NmUpDown_Latitude.Value
            ' Coordinates are stored as whole micro-degrees in a 32-bit register. For a negative
            ' value, subtracting one before masking gives the bitwise complement of the magnitude.
            ' For example, -1.5 becomes -1500000, then -1500001, then 4293467295, which equals Not
            ' 1500000 in 32 bits.
            If (totalDegree < 0) Then
                degrees = CUInt((CType(totalDegree * 1000000I, Integer) - 1L) And &HFFFFFFFFL)
            Else
                ' Positive values are scaled directly. For example, 45.123456 becomes 45123456,
                ' and any digits beyond the sixth decimal are rounded away by the conversion.
                degrees = CType(totalDegree * 1000000I, UInt32)
            End If
            CnfgPrgPrm.DRegParam(0) = degrees

            ' Longitude uses the same encoding as latitude. For example, -0.000001 gives -1, then
            ' -2, then 4294967294, which is Not 1.
            totalDegree = NmUpDown_Longitude.Value
            If (totalDegree < 0) Then
                degrees = CUInt((CType(totalDegree * 1000000I, Integer) - 1L) And &HFFFFFFFFL)
            Else
                degrees = CType(totalDegree * 1000000I, UInt32)
            End If
            CnfgPrgPrm.DRegParam(1) = degrees


            '   CONFIGURATION
            B = CnfgPrgPrm.BitParam(0)
            ' B starts from the current BitParam(0), so only the six bit positions handled below
            ' change. Every other bit in the word is carried through unchanged. Each check box
            ' sets its bit with Or BSET(n) and clears it with And BCLR(n).
            If ChckBx_Cnfg_GprsEnb.Checked Then : B = B Or BSET(6)
            Else : B = B And BCLR(6)
            End If
            If ChckBx_Cnfg_SmsEnb.Checked Then : B = B Or BSET(5)
            Else : B = B And BCLR(5)
            End If
            If ChckBx_Cnfg_EthrntEnb.Checked Then : B = B Or BSET(8)
            Else : B = B And BCLR(8)
            End If
            If ChckBx_Cnfg_SmsOnMnChng.Checked Then : B = B Or BSET(14)
            Else : B = B And BCLR(14)
            End If

            If ChckBx_Cnfg_AnctrMd.Checked Then : B = B Or BSET(1)
            Else : B = B And BCLR(1)
            End If
            If ChckBx_Cnfg_Rs485Enb.Checked Then : B = B Or BSET(7)
            Else : B = B And BCLR(7)
            End If

            ' The word is written back once, after all six bits have been adjusted.
            CnfgPrgPrm.BitParam(0) = B

            ' Engine Serial No
            ArrayBytes = StrToChr(MskdTxtBx_Cnfg_EngSrlNum.Text)
            ' ReDim Preserve forces the text to the destination's existing length, keeping the
            ' field at a fixed size. If the destination holds 16 bytes, a 20-character entry keeps
            ' its first 16 bytes and a 5-character entry gets 11 zero bytes added. Every text
            ' field below follows the same pattern with its own destination length.
            ReDim Preserve ArrayBytes(CnfgCommPrm.EngineSerialNo.Length - 1)
            CnfgCommPrm.EngineSerialNo = ArrayBytes

            ' Site ID
            ArrayBytes = StrToChr(MskdTxtBx_Cnfg_SiteId.Text)
            ReDim Preserve ArrayBytes(CnfgCommPrm.EngineSiteID.Length - 1)
            CnfgCommPrm.EngineSiteID = ArrayBytes

            ' Each phone-number box is sized to its own destination array, so the four numbers and
            ' the service-centre number can have different maximum lengths.
            ArrayBytes = StrToChr(MskdTxtBx_Cnfg_MsgNum1.Text)
            ReDim Preserve ArrayBytes(CnfgCommPrm.PhoneNumber1.Length - 1)
            CnfgCommPrm.PhoneNumber1 = ArrayBytes

            ArrayBytes = StrToChr(MskdTxtBx_Cnfg_MsgNum2.Text)
            ReDim Preserve ArrayBytes(CnfgCommPrm.PhoneNumber2.Length - 1)
            CnfgCommPrm.PhoneNumber2 = ArrayBytes

            ArrayBytes = StrToChr(MskdTxtBx_Cnfg_MsgNum3.Text)
            ReDim Preserve ArrayBytes(CnfgCommPrm.PhoneNumber3.Length - 1)
            CnfgCommPrm.PhoneNumber3 = ArrayBytes

            ArrayBytes = StrToChr(MskdTxtBx_Cnfg_MsgNum4.Text)
            ReDim Preserve ArrayBytes(CnfgCommPrm.PhoneNumber4.Length - 1)
            CnfgCommPrm.PhoneNumber4 = ArrayBytes

            ArrayBytes = StrToChr(MskdTxtBx_Cnfg_MsgSrvcNum.Text)
            ReDim Preserve ArrayBytes(CnfgCommPrm.SMSServCenterNo.Length - 1)
            CnfgCommPrm.SMSServCenterNo = ArrayBytes

            ArrayBytes = StrToChr(MskdTxtBx_Cnfg_ApnNm.Text)
            ' The APN text is padded or cut to the combined size of two destinations in different
            ' structures. For example, with 32 and 16 bytes, the entry becomes 48 bytes, and the
            ' loops below can index it without running past the end.
            ReDim Preserve ArrayBytes(CnfgCommPrm.APNName.Length + CnfgIOPrm.APNNameExtn.Length - 1)

            ' SPLIT THE APN NAME
            tmpArr = New Byte(CnfgCommPrm.APNName.Length - 1) {}
            ' The first APNName.Length bytes go to APNName. ArrayBytes is padded above to
            ' APNName.Length plus APNNameExtn.Length bytes.
            For i = 0 To CnfgCommPrm.APNName.Length - 1
                tmpArr(i) = ArrayBytes(i)
            Next
            ReDim Preserve tmpArr(CnfgCommPrm.APNName.Length - 1)
            CnfgCommPrm.APNName = tmpArr

            ' The extension takes the bytes that follow the first part. With a 32-byte APNName,
            ' bytes 32 onward go into CnfgIOPrm.APNNameExtn, so an APN of up to 32 bytes leaves
            ' the extension all zeros.
            tmpArr = New Byte(CnfgIOPrm.APNNameExtn.Length - 1) {}
            For i = 0 To CnfgIOPrm.APNNameExtn.Length - 1
                tmpArr(i) = ArrayBytes(CnfgCommPrm.APNName.Length + i)
            Next
            ReDim Preserve tmpArr(CnfgIOPrm.APNNameExtn.Length - 1)
            CnfgIOPrm.APNNameExtn = tmpArr

            ArrayBytes = StrToChr(MskdTxtBx_Cnfg_ApnUsrNm.Text)
            ReDim Preserve ArrayBytes(CnfgCommPrm.APNUserName.Length - 1)
            CnfgCommPrm.APNUserName = ArrayBytes

            ArrayBytes = StrToChr(MskdTxtBx_Cnfg_ApnUsrPsw.Text)
            ReDim Preserve ArrayBytes(CnfgCommPrm.APNPassword.Length - 1)
            CnfgCommPrm.APNPassword = ArrayBytes


            ' Server addresses are written into CnfgPrgPrm, alongside the port numbers stored in
            ' SRegParam above.
            ArrayBytes = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr1.Text)
            ReDim Preserve ArrayBytes(CnfgPrgPrm.RbwSrvrAddr1.Length - 1)
            CnfgPrgPrm.RbwSrvrAddr1 = ArrayBytes

            ArrayBytes = StrToChr(MskdTxtBx_Cnfg_RbwSrvrAdr2.Text)
            ReDim Preserve ArrayBytes(CnfgPrgPrm.RbwSrvrAddr2.Length - 1)
            CnfgPrgPrm.RbwSrvrAddr2 = ArrayBytes

            ' Each e-mail address has separate "a" and "b" text boxes, and each is trimmed
            ' independently. Unlike the APN, one long entry is not carried over into its partner
            ' field.
            ArrayBytes = StrToChr(MskdTxtBx_Cnfg_EMailAdr1a.Text)
            ReDim Preserve ArrayBytes(CnfgIOPrm.EMailAddress1a.Length - 1)
            CnfgIOPrm.EMailAddress1a = ArrayBytes

            ArrayBytes = StrToChr(MskdTxtBx_Cnfg_EMailAdr1b.Text)
            ReDim Preserve ArrayBytes(CnfgIOPrm.EMailAddress1b.Length - 1)
            CnfgIOPrm.EMailAddress1b = ArrayBytes

            ArrayBytes = StrToChr(MskdTxtBx_Cnfg_EMailAdr2a.Text)
            ReDim Preserve ArrayBytes(CnfgExtrPrm.EMailAddress2a.Length - 1)
            CnfgExtrPrm.EMailAddress2a = ArrayBytes

            ArrayBytes = StrToChr(MskdTxtBx_Cnfg_EMailAdr2b.Text)
            ReDim Preserve ArrayBytes(CnfgExtrPrm.EMailAddress2b.Length - 1)
            CnfgExtrPrm.EMailAddress2b = ArrayBytes

            ArrayBytes = StrToChr(MskdTxtBx_Cnfg_EMailAdr3a.Text)
            ReDim Preserve ArrayBytes(CnfgExtrPrm.EMailAddress3a.Length - 1)
            CnfgExtrPrm.EMailAddress3a = ArrayBytes

            ArrayBytes = StrToChr(MskdTxtBx_Cnfg_EMailAdr3b.Text)
            ReDim Preserve ArrayBytes(CnfgExtrPrm.EMailAddress3b.Length - 1)
            CnfgExtrPrm.EMailAddress3b = ArrayBytes

            ' Mail-server, account and password fields live in CnfgElcPrm, while the addresses are
            ' split between CnfgIOPrm and CnfgExtrPrm. Changing field sizes therefore means
            ' checking several structures.
            ArrayBytes = StrToChr(MskdTxtBx_Cnfg_EMailServer1.Text)
            ReDim Preserve ArrayBytes(CnfgElcPrm.EMailServerName1.Length - 1)
            CnfgElcPrm.EMailServerName1 = ArrayBytes

            ArrayBytes = StrToChr(MskdTxtBx_Cnfg_EMailServer2.Text)
            ReDim Preserve ArrayBytes(CnfgElcPrm.EMailServerName2.Length - 1)
            CnfgElcPrm.EMailServerName2 = ArrayBytes

            ArrayBytes = StrToChr(MskdTxtBx_Cnfg_EMailAccnt.Text)
            ReDim Preserve ArrayBytes(CnfgElcPrm.EMailAccntName.Length - 1)
            CnfgElcPrm.EMailAccntName = ArrayBytes

            ArrayBytes = StrToChr(MskdTxtBx_Cnfg_EMailPswrd.Text)
            ReDim Preserve ArrayBytes(CnfgElcPrm.EMailPswrd.Length - 1)
            CnfgElcPrm.EMailPswrd = ArrayBytes

            ' The Wi-Fi credentials use the same fixed-length trim-or-pad handling as the other
            ' text fields.
            ArrayBytes = StrToChr(MskdTxtBx_Cnfg_SSID.Text)
            ReDim Preserve ArrayBytes(CnfgExtrPrm.WifiSSID.Length - 1)
            CnfgExtrPrm.WifiSSID = ArrayBytes

            ArrayBytes = StrToChr(MskdTxtBx_Cnfg_WifiPass.Text)
            ReDim Preserve ArrayBytes(CnfgExtrPrm.WifiPassword.Length - 1)
            CnfgExtrPrm.WifiPassword = ArrayBytes

            ' SET THE NETWORK IP
            CnfgCommPrm.NetworkIP(0) = CType(NumUpDwn_Cnfg_NtwIpOct1.Value, Byte)
            ' Each octet is converted to Byte, which throws for a value outside 0 to 255. A bad
            ' network octet would leave the gateway and subnet entries unsaved.
            CnfgCommPrm.NetworkIP(1) = CType(NumUpDwn_Cnfg_NtwIpOct2.Value, Byte)
            CnfgCommPrm.NetworkIP(2) = CType(NumUpDwn_Cnfg_NtwIpOct3.Value, Byte)
            CnfgCommPrm.NetworkIP(3) = CType(NumUpDwn_Cnfg_NtwIpOct4.Value, Byte)

            ' SET THE GATEWAY IP
            CnfgCommPrm.GatewayIP(0) = CType(NumUpDwn_Cnfg_GwyIpOct1.Value, Byte)
            ' The gateway octets are stored in the same order as the network address, first octet
            ' at index 0.
            CnfgCommPrm.GatewayIP(1) = CType(NumUpDwn_Cnfg_GwyIpOct2.Value, Byte)
            CnfgCommPrm.GatewayIP(2) = CType(NumUpDwn_Cnfg_GwyIpOct3.Value, Byte)
            CnfgCommPrm.GatewayIP(3) = CType(NumUpDwn_Cnfg_GwyIpOct4.Value, Byte)
            ' SET THE SUBNET MASK
            CnfgCommPrm.SubnetMask(0) = CType(NumUpDwn_Cnfg_SubMskOct1.Value, Byte)
            ' The subnet mask is the last group written. An exception anywhere earlier leaves the
            ' mask at its previous value.
            CnfgCommPrm.SubnetMask(1) = CType(NumUpDwn_Cnfg_SubMskOct2.Value, Byte)
            CnfgCommPrm.SubnetMask(2) = CType(NumUpDwn_Cnfg_SubMskOct3.Value, Byte)
            CnfgCommPrm.SubnetMask(3) = CType(NumUpDwn_Cnfg_SubMskOct4.Value, Byte)

        Catch Ex As Exception
        End Try

    End Sub
    '================================================================================================================================
    '================================================================================================================================
    Private Sub GetPageStdInConfig()
        ' For each of the eight digital inputs, this collects seven combo-box indices, packs them
        ' into one 16-bit word, and stores it in CnfgIOPrm.DigINParam. The input's label is stored
        ' as well, but only when its function index is 0.
        Dim tmpU16 As UInt16
        Dim RevParseData As INDataPars
        Dim ArrayBytes() As Byte

        Try
            ' All seven fields of RevParseData are reassigned for every input, so no setting from
            ' one input carries over into the next when the same variable is reused.
            RevParseData.InpFunc = CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex
            RevParseData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN01.SelectedIndex
            RevParseData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN01.SelectedIndex
            RevParseData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN01.SelectedIndex
            RevParseData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN01.SelectedIndex
            RevParseData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN01.SelectedIndex
            RevParseData.InpDly = CmbBx_Cnfg_IDly_DigIN01.SelectedIndex
            ' RevParseInputData turns the seven indices into the stored parameter word. DigINParam
            ' is zero-based, so input 01 goes to index 0.
            tmpU16 = RevParseInputData(RevParseData)
            CnfgIOPrm.DigINParam(0) = tmpU16

            ' A label is saved only for function index 0. For any other function, the previous
            ' bytes in CnfgInStr1Prm are left untouched rather than cleared.
            If CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex = 0 Then
                ArrayBytes = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN01.Text)
                ' The label is trimmed or zero-padded to the existing length of its slot in
                ' CnfgInStr1Prm, the same way as the communication text fields.
                ReDim Preserve ArrayBytes(CnfgInStr1Prm.DigIN01Str.Length - 1)
                CnfgInStr1Prm.DigIN01Str = ArrayBytes
            End If

            RevParseData.InpFunc = CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex
            RevParseData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN02.SelectedIndex
            RevParseData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN02.SelectedIndex
            RevParseData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN02.SelectedIndex
            RevParseData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN02.SelectedIndex
            RevParseData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN02.SelectedIndex
            RevParseData.InpDly = CmbBx_Cnfg_IDly_DigIN02.SelectedIndex
            ' Input 02 is stored at index 1. The remaining inputs follow the same pattern, each
            ' offset by one.
            tmpU16 = RevParseInputData(RevParseData)
            CnfgIOPrm.DigINParam(1) = tmpU16

            If CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex = 0 Then
                ArrayBytes = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN02.Text)
                ReDim Preserve ArrayBytes(CnfgInStr1Prm.DigIN02Str.Length - 1)
                CnfgInStr1Prm.DigIN02Str = ArrayBytes
            End If

            RevParseData.InpFunc = CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex
            RevParseData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN03.SelectedIndex
            RevParseData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN03.SelectedIndex
            RevParseData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN03.SelectedIndex
            RevParseData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN03.SelectedIndex
            RevParseData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN03.SelectedIndex
            RevParseData.InpDly = CmbBx_Cnfg_IDly_DigIN03.SelectedIndex
            ' An exception while handling any input skips all later inputs, but inputs already
            ' processed keep their new values.
            tmpU16 = RevParseInputData(RevParseData)
            CnfgIOPrm.DigINParam(2) = tmpU16

            If CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex = 0 Then
                ArrayBytes = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN03.Text)
                ReDim Preserve ArrayBytes(CnfgInStr1Prm.DigIN03Str.Length - 1)
                CnfgInStr1Prm.DigIN03Str = ArrayBytes
            End If

            RevParseData.InpFunc = CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex
            RevParseData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN04.SelectedIndex
            RevParseData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN04.SelectedIndex
            RevParseData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN04.SelectedIndex
            RevParseData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN04.SelectedIndex
            RevParseData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN04.SelectedIndex
            RevParseData.InpDly = CmbBx_Cnfg_IDly_DigIN04.SelectedIndex
            ' Input 04 is packed into DigINParam(3) using its own seven combo boxes.
            tmpU16 = RevParseInputData(RevParseData)
            CnfgIOPrm.DigINParam(3) = tmpU16

            If CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex = 0 Then
                ArrayBytes = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN04.Text)
                ReDim Preserve ArrayBytes(CnfgInStr1Prm.DigIN04Str.Length - 1)
                CnfgInStr1Prm.DigIN04Str = ArrayBytes
            End If

            RevParseData.InpFunc = CmbBx_Cnfg_Fnc_DigIN05.SelectedIndex
            RevParseData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN05.SelectedIndex
            RevParseData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN05.SelectedIndex
            RevParseData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN05.SelectedIndex
            RevParseData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN05.SelectedIndex
            RevParseData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN05.SelectedIndex
            RevParseData.InpDly = CmbBx_Cnfg_IDly_DigIN05.SelectedIndex
            ' Input 05 maps to DigINParam(4).
            tmpU16 = RevParseInputData(RevParseData)
            CnfgIOPrm.DigINParam(4) = tmpU16

            If CmbBx_Cnfg_Fnc_DigIN05.SelectedIndex = 0 Then
                ArrayBytes = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN05.Text)
                ReDim Preserve ArrayBytes(CnfgInStr1Prm.DigIN05Str.Length - 1)
                CnfgInStr1Prm.DigIN05Str = ArrayBytes
            End If

            RevParseData.InpFunc = CmbBx_Cnfg_Fnc_DigIN06.SelectedIndex
            RevParseData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN06.SelectedIndex
            RevParseData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN06.SelectedIndex
            RevParseData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN06.SelectedIndex
            RevParseData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN06.SelectedIndex
            RevParseData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN06.SelectedIndex
            RevParseData.InpDly = CmbBx_Cnfg_IDly_DigIN06.SelectedIndex
            ' Input 06 maps to DigINParam(5).
            tmpU16 = RevParseInputData(RevParseData)
            CnfgIOPrm.DigINParam(5) = tmpU16

            If CmbBx_Cnfg_Fnc_DigIN06.SelectedIndex = 0 Then
                ArrayBytes = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN06.Text)
                ReDim Preserve ArrayBytes(CnfgInStr1Prm.DigIN06Str.Length - 1)
                CnfgInStr1Prm.DigIN06Str = ArrayBytes
            End If

            RevParseData.InpFunc = CmbBx_Cnfg_Fnc_DigIN07.SelectedIndex
            RevParseData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN07.SelectedIndex
            RevParseData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN07.SelectedIndex
            RevParseData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN07.SelectedIndex
            RevParseData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN07.SelectedIndex
            RevParseData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN07.SelectedIndex
            RevParseData.InpDly = CmbBx_Cnfg_IDly_DigIN07.SelectedIndex
            ' Input 07 maps to DigINParam(6).
            tmpU16 = RevParseInputData(RevParseData)
            CnfgIOPrm.DigINParam(6) = tmpU16

            If CmbBx_Cnfg_Fnc_DigIN07.SelectedIndex = 0 Then
                ArrayBytes = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN07.Text)
                ReDim Preserve ArrayBytes(CnfgInStr1Prm.DigIN07Str.Length - 1)
                CnfgInStr1Prm.DigIN07Str = ArrayBytes
            End If

            RevParseData.InpFunc = CmbBx_Cnfg_Fnc_DigIN08.SelectedIndex
            RevParseData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN08.SelectedIndex
            RevParseData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN08.SelectedIndex
            RevParseData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN08.SelectedIndex
            RevParseData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN08.SelectedIndex
            RevParseData.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN08.SelectedIndex
            RevParseData.InpDly = CmbBx_Cnfg_IDly_DigIN08.SelectedIndex
            ' Input 08 is the last and is stored in DigINParam(7). No loop is used, so adding an
            ' input means repeating this block with new control names and indices.
            tmpU16 = RevParseInputData(RevParseData)
            CnfgIOPrm.DigINParam(7) = tmpU16

            ' As with the other inputs, the DigIN08 label is written only when its function index
            ' is 0.
            If CmbBx_Cnfg_Fnc_DigIN08.SelectedIndex = 0 Then
                ArrayBytes = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN08.Text)
                ReDim Preserve ArrayBytes(CnfgInStr1Prm.DigIN08Str.Length - 1)
                CnfgInStr1Prm.DigIN08Str = ArrayBytes
            End If

        Catch Ex As Exception
        End Try

    End Sub
    '================================================================================================================================
    '================================================================================================================================

End Class
End Namespace
